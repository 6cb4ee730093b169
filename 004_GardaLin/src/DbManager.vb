' Maps the editions listed in enProgram to their base program, their database family, an index for
' that family and a module name for display, and opens the database-selection dialog.
' GetProgramBase and GetDBProgram differ only for the Fakturowanie editions, which GetDBProgram
' maps to Magazyn. The text and index helpers all pass their argument through GetDBProgram first.
' ShowOpen wraps frmOpenDb and copies the user's choice back through ByRef arguments only when the
' dialog ends with OK.
Imports Lanlerix
Public Class DbManager

    ''' <summary>
    ''' The last three members reuse the values of KadryMikro, KadryPlus and KadryPodatnik.
    ''' Converting one of those shared values to text may give either name.
    ''' </summary>
    Enum enProgram
        Kadry = 0
        KPiRPlus = 1
        MagazynPlus = 2
        Fakturowanie = 3
        Magazyn = 4
        KPiR = 5
        FakturowaniePlus = 6
        Firma = 7
        NotSet = 8
        KadryPodatnik = 9
        KadryMikro = 10
        KadryPlus = 11
        ' Names the start-up code uses for the Kadry editions (003 modMain): the Micro edition,
        ' the Extended edition, and the edition sold by Calritix ("Podatnik" in its title).
        KadryWersjaRozszerzona = KadryMikro
        EwidencjaCzasuPracy = KadryPlus
        ZUSPRO = KadryPodatnik
    End Enum

    ''' <summary>
    ''' Collapses each edition to its base program. Every Kadry variant gives Kadry and each Plus
    ''' edition gives its plain form, for example FakturowaniePlus gives Fakturowanie. NotSet or any
    ''' unlisted value gives NotSet.
    ''' </summary>
    Shared Function GetProgramBase(ByVal prog As enProgram) As enProgram
        Dim rc As enProgram = enProgram.NotSet

        Select Case prog
            Case enProgram.Kadry
                rc = enProgram.Kadry
            Case enProgram.KadryPodatnik
                rc = enProgram.Kadry
            Case enProgram.KadryMikro
                rc = enProgram.Kadry
            Case enProgram.KadryPlus
                rc = enProgram.Kadry
            Case enProgram.KPiR
                rc = enProgram.KPiR
            Case enProgram.KPiRPlus
                rc = enProgram.KPiR
            Case enProgram.Magazyn
                rc = enProgram.Magazyn
            Case enProgram.MagazynPlus
                rc = enProgram.Magazyn
            Case enProgram.Fakturowanie
                rc = enProgram.Fakturowanie
            Case enProgram.FakturowaniePlus
                rc = enProgram.Fakturowanie
            Case enProgram.Firma
                rc = enProgram.Firma
        End Select

        Return rc
    End Function

    ''' <summary>
    ''' Like GetProgramBase, except that both Fakturowanie editions give Magazyn. The result is
    ''' therefore one of Kadry, KPiR, Magazyn, Firma or NotSet.
    ''' </summary>
    Shared Function GetDBProgram(ByVal prog As enProgram) As enProgram
        Dim rc As enProgram = enProgram.NotSet

        Select Case prog
            Case enProgram.Kadry
                rc = enProgram.Kadry
            Case enProgram.KadryPodatnik
                rc = enProgram.Kadry
            Case enProgram.KadryMikro
                rc = enProgram.Kadry
            Case enProgram.KadryPlus
                rc = enProgram.Kadry
            Case enProgram.KPiR
                rc = enProgram.KPiR
            Case enProgram.KPiRPlus
                rc = enProgram.KPiR
            Case enProgram.Magazyn
                rc = enProgram.Magazyn
            Case enProgram.MagazynPlus
                rc = enProgram.Magazyn
            Case enProgram.Fakturowanie
                rc = enProgram.Magazyn
            Case enProgram.FakturowaniePlus
                rc = enProgram.Magazyn
            Case enProgram.Firma
                rc = enProgram.Firma
        End Select

        Return rc
    End Function

    Shared Function GetDBProgramToString(ByVal prog As enProgram) As String
        Dim rc As String

        ' GetDBProgram returns only members that have no alias, so the text is one fixed name; for
        ' example KPiRPlus gives "KPiR".
        prog = GetDBProgram(prog)
        rc = prog.ToString()

        Return rc
    End Function

    Shared Function GetDBProgramToStringToLower(ByVal prog As enProgram) As String
        Dim rc As String

        prog = GetDBProgram(prog)
        ' For example, FakturowaniePlus maps to Magazyn and gives "magazyn".
        rc = prog.ToString().ToLower()

        Return rc
    End Function

    ''' <summary>
    ''' The mapping runs first, so the index depends only on the database family. Kadry gives 0,
    ''' KPiR gives 1 and Magazyn gives 2, while Firma and NotSet keep -1. For example,
    ''' FakturowaniePlus maps to Magazyn and gives 2.
    ''' </summary>
    Shared Function GetDBProgramIndex(ByVal prog As enProgram) As Integer
        Dim rc As Integer
        Dim index As Integer = -1

        prog = GetDBProgram(prog)

        Select Case prog
            Case enProgram.Kadry
                index = 0
            Case enProgram.KadryPodatnik
                index = 0
            Case enProgram.KadryMikro
                index = 0
            Case enProgram.KadryPlus
                index = 0
            Case enProgram.KPiR
                index = 1
            Case enProgram.KPiRPlus
                index = 1

            Case enProgram.Magazyn
                index = 2
            Case enProgram.MagazynPlus
                index = 2
            Case enProgram.Fakturowanie
                index = 2
            Case enProgram.FakturowaniePlus
                index = 2
        End Select

        rc = index
        Return rc
    End Function

    ''' <summary>
    ''' Unlike the helpers above, this uses the given value directly. All Fakturowanie and Magazyn
    ''' editions share "Faktury/Magazyn", and NotSet or unknown values give "(brak)".
    ''' </summary>
    Shared Function GetModulName(ByVal prog As enProgram) As String
        Dim rc As String
        Dim ModulName As String = ""

        Select Case prog
            Case enProgram.Kadry
                ModulName = "Kadry"
            Case enProgram.KadryPodatnik
                ModulName = "Kadry"
            Case enProgram.KadryMikro
                ModulName = "Kadry"
            Case enProgram.KadryPlus
                ModulName = "Kadry"
            Case enProgram.KPiR
                ModulName = "Księga"
            Case enProgram.KPiRPlus
                ModulName = "Księga"
            Case enProgram.Magazyn
                ModulName = "Faktury/Magazyn"
            Case enProgram.MagazynPlus
                ModulName = "Faktury/Magazyn"
            Case enProgram.Fakturowanie
                ModulName = "Faktury/Magazyn"
            Case enProgram.FakturowaniePlus
                ModulName = "Faktury/Magazyn"
            Case enProgram.Firma
                ModulName = "Firma"
            Case Else
                ModulName = "(brak)"
        End Select

        rc = ModulName
        Return rc
    End Function


    ''' <summary>
    ''' Calls the full overload with AllowedDatabasesCount set to -1.
    ''' </summary>
    Function ShowOpen(ByVal Program As enProgram, ByRef ProgramDatabaseName As String, ByRef FirmaDatabaseName As String, ByRef FirmaName As String, ByRef OpenAsDefaultDB As Boolean, ByRef ReturnDbType As Integer, ByVal ShowNew As Boolean) As Boolean
        Dim rc As Boolean


        rc = ShowOpen(Program, ProgramDatabaseName, FirmaDatabaseName, FirmaName, OpenAsDefaultDB, ReturnDbType, ShowNew, -1)
        Return rc


    End Function

    ''' <summary>
    ''' Shows frmOpenDb modally for the given program, calling ShowNew(False) first when ShowNew is
    ''' set. The ByRef arguments are written only when the dialog ends with OK; otherwise they keep
    ''' the caller's values. The return value says which case happened.
    ''' </summary>
    Function ShowOpen(ByVal Program As enProgram, ByRef ProgramDatabaseName As String, ByRef FirmaDatabaseName As String, ByRef FirmaName As String, ByRef OpenAsDefaultDB As Boolean, ByRef ReturnDbType As Integer, ByVal ShowNew As Boolean, ByVal AllowedDatabasesCount As Integer) As Boolean
        Dim rc As Boolean

        TRACES.TraceProcStart("ShowOpen")

        TRACES.TraceProcStart("ShowOpen: frmOpenDb New")
        Dim fm As New frmOpenDb
        rc = False
        fm.Program = Program
        fm.AllowedDatabasesCount = AllowedDatabasesCount
        TRACES.TraceProcEnd("ShowOpen: frmOpenDb New")

        If ShowNew Then fm.ShowNew(False)

        TRACES.TraceProcStart("ShowOpen: ShowDialog")
        fm.ShowDialog()
        TRACES.TraceProcEnd("ShowOpen: ShowDialog")
        ' The form's properties are read before Dispose, so that call has to stay after these
        ' reads.
        If fm.DialogResult = Windows.Forms.DialogResult.OK Then
            ProgramDatabaseName = fm.ProgramDatabaseName
            FirmaDatabaseName = fm.FirmaDatabaseName
            FirmaName = fm.FirmaName
            OpenAsDefaultDB = fm.FirmaAsDefaultDB
            ReturnDbType = fm.FillTyp
            rc = True
        End If
        fm.Dispose()

        TRACES.TraceProcEnd("ShowOpen")
        Return rc
    End Function


End Class
