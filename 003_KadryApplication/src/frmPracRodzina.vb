' Shows and edits the family members of the employee currently selected in the main window's
' picker. On "refresh" or "show", Execute loads either the detail list or the grid for that
' employee and the active filter key. It then seeds default values for new records from the
' employee: surname, address and one stored field. On load the form wires the manager and grid,
' adds five filter commands and attaches dictionary tables. After an accepted OK with report type
' 1, the form flags a ZUS requirement under one of two codes, chosen by the different-address
' checkbox.
Imports Lanlerix.Kadry
Imports Lanlerix.Common.Xml
Imports Lanlerix.Controls

Public Class frmPracRodzina
    Inherits Controls.BaseFormSplit

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' ProcedureName is lowercased first, so matching ignores case; any other name does nothing.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim lPracownik As Logic.Kadry.cPracownik

        Select Case ProcedureName.ToLower
            Case "refresh", "show"
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' Only Detail mode sets @prac_id. CommandClick reads it after OK, so it
                        ' holds the employee last shown in Detail mode.
                        Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID
                        With New Logic.Kadry
                            FillList(.RodzinaListShort(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey), False)
                        End With
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        With New Logic.Kadry
                            DsGridList.Fill(.RodzinaDataForGrid(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey))
                        End With
                End Select
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text

                ' Any exception here is swallowed. Defaults assigned before the failure stay, and
                ' the rest keep whatever value they had before.
                Try
                    ' Aktualny pracownik
                    Me.dsNAZWISKO.DefaultValue = fMain.PracownicyWybor1.cmbPracownicy.Text.Split(" "c)(0)
                    lPracownik = New Logic.Kadry.cPracownik(fMain.PracownicyWybor1.CurrentID)
                    ' Adres pracownika
                    Me.dsGMINADZIELNICA.DefaultValue = lPracownik.GminaDzielnica
                    Me.dsKOD.DefaultValue = lPracownik.Kod
                    Me.dsMIASTO.DefaultValue = lPracownik.Miasto
                    Me.dsNRDOMU.DefaultValue = lPracownik.NumerDomu
                    Me.dsNRMIESZKANIA.DefaultValue = lPracownik.NumerLokalu
                    Me.dsULICA.DefaultValue = lPracownik.Ulica
                    ' Dane UZUS
                    Me.dsUPR_Datauzysk.DefaultValue = lPracownik.Field("UbezpZdrow_DATAOBOW", "")
                Catch
                End Try

        End Select

    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' A caller's False becomes True when either name field was modified, so a name edit forces
        ' a parent refresh. A True passed in stays True.
        If State = False AndAlso (Me.dsNAZWISKO.Modified Or Me.dsIMIE1.Modified) Then
            State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        Dim lComm As Lanlerix.Controls.Stale.CommandMode
        lComm = Manager.CurrentCommandMode
        ' Base processing runs first and may set Cancel, which the check below depends on.
        MyBase.CommandClick(Command, OptionalParameter, Cancel)

        If Command = Lanlerix.Controls.Stale.CommandType.OK And Cancel = False Then
            ' Only report type 1 triggers the ZUS flag. Other types save without it.
            If dsUpr_typ.Value = 1 Then
                Dim lPrac_ID As Long = Manager.ParameterCollection("@prac_id").Value
                Dim lZUS As New Logic.ZUS()
                If Me.dsInnyAdres.Value = True Then
                    lZUS.UstawKoniecznoscZUS("ZCNA", 0, 0, 0, lPrac_ID)
                Else
                    lZUS.UstawKoniecznoscZUS("ZCZA", 0, 0, 0, lPrac_ID)
                End If
            End If
        End If

    End Sub

#Region "Kadry UP"
    ''' <summary>
    ''' The custom key event on the document-number field jumps to the second tab, continuing entry
    ''' there.
    ''' </summary>
    Private Sub ds1_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsDokNumer.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages.Item(1).[Select]()
    End Sub

    ''' <summary>
    ''' Likewise, the notification field's key event jumps to the third tab.
    ''' </summary>
    Private Sub ds2_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsdopowiadomienia.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 2
        TabControl1.TabPages.Item(2).[Select]()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oKadry As New Logic.Kadry()
        oKadry.RodzinaFillManager(Manager)
        Manager.AddControls(TabPage1, TabPage2, TabPage3)
        oKadry.RodzinaInitGrid(DsGridList)
        With XPanelFiltr
            .CaptionText = "Widok: Wszyscy"
            .Commands.Add("Wszyscy", "0", 0, True, True)
            .Commands.Add("Ten sam adres", "1", 0, True, True)
            .Commands.Add("Inny adres", "2", 0, True, True)
            .Commands.Add("Uprawnione do ZUS", "3", 0, True, True)
            .Commands.Add("Do powiadomienia", "4", 0, True, True)
        End With

        Dim od As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim st As DataTable
        st = od.GetDictionaryTable("rodzajedokumentow", "string")
        dsDokRodz.SetData(st, False)
        ' The same document-type table backs both the editor dropdown and grid column 4, so both
        ' show the same text for a stored code.
        Me.DsGridList.Columns(4).Dictionary = st
        dsUpr_typ.SetData(od.GetDictionaryTable("zus.rodzajezgloszen", "string"), False)

        Dim odZUS As New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        Dim stZUS As DataTable

        stZUS = odZUS.GetDictionaryTable("kodpokrewienstwa", "string")
        ' Grid column 6 decodes relationship codes from the separate ZUS dictionary file.
        Me.DsGridList.Columns(6).Dictionary = stZUS

        dsNiepelnosprawnosc_KOD.DictionaryName = "kodtytulubezp2"
        dsPOKREWIENSTWO.DictionaryName = "kodpokrewienstwa"
    End Sub
#End Region

    ''' <summary>
    ''' Both ZUS code fields share one picker through late binding: the sender's DictionaryName
    ''' selects the list, its text is the starting value, and KodZUS overwrites it.
    ''' </summary>
    Private Sub dsPOKREWIENSTWO_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsPOKREWIENSTWO.CommandUp, dsNiepelnosprawnosc_KOD.CommandUp
        With New frmZusDictionary()
            .ShowDictionary(Sender.dictionaryname, Sender.Text)
            Sender.Text = .KodZUS
            .Close()
        End With
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Resized on every paint to keep equal margins, e.g. a panel 600 wide with Left 8 gives
        ' width 584.
        TabControl1.Size = New Size(Panel1.Width - 2 * TabControl1.Left, Panel1.Height - TabControl1.Top * 2)
    End Sub

    Private Sub dsPESEL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsPESEL.Leave
        ' The birth date is derived from PESEL only when still empty, so a date typed by the user
        ' is never overwritten; conversion errors are ignored.
        If dsDATAURODZ.Text = "" Then
            With New Logic.Kadry
                Try
                    dsDATAURODZ.Value = .DataZPesel(sender.text)
                Catch
                End Try
            End With
        End If
    End Sub
End Class
