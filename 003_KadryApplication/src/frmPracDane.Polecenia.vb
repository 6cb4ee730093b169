' Maintains one employee's personal record as either a filtered list or a single-record detail
' view, switching between them by double-clicking in the list. Execute reloads the current view
' using the employee or group selected on the main form. CommandClick wraps the base command
' handling: it runs the delete confirmation, the licence headcount check and the identity-change
' check before the base handler, and runs the ZUS, pay, work-calendar and employment-history
' follow-ups after it. It sets the shared ZmianaDanychIdentyfikacyjnych flag before the base call
' and clears it again on every path that reaches the end of the method.
Partial Public Class frmPracDane
    Inherits KadryApplication.Controls.BaseFormFiltr

#Region "Overrides"

    ''' <summary>
    ''' When State is already True it passes straight to the base class; otherwise a pending surname
    ''' edit is enough to mark the form as changed before passing State on.
    ''' </summary>
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        'tylko dla nazwiska jest sledzenie zmian, bo UWP dziala wtedy uruchamiane jest automatyczna zmiana stanu
        If State = True Then GoTo L_Parent
        If dsNAZWISKO.Modified Then State = True
L_Parent:
        MyBase.Manager_ParentRefresh(State)
    End Sub

    ''' <summary>
    ''' Only "show" and "refresh" do anything. Both reload the group list and then rebuild whichever
    ''' view is active, using the main form's employee selector as the source of the ID or group.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim d As Lanlerix.Kadry.Logic.Kadry
        Select Case ProcedureName
            Case "show", "refresh"


                d = New Lanlerix.Kadry.Logic.Kadry

                Dsgrupa_id.Items.Clear()
                Dsgrupa_id.SetData(d.GrupyList)

                Select Case ViewMode
                    ' Detail view loads one record by putting the selected employee's ID into the
                    ' manager's @id parameter and issuing a Show command.
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        With Manager
                            .ParameterCollection("@id").Value = modMain.fMain.PracownicyWybor1.CurrentID
                            .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                        End With
                        lblKryteria.Text = "Dla: " & modMain.fMain.PracownicyWybor1.cmbPracownicy.Text
                    ' List view rebuilds the grid columns for the current filter key before
                    ' filling rows for the selected group, so switching filter views also changes
                    ' the columns.
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        d.PracownikInitGrid(DsGridList, CurrentFiltrKey)
                        DsGridList.Fill(d.PracownikDataForGrid(modMain.fMain.PracownicyWybor1.CurrentGroupID, CurrentFiltrKey))
                        lblKryteria.Text = "Dla: " & modMain.fMain.PracownicyWybor1.CmbDzialy.Text
                End Select
        End Select
    End Sub


    Protected Overrides Sub XpanelFiltrClick(ByVal ExecuteName As String, ByRef Cancel As Boolean)

        MyBase.XpanelFiltrClick(ExecuteName, Cancel)
    End Sub

    ''' <summary>
    ''' Detail view disables the filter panel because its view choices only affect the list grid.
    ''' </summary>
    Protected Overrides Property ViewMode() As KadryApplication.Controls.BaseFormList.enViewMode
        Get
            Return MyBase.ViewMode
        End Get
        Set(ByVal Value As KadryApplication.Controls.BaseFormList.enViewMode)
            MyBase.ViewMode = Value
            If Value = KadryApplication.Controls.BaseFormList.enViewMode.Detail Then
                XPanelFiltr.Enabled = False
            Else
                XPanelFiltr.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' The view mode must switch to Detail before the refresh, because Execute decides which view
    ''' to load from ViewMode.
    ''' </summary>
    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        ViewMode = KadryApplication.Controls.BaseFormList.enViewMode.Detail
        modMain.fMain.PracownicyWybor1.CurrentID = Item.Key
        Execute("refresh")
    End Sub

    ''' <summary>
    ''' Any Cancel = True set here stops the command before the base handler runs. Checks that must
    ''' see unsaved edits or the stored record are done before MyBase.CommandClick; follow-up work
    ''' that needs the saved record is done after it.
    ''' </summary>
    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)


        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Delete
                Dim d As String
                d = "UWAGA! Wykasowane zostaną wszystkie dane kadrowe i płacowe. Czy jesteś pewny ?"
                If MsgBox(d, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Uwaga") = MsgBoxResult.No Then
                    Cancel = True
                    Exit Sub
                End If
        End Select
        ' Licence check for Add and Edit. Add is refused once the count of non-dismissed employees
        ' has reached the limit; Edit is refused only when the count is above it. With MaxPrac = 5
        ' and iCount = 5, Add is blocked, while Edit is allowed after a Yes/No warning.
        Dim d1 As Lanlerix.Kadry.Logic.Kadry
        d1 = New Lanlerix.Kadry.Logic.Kadry
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Add, Lanlerix.Controls.Stale.CommandType.Edit
                Dim iCount As Integer
                Dim MaxPrac As Integer
                Dim d As String
                iCount = d1.PracownicyNieZwolnieniCount
                MaxPrac = Val(Licencja.ProgramSpec)
                ' The Micro edition under the free licence is capped at 5 employees, whatever the
                ' licence spec says.
                If KadryTyp = enKadryTyp.Micro And Licencja.Program = GardaLin.cLicencjonowanie.enProgram.LickFree Then MaxPrac = 5
                d = "Zabronione przez warunki licencji !" & vbNewLine & "Dozwolone " & MaxPrac & _
                " pracowników (jest " & iCount & ")"
                Select Case Command
                    Case Lanlerix.Controls.Stale.CommandType.Add
                        If MaxPrac <= iCount Then
                            MsgBox(d, MsgBoxStyle.Exclamation, "Licencja")
                            Cancel = True
                            Exit Sub
                        End If
                    Case Lanlerix.Controls.Stale.CommandType.Edit
                        If MaxPrac < iCount Then
                            MsgBox(d, MsgBoxStyle.Exclamation, "Licencja")
                            Cancel = True
                            Exit Sub
                        End If
                End Select
                ' Near-limit warnings. With MaxPrac = 5, Add at iCount = 4 shows the warning (4 +
                ' 1 >= 5) but goes ahead. Edit at iCount = 5 asks whether to continue, and
                ' answering No cancels.
                Select Case Command
                    Case Lanlerix.Controls.Stale.CommandType.Add
                        If iCount + 1 >= MaxPrac Then
                            MsgBox("UWAGA ilość osób w bazie zbliża się do ilości obsługiwanej przez program zgodnie z posiadaną licencją. Należy ograniczyć ilość osób aktywnych w bazie, albo skontaktować się z wydawcą programu w celu rozszerzenie licencji", vbExclamation, "Licencja")
                        End If
                    Case Lanlerix.Controls.Stale.CommandType.Edit

                        If iCount >= MaxPrac Then
                            If MsgBox("UWAGA ilość osób w bazie zbliża się do ilości obsługiwanej przez program zgodnie z posiadaną licencją. Należy ograniczyć ilość osób aktywnych w bazie, albo skontaktować się z wydawcą programu w celu rozszerzenie licencji" & vbNewLine & _
                               "kontynuować ?", MsgBoxStyle.YesNo, "Licencja") = MsgBoxResult.No Then
                                Cancel = True
                                Exit Sub
                            End If
                        End If
                End Select
        End Select
        'sprawdzenie czy jest zmiana danych identyfikacyjnych i ew. zmiana w zus oraz zapis sytuacji zus
        Dim iCurrentID As Int64
        ' The mode is captured before the base handler runs, so the later steps act on the mode
        ' that was in force when the command arrived, for example an OK that ends an Add.
        Dim OldMode As Lanlerix.Controls.Stale.CommandMode
        iCurrentID = Manager.ParameterCollection("@id").Value
        OldMode = Manager.CurrentCommandMode
        ' Editing with @id = -1 means no employee is loaded, so the command is refused with only a
        ' beep.
        If Command = Lanlerix.Controls.Stale.CommandType.Edit And iCurrentID = -1 Then
            Beep()
            Cancel = True
            Exit Sub
        End If

        ' The duplicate-PESEL check runs only when a new record is confirmed. It only shows a
        ' warning and does not set Cancel, so the save still goes ahead.
        If OldMode = Lanlerix.Controls.Stale.CommandMode.Add And Command = Lanlerix.Controls.Stale.CommandType.OK Then
            'sprawdzenie czy pesel, bo inaczej moga powstac problemu
            If d1.SprCzyJestPesel(CStr(dsPESEL.Value)) Then
                MsgBox("Uwaga w bazie znajduje się już osoba o takim numerze PESEL", MsgBoxStyle.Critical, "Uwaga")
            End If
        End If
        '-------------------------------------------------

        ZmianaDanychIdentyfikacyjnych = IsZmianaDanychIdentyfikacyjnych()
        '-------------------------------------------------

        Dim OldEtat As String
        ' The current etat and stanowisko are read from the stored record, not from the form. This
        ' happens only when those fields were edited, so that the history entry offered after
        ' saving can record the previous values.
        Dim OldStanowisko As String
        OldEtat = "" : OldStanowisko = ""
        If OldMode = Lanlerix.Controls.Stale.CommandMode.Edit Then
            If dsETAT.Modified Or dsETAT1.Modified Or _
            dsSTANOWISKO.Modified Then
                Dim cp As Lanlerix.Kadry.Logic.Kadry.cPracownik
                cp = New Lanlerix.Kadry.Logic.Kadry.cPracownik(Manager.ParameterCollection("@id").Value)
                OldEtat = cp.WymiarEtatuString
                OldStanowisko = cp.Field("stanowisko", "")
            End If
        End If
        '--------------------------------------------------

        MyBase.CommandClick(Command, OptionalParameter, Cancel)

        ' The ID is read again after the base handler, so the ZUS, pay and calendar setup below
        ' uses the @id value as it stands after the command has run.
        iCurrentID = Manager.ParameterCollection("@id").Value
        '-------------------------------------------------------------
        If Command = Lanlerix.Controls.Stale.CommandType.Edit Then

            ' Every Edit command stamps the record with today's date and the logged-in user,
            ' whether or not anything is changed afterwards.
            dsOchr_edit_date.Value = Now.Date
            dsOchr_Edit_user.Value = [Global].User.Name
        End If

        '------------------------------------

        If Command = Lanlerix.Controls.Stale.CommandType.Add Then
            ' A new record gets its card number from GetMaxNumerKartoteki, and the form returns to
            ' the first tab for data entry.
            dsNumerKartoteki.Value = d1.GetMaxNumerKartoteki
            TabControl1.SelectedIndex = 0
        ElseIf Command = Lanlerix.Controls.Stale.CommandType.OK And Not Cancel Then
            'zmiana tekstu
            lblKryteria.Text = "Dla: " & dsNAZWISKO.Value & " " & dsIMIE1.Value

            'zmiana ZUS -------------------------
            Dim c As Lanlerix.Kadry.Logic.ZUS
            c = New Lanlerix.Kadry.Logic.ZUS
            Select Case OldMode

                ' Confirming a new employee marks a ZUA filing as needed, attaches the standard
                ' pay components and sets up the standard work calendar for the current year.
                Case Lanlerix.Controls.Stale.CommandMode.Add
                    c.UstawKoniecznoscZUS("ZUA", 0, 0, 0, iCurrentID)
                    Dim p As Lanlerix.Kadry.Logic.Place
                    p = New Lanlerix.Kadry.Logic.Place
                    p.SkladnikiStandardoweAddToPrac(iCurrentID)
                    Call New Lanlerix.Kadry.Logic.CzasPracy().SetStandardKal(Lanlerix.Kadry.Logic.enTypWyboruOsoby.Jeden, iCurrentID, Now.Year)

                    ' The pay wizard is offered only for the Pracownik type and type 5. Accepting
                    ' it can then refresh the main employee list and open the pay-calculation form
                    ' straight away.
                    Select Case CInt(DsPracodawca_typ.Value)
                        Case Lanlerix.Kadry.Logic.Kadry.enPracodawcaTyp.Pracownik, 5 'firmy zarejestrowane
                            If MsgBox("Czy chcesz zdefiniować płace pracownikowi", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Płace") = MsgBoxResult.Yes Then
                                Dim k As frmKreatorPlacPrac
                                k = New frmKreatorPlacPrac("place.prac", True)
                                k.ShowForPrac(iCurrentID)
                                k.ShowDialog()
                                k.Dispose()
                                If MsgBox("Czy teraz chcesz obliczyć płace pracownika?" & vbNewLine & " W przyszłości możesz obliczyć płace w Menu: Płace / Obliczanie płac.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Płace") = MsgBoxResult.Yes Then
                                    modMain.fMain.PracownicyWybor1.Execute("REFRESH.LIST")
                                    modMain.fMain.ShowForm("place.oblicz", "", False)
                                End If
                            End If
                        Case Lanlerix.Kadry.Logic.Kadry.enPracodawcaTyp.Właściciel, Lanlerix.Kadry.Logic.Kadry.enPracodawcaTyp.Wspolnik, Lanlerix.Kadry.Logic.Kadry.enPracodawcaTyp.OsobaWspolpracujaca
                            'nic sie nie dzieje
                    End Select

                ' After an edit the user picks a change mode in the ZusZmiany dialog. Any result
                ' other than 2 records a pending ZUS filing: ZIUA when identification data
                ' changed, otherwise ZUA, with the chosen mode passed through.
                Case Lanlerix.Controls.Stale.CommandMode.Edit
                    Dim mTrybZmian As Integer

                    Dim z1 As ZusZmiany
                    z1 = New ZusZmiany
                    mTrybZmian = z1.ShowTrybZmian()
                    If mTrybZmian <> 2 Then
                        'nie kontynuuj.
                        If ZmianaDanychIdentyfikacyjnych Then
                            c.UstawKoniecznoscZUS("ZIUA", mTrybZmian, 0, mTrybZmian, iCurrentID)
                        Else
                            c.UstawKoniecznoscZUS("ZUA", 0, 0, mTrybZmian, iCurrentID)
                        End If
                    End If
            End Select
            '-------------------------------

            If OldMode = Lanlerix.Controls.Stale.CommandMode.Edit Then
                If dsETAT.Modified Or dsETAT1.Modified Or _
                dsSTANOWISKO.Modified Then
                    Dim s As String
                    s = "Zmodyfikowano wymiar etatu lub stanowisko." & vbNewLine
                    s &= "Program podpowie wpis do historii zatrudnienia."
                    MsgBox(s, MsgBoxStyle.Information, "Historia zatrudnienia")
                    modMain.fMain.ShowForm("pracownicy.historiazatrudnienia")
                    modMain.fMain.CurrentForm.Execute("refresh")
                    CType(modMain.fMain.CurrentForm, frmPracHistoriaZatrudnienia).OkresZatrudnieniawFirmieAdd(0, OldEtat, OldStanowisko, New Date)
                End If
            End If
        End If
        ZmianaDanychIdentyfikacyjnych = False
    End Sub

    ''' <summary>
    ''' Resizes the tab control on every paint so it fills the client area, keeping its left offset
    ''' as the margin on both sides and at the bottom. For example, a client area of 800x600 with
    ''' Left = 4 and Top = 30 gives a size of 792x566.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        TabControl1.Size = New Size(Me.ClientSize.Width - 2 * TabControl1.Left, Me.ClientSize.Height - TabControl1.Top - TabControl1.Left)
    End Sub


    ''' <summary>
    ''' The four audit fields stay read-only in every mode; only the defaults and stamps set in code
    ''' fill them. Entering edit mode puts the cursor on the surname.
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        dsOchr_Add_date.EditMode = False
        dsOchr_Add_user.EditMode = False
        dsOchr_edit_date.EditMode = False
        dsOchr_Edit_user.EditMode = False
        If EditMode = True Then
            dsNAZWISKO.Focus()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Returns True when any of seven identification fields (surname, first name, PESEL, NIP,
    ''' document number, document type, birth date) has been modified. CommandClick uses this to
    ''' choose ZIUA over ZUA.
    ''' </summary>
    Private Function IsZmianaDanychIdentyfikacyjnych() As Boolean
        If dsNAZWISKO.Modified Then
            IsZmianaDanychIdentyfikacyjnych = True
        ElseIf dsIMIE1.Modified Then
            IsZmianaDanychIdentyfikacyjnych = True
        ElseIf dsPESEL.Modified Then
            IsZmianaDanychIdentyfikacyjnych = True
        ElseIf dsNIP.Modified Then
            IsZmianaDanychIdentyfikacyjnych = True
        ElseIf dsDokNumer.Modified Then
            IsZmianaDanychIdentyfikacyjnych = True

        ElseIf dsDOKRODZ.Modified Then
            IsZmianaDanychIdentyfikacyjnych = True
        ElseIf dsDATAURODZ.Modified Then
            IsZmianaDanychIdentyfikacyjnych = True
        Else
            IsZmianaDanychIdentyfikacyjnych = False
        End If

    End Function
    ''' <summary>
    ''' The filter panel offers three views keyed "0" to "2" and starts disabled. Combo boxes are
    ''' filled from the dictionary tables in Kadrydictionary.xml, and the manager binds the fields
    ''' on all six tabs.
    ''' </summary>
    Private Sub frmPracDane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With XPanelFiltr
            .CaptionText = "Widok: Podstawowy"
            .Commands.Add("Podstawowy", "0")
            .Commands.Add("Adresy", "1")
            .Commands.Add("Dane identyfikacyjne", "2")
            XPanelFiltr.Enabled = False
        End With

        Dim d As Lanlerix.Common.Xml.Dictionary
        d = New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        dsPLEC.SetData(d.GetDictionaryTable("plec"))
        dsDOKRODZ.SetData(d.GetDictionaryTable("rodzajedokumentow"))
        dsSTANCYWILNY.SetData(d.GetDictionaryTable("stancywilny"))
        DsPrac_typ.SetData(d.GetDictionaryTable("rodzajpracownika"))
        DsPracodawca_typ.SetData(d.GetDictionaryTable("typpracownika"))
        dsMiastoWies.SetData(d.GetDictionaryTable("miastowies"))

        Dim d1 As Lanlerix.Kadry.Logic.Kadry
        d1 = New Lanlerix.Kadry.Logic.Kadry
        ' The "dla" combo is filled from group -15; it is shown only for one employer type, as
        ' handled in DsPracodawca_typ_SelectionChangeCommitted.
        DsPracodawca_typ_dla.SetData(d1.PracownicyNameFromGrup(-15))
        d1.PracownikFillManager(Manager)
        Manager.AddControls(TabPage1, TabPage2, TabPage3, TabPage4, TabPage5, TabPage6)
        d1.PracownikInitGrid(DsGridList, CurrentFiltrKey)

        ' The audit fields default to today and the current user; ChangeEditMode keeps them
        ' read-only.
        dsOchr_Add_date.DefaultValue = Now.Date
        dsOchr_Add_user.DefaultValue = [Global].User.Name
        dsOchr_edit_date.DefaultValue = Now.Date
        dsOchr_Edit_user.DefaultValue = [Global].User.Name

        ' The dictionary name set here is what the CommandUp handlers below pass to the ZUS
        ' dictionary form through Sender.dictionaryname.
        Me.dskrajkod_ak.DictionaryName = "krajsymbol"
        Me.dskrajkod_AM.DictionaryName = "krajsymbol"
        Me.dsKrajKod_AZ.DictionaryName = "krajsymbol"
        XPanelTryb.BringToFront()
        DsGridList.BringToFront()


    End Sub

    ''' <summary>
    ''' Opens the ZUS dictionary at the sender's current code. The chosen code is written back into
    ''' the sender, and its description goes to the paired text box, which here is
    ''' DsTextBoxDictionary2.
    ''' </summary>
    Private Sub dsdskrajkod_am_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dskrajkod_AM.CommandUp
        Dim f As frmZusDictionary
        f = New frmZusDictionary
        f.ShowDictionary(Sender.dictionaryname, Sender.Text)
        Sender.Text = f.KodZUS
        DsTextBoxDictionary2.Value = f.KodDescription
        f.Close()
    End Sub

    ''' <summary>
    ''' Same lookup for dsKrajKod_AZ, with the description going to DsTextBoxDictionary1.
    ''' </summary>
    Private Sub dsdskrajkod_az_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsKrajKod_AZ.CommandUp
        Dim f As frmZusDictionary
        f = New frmZusDictionary

        f.ShowDictionary(Sender.dictionaryname, Sender.Text)
        Sender.Text = f.KodZUS
        DsTextBoxDictionary1.Value = f.KodDescription
        f.Close()
    End Sub

    ''' <summary>
    ''' Same lookup for dskrajkod_ak, with the description going to DsTextBoxDictionary3.
    ''' </summary>
    Private Sub dsdskrajkod_ak_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dskrajkod_ak.CommandUp
        Dim f As frmZusDictionary
        f = New frmZusDictionary

        f.ShowDictionary(Sender.dictionaryname, Sender.Text)
        Sender.Text = f.KodZUS
        DsTextBoxDictionary3.Value = f.KodDescription
        f.Close()
    End Sub

    ''' <summary>
    ''' Handles both the value change and the committed selection, so visibility also follows values
    ''' loaded from a record, not only user picks.
    ''' </summary>
    Private Sub DsPracodawca_typ_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DsPracodawca_typ.SelectedValueChanged, DsPracodawca_typ.SelectionChangeCommitted
        If DsPracodawca_typ.Value = 3 Then
            DsPracodawca_typ_dla.Visible = True
        Else
            DsPracodawca_typ_dla.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A command key on this field moves the user on to tab 1. The following handlers do the same
    ''' for tabs 2, 3 and 4, each hooked to a different field.
    ''' </summary>
    Private Sub Dsgrupa_id_KeyDown(ByVal sender As System.Object, ByVal keyData As System.Windows.Forms.Keys) Handles DsTypZawodowy.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(1).Select()
    End Sub

    Private Sub dsCUDZ_KARTACZAS_KeyUp(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles Dsszczegolnewarunki.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 2
        TabControl1.TabPages(2).Select()
    End Sub

    Private Sub ds3_Leave(ByVal sender As System.Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsTELEFON2.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 3
        TabControl1.TabPages(3).Select()
    End Sub
    Private Sub ds4_Leave(ByVal sender As System.Object, ByVal keyData As System.Windows.Forms.Keys) Handles DsTextBox11.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 4
        TabControl1.TabPages(4).Select()
    End Sub

    ''' <summary>
    ''' Fills the birth date from the PESEL only when the date is still empty, so a date typed in by
    ''' hand is never overwritten. If DataZPesel throws, the error is swallowed and the date stays
    ''' empty.
    ''' </summary>
    Private Sub dsPESEL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dsPESEL.Leave
        If dsDATAURODZ.Text = "" Then
            Dim k As Lanlerix.Kadry.Logic.Kadry
            k = New Lanlerix.Kadry.Logic.Kadry
            Try
                dsDATAURODZ.Value = k.DataZPesel(sender.text)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the municipality code picker. Only an OK result copies the code, province, district
    ''' and municipality into the form; otherwise the fields are left as they were.
    ''' </summary>
    Private Sub DsTextBox23_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsGminaKod.CommandUp
        Dim f As frmKodyGmin
        f = New frmKodyGmin
        f.ShowDialog()
        Dim OldKod As String
        OldKod = ""
        If f.DialogResult = Windows.Forms.DialogResult.OK Then
            dsGminaKod.Value = f.KodGminy
            dsWOJEWODZTWO.Value = f.Wojewodztwo
            dsPOWIAT.Value = f.Powiat
            dsGMINADZIELNICA.Value = f.Gmina
        End If
        f.Close()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a command key in the employer-type combo. When Uczen is selected, it forces the
    ''' employee type to WylaczniePracownik.
    ''' </summary>
    Private Sub DsPrac_typ_leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles DsPracodawca_typ.OnProcessCmdKeyMy
        'wsak jeśli pracownik jest mianowany to na pewno jest zwykłym zatrudnionym a nie pracownikiem konta powierzonego
        If DsPracodawca_typ.Value = Lanlerix.Kadry.Logic.Kadry.enPracodawcaTyp.Uczen Then
            DsPrac_typ.Value = Lanlerix.Kadry.Logic.Kadry.enPracownikTyp.WylaczniePracownik
        End If
    End Sub
End Class
