' Shows analyses of pay components for the pay period chosen on the main form, all in one shared
' grid; the tab control picks the analysis and two command panels pick the filter and the list or
' detail mode. Execute("show") unlocks Fill. After that, tab changes and "refresh" rebuild the
' grid: Fill sets up columns and runs one Place query for the current tab, then loads the
' DataTable it returns. On the department tab, AnalizaTabeli then marks rows that hold uncommon
' values. FillFIltr replaces the filter panel's commands only when the tab moves between the
' salary tabs and the contract tab, a state kept in _TrybPlaceUmowy.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls
Imports KadryWydruki

Public Class frmPlaceAnaliza
    Inherits KadryApplication.Controls.BaseFormFiltr

    ''' <summary>
    ''' Starts True so Fill does nothing until Execute receives "show". This keeps Load and early
    ''' tab events from running queries before the form is shown.
    ''' </summary>
    Dim _NoRefresh As Boolean = True
     
    Sub New()
        MyBase.New()
        InitializeComponent()

        dsGridList.Background2Color = False

    End Sub

    ''' <summary>
    ''' "show" clears the guard once, and from then on both "show" and "refresh" rebuild the grid.
    ''' Any other name only restacks the controls. The grid is brought forward first so that both
    ''' panels end up on top of it.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)

        Select Case ProcedureName
            Case "show"
                _NoRefresh = False
                Fill()


            Case "refresh"
                Fill()

        End Select

        Me.dsGridList.BringToFront()
        Me.XPanelFiltr.BringToFront()
        Me.XPanelTryb.BringToFront()

    End Sub

    ''' <summary>
    ''' Answers False for every Operation value.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Dim ret As Boolean = False


            Return ret

        End Get
    End Property

    ''' <summary>
    ''' The setter stores the mode, then disables the panel command that matches the active mode and
    ''' enables the other one, so only one of the two commands can be pressed at a time.
    ''' </summary>
    Protected Overrides Property ViewMode() As KadryApplication.Controls.BaseFormList.enViewMode
        Get
            Return priv_ViewMode
        End Get
        Set(ByVal Value As KadryApplication.Controls.BaseFormList.enViewMode)
            priv_ViewMode = Value

            If priv_ViewMode = enViewMode.Detail Then
                With Me.XPanelTryb
                    .CaptionText = "Tryb: detale"

                    XPanelTryb.Commands(0).Enabled = False
                    XPanelTryb.Commands(1).Enabled = True
                End With
            Else
                With Me.XPanelTryb
                    .CaptionText = "Tryb: lista"

                    XPanelTryb.Commands(0).Enabled = True
                    XPanelTryb.Commands(1).Enabled = False
                End With
            End If

        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the grid for the current tab. The criteria label shows the chosen employee or
    ''' department plus the period suffix. Columns are always defined before the DataTable is
    ''' loaded, because the grid is filled against those columns.
    ''' </summary>
    Private Sub Fill()
        If _NoRefresh Then Exit Sub

        Dim pl As New Place
        Dim dt As DataTable = Nothing
        Dim OkresID As Long = fMain.CurrentOkresID
        Dim ok As String

        ' An ID of -1 means no pay period exists, so the whole form is disabled. A later Fill that
        ' finds a period re-enables it in the Else branch.
        If OkresID = -1 Then
            MsgBox("Brak okresów płacowych", MsgBoxStyle.Critical, "Brak danych")
            Me.lblKryteria.Text = "Brak okresów płacowych"
            Me.Enabled = False
            Exit Sub
        Else
            If Me.Enabled = False Then Me.Enabled = True
        End If

        ' Builds a suffix such as " [year-month-period]" from the main form's date picker and its
        ' period list text.
        ok = " [" & fMain.DateTimePicker1.Value.Year & "-" & fMain.DateTimePicker1.Value.Month & "-" & fMain.lstOkresy.Text & "]"

        Dim okres As Place.structOkres = pl.OkresGetStruct(OkresID)

        ' Tab 0 depends on XPanelTryb: index 0 gives one employee's components in detail, and
        ' index 1 gives the same department table as tab 1, without the marking pass.
        Select Case TabControl1.SelectedIndex
            Case 0
                Select Case Me.XPanelTryb.CurrentIndex
                    Case 0
                        With Me.dsGridList
                            .Columns.Clear()
                            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 250, HorizontalAlignment.Left))
                            .Columns.Add(New dsGrid.ColumnHeader("Wartość", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                            .Columns.Add(New dsGrid.ColumnHeader("Grupa", 100, HorizontalAlignment.Left))
                            .Columns.Add(New dsGrid.ColumnHeader("Poziom", 100, HorizontalAlignment.Right, "", GetType(Integer)))
                            .Columns.Add(New dsGrid.ColumnHeader("Konto kosztów", 300, HorizontalAlignment.Left))
                        End With
                        lblKryteria.Text = fMain.PracownicyWybor1.cmbPracownicy.Text.Trim & ok
                        dt = pl.SkladnikiAnalizaDet(OkresID, fMain.PracownicyWybor1.CurrentID, XPanelFiltr.CurrentIndex)

                        ' Set after the columns are added, because column 2 ("Grupa") does not
                        ' exist before that.
                        dsGridList.Columns(2).Dictionary = pl.GrupySklListShort(0)

                    Case 1
                        lblKryteria.Text = fMain.PracownicyWybor1.CmbDzialy.Text.Trim & ok
                        dt = pl.SkladnikiAnaliza(OkresID, fMain.PracownicyWybor1.CurrentGroupID, XPanelFiltr.CurrentIndex)

                        With Me.dsGridList
                            .Columns.Clear()

                            Dim x As Integer
                            ' The grid gets one column fewer than the table. Grid column 0 gets a
                            ' fixed name header, and grid column x takes its header from table
                            ' column x+1. For example, a 6-column table gives x = 0..4: the name
                            ' header, then the names of table columns 2 to 5.
                            For x = 0 To dt.Columns.Count - 2
                                Select Case x
                                    Case 0
                                        .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 250, HorizontalAlignment.Left))
                                    Case Else
                                        .Columns.Add(New dsGrid.ColumnHeader(dt.Columns(x + 1).ColumnName, 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                                End Select
                            Next
                        End With
                End Select


            ' Same query and column building as tab 0 in mode 1. XPanelTryb is disabled on this
            ' tab.
            Case 1
                lblKryteria.Text = fMain.PracownicyWybor1.CmbDzialy.Text.Trim & ok
                dt = pl.SkladnikiAnaliza(OkresID, fMain.PracownicyWybor1.CurrentGroupID, XPanelFiltr.CurrentIndex)

                With Me.dsGridList
                    .Columns.Clear()

                    Dim x As Integer
                    For x = 0 To dt.Columns.Count - 2
                        Select Case x
                            Case 0
                                .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 250, HorizontalAlignment.Left))
                            Case Else
                                .Columns.Add(New dsGrid.ColumnHeader(dt.Columns(x + 1).ColumnName, 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                        End Select
                    Next
                End With


            ' Takes only the period, so the employee, department and filter selections are ignored
            ' here.
            Case 2
                With Me.dsGridList
                    .Columns.Clear()
                    .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 250, HorizontalAlignment.Left))
                    .Columns.Add(New dsGrid.ColumnHeader("Wartość", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Grupa", 100, HorizontalAlignment.Left))
                    .Columns.Add(New dsGrid.ColumnHeader("Poziom", 100, HorizontalAlignment.Right, "", GetType(Integer)))
                End With
                lblKryteria.Text = "Wspólne " & ok
                dt = pl.SkladnikiAnalizaDetWspolne(OkresID)


            ' The fourth ColumnHeader argument starts a new header group ("Pracownik", "Numer",
            ' "Dane podstawowe", "Składki ZUS - detale"). Columns with an empty group follow the
            ' group before them.
            Case 3
                With Me.dsGridList
                    .Columns.Clear()
                    .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 250, HorizontalAlignment.Left, "Pracownik"))
                    .Columns.Add(New dsGrid.ColumnHeader("Rachunku", 100, HorizontalAlignment.Left, "Numer"))
                    .Columns.Add(New dsGrid.ColumnHeader("Umowy", 100, HorizontalAlignment.Left))
                    .Columns.Add(New dsGrid.ColumnHeader("Brutto z VAT", 100, HorizontalAlignment.Right, "Dane podstawowe", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("VAT", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Brutto", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Koszty", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))

                    .Columns.Add(New dsGrid.ColumnHeader("Skł. ZUS", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Skł. zdrowot.", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Podatek", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Netto", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))

                    .Columns.Add(New dsGrid.ColumnHeader("Emerytalna", 100, HorizontalAlignment.Right, "Składki ZUS - detale", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Rent1", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Rent2", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Chorobowa", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Wypadkowa", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Zdrow. nalicz.", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("Zdrow. odlicz.", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("FP", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    .Columns.Add(New dsGrid.ColumnHeader("FGSP", 100, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                    
                End With
                lblKryteria.Text = fMain.PracownicyWybor1.CmbDzialy.Text.Trim & ok
                ' Unlike the other tabs, this passes the selected command's key converted to
                ' Integer, not its position. The first contract command passes 6, and the second
                ' passes 0. It also passes the period structure instead of its ID.
                dt = pl.SkladnikiAnalizaDetUmowyZlecenia(okres, fMain.PracownicyWybor1.CurrentGroupID, CInt(XPanelFiltr.CurrentExecuteName), True)


            ' Totals per cost account for the department. The filter and mode panels are disabled
            ' on this tab.
            Case 4
                With Me.dsGridList
                    .Columns.Clear()
                    .Columns.Add(New dsGrid.ColumnHeader("Konto kosztów", 300, HorizontalAlignment.Left))
                    .Columns.Add(New dsGrid.ColumnHeader("Wartość", 150, HorizontalAlignment.Right, "", GetType(System.Decimal)))
                End With

                lblKryteria.Text = fMain.PracownicyWybor1.CmbDzialy.Text.Trim & ok
                dt = pl.SkladnikiAnalizaDetKontaKosztowSUM(OkresID, fMain.PracownicyWybor1.CurrentGroupID, True)

        End Select


        Me.DsGridList.Fill(dt)

        ' Only tab 1 gets the marking pass, even though tab 0 in mode 1 shows the same data.
        Select Case TabControl1.SelectedIndex
            Case 1
                AnalizaTabeli()

        End Select



    End Sub


    ''' <summary>
    ''' _TrybPlaceUmowy still holds its default (Place) here, so the salary filter commands are
    ''' loaded. Fill is not called, since the guard is still set.
    ''' </summary>
    Private Sub frmPlaceAnaliza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillFIltr()

        Me.dsGridList.Visible = True
        Me.XPanelFiltr.BringToFront()
        Me.XPanelTryb.BringToFront()
    End Sub

    ''' <summary>
    ''' Lays out the tab control and the grid from the current client size. It is skipped in the
    ''' designer.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        If (DesignMode) Then Exit Sub

        Try
            Me.SuspendLayout()
            Me.TabControl1.Location = New Point(8, 32)
            ' Subtracting 2 * Left keeps equal margins on both sides. The bottom margin is 4
            ' pixels.
            Me.TabControl1.Size = New Size(ClientSize.Width - 2 * TabControl1.Left, ClientSize.Height - Me.TabControl1.Top - 4)

            ' The grid is a sibling laid over the tab control's page area, 22 pixels below its top
            ' so the tab headers stay visible. This is why Load and Execute bring it to the front.
            Me.dsGridList.Location = New Point(TabControl1.Left + 2, TabControl1.Top + 22)
            Me.dsGridList.Size = New Size(TabControl1.Width - 7, TabControl1.Height - 27)

        Catch
        Finally
            ' Any layout exception is swallowed, but Finally still resumes layout so the form is
            ' not left suspended.
            Me.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Records which command set the filter panel currently holds. Its default of Place matches the
    ''' set that Load creates.
    ''' </summary>
    Private _TrybPlaceUmowy As enTrybPlaceUmowy

    Private Enum enTrybPlaceUmowy
        Place
        UmowZlecenia
    End Enum

    ''' <summary>
    ''' Tabs 0 to 2 share the salary set, so moving between them keeps the current filter selection.
    ''' Tab 3 swaps in the contract set. Tab 4 leaves whichever set is loaded, because it ignores
    ''' the filter. Every change ends with Fill.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex
            Case 0
                If _TrybPlaceUmowy <> enTrybPlaceUmowy.Place Then
                    _TrybPlaceUmowy = enTrybPlaceUmowy.Place
                    FillFIltr()
                End If

                Me.XPanelFiltr.Enabled = True
                Me.XPanelTryb.Enabled = True

            Case 1
                If _TrybPlaceUmowy <> enTrybPlaceUmowy.Place Then
                    _TrybPlaceUmowy = enTrybPlaceUmowy.Place
                    FillFIltr()
                End If

                Me.XPanelFiltr.Enabled = True
                Me.XPanelTryb.Enabled = False

            Case 2
                If _TrybPlaceUmowy <> enTrybPlaceUmowy.Place Then
                    _TrybPlaceUmowy = enTrybPlaceUmowy.Place
                    FillFIltr()
                End If

                Me.XPanelFiltr.Enabled = False
                Me.XPanelTryb.Enabled = False

            Case 3
                If _TrybPlaceUmowy <> enTrybPlaceUmowy.UmowZlecenia Then
                    _TrybPlaceUmowy = enTrybPlaceUmowy.UmowZlecenia
                    FillFIltr()
                End If

                Me.XPanelFiltr.Enabled = True
                Me.XPanelTryb.Enabled = False

            Case 4
                Me.XPanelFiltr.Enabled = False
                Me.XPanelTryb.Enabled = False

        End Select

        Fill()
    End Sub

    ''' <summary>
    ''' Both sets reset the selection to their first command, and the caption matches it. Salary
    ''' keys equal their positions (0 to 10), so passing CurrentIndex works for them. Contract keys
    ''' begin at 6 and then run 0 to 5, so tab 3 reads the key instead.
    ''' </summary>
    Private Sub FillFIltr()

        Select Case _TrybPlaceUmowy
            Case enTrybPlaceUmowy.Place
                With Me.XPanelFiltr
                    .CaptionText = "Widok: Podstawowe"
                    .Commands.Clear()
                    .Commands.Add("Podstawowe", "0")
                    .Commands.Add("Wszystkie", "1")
                    .Commands.Add("Kalendarz", "2")
                    .Commands.Add("Nieobecności", "3")

                    .Commands.Add("Podstawy", "4")
                    .Commands.Add("Własne", "5")

                    .Commands.Add("Zasiłki", "6")
                    .Commands.Add("Podatki", "7")
                    .Commands.Add("ZUS", "8")
                    .Commands.Add("Do wypłaty", "9")
                    .Commands.Add("Potrącenia", "10")


                    .CurrentIndex = 0
                End With

            Case enTrybPlaceUmowy.UmowZlecenia
                With Me.XPanelFiltr
                    .CaptionText = "Widok: Wszystkie w miesiącu"
                    .Commands.Clear()
                    .Commands.Add("Wszystkie w miesiącu", "6")
                    .Commands.Add("Wszystkie w okresie", "0")
                    .Commands.Add("Umowa zlecenie", "1")
                    .Commands.Add("o dzieło", "2")
                    .Commands.Add("z przeniesieniem praw autorskich", "3")
                    .Commands.Add("prace org. stan. osób prawnych", "4")
                    .Commands.Add("Kontrakt menadżerski", "5")

                    .CurrentIndex = 0
                End With

        End Select
    End Sub

    ''' <summary>
    ''' Holds one distinct cell value and how many rows in the column contain it.
    ''' </summary>
    Private Structure sGrupowanie
        Dim value As Decimal
        Dim IloscWystapien As Integer

        ''' <summary>
        ''' Changes its own copy and returns it. The Hashtable holds a boxed copy, so the caller
        ''' must store the result back, as the counting loop does.
        ''' </summary>
        Function Increase() As sGrupowanie
            Me.IloscWystapien += 1
            Return Me
        End Function
    End Structure

    ''' <summary>
    ''' For each numeric column, counts how often each value occurs, then marks every row whose
    ''' value occurs in fewer than half the rows.
    ''' </summary>
    Private Sub AnalizaTabeli()

        With Me.DsGridList
            ' Starts at 1 so the name column is never counted.
            For c As Integer = 1 To .Columns.Count - 1
                Dim List As New Hashtable
                For i As Integer = 0 To .Items.Count - 1
                    Try
                        ' Cells that cannot be converted to Decimal throw. The empty Catch skips
                        ' them, so they are neither counted nor marked.
                        Dim tempV As Decimal = CDec(.Items(i).Column(c))
                        ' Values are grouped by their text, so two values count as equal only when
                        ' their text forms match, which keeps 1.0 and 1.00 apart.
                        Dim tempK As String = "K" & tempV

                        If List.Item(tempK) IsNot Nothing Then
                            Dim tempTN As sGrupowanie = CType(List.Item(tempK), sGrupowanie)
                            List.Item(tempK) = tempTN.Increase()

                        Else
                            Dim tempTN As New sGrupowanie
                            tempTN.value = tempV
                            tempTN.IloscWystapien = 1
                            List.Add(tempK, tempTN)

                        End If

                    Catch
                    End Try

                Next

                Dim lista As New Hashtable
                ' CInt rounds half to even. With 10 rows the limit is 5, so a value seen 4 times
                ' is marked and one seen 5 times is not. With 3 rows the limit is 2. With 1 row it
                ' is 0, and nothing is marked.
                Dim limit As Integer = CInt(50 / 100 * (.Items.Count))

                For Each grupowa As sGrupowanie In List.Values()
                    ' Every stored count is at least 1, so only the upper bound filters anything.
                    If grupowa.IloscWystapien > 0 AndAlso grupowa.IloscWystapien < limit Then
                        lista.Add("K" & grupowa.value, grupowa.IloscWystapien)
                    End If
                Next

                For i As Integer = 0 To .Items.Count - 1
                    Try
                        Dim tempV As Decimal = CDec(.Items(i).Column(c))
                        Dim tempK As String = "K" & tempV

                        If lista.ContainsKey(tempK) Then
                            ' Marks are never cleared in this pass, so a row stays marked if any
                            ' of its columns holds a rare value.
                            .Items(i).Marked = True

                        End If

                    Catch
                    End Try

                Next

            Next
        End With

    End Sub
End Class
