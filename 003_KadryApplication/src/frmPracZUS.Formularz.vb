' Loads and edits one employee's ZUS insurance record, or lists ZUS data for a group, based on the
' employee and group selected in fMain.PracownicyWybor1. Execute either loads one record through
' Manager (Detail view) or fills the grid (List view). Double-clicking a grid row switches to
' Detail and runs Execute again. The Load handler sets up Manager, the grid and the dictionaries
' before any of this runs. CommandClick first runs the base handling, then pre-fills dates on Add,
' or after a confirmed OK asks how the change is recorded and marks a "ZUA" or "ZWUA" document as
' needed.
Imports Lanlerix.Common.MyApplication
Imports Lanlerix.Controls
Imports Lanlerix.Controls.dsGrid
Imports Lanlerix.Controls.Stale

Partial Public Class frmPracZUS
    Inherits KadryApplication.Controls.BaseFormList

    ''' <summary>
    ''' Only "show" and "refresh" are handled; any other procedure name does nothing. ViewMode
    ''' decides whether a single employee or a group grid is loaded.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case enViewMode.Detail
                        With Manager
                            ' Manager reads the record through the "@id" parameter, so that
                            ' parameter must hold the selected employee before the Show command
                            ' runs.
                            .ParameterCollection("@id").Value = fMain.PracownicyWybor1.CurrentID
                            .CommandClick(Stale.CommandType.Show, "", False)
                        End With
                        Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
                    Case enViewMode.List
                        Dim ob As New Lanlerix.Kadry.Logic.Kadry
                        ' Grid rows come from the picker's current group id, and the caption shows
                        ' the department combo text.
                        DsGridList.Fill(ob.PracownikZUSDataForGrid(fMain.PracownicyWybor1.CurrentGroupID))
                        Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CmbDzialy.Text
                End Select
        End Select
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        ' Evaluated before the base call, so the Modified flags of the deregistration fields are
        ' read as they stand before the base command handling runs.
        Dim Wyrejestrowanie As Boolean = IsWyrejestrowanie()
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        ' The employee id comes from the same "@id" parameter that Execute sets in Detail view.
        Dim PracID As Long = Manager.ParameterCollection("@id").Value
        Select Case Command
            Case Stale.CommandType.Add
                PodpowiedzDaty(PracID)
            Case Stale.CommandType.OK
                ' Cancel is ByRef, so the base handler can veto the OK; the ZUS document is marked
                ' only when it did not.
                If Cancel = False Then
                    Dim ob As New Lanlerix.Kadry.Logic.ZUS
                    Dim OB2 As New ZusZmiany
                    Dim Nr As Integer
                    ' When a deregistration flag was switched on, the mode dialog gets a notice
                    ' text; otherwise it gets an empty string.
                    If Wyrejestrowanie Then
                        Nr = OB2.ShowTrybZmian("Nie wysłano jeszcze wyrejestrowania")
                    Else
                        Nr = OB2.ShowTrybZmian("")
                    End If
                    ' Nr = 2 skips marking entirely. For ZWUA, Nr = 3 passes 0 and any other value
                    ' passes -1; for ZUA, Nr is passed unchanged. Example: Nr = 1 passes -1 with
                    ' deregistration and 1 without.
                    If Nr <> 2 Then
                        If Wyrejestrowanie Then
                            ob.UstawKoniecznoscZUS("ZWUA", 0, 0, IIf(Nr = 3, 0, -1), PracID)
                        Else
                            ob.UstawKoniecznoscZUS("ZUA", 0, 0, Nr, PracID)
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The row's Key becomes the current employee id, so the Detail refresh loads that row's
    ''' record.
    ''' </summary>
    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        ViewMode = enViewMode.Detail
        fMain.PracownicyWybor1.CurrentID = Item.Key
        Execute("refresh")
    End Sub

    ''' <summary>
    ''' Only Edit is permitted; every other operation reports False.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Stale.Allow) As Boolean
        Get
            Select Case Operation
                Case Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property


    ''' <summary>
    ''' On every paint, the tab control is resized to fill the client area, using its Left offset as
    ''' the margin on the left, right and bottom. Example: with an 800x600 client area, Left 4 and
    ''' Top 30, the size becomes 792x566.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        TabControl1.Size = New System.Drawing.Size(ClientSize.Width - 2 * TabControl1.Left, ClientSize.Height - TabControl1.Top - TabControl1.Left)
    End Sub

    ''' <summary>
    ''' After the base switches modes, these deregistration fields are always forced read-only,
    ''' whichever mode is entered.
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        dsWYREJ_CHOR.Enabled = False
        dsWYREJ_CHOR_KOD.Enabled = False
        dsWYREJ_CHOROB_DATA.Enabled = False
        dsWYREJ_RENT.Enabled = False
        dsWYREJ_RENT_KOD.Enabled = False
        dsWYREJ_RENT_DATA.Enabled = False
        dsWYREJ_WYPAD.Enabled = False
        dsWYREJ_WYPAD_KOD.Enabled = False
        dsWYREJ_WYPAD_DATA.Enabled = False
        dsWYREJ_ZDROW.Enabled = False
        dsWYREJ_EMER.Enabled = False
    End Sub

    ''' <summary>
    ''' When this field raises its key-command event, the tab control moves to page 1. The two
    ''' handlers below do the same for pages 2 and 3.
    ''' </summary>
    Private Sub ds1_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsUbezpZdrow_DATAOBOW.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(1).Select()
    End Sub

    Private Sub ds2_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsPrzekroczeniPodstawyZUS.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 2
        TabControl1.TabPages(2).Select()
    End Sub

    Private Sub ds3_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsZUS_PPE.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 3
        TabControl1.TabPages(3).Select()
    End Sub

    ''' <summary>
    ''' Both insurance start dates are filled with the hire date only when both are empty; if either
    ''' already has text, neither is changed.
    ''' </summary>
    Private Sub PodpowiedzDaty(ByVal PracId As Long)
        If dsUbezpSpol_DATAOBOW.Text <> "" Or dsUbezpZdrow_DATAOBOW.Text <> "" Then
            Exit Sub
        End If
        Dim prac As New Lanlerix.Kadry.Logic.Kadry.cPracownik(PracId)
        dsUbezpSpol_DATAOBOW.Value = prac.DataZatrudnienia
        dsUbezpZdrow_DATAOBOW.Value = prac.DataZatrudnienia
    End Sub

    ''' <summary>
    ''' Returns True as soon as any of the seven flags is both modified and now True. Checking
    ''' Modified ignores flags that were already True before this edit.
    ''' </summary>
    Private Function IsWyrejestrowanie() As Boolean
        If dsWYREJ_CHOR.Modified AndAlso dsWYREJ_CHOR.Value Then
            Return True
        End If
        If dsWYREJ_EMER.Modified AndAlso dsWYREJ_EMER.Value Then
            Return True
        End If
        If dsWYREJ_RENT.Modified AndAlso dsWYREJ_RENT.Value Then
            Return True
        End If
        If dsWYREJ_UBSPOL.Modified AndAlso dsWYREJ_UBSPOL.Value Then
            Return True
        End If
        If dsWYREJ_UBZDROW.Modified AndAlso dsWYREJ_UBZDROW.Value Then
            Return True
        End If
        If dsWYREJ_WYPAD.Modified AndAlso dsWYREJ_WYPAD.Value Then
            Return True
        End If
        If dsWYREJ_ZDROW.Modified AndAlso dsWYREJ_ZDROW.Value Then
            Return True
        End If
        Return False
    End Function


    Private Sub frmPracDane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The financing, identifier and limit-exceeded combos are filled from the ZUS dictionary
        ' file, each from its own named section.
        Dim zdic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        Me.dsUbezpSpol_EMER_F.SetData(zdic.GetDictionaryTable("zus.finansowanie.1", "string"), False)
        Me.dsUbezpSpol_RENT_F.SetData(zdic.GetDictionaryTable("zus.finansowanie.2", "string"), False)
        Me.dsUbezpSpol_CHOR_F.SetData(zdic.GetDictionaryTable("zus.finansowanie.3", "string"), False)
        Me.dsUbezpSpol_WYPAD_F.SetData(zdic.GetDictionaryTable("zus.finansowanie.4", "string"), False)
        Me.dsZUS_IDENTYFIKATOR.SetData(zdic.GetDictionaryTable("zus.rodzaj.identyfikatora", "string"), False)
        Me.dsPrzekroczeniPodstawyZUS.SetData(zdic.GetDictionaryTable("zus.przekroczenie", "string"), False)

        Dim Dict As System.Data.DataTable
        Dim sql As New Lanlerix.Kadry.Logic.Kadry
        ' Manager is filled and then given TabPage1, TabPage3, TabPage4 and TabPage5 before the
        ' grid columns are initialised.
        sql.PracownikZUSFillManager(Manager)
        Manager.AddControls(Me.TabPage1, Me.TabPage3, Me.TabPage4, Me.TabPage5)
        sql.PracownikZUSInitGrid(DsGridList)

        ' DictionaryName tells dsZUS_CommandUp which dictionary its lookup dialog opens for each
        ' code field.
        Me.dsWYREJ_CHOR_KOD.DictionaryName = "kodwyrejestrowaniaubezpieczonego"
        Me.dsWYREJ_EMER_KOD.DictionaryName = "kodwyrejestrowaniaubezpieczonego"
        Me.dsWYREJ_RENT_KOD.DictionaryName = "kodwyrejestrowaniaubezpieczonego"
        Me.dsWYREJ_ZDROW_KOD.DictionaryName = "kodwyrejestrowaniaubezpieczonego"
        Me.dsWYREJ_WYPAD_KOD.DictionaryName = "kodwyrejestrowaniaubezpieczonego"

        Me.dsPracaSpec_KOD.DictionaryName = "kodpracyspec"
        Me.dsNIEZDOLNOSC_KOD.DictionaryName = "kodniezdolnosci"
        Me.dsKod_WYKSZTAL.DictionaryName = "kodwyksztalcenie"
        Me.dsKOD_POKREW.DictionaryName = "kodpokrewienstwa"
        Me.dsKasaCH_KOD.DictionaryName = "kodkasychorych"

        Dim dk As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dict = dk.GetDictionaryTable("logiczny", "string")
        ' Grid columns 3 to 6 display their values through the "logiczny" dictionary.
        Me.DsGridList.Columns(3).Dictionary = Dict
        Me.DsGridList.Columns(4).Dictionary = Dict
        Me.DsGridList.Columns(5).Dictionary = Dict
        Me.DsGridList.Columns(6).Dictionary = Dict

        ' Brings the mode panel and the grid in front of the other controls.
        Me.XPanelTryb.BringToFront()
        Me.DsGridList.BringToFront()

    End Sub

    Private Sub dsZUS_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles _
        dsWYREJ_WYPAD_KOD.CommandUp, _
        dsWYREJ_ZDROW_KOD.CommandUp, _
        dsWYREJ_RENT_KOD.CommandUp, _
        dsWYREJ_EMER_KOD.CommandUp, _
        dsWYREJ_CHOR_KOD.CommandUp, _
        dsPracaSpec_KOD.CommandUp, _
        dsNIEZDOLNOSC_KOD.CommandUp, _
        dsKasaCH_KOD.CommandUp

        ' Opens the lookup with the sender's own dictionary and current text, then writes the
        ' chosen code back. Sender is typed as Object, so these member calls are late-bound.
        Dim Dict As New frmZusDictionary
        Dict.ShowDictionary(Sender.dictionaryname, Sender.Text)
        Sender.Text = Dict.KodZUS
        Dict.Close()
    End Sub

    ''' <summary>
    ''' Builds the insurance code in three steps: the code chosen from "tytulubezpieczenia", then
    ''' the codes from "kodtytulubezp1" and "kodtytulubezp2" appended in that order.
    ''' </summary>
    Private Sub dsZUSKOD_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsKOD_UBEZPIECZENIA.CommandUp
        Dim Dict As frmZusDictionary
        Dim Tmp2 As String = ""
        Dict = New frmZusDictionary
        Dict.ShowDictionary("tytulubezpieczenia", "")
        Tmp2 = Dict.KodZUS
        Dict.Close()

        Dict = New frmZusDictionary
        Dict.ShowDictionary("kodtytulubezp1", "")
        Tmp2 &= Dict.KodZUS
        Dict.Close()

        Dict = New frmZusDictionary
        Dict.ShowDictionary("kodtytulubezp2", "")
        Dim Kod As String = Dict.KodZUS
        Tmp2 &= Kod
        Dict.Close()

        Sender.Text = Tmp2
        Dim ob As Lanlerix.Kadry.Logic.Kadry
        ' Only the third chosen code is checked; "2" or "3" sets the employee's daily working-time
        ' norm to 7 and shows a message to the user.
        Select Case Kod
            Case "2", "3"
                ob = New Lanlerix.Kadry.Logic.Kadry
                ob.PracownikChangeDziennaNormaCZP(Manager.ParameterCollection("@id").Value, 7D)
                MessageBox.Show("Dokonano zmiany dziennej normy czasu pracy dla urlopu", _
                                 "Urlop", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select

    End Sub

    Private Sub dsKOD_UBEZPIECZENIA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsKOD_UBEZPIECZENIA.Leave
        Select Case CurrentCommandMode
            Case Stale.CommandMode.Add, Stale.CommandMode.Edit

                Dim s As String = dsKOD_UBEZPIECZENIA.Value

                ' Codes of four characters or fewer are ignored; otherwise the first four
                ' characters pick the preset. Example: "051110" becomes "0511".
                If s.Length > 4 Then s = s.Substring(0, 4) Else Exit Sub

                Select Case s
                    ' Each preset sets the four financing combos and both boolean combos; any
                    ' other prefix leaves all of them untouched.
                    Case "0510", "0543", "0560", "0561", "0570"

                        dsUbezpSpol_EMER_F.Value = 3
                        dsUbezpSpol_RENT_F.Value = 3
                        dsUbezpSpol_CHOR_F.Value = 0
                        dsUbezpSpol_WYPAD_F.Value = 2
                        DsComboBoxBool1.Value = True
                        DsComboBoxBool2.Value = False
                    Case "0511"

                        dsUbezpSpol_EMER_F.Value = 2
                        dsUbezpSpol_RENT_F.Value = 2
                        dsUbezpSpol_CHOR_F.Value = 2
                        dsUbezpSpol_WYPAD_F.Value = 0
                        DsComboBoxBool1.Value = True
                        DsComboBoxBool2.Value = False
                End Select

        End Select
    End Sub

    Private Sub dszawod_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsKOD_ZAWODU.CommandUp
        Dim Dict As New frmZusDictionary
        ' This lookup reads a separate file from the current directory instead of the dialog's
        ' default dictionary.
        Dict.ZusFileName = CurrentDirectory() & "Kadrydictionaryzus2.xml"
        Dict.ShowDictionary("kodyzawodow", "")
        dsKOD_ZAWODU.Value = Dict.KodZUS
        Dict.Close()
    End Sub

    ''' <summary>
    ''' Only in Add or Edit mode, this value is copied into the four social insurance fields and
    ''' both boolean combos.
    ''' </summary>
    Private Sub dsZGLOS_SPOL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsZGLOS_SPOL.Leave
        Select Case CurrentCommandMode
            Case Stale.CommandMode.Add, Stale.CommandMode.Edit
                dsUbezpSpol_EMER.Value = dsZGLOS_SPOL.Value
                dsUbezpSpol_RENT.Value = dsZGLOS_SPOL.Value
                dsUbezpSpol_CHOR.Value = dsZGLOS_SPOL.Value
                dsUbezpSpol_WYPAD.Value = dsZGLOS_SPOL.Value
                DsComboBoxBool1.Value = dsZGLOS_SPOL.Value
                DsComboBoxBool2.Value = dsZGLOS_SPOL.Value
        End Select
    End Sub

End Class
