''' <summary>
''' Central entry points for user access: Login checks the server, shows frmLogon and returns the
''' signed-in Security.User, LoginAdmin loads the Administrator user directly, and Manage opens user
''' administration only for admins. GetAdministratorRTU builds a table of functions for each program
''' family, and each function carries view, add, edit and delete flags. Each row of that table is a
''' RightToUse value made by GetRTU. Programs outside the listed families get an error message and a
''' single default row.
''' </summary>
Public Class SecurityManager

    Private Const Db As String = "CalritixCommon"

    ''' <summary>
    ''' Values 1 to 4 follow the order of the Allow_ flags in RightToUse; the aliases below reuse 2,
    ''' 3 and 4, so Full = Add, Write = Edit and Modify = Delete all compare equal.
    ''' </summary>
    Public Enum eAccessType
        View = 1
        Add = 2
        Edit = 3
        Delete = 4
        ' Names the main window uses: a new record needs Add, a change Edit, a removal Delete.
        Full = Add
        Write = Edit
        Modify = Delete
    End Enum

    ''' <summary>
    ''' Loads the user named Administrator for Program through Security.GetUser without showing
    ''' frmLogon.
    ''' </summary>
    Public Shared Function LoginAdmin(ByVal Program As DbManager.enProgram) As Security.User
        Dim sec As New Security
        Dim a As Security.User
        a = sec.GetUser("Administrator", Program)
        Return a
    End Function

    ''' <summary>
    ''' Failure paths return a new empty User rather than Nothing: either TestServer reports
    ''' anything other than ConnectionOKBazaOk, or the dialog ends with Cancel (the Anuluj button or
    ''' closing the window).
    ''' </summary>
    Public Shared Function Login(ByVal Program As DbManager.enProgram) As Security.User
        Dim user As Security.User
        Dim usr As New Security.User
        If Common.TestServer() <> Common.TestServerResult.ConnectionOKBazaOk Then
            user = usr
        Else
            Dim frm As New frmLogon
            frm.Program = Program
            frm.ShowDialog()
            If frm.DialogResult = DialogResult.Cancel Then
                user = usr
            Else
                ' frmLogon hides itself instead of closing, so its User is still readable here;
                ' Close runs only after reading it.
                user = frm.User
                frm.Close()
            End If
        End If
        Return user
    End Function


    Public Shared Sub Manage(ByVal User As Security.User)
        ' Non-admins get a warning and never see frmUsers; the form works on the same Program as
        ' the calling user.
        If User.Admin = False Then
            MsgBox("Brak uprawnień administratora", MsgBoxStyle.Exclamation, "Ochrona")
            Exit Sub
        End If
        Dim frm As New frmUsers
        frm.Program = User.Program
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each case declares a bound one below its row count, fills rows while i climbs from -1, and
    ''' ReDim Preserve trims to i + 1 rows; for KPiR four rows leave i = 3, so RTU(3) keeps all
    ''' four. A row beyond the declared bound throws IndexOutOfRangeException, so raise the Dim
    ''' bound with each new row.
    ''' </summary>
    Public Shared Function GetAdministratorRTU(ByVal Program As DbManager.enProgram) As RightToUse()
        Select Case Program
            Case GardaLin.DbManager.enProgram.KPiR, DbManager.enProgram.KPiRPlus
                Dim RTU(3) As RightToUse
                Dim i As Int64 = -1

                i += 1 : RTU(CInt(i)) = GetRTU("Dokumenty", True, True, True, True, "Dokumenty KPiR, ewidencja, ryczałt itp.")
                ' Even the administrator table is view-only for review areas such as Ewidencja,
                ' Ewid_platnosc, prezentacja and Zestawienia.
                i += 1 : RTU(CInt(i)) = GetRTU("Ewidencja", True, False, False, False, "Przegląd ewidencji")

                i += 1 : RTU(CInt(i)) = GetRTU("Dok_platnosc", True, True, True, True, "Dokumenty płatności")
                i += 1 : RTU(CInt(i)) = GetRTU("Ewid_platnosc", True, False, False, False, "Przegląd płatności")

                ReDim Preserve RTU(CInt(i))
                Return RTU

            Case GardaLin.DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik, DbManager.enProgram.KadryMikro, DbManager.enProgram.KadryPlus
                Dim RTU(7) As RightToUse
                Dim i As Int64 = -1

                i += 1 : RTU(CInt(i)) = GetRTU("firma", True, False, True, False, "Dane firmy")

                i += 1 : RTU(CInt(i)) = GetRTU("kadry", True, True, True, True, "Część kadrowa")
                i += 1 : RTU(CInt(i)) = GetRTU("czaspracy", True, True, True, True, "Ewidencja czasu pracy")
                i += 1 : RTU(CInt(i)) = GetRTU("place", True, True, True, True, "Część płacowa")
                i += 1 : RTU(CInt(i)) = GetRTU("deklaracje", True, True, False, False, "Deklaracje")
                i += 1 : RTU(CInt(i)) = GetRTU("prezentacja", True, False, False, False, "Raporty, wydruki")
                i += 1 : RTU(CInt(i)) = GetRTU("konfiguracja", True, True, True, True, "Konfiguracja")
                i += 1 : RTU(CInt(i)) = GetRTU("umowyzlecenia", True, True, True, True, "Umowy zlecenia")

                ReDim Preserve RTU(CInt(i))
                Return RTU

            Case DbManager.enProgram.MagazynPlus, GardaLin.DbManager.enProgram.Magazyn
                Dim RTU(6) As RightToUse

                Dim i As Int64 = -1

                i += 1 : RTU(CInt(i)) = GetRTU("Zakup", True, True, True, True, "Zakup")
                i += 1 : RTU(CInt(i)) = GetRTU("Sprzedaz", True, True, True, True, "Sprzedaż")
                i += 1 : RTU(CInt(i)) = GetRTU("Magazyn", True, True, True, True, "Magazyn")
                i += 1 : RTU(CInt(i)) = GetRTU("Kasa", True, True, True, True, "Kasa")
                i += 1 : RTU(CInt(i)) = GetRTU("Przelewy", True, True, True, True, "Przelewy")
                i += 1 : RTU(CInt(i)) = GetRTU("Zestawienia", True, False, False, False, "Zestawienia")
                i += 1 : RTU(CInt(i)) = GetRTU("Konfiguracja", True, True, True, True, "Konfiguracja")

                ReDim Preserve RTU(CInt(i))
                Return RTU

            Case DbManager.enProgram.Fakturowanie, DbManager.enProgram.FakturowaniePlus
                Dim RTU(4) As RightToUse

                Dim i As Int64 = -1

                i += 1 : RTU(CInt(i)) = GetRTU("Sprzedaz", True, True, True, True, "Sprzedaż")
                i += 1 : RTU(CInt(i)) = GetRTU("Kasa", True, True, True, True, "Kasa")
                i += 1 : RTU(CInt(i)) = GetRTU("Przelewy", True, True, True, True, "Przelewy")
                i += 1 : RTU(CInt(i)) = GetRTU("Zestawienia", True, False, False, False, "Zestawienia")
                ' Here Konfiguracja allows view and edit but not add or delete, while the Magazyn
                ' table sets all four to True.
                i += 1 : RTU(CInt(i)) = GetRTU("Konfiguracja", True, False, True, False, "Konfiguracja")

                ReDim Preserve RTU(CInt(i))
                Return RTU


            ' Unknown programs, NotSet included, get a message and a one-element array whose row
            ' holds structure defaults: Nothing strings and all flags False.
            Case Else
                MsgBox("GetAdministratorRTU: ERROR Program=" & Program.ToString)

                Dim RTU(0) As RightToUse
                Return RTU
        End Select

    End Function

    ''' <summary>
    ''' Flags are positional in View, Add, Edit, Delete order, matching eAccessType 1 to 4, so
    ''' swapping two arguments swaps rights without any error.
    ''' </summary>
    Private Shared Function GetRTU(ByVal FunctionName As String, _
                     ByVal Allow_View As Boolean, _
                     ByVal Allow_Add As Boolean, _
                     ByVal Allow_Edit As Boolean, _
                     ByVal Allow_Delete As Boolean, _
                     ByVal Description As String _
                     ) As RightToUse
        Dim rtu As New RightToUse
        rtu.FunctionName = FunctionName
        rtu.Description = Description
        rtu.Allow_View = Allow_View
        rtu.Allow_Add = Allow_Add
        rtu.Allow_Edit = Allow_Edit
        rtu.Allow_Delete = Allow_Delete
        Return rtu
    End Function

    ''' <summary>
    ''' Being a value type, each row in a returned array is its own copy.
    ''' </summary>
    Public Structure RightToUse
        Dim FunctionName As String
        Dim Description As String
        Dim Allow_View As Boolean
        Dim Allow_Add As Boolean
        Dim Allow_Edit As Boolean
        Dim Allow_Delete As Boolean
    End Structure

End Class
