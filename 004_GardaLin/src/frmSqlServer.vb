Imports SQLDMO.SQLDMO_LOGIN_TYPE
Imports SQLDMO
Imports GardaLin.Common

Public Class frmSqlServer

    ''' <summary>
    ''' Returns False only for ConnectionFailure. ConnectionOKBazaFailure shows a notice that the
    ''' shared database was missing but still returns True, so Zatwierdz can go on to save the
    ''' settings.
    ''' </summary>
    Private Function Test() As Boolean
        Me.Cursor = Cursors.WaitCursor
        ' The current login type is passed along, and the login and password text are sent even
        ' when the Windows option hides those boxes.
        Dim rezultat As Common.TestServerResult = Common.TestServer(Me.lstSerwery.Text, Me.txtLogin.Text, Me.txtPasword.Text, Me.Zabezpieczenia, "CalritixCommon")
        Me.Cursor = Cursors.Default

        If rezultat = Common.TestServerResult.ConnectionOKBazaFailure Then
            Dim msg As String = "Nie znaleziono wspólnej bazy systemu Calritix na tym serwerze SQl." & vbCrLf
            MsgBox(msg, MsgBoxStyle.Information, "Baza systemu calritix")
        End If

        Return IIf(rezultat = Common.TestServerResult.ConnectionFailure, False, True)
    End Function

    Private Sub Zatwierdz()
        If Not Test() Then
            Exit Sub
        End If
        ' Starts from the stored settings so that fields this form doesn't set keep their values.
        ' Authorization stores the combo index, which matches the enum only through the ordering
        ' the Zabezpieczenia property relies on.
        Dim setting As Common.structSettings = Common.GetSettings
        setting.ServerName = Me.lstSerwery.Text
        setting.Authorization = Me.cmbZabezpieczenia.SelectedIndex
        setting.Login = Me.txtLogin.Text
        setting.Password = Me.txtPasword.Text
        Common.SaveSettings(setting)

        ' The form is hidden rather than closed, so the caller can still read DialogResult and the
        ' fields.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Fills the server list from three sources in turn, using the next only while the list is
    ''' still empty: servers registered in the current user's SQL-DMO groups, then the SQL-DMO
    ''' network list, then SMO's network enumeration. Items are appended without clearing the list.
    ''' </summary>
    Private Sub ShowServers()
        Dim appSqlDMO As SQLDMO.Application
        Dim nlsConnectObj As NameList
        Dim strServer As String

        Dim lngServerGroupLoop As Long
        Dim lngServerLoop As Long
        Dim lngServerGroupCount As Long
        Dim lngServerCount As Long
        Dim lngServerListLoop As Integer
        Dim lngServerListMaxLoop As Integer

        Me.Cursor = Cursors.WaitCursor

        Try
            appSqlDMO = New SQLDMO.Application

            ' Say we want to see all registered server groups
            ' and servers.
            appSqlDMO.UseCurrentUserServerGroups = True

            ' The network list is fetched before the group loop, although it is used only when no
            ' registered servers were found.
            nlsConnectObj = appSqlDMO.ListAvailableSQLServers()

            ' Server groups are organized as a one-based collection, so we should
            ' start counting at 1 not 0.
            For lngServerGroupLoop = 1 To appSqlDMO.ServerGroups.Count

                ' Servers within each group (including the top-level group Default)
                ' are also a one-based collection, so start counting at 1 as well.
                For lngServerLoop = 1 To appSqlDMO.ServerGroups.Item(lngServerGroupLoop).RegisteredServers.Count
                    strServer = appSqlDMO.ServerGroups.Item(lngServerGroupLoop).RegisteredServers.Item(lngServerLoop).Name
                    Me.lstSerwery.Items.Add(strServer)
                Next
            Next

            ' If we receive no Server groups... try using
            '  only the Available SQL servers list!
            If (Me.lstSerwery.Items.Count = 0) Then

                lngServerListMaxLoop = nlsConnectObj.Count
                For lngServerListLoop = 1 To lngServerListMaxLoop
                    Me.lstSerwery.Items.Add(nlsConnectObj.Item(lngServerListLoop))
                Next lngServerListLoop
            End If

            If (Me.lstSerwery.Items.Count = 0) Then
                ' Next alternative - If we have no luck with 
                '  ApplicationSQLDMO... try using the new
                '  ApplicationSMO.
                Dim dt As DataTable = Microsoft.SqlServer.Management.Smo.SmoApplication.EnumAvailableSqlServers(False)
                For Each myRow As DataRow In dt.Rows
                    ' Only the "name" column of each row is added.
                    Me.lstSerwery.Items.Add(myRow("name").ToString)
                Next
            End If

            If Me.lstSerwery.Items.Count > 0 Then
                ' Selecting the first entry changes the combo text, which raises
                ' lstSerwery_TextChanged and enables OK.
                Me.lstSerwery.SelectedIndex = 0
            Else
                MsgBox("Nie udało się uzyskać listy serwerów.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' Any exception from the enumeration ends the search with this message. Because
            ' nothing is rethrown, the cursor is still reset below.
            MsgBox("Nie udało się uzyskać listy serwerów." & vbCrLf & ex.Message, MsgBoxStyle.Information)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The setter shows the login and password boxes only for SqlSerwer and hides them for Windows.
    ''' The getter returns the combo index, so the enum values must match the order of the
    ''' cmbZabezpieczenia items.
    ''' </summary>
    Public Property Zabezpieczenia() As Common.enZabezpieczenia
        Set(ByVal Value As Common.enZabezpieczenia)
            Me.cmbZabezpieczenia.SelectedIndex = Value
            ' Any other value changes the index but leaves the boxes' visibility as it was.
            Select Case Value
                Case Common.enZabezpieczenia.SqlSerwer
                    Me.txtLogin.Visible = True
                    Me.txtPasword.Visible = True
                Case Common.enZabezpieczenia.Windows
                    Me.txtLogin.Visible = False
                    Me.txtPasword.Visible = False
            End Select
        End Set
        Get
            Return Me.cmbZabezpieczenia.SelectedIndex
        End Get
    End Property

    ''' <summary>
    ''' SelectionChangeCommitted fires only for user choices, not when the setter assigns
    ''' SelectedIndex, so this round trip does not recurse.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZabezpieczenia.SelectionChangeCommitted
        Me.Zabezpieczenia = Me.cmbZabezpieczenia.SelectedIndex
    End Sub

    ''' <summary>
    ''' Windows authentication is the default, and Show plus Refresh paint the form before the
    ''' server search blocks the UI thread.
    ''' </summary>
    Private Sub frmSqlServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Zabezpieczenia = Common.enZabezpieczenia.Windows
        Me.Show()
        Me.Refresh()
        ShowServers()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        ' The result is discarded; the user sees only the wait cursor and any message from Test.
        Me.Test()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Zatwierdz()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub lstSerwery_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSerwery.TextChanged
        ' OK stays disabled while the server text is empty or only whitespace.
        If Me.lstSerwery.Text.Trim.Length = 0 Then
            Me.btnOK.Enabled = False
        Else
            Me.btnOK.Enabled = True
        End If
    End Sub
End Class
