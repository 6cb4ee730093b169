' Company data form: it shows and edits the firm's single record through the base form's manager,
' along with a list of bank accounts and a set of typed addresses. After each save that succeeds,
' it asks for a ZUS change mode and records which declaration is needed. Execute loads everything
' in a fixed order: the firm check, the main record, the accounts, the first address row and then
' the owner label. Addresses use their own manager, _AdresyManager, which follows the main edit
' mode and the row last shown (_AdresLastIndex). Lookup buttons on code fields open dictionary
' dialogs and write the chosen code back into the field.
Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Partial Public Class frmDaneFirmy
    Inherits KadryApplication.Controls.BaseFormList

    ''' <summary>
    ''' Only "show" and "refresh" are handled. AdresShow(0) needs at least one row in the address
    ''' grid, which Load fills.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                FirmaLogic.TestIsFirmaCreated()
                MyBase.Manager.CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                RachunkiShow()
                AdresShow(0)
                WlascicielShow()
        End Select
    End Sub

    ''' <summary>
    ''' Edit is the only command allowed, so the firm record can be edited but never added or
    ''' deleted from here.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' XPanelTryb stays disabled in both modes. Account operations are enabled only while editing,
    ''' and the address manager is switched in step through AdresyEdit.
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        Me.XPanelTryb.Enabled = False
        Me.xpOperacje.Enabled = EditMode

        AdresyEdit(EditMode)
    End Sub

    Public Overrides Overloads Sub CommandClick( _
ByVal Command As Lanlerix.Controls.Stale.CommandType, _
ByVal OptionalParameter As String, _
ByRef Cancel As Boolean)
        ' Reshowing the current address row saves the address being edited (see AdresShow) before
        ' the main record is saved.
        If Command = Lanlerix.Controls.Stale.CommandType.OK Then Me.AdresShow(Me._AdresLastIndex)
        ' This is read before the base handler processes the command, so it reflects the edits to
        ' name, short name, NIP or REGON made before the save.
        Dim zmianaDanych As Boolean = Me.IsZmianaDanychIdentyfikacyjnych
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        ' A save cancelled by the base handler (failed validation or update) stored nothing to declare.
        If Command = Lanlerix.Controls.Stale.CommandType.OK AndAlso Not Cancel Then
            Dim TrybZmian As ZusZmiany = New ZusZmiany
            Dim dec As ZUS = New ZUS

            ' ZUSWyrejestrowanie is raised by the deregistration-code lookup. In that case ZWPA is
            ' recorded, with the fourth argument True when the chosen mode is below 3.
            If Me.ZUSWyrejestrowanie Then
                Dim tryb As Integer = TrybZmian.ShowTrybZmian("Nie wysłano jeszcze wyrejestrowania")

                dec.UstawKoniecznoscZUS("ZWPA", 0, 0, IIf(tryb < 3, True, False), 0)
            Else
                Dim tryb As Integer = TrybZmian.ShowTrybZmian("Nie wysłano jeszcze zgłoszenia")
                ' Mode 2 records nothing. A changed identifier with any mode but 3 gives ZIPA,
                ' with the mode in the third argument when czyFizyczna is True and in the second
                ' otherwise; for example, True with mode 1 gives ("ZIPA", 0, 1, 0, 0). Mode 3
                ' gives ZFA or ZPA with -1. Any other case gives ZFA or ZPA with the mode in the
                ' third argument.
                If tryb <> 2 Then
                    ' True picks ZFA and the third-argument slot for ZIPA; False picks ZPA and the
                    ' second slot.
                    Dim czyFizyczna As Boolean = CBool(Me.dsRODZAJ.Value)

                    If zmianaDanych And Not tryb = 3 Then
                        dec.UstawKoniecznoscZUS("ZIPA", IIf(czyFizyczna, 0, tryb), IIf(czyFizyczna, tryb, 0), 0, 0)
                    ElseIf tryb = 3 Then
                        dec.UstawKoniecznoscZUS(IIf(czyFizyczna, "ZFA", "ZPA"), -1, 0, 0, 0)
                    Else
                        dec.UstawKoniecznoscZUS(IIf(czyFizyczna, "ZFA", "ZPA"), 0, tryb, 0, 0)
                    End If
                End If
            End If
            fMain.ShowFirmName()
        End If
    End Sub

    ''' <summary>
    ''' True when any of the four identification fields is modified; this decides between ZIPA and
    ''' ZFA/ZPA after a save.
    ''' </summary>
    Private Function IsZmianaDanychIdentyfikacyjnych() As Boolean
        If Me.dsNAZWA.Modified Then
            Return True
        ElseIf Me.dsNAZWASKR.Modified Then
            Return True
        ElseIf Me.dsNIP.Modified Then
            Return True
        ElseIf Me.dsREGON.Modified Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Operation keys "0", "1" and "3" become the ExecuteName values in xpOperacje_CommandClick.
    ''' The keyless entry between them is not handled there.
    ''' </summary>
    Private Sub frmDaneFirmy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblKryteria.Text = "Dane firmy"

        With Me.xpOperacje
            .Commands.Add("Otwórz nowe", "0", 0, True, True)
            .Commands.Add("Zamknij konto", "1", 0, True, True)
            .Commands.Add("", 8)
            .Commands.Add("Usuń inf. o zmianach", "3", 0, True, True)
        End With
        With Me.dsgRachunki
            'Kasuje zawartość grida
            .NoRefresh = True
            .Columns.Clear()
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Numer rachunku", 400, HorizontalAlignment.Left, "Lista rachunków"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Status", 100, HorizontalAlignment.Center))
            .NoRefresh = False
        End With

        With Me.dsgAdresy
            'Tworzy kolumny.. 
            .NoRefresh = True
            .Columns.Clear()
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Rodzaj", 160, HorizontalAlignment.Left, "Lista adresów"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Status", 80, HorizontalAlignment.Center))
            ' This zero-width column holds the address record ID read by AdresShow, AdresyEdit and
            ' AdresDelete. An ID of 0 means the row's type has no stored address yet.
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("ID", 0, HorizontalAlignment.Center))
            .NoRefresh = False
            Me.FillAdresy()
        End With

        Me.XPanelTryb.Enabled = False
        FirmaLogic.FirmaFillManager(MyBase.Manager)
        MyBase.Manager.AddControls(Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPageRachunki, Me.TabPage6, Me.TabPage7)
        'Wypełnij teksty
        Dim Dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")

        Me.dsRODZAJ.SetData(Dic.GetDictionaryTable("logiczny2", "string"), False)
        ' The address manager gets Panel1's controls and its field setup here, before Execute's
        ' AdresShow(0) uses it.
        Me.AdresyInit()

        'US_ID
        Dim bznsm As New Lanlerix.Kadry.Logic.CalritixCommon
        Me.dsUS_ID.SetData(bznsm.UrzedySkarboweListShort(0), False)

        ' DictionaryName is read back by the shared lookup handler ddskodformaprawna_CommandUp,
        ' which passes it to frmZusDictionary.
        Me.ddskodformaprawna.DictionaryName = "formaprawna"
        Me.Dskodszczegolowaformaprawna.DictionaryName = "szczegolowaformaprawna"
        Me.dskodformawlasnosci.DictionaryName = "formawlasnosci"
        Me.dskodwielokoscpracodawcy.DictionaryName = "wielkoscpracodawcy"
    End Sub
    ''' <summary>
    ''' The grid is cleared and rebuilt from FirmaLogic each time; every operation from the
    ''' operations panel ends here.
    ''' </summary>
    Public Sub RachunkiShow()
        Me.dsgRachunki.Items.Clear()
        Me.dsgRachunki.Fill(FirmaLogic.RachunkiBankoweForm)
        Me.dsgRachunki.Refresh()
    End Sub

    ''' <summary>
    ''' Spaces are removed and the text is cut to 36 characters, then split into the first two
    ''' characters followed by groups of four. For example, "12345678901234" becomes "12 3456 7890
    ''' 1234". Trim removes the trailing space left when exactly two characters remain.
    ''' </summary>
    Public Function RachunekFormat(ByVal Numer As String) As String
        Numer = Numer.Replace(" ", "")
        If Numer.Length > 36 Then Numer = Numer.Substring(0, 36)
        ' A number of fewer than 2 characters has no groups and is returned as it is.
        If Numer.Length < 2 Then Return Numer

        Dim Nowy As String = Numer.Substring(0, 2) & " "
        Numer = Numer.Substring(2)
        While Numer.Length > 0
            If Numer.Length > 4 Then
                Nowy &= Numer.Substring(0, 4) & " "
                Numer = Numer.Substring(4)
            Else
                Nowy &= Numer
                Numer = ""
            End If
        End While
        Return Nowy.Trim
    End Function
#Region "Adres"
    Public Sub AdresyInit()
        Me._AdresyManager.AddControls(Me.Panel1)
        Me.FirmaLogic.FirmaFillAdresyManager(Me._AdresyManager)
    End Sub

    Public Sub FillAdresy()
        Me.dsgAdresy.Fill(FirmaLogic.AdresyFormaList())
    End Sub
    Private Sub AdresShow(ByVal Index As Integer)
        Me.lblAdresTyp.Text = Me.dsgAdresy.Items(Index).Column(0)
        If Me._AdresLastIndex <> -1 Then
            If Not Me._AdresyManager.FieldsEmpty AndAlso Me._AdresyManager.EditMode Then
                Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.OK, "", False)
                Me.FillAdresy()
            End If
        End If
        Dim ID As Long = CLng(Me.dsgAdresy.Items(Index).Column(2))
        Dim typ As Integer = CInt(Me.dsgAdresy.Items(Index).Key)
        ' Keys above 4 share type 4; for example, key 6 is queried as @typ 4.
        If typ > 4 Then typ = 4
        Me._AdresyManager.ParameterCollection("@id").Value = ID
        Me._AdresyManager.ParameterCollection("@typ").Value = typ

        If MyBase.Manager.EditMode Then
            If ID = 0 Then
                Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Add, "", False)
            Else
                Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Edit, "", False)
            End If
        Else
            Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
        End If
        Me._AdresLastIndex = Index
    End Sub

    ''' <summary>
    ''' This depends on AdresShow having set _AdresLastIndex to a valid row. Leaving edit mode
    ''' cancels the address edit, and the delete link works only in edit mode.
    ''' </summary>
    Private Sub AdresyEdit(ByVal EditMOde As Boolean)
        If EditMOde Then
            ' Create or Edit is chosen from the ID of the address row shown.
            Dim ID As Long = CLng(Me.dsgAdresy.Items(Me._AdresLastIndex).Column(2))
            If ID = 0 Then
                Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Add, "", False)
            Else
                Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Edit, "", False)
            End If
        Else
            Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Cancel, "", False)
        End If
        Me.lblAdresDelete.Enabled = EditMOde
    End Sub

    Private Sub AdresDelete()
        Dim ID As Long = CLng(Me.dsgAdresy.Items(Me._AdresLastIndex).Column(2))
        ' Only a stored address (ID above 0) can be deleted; on a row with ID 0 nothing happens.
        If ID > 0 Then
            Dim Cancel As Boolean = False
            Me._AdresyManager.CommandClick(Lanlerix.Controls.Stale.CommandType.Delete, "", Cancel)
            ' The list is refilled and the address row just deleted is reshown, only when the
            ' delete went through.
            If Not Cancel Then
                Me.FillAdresy()
                Me.AdresShow(Me._AdresLastIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ExecuteName is compared with integers, so the keys "0", "1" and "3" select the cases. A
    ''' completed case ends with RachunkiShow, but a blank input or a missing selection exits early
    ''' without refreshing.
    ''' </summary>
    Private Sub xpOperacje_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles xpOperacje.CommandClick
        '"0", "Otwórz nowe", "1", "Zakmnij konto", 
        '"3", "Usun inf. o zmianach"
        Dim nBankAccount As String
        Select Case ExecuteName
            Case 0
                nBankAccount = InputBox("Wprowadź numer rachunku bankowego", "Numer rachunku")
                ' A cancelled InputBox returns an empty string, so no account is added.
                If nBankAccount.Trim = "" Then Exit Sub

                nBankAccount = RachunekFormat(nBankAccount)
                FirmaLogic.RachunekBankowyAdd(nBankAccount)

            Case 1
                If Me.dsgRachunki.SelectedItem Is Nothing Then
                    MsgBox("Nie wybrano elementu", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' The grid row key holds the account ID passed to the delete.
                Dim IDData As Long = CLng(Me.dsgRachunki.SelectedItem.Key)
                FirmaLogic.RachunekBankowyDelete(IDData)

            Case 3
                ' Only a Yes answer to the question about an issued ZBA declaration clears the
                ' recorded account changes.
                If MsgBox("Wystawiłeś już deklarację ZUS ZBA opisującą zmiany w rachunkach", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.FirmaLogic.RachunkiBankoweDeleteChanges()
                End If
        End Select
        Me.RachunkiShow()
    End Sub

    Private Sub dsRODZAJ_TextChanged( _
    ByVal sender As Object, ByVal e As System.EventArgs) Handles dsRODZAJ.TextChanged, dsRODZAJ.SelectionChangeCommitted
        ' This runs on both text change and committed selection, so the panel and the owner label
        ' follow the value.
        Dim fizyczna As Boolean = CBool(Me.dsRODZAJ.Value)
        Me.panFizyczna.Visible = fizyczna
        Me.WlascicielShow()
    End Sub

    Private Sub dsgAdresy_SelectedItemChanged(ByVal ItemIndex As Integer) Handles dsgAdresy.SelectedItemChanged
        If ItemIndex <> -1 Then AdresShow(ItemIndex)
    End Sub
#End Region

    Private Sub dsGminakod_CommandUp( _
    ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsGminakod.CommandUp
        ' Only an OK result copies the municipality code and the three place names into their
        ' fields.
        Dim slownik As New frmKodyGmin
        slownik.ShowDialog()
        Dim OldString As String = ""
        If slownik.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.dsGminakod.Value = slownik.KodGminy
            Me.dsWOJEWODZTWO.Value = slownik.Wojewodztwo
            Me.dsPOWIAT.Value = slownik.Powiat
            Me.dsGMINADZIELNICA.Value = slownik.Gmina
        End If
        slownik.Close()
        slownik.Dispose()
    End Sub

    Private Sub dsUprawnienieKod_CommandUp( _
    ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsUprawnienieKod.CommandUp
        Dim slownik As New frmZusDictionary
        ' The dialog opens with the field's current text, and its KodZUS replaces that text. The
        ' NFZ, deregistration, ZPCHR and form lookups work the same way.
        slownik.ShowDictionary("koduprawnienia", Sender.Text)
        Sender.Text = slownik.KodZUS
        slownik.Close()
    End Sub

    Private Sub dsNFZ_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsNFZ.CommandUp
        Dim slownik As New frmZusDictionary
        slownik.ShowDictionary("kodkasychorych", Sender.Text)
        Sender.Text = slownik.KodZUS
        slownik.Close()
    End Sub

    Private Sub dsWYREJ_KOD_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsWYREJ_KOD.CommandUp
        Dim slownik As New frmZusDictionary
        slownik.ShowDictionary("kodwyrejestrowaniaplatnika", Sender.Text)
        Sender.Text = slownik.KodZUS
        slownik.Close()
        ' This is set whenever this picker is opened, so the next successful OK records ZWPA
        ' instead of ZIPA, ZFA or ZPA.
        Me.ZUSWyrejestrowanie = True
    End Sub

    Private Sub dsZUS_CommandUp( _
ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsZPCHR_TYP.CommandUp
        Dim slownik As New frmZusDictionary
        slownik.ShowDictionary("zpchr.typ", Sender.Text)
        Sender.Text = slownik.KodZUS
        slownik.Close()
    End Sub

    ''' <summary>
    ''' The custom key on REGON jumps to tab 1; the REPREZENTANT and NFZ handlers do the same for
    ''' tabs 3 and 6.
    ''' </summary>
    Private Sub Ds1_KeyDown(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsREGON.OnProcessCmdKeyMy
        Me.TabControl1.SelectedIndex = 1
        Me.TabControl1.TabPages(1).Select()
    End Sub

    Private Sub ds2_KeyUp(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys)
        Me.TabControl1.SelectedIndex = 2
        Me.TabControl1.TabPages(2).Select()
    End Sub

    Private Sub ds3_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsREPREZENTANT.OnProcessCmdKeyMy
        Me.TabControl1.SelectedIndex = 3
        Me.TabControl1.TabPages(3).Select()
    End Sub

    Private Sub ds4_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsNFZ.OnProcessCmdKeyMy
        Me.TabControl1.SelectedIndex = 6
        Me.TabControl1.TabPages(6).Select()
    End Sub

    ''' <summary>
    ''' With dsRODZAJ False the label shows the not-applicable text. Otherwise the owner text comes
    ''' from Kadry, and an empty result is replaced with a prompt to mark the owner in the employee
    ''' records.
    ''' </summary>
    Private Sub WlascicielShow()
        If Me.dsRODZAJ.Value = False Then
            Me.lblWlasciciel.Text = "Nie dotyczy"
        Else
            Dim bz As New Kadry

            Me.lblWlasciciel.Text = bz.PracownikWlascicelString
            If Me.lblWlasciciel.Text = "" Then
                If Me.dsRODZAJ.Value = True Then
                    Me.lblWlasciciel.Text = "Nie zdefiniowany." & vbCrLf & _
                    "Proszę wprowadzić właściciela do kartoteki pracowników (zaznaczając odpowiednią kategorię) !!!"
                Else
                    Me.lblWlasciciel.Text = "Nie zdefiniowany." & vbCrLf & _
                    "Właścicieli wprowadzamy w danych pracownika, zaznaczając odpowiednią kategorię."
                End If
            End If
        End If
    End Sub
    Private Sub LinkLabel1_LinkClicked( _
    ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAdresDelete.LinkClicked
        AdresDelete()
    End Sub

    ''' <summary>
    ''' One handler serves four fields; each control's DictionaryName, set in Load and read
    ''' late-bound from Sender, picks the dictionary.
    ''' </summary>
    Private Sub ddskodformaprawna_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles Dskodszczegolowaformaprawna.CommandUp, dskodformawlasnosci.CommandUp, dskodwielokoscpracodawcy.CommandUp, ddskodformaprawna.CommandUp
        Dim slownik As New frmZusDictionary
        slownik.ShowDictionary(Sender.dictionaryname, Sender.Text)
        Sender.Text = slownik.KodZUS
        slownik.Close()
    End Sub
End Class
