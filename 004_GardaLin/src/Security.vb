Imports System.Data.SqlClient
Imports Lanlerix.Common.ADONET

Public Class Security
    ''' <summary>
    ''' Data access object opened on the named connection in the constructor; every query in this
    ''' class goes through it.
    ''' </summary>
    Private _Data As Data
    Public Sub New()
        _Data = New Data("CalritixCommon")
    End Sub
    Public ReadOnly Property ConnectionString() As String
        Get
            Return _Data.ConnectionString
        End Get
    End Property
    ''' <summary>
    ''' Returns True when at least one users row matches both login and pswd as stored. Single
    ''' quotes are doubled before being placed in the SQL literal, so O'Neil becomes O''Neil.
    ''' </summary>
    Public Function Authorize(ByVal User As String, ByVal Pswd As String) As Boolean
        Dim Query As String = "SELECT * FROM users " & _
                "WHERE login='" & Replace(User, "'", "''") & "' and pswd='" & Replace(Pswd, "'", "''") & "'"

        Dim t As DataTable = _Data.GetQuery(Query)

        If t.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' A value type, so ReadRTU takes it ByRef to fill its rights tables in the caller's copy.
    ''' </summary>
    Public Structure User
        Public UserID As Long
        Public Login As String
        Public Imie As String
        Public Nazwisko As String
        Public Admin As Boolean
        Public Password As String
        Friend Program As DbManager.enProgram
        ''' <summary>
        ''' Effective rights of this user, one entry per function; ReadRTU fills it, and until then
        ''' it is Nothing.
        ''' </summary>
        Friend RTUtable As SecurityManager.RightToUse()
        ''' <summary>
        ''' Full rights list for the program, used as the catalogue of known functions; until
        ''' ReadRTU runs it is Nothing and the For Each in IsAllowed would fail.
        ''' </summary>
        Friend AdminRTUtable As SecurityManager.RightToUse()
        ''' <summary>
        ''' Two passes, both matching the function name case-insensitively. The first pass over
        ''' AdminRTUtable only checks that the function is known. The second pass takes the answer
        ''' from RTUtable. If a name appears more than once, the last match wins. Example: a
        ''' non-admin asks for Edit on a function listed in both tables, so the result is that
        ''' function's Allow_Edit in RTUtable.
        ''' </summary>
        Default Public ReadOnly Property IsAllowed(ByVal FunctionName As String, ByVal AccessType As SecurityManager.eAccessType) As Boolean
            Get
                Dim bFound As Boolean = False
                ' Whether the function is in the table at all; bFound is what it allows.
                Dim bDefined As Boolean = False

                For Each rightToUse As SecurityManager.RightToUse In AdminRTUtable
                    If rightToUse.FunctionName.ToUpper = FunctionName.ToUpper Then
                        bDefined = True
                        Select Case AccessType
                            Case SecurityManager.eAccessType.View
                                bFound = rightToUse.Allow_View
                            Case SecurityManager.eAccessType.Add
                                bFound = rightToUse.Allow_Add
                            Case SecurityManager.eAccessType.Edit
                                bFound = rightToUse.Allow_Edit
                            Case SecurityManager.eAccessType.Delete
                                bFound = rightToUse.Allow_Delete
                        End Select
                    End If
                Next


                If Not bDefined Then
                    MsgBox("Wystąpił błąd w Security.IsAllowed" & vbCrLf _
                           & "Brak zdefiniowanych praw dla " & FunctionName & ":" & AccessType.ToString, MsgBoxStyle.Critical, "Ochrona")
                    ' Only the administrator passes a function the table lacks.
                    Return Admin
                End If


                ' Cleared so that the value read from the admin table does not leak into the
                ' result; when RTUtable has no matching entry the answer is False.
                bFound = False
                For Each rightToUse As SecurityManager.RightToUse In RTUtable
                    If rightToUse.FunctionName.ToUpper = FunctionName.ToUpper Then
                        Select Case AccessType
                            Case SecurityManager.eAccessType.View
                                bFound = rightToUse.Allow_View
                            Case SecurityManager.eAccessType.Add
                                bFound = rightToUse.Allow_Add
                            Case SecurityManager.eAccessType.Edit
                                bFound = rightToUse.Allow_Edit
                            Case SecurityManager.eAccessType.Delete
                                bFound = rightToUse.Allow_Delete
                        End Select
                    End If
                Next

                Return bFound
            End Get
        End Property
        Public ReadOnly Property Name() As String
            Get
                ' Falls back to Login when both name parts are empty or only spaces.
                Dim t As String = (Imie & " " & Nazwisko).Trim
                If t = "" Then
                    t = Login
                End If
                Return t
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Starts from defaults (UserID -1, empty strings, not admin), so an unknown login still
    ''' returns a usable User. The NotSet check only shows a message and carries on.
    ''' </summary>
    Public Function GetUser(ByVal Login As String, ByVal Program As DbManager.enProgram) As User
        If Program = DbManager.enProgram.NotSet Then
            MsgBox("GetUser: ERROR")
        End If
        Dim s As User
        s.UserID = -1
        s.Login = ""
        s.Imie = ""
        s.Nazwisko = ""
        s.Admin = False
        s.Program = Program
        s.RTUtable = Nothing
        s.AdminRTUtable = Nothing
        s.Password = ""
        Dim Query As String = "SELECT * FROM users " & _
                "WHERE login='" & Replace(Login, "'", "''") & "'"
        Dim t As DataTable = _Data.GetQuery(Query)
        If t.Rows.Count > 0 Then
            s.UserID = CorrectNull(t.Rows(0).Item("ID"), -1)
            s.Login = Login
            s.Imie = CorrectNull(t.Rows(0).Item("imie1"), "")
            s.Nazwisko = CorrectNull(t.Rows(0).Item("nazwisko"), "")
            ' Admin comes only from the login name, compared case-insensitively, not from any
            ' column.
            s.Admin = IIf(s.Login.ToUpper = "ADMINISTRATOR", True, False)
            s.Password = CorrectNull(t.Rows(0).Item("pswd"), "")
        End If
        ' The install login is always admin, even with no users row; Nazwisko is set to the login
        ' so that Name shows it.
        If Login.ToLower = "install" Then
            s.Login = Login
            s.Nazwisko = Login
            s.Admin = True
        End If
        If Login.ToLower = "administrator" Then
            s.Login = Login
            If s.Imie = "" AndAlso s.Nazwisko = "" Then
                s.Nazwisko = Login  'HACK obsługa kont pod linkami i ich nazwa
            End If
            s.Admin = True
        End If
        ' Must run before IsAllowed is used, because it allocates both rights tables.
        ReadRTU(s)
        Return s
    End Function
    Public Sub ChangePswd(ByVal User As String, ByVal Pswd As String)
        ' Updates every row with that login; the affected count is not checked.
        Dim Query As String = "UPDATE users SET pswd='" & Replace(Pswd, "'", "''") & "' " & _
                "WHERE login='" & Replace(User, "'", "''") & "'"
        _Data.ExecuteQuery(Query)
    End Sub
    Public Function UsersList() As DataTable
        ' Login is aliased as name; rows are sorted by login.
        Dim Query As String = "SELECT id,login as name FROM users " & _
                "ORDER BY login"
        Return _Data.GetQuery(Query)
    End Function

    ''' <summary>
    ''' Copies the program's admin rights list into both tables, so admins keep the full list as
    ''' their rights. For everyone else, every flag in RTUtable is cleared and then set from this
    ''' user's USERS_DETAIL rows for the program type. Rows whose FUNCTION is not in the list are
    ''' ignored.
    ''' </summary>
    Public Sub ReadRTU(ByRef sUser As User)
        Dim administratorRTU() As SecurityManager.RightToUse = SecurityManager.GetAdministratorRTU(sUser.Program)
        Dim programType As DbManager.enProgram = DbManager.GetDBProgram(sUser.Program)
        ' Upper bound, not count: an empty list gives -1, and ReDim to -1 makes zero-length
        ' arrays, so the loops below run zero times.
        Dim nFunctionCount As Integer = administratorRTU.Length - 1

        ReDim sUser.RTUtable(nFunctionCount)
        ReDim sUser.AdminRTUtable(nFunctionCount)

        For nPtr As Integer = 0 To nFunctionCount
            sUser.RTUtable(nPtr) = administratorRTU(nPtr)
            sUser.AdminRTUtable(nPtr) = administratorRTU(nPtr)
        Next

        If sUser.Admin Then Exit Sub

        For nPtr As Integer = 0 To nFunctionCount
            sUser.RTUtable(nPtr).Allow_View = False
            sUser.RTUtable(nPtr).Allow_Add = False
            sUser.RTUtable(nPtr).Allow_Edit = False
            sUser.RTUtable(nPtr).Allow_Delete = False
        Next

        Dim Query As String = "SELECT * FROM USERS_DETAIL WHERE user_id=" & sUser.UserID & " AND PROGRAM_TYPE='" & programType.ToString & "'"
        Dim dt As DataTable = _Data.GetQuery(Query)

        If dt.Rows.Count > 0 Then
            For nPtr As Integer = 0 To dt.Rows.Count - 1
                Dim strFunction As String = dt.Rows(nPtr).Item("FUNCTION")
                strFunction = strFunction.ToUpper

                Dim nFind As Integer

                For nFind = 0 To nFunctionCount
                    ' When nothing matches, the loop ends with nFind at nFunctionCount + 1, which
                    ' the test below rejects. Example: with 5 functions (0 to 4) and no match,
                    ' nFind is 5, which is not below 5.
                    If sUser.RTUtable(nFind).FunctionName.ToUpper = strFunction Then Exit For
                Next

                If nFind < nFunctionCount + 1 Then
                    sUser.RTUtable(nFind).Allow_View = dt.Rows(nPtr).Item("ALLOW_VIEW")
                    sUser.RTUtable(nFind).Allow_Add = dt.Rows(nPtr).Item("ALLOW_ADD")
                    sUser.RTUtable(nFind).Allow_Edit = dt.Rows(nPtr).Item("ALLOW_EDIT")
                    sUser.RTUtable(nFind).Allow_Delete = dt.Rows(nPtr).Item("ALLOW_DELETE")
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Replaces the user's rows for this program type: it deletes them all, then inserts one row
    ''' per RTUtable entry with an empty DESCRIPTION and the flags as 1 or 0. It stops at the first
    ''' insert that reports fewer than one affected row, and rows already inserted stay.
    ''' </summary>
    Public Sub SaveRTU(ByRef sUser As User)
        ' Same mapping that ReadRTU uses for PROGRAM_TYPE, so the saved rows are the ones it reads
        ' back.
        Dim programType As DbManager.enProgram = DbManager.GetDBProgram(sUser.Program)
        Dim Query As String

        Query = "DELETE FROM USERS_DETAIL WHERE user_id=" & sUser.UserID & " AND PROGRAM_TYPE='" & programType.ToString & "'"
        _Data.ExecuteQuery(Query)

        For nPtr As Integer = 0 To sUser.RTUtable.Length - 1
            Query = "INSERT INTO USERS_DETAIL (USER_ID,PROGRAM_TYPE,[FUNCTION],[DESCRIPTION],ALLOW_VIEW,ALLOW_ADD,ALLOW_EDIT,ALLOW_DELETE)VALUES("
            Query &= sUser.UserID & ","
            Query &= "'" & programType.ToString & "',"
            Query &= "'" & sUser.RTUtable(nPtr).FunctionName & "',"
            Query &= "'',"
            Query += IIf(sUser.RTUtable(nPtr).Allow_View, 1, 0) & ","
            Query += IIf(sUser.RTUtable(nPtr).Allow_Add, 1, 0) & ","
            Query += IIf(sUser.RTUtable(nPtr).Allow_Edit, 1, 0) & ","
            Query += IIf(sUser.RTUtable(nPtr).Allow_Delete, 1, 0) & ")"

            Dim nResult As Integer = _Data.ExecuteQuery(Query)
            If nResult < 1 Then Exit For
        Next
    End Sub

End Class
