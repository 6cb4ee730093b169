' Runs a user maintenance window: a list of users, a data-bound field panel whose record is loaded
' and saved through the SQL statements set in FillManager, and a grid of rights checkboxes built
' at load time. The manager's "@id" parameter is the shared key. ShowUser writes it from the list
' selection and ShowUsers reads it back to reselect after a refresh. Commands switch the form into
' and out of edit mode. On OK the record is saved first, then the rights grid is written back for
' that login, and a new user gets the password dialog. The rights template must be fetched before
' the grid is built, and _sec must exist before FillManager reads its connection string.
Imports Lanlerix.Controls
Imports Lanlerix.Controls.Managers
Imports Lanlerix.Controls.Stale

Public Class frmUsers
    Private WithEvents Manager As New Lanlerix.Controls.dsTextBoxManager
    Private _sec As GardaLin.Security
    Private _listMngr As ExtendedList
    ''' <summary>
    ''' Load reads this once, both to fetch the rights template and later to fetch each user's
    ''' rights, so callers set it before the form loads.
    ''' </summary>
    Public Program As DbManager.enProgram = DbManager.enProgram.NotSet

    ''' <summary>
    ''' The rights template for Program: its length fixes the number of grid rows, and its Allow_*
    ''' flags decide which checkboxes are visible at all.
    ''' </summary>
    Dim _AdministratorRTU As SecurityManager.RightToUse()


    Public Sub FillManager(ByVal Manager As dsTextBoxManager)

        With Manager
            .ConnectionString = _sec.ConnectionString
            .TableName = "users"
            .SqlSelect = "SELECT * FROM users WHERE id=@id "
            .SqlUpdate = "UPDATE users SET login=@login ,nazwisko=@nazwisko , imie1=@imie1  WHERE id=@id "
            ' New rows get a random initial password that is never shown. The "ok" branch opens the
            ' password dialog right after a new user is saved.
            .SqlInsert = "INSERT INTO users (login,nazwisko,imie1,pswd) VALUES (@login ,@nazwisko ,@imie1 ,LEFT(CONVERT(varchar(36), NEWID()), 8))"
            .SqlDelete = "DELETE FROM users WHERE id=@id "
            ' Deletion runs two statements in one batch, removing the detail rows that share the
            ' same @id.
            .SqlDelete &= vbNewLine & "DELETE FROM USERS_DETAIL WHERE USER_ID=@id "
            ' @id starts at 0, which ShowUsers treats as no current record, so it selects the
            ' first list row.
            .ParameterCollection.Add(New System.Data.SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
    Private Sub frmUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Order matters: the template must exist before CreateRTUTable sizes the grid, and _sec
        ' before FillManager reads its ConnectionString.
        _AdministratorRTU = SecurityManager.GetAdministratorRTU(Program)
        _sec = New GardaLin.Security
        CreateRTUTable()
        With Me.XPanelCommand1.Commands
            .Add("Dodaj", "add", 0, True, True)
            .Add("Zmień dane", "edit", 0, True, True)
            .Add("Usuń", "delete", 0, True, True)
            .Add("Zapisz", "ok", 0, False, True)
            .Add("Anuluj", "cancel", 0, False, True)
            .Add()
            .Add("Resetuj hasło", "edit.pswd", 0, True, True)
            .Add()
            .Add()
            .Add("Zamknij", "close", 0, True, True)

        End With

        ' The list manager is created before ShowUsers because selecting a row fires
        ' SelectedIndexChanged, which runs ShowUser through _listMngr.
        Me.Manager.AddControls(Me.TabPage1)
        FillManager(Me.Manager)
        Me._listMngr = New Managers.ExtendedList(Me.lstUsers)
        ShowUsers()
    End Sub



    Private Sub XPanelCommand1_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) _
   Handles XPanelCommand1.CommandClick
        Dim isNew As Boolean
        Select Case ExecuteName
            Case "add"
                Me.Manager.CommandClick(CommandType.Add, "", Cancel)
                Me.EditMode = True
                ClearRTUtable()
                If Me.dsLogin.Modified = True Then
                    ShowUsers()
                End If
            Case "edit"
                ' The Administrator login cannot be renamed. The field is disabled for this edit,
                ' and the EditMode setter re-enables it when edit mode ends.
                If (Me.dsLogin.Value = "Administrator") Then
                    Me.dsLogin.Enabled = False
                End If
                Me.Manager.CommandClick(CommandType.Edit, "", Cancel)
                If Not Cancel Then
                    Me.EditMode = True
                End If
            Case "delete"
                ' The Administrator account cannot be deleted; the command only beeps.
                If (Me.dsLogin.Value = "Administrator") Then
                    Beep()
                Else
                    If MsgBox("Na pewno usunąć użytkownika", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Usuwanie") = MsgBoxResult.Yes Then
                        Me.Manager.CommandClick(CommandType.Delete, "", Cancel)
                        ShowUsers()
                    End If
                End If
            Case "ok"
                isNew = False
                ' The mode is captured before the OK call runs, so the check reflects the mode the
                ' save was made in.
                If (Me.Manager.CurrentCommandMode = CommandMode.Add) Then
                    isNew = True
                End If
                Me.Manager.CommandClick(CommandType.OK, "", Cancel)
                If Not Cancel Then
                    Me.EditMode = False
                    ' SaveRTUtable looks the user up by the saved login, so it must come after the
                    ' record save; this also lets a newly added user receive rights.
                    SaveRTUtable()
                    If (isNew = True) Then
                        ChangePswd()
                        ShowUsers()
                    End If
                    If (Me.dsLogin.Modified = True) Then
                        ShowUsers()
                    End If
                End If

            Case "cancel"
                Me.Manager.CommandClick(CommandType.Cancel, "", Cancel)
                Me.EditMode = False
                ' Restores the checkboxes from the _User loaded by the last ShowUser, discarding
                ' unsaved rights changes.
                FillRTUtable(_User.RTUtable)
            Case "edit.pswd"
                ChangePswd()
            Case "close"
                Me.Close()
        End Select


    End Sub

#Region " Edit Mode"
    Private _EditMode As Boolean = False
    ''' <summary>
    ''' Setting this toggles the command buttons, moves focus, locks the list, and enables or
    ''' disables the rights grid in one place.
    ''' </summary>
    Private Property EditMode() As Boolean
        Get
            Return Me._EditMode
        End Get
        Set(ByVal Value As Boolean)
            Me._EditMode = Value
            Me.CommandEditMOde = Value
            If Value Then
                If Me.dsLogin.Enabled Then
                    Me.dsLogin.Focus()
                Else
                    ' The login is disabled when editing Administrator, so focus goes to the
                    ' surname instead.
                    Me.dsNAZWISKO.Focus()
                End If
            End If

            ' The list is locked while editing so a selection change cannot run ShowUser and
            ' reload the fields mid-edit.
            Me.lstUsers.Enabled = Not Value
            If Value = False Then
                Me.dsLogin.Enabled = True
            End If
            Me.SetRTUEnabled(Value)
        End Set
    End Property
    Private WriteOnly Property CommandEditMOde() As Boolean
        Set(ByVal Value As Boolean)
            With Me.XPanelCommand1.Commands
                .Item("add").Visible = Not Value
                .Item("edit").Visible = Not Value
                .Item("edit.pswd").Visible = Not Value
                .Item("delete").Visible = Not Value
                .Item("ok").Visible = Value
                .Item("cancel").Visible = Value
            End With
        End Set
    End Property
    Private Sub ChangePswd()
        ' Returns early when no user is selected, so the dialog always opens with a login.
        If Me.lstUsers.SelectedItem Is Nothing Then Exit Sub

        Dim f As New frmChangePswd
        f.txtUser.Text = Me.dsLogin.Value
        f.ShowDialog()

    End Sub

#End Region

    ''' <summary>
    ''' Both events are handled, so one selection can run ShowUser twice; each run reloads the same
    ''' record.
    ''' </summary>
    Private Sub lstUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstUsers.SelectedValueChanged, lstUsers.SelectedIndexChanged

        ShowUser()
    End Sub


    ''' <summary>
    ''' Any command key from this field jumps to the second tab; keyData is not inspected.
    ''' </summary>
    Private Sub dsIMIE1_OnProcessCmdKeyMy(ByVal Sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsIMIE1.OnProcessCmdKeyMy
        Me.TabControl1.SelectedIndex = 1
        Me.TabControl1.TabPages(1).Select()
    End Sub

#Region " Show User"
    Private Sub ShowUsers()
        ' The key is read before the refill, because selection changes during the refill can run
        ' ShowUser and overwrite @id.
        Dim currentId As Int64 = CType(Me.Manager.ParameterCollection.Item("@id").Value, Long)
        Me._listMngr.FillFromDT(Me._sec.UsersList)

        If currentId > 0 Then
            Me._listMngr.CurrentID = CType(currentId, String)
        Else
            Me.lstUsers.SelectedIndex = 0
        End If

    End Sub
    Private _User As Security.User
    Private Sub ShowUser()
        ' The list's CurrentID becomes the key. Show then fills dsLogin, which GetUser needs, so
        ' these steps must stay in this order.
        Me.Manager.ParameterCollection.Item("@id").Value = Me._listMngr.CurrentID
        Me.Manager.CommandClick(Stale.CommandType.Show, "", False)
        _User = Me._sec.GetUser(Me.dsLogin.Value, Program)
        FillRTUtable(_User.RTUtable)
    End Sub

#End Region

#Region " RTU"
    Dim rtulblDescription() As Label
    Dim rtuchkView() As CheckBox
    Dim rtuchkAdd() As CheckBox
    Dim rtuchkEdit() As CheckBox
    Dim rtuchkDelete() As CheckBox

    ''' <summary>
    ''' Builds one row per template entry with a label and four checkboxes. For example, 3 entries
    ''' give max = 2 and arrays of length 3.
    ''' </summary>
    Private Sub CreateRTUTable()
        Dim i, max As Long
        max = _AdministratorRTU.Length - 1
        ReDim rtulblDescription(max)
        ReDim rtuchkView(max)
        ReDim rtuchkAdd(max)
        ReDim rtuchkEdit(max)
        ReDim rtuchkDelete(max)

        For i = 0 To max
            rtulblDescription(i) = SetRTULabel(i)
            rtuchkView(i) = SetRTUCheckBox(i, 0)
            rtuchkAdd(i) = SetRTUCheckBox(i, 1)
            rtuchkEdit(i) = SetRTUCheckBox(i, 2)
            rtuchkDelete(i) = SetRTUCheckBox(i, 3)
        Next i

    End Sub
    ''' <summary>
    ''' Row 0 reuses the designer label, and later rows are new labels added to TabPage2 below it,
    ''' 20 pixels apart. For Pos = 2, y is the designer label's y plus 40.
    ''' </summary>
    Private Function SetRTULabel(ByVal Pos As Long) As Label
        Dim t As New Label
        ' set object
        Dim x, y As Long
        x = Me.lblDescription.Location.X
        y = Me.lblDescription.Location.Y
        y = y + Pos * 20
        If Pos = 0 Then
            t = Me.lblDescription
        Else
            Me.TabPage2.Controls.Add(t)

        End If
        With t
            .Anchor = Me.lblDescription.Anchor
            .BackColor = Me.lblDescription.BackColor
            .Size = Me.lblDescription.Size

            .TextAlign = ContentAlignment.MiddleLeft

            .Location = New Point(x, y)

            .TabIndex = 0
            .Text = _AdministratorRTU(Pos).Description
        End With

        SetRTULabel = t

    End Function
    ''' <summary>
    ''' Off picks the column: 0 view, 1 add, 2 edit, 3 delete. Row 0 reuses the designer checkbox
    ''' for that column. TabIndex is Pos*4+Off, so row 2's edit box gets 10.
    ''' </summary>
    Private Function SetRTUCheckBox(ByVal Pos As Long, ByVal Off As Long) As CheckBox
        Dim t As New CheckBox
        ' set object
        Dim x, y As Long
        x = Me.chkView.Location.X
        If Off = 1 Then x = Me.chkAdd.Location.X
        If Off = 2 Then x = Me.chkEdit.Location.X
        If Off = 3 Then x = Me.chkDelete.Location.X

        y = Me.chkView.Location.Y
        y = y + Pos * 20
        If Pos = 0 Then
            t = Me.chkView
            If Off = 1 Then t = Me.chkAdd
            If Off = 2 Then t = Me.chkEdit
            If Off = 3 Then t = Me.chkDelete

        Else
            Me.TabPage2.Controls.Add(t)
        End If


        Dim allow As Boolean = _AdministratorRTU(Pos).Allow_View
        If Off = 1 Then allow = _AdministratorRTU(Pos).Allow_Add
        If Off = 2 Then allow = _AdministratorRTU(Pos).Allow_Edit
        If Off = 3 Then allow = _AdministratorRTU(Pos).Allow_Delete

        With t
            .Anchor = Me.chkView.Anchor
            .FlatStyle = Me.chkView.FlatStyle

            .Location = New Point(x, y)
            .Size = Me.chkView.Size
            .TabIndex = CInt(Pos * 4 + Off)
            ' A right the template does not allow is never shown. Every box starts disabled until
            ' edit mode enables it.
            .Visible = allow
            .Enabled = False
        End With

        SetRTUCheckBox = t

    End Function
    ''' <summary>
    ''' Used when adding a user, so a new record starts with no rights ticked.
    ''' </summary>
    Private Sub ClearRTUtable()
        Dim i As Long
        For i = 0 To _AdministratorRTU.Length - 1
            Me.rtuchkView(i).Checked = False
            Me.rtuchkAdd(i).Checked = False
            Me.rtuchkEdit(i).Checked = False
            Me.rtuchkDelete(i).Checked = False
        Next i
    End Sub
    Private Sub SetRTUEnabled(ByVal sEnabled As Boolean)
        ' Entering edit mode for Administrator leaves the grid disabled. Leaving edit mode always
        ' disables it.
        If sEnabled And Me.dsLogin.Value = "Administrator" Then Exit Sub

        Dim i As Long
        For i = 0 To _AdministratorRTU.Length - 1
            Me.rtulblDescription(i).Enabled = sEnabled
            Me.rtuchkView(i).Enabled = sEnabled
            Me.rtuchkAdd(i).Enabled = sEnabled
            Me.rtuchkEdit(i).Enabled = sEnabled
            Me.rtuchkDelete(i).Enabled = sEnabled
        Next i
    End Sub

    ''' <summary>
    ''' Entries are indexed in step with the grid rows, so the table must not have more entries than
    ''' the grid has rows.
    ''' </summary>
    Private Sub FillRTUtable(ByRef rtu_table As SecurityManager.RightToUse())
        Dim i As Long
        For i = 0 To rtu_table.Length - 1
            Me.rtulblDescription(i).Text = rtu_table(i).Description
            Me.rtuchkView(i).Checked = rtu_table(i).Allow_View
            Me.rtuchkAdd(i).Checked = rtu_table(i).Allow_Add
            Me.rtuchkEdit(i).Checked = rtu_table(i).Allow_Edit
            Me.rtuchkDelete(i).Checked = rtu_table(i).Allow_Delete
        Next i
    End Sub

    ''' <summary>
    ''' Administrator's rights are never written here. Other users are re-read by login, each entry
    ''' is overwritten from the matching grid row, and the result is saved.
    ''' </summary>
    Private Sub SaveRTUtable()
        If Me.dsLogin.Value = "Administrator" Then Exit Sub
        _User = Me._sec.GetUser(Me.dsLogin.Value, Program)
        Dim i As Long
        For i = 0 To _User.RTUtable.Length - 1
            _User.RTUtable(i).Description = Me.rtulblDescription(i).Text
            _User.RTUtable(i).Allow_View = Me.rtuchkView(i).Checked
            _User.RTUtable(i).Allow_Add = Me.rtuchkAdd(i).Checked
            _User.RTUtable(i).Allow_Edit = Me.rtuchkEdit(i).Checked
            _User.RTUtable(i).Allow_Delete = Me.rtuchkDelete(i).Checked
        Next i
        Me._sec.SaveRTU(_User)
    End Sub
#End Region

End Class
