' Computes average employment in full-time equivalents per quarter, day, month and year, counts
' disabled staff, and builds the SQL, grid columns and form-manager settings for work calendars,
' pay-system records (PracownicySWZ) and ZUS special-conditions records. For average employment,
' SrednieZatrudnienieDT defines a fixed 13-column table. SrednieZatrudnienieAddRow flattens a 6x2
' Decimal array from the per-day or per-month calculators into one row of it, and the GetTB
' methods call that once per day or per month. The FillManager methods only load a
' dsTextBoxManager with SQL text and an initial parameter set, and the InitGrid methods define the
' columns that the matching DataForGrid queries fill. Most queries are built by concatenating
' numeric IDs and dates formatted by ToDBDate.
Imports Lanlerix.Common.Xml
Imports System.Windows.Forms

Partial Public Class Kadry
    Inherits BaseLogic

#Region "Srednie Zatrudnienie"


    ''' <summary>
    ''' Returns the average daily sum of employee etat values from 1 January up to the last day of
    ''' the given quarter, so the period grows with each quarter instead of covering only its three
    ''' months. Each day an employee is employed and not excluded by an absence adds GetEtat for
    ''' that day, and the total is divided by the number of calendar days. Example: Kwartal=2 in a
    ''' non-leap year gives 181 days, so one employee for whom GetEtat returns 1 on every day yields
    ''' 181/181 = 1.
    ''' </summary>
    Public Function SrednieZatrudnienieNaKwartalSpec(ByVal Rok As Integer, ByVal Kwartal As Integer) As Decimal
        Dim iMies As Integer
        Dim oCzasPracy As New CzasPracy
        Dim D As Integer
        Dim DataDo As DateTime
        Dim DataOd As DateTime
        Dim DniWMies As Integer
        Dim Etaty As Decimal
        Dim kwartalmies As Integer
        Dim ST As Decimal
        Dim TBTypyNieobecnosc() As CzasPracy.enNieobecnosciTypy
        Dim CzyZatrudnionyWTymDniu As Boolean
        Dim ID As Long
        Dim Limit As Boolean
        Dim LimitWychow As Boolean
        Dim NieobecnoscStruct As CzasPracy.structNieobecnosc
        Dim CzyUwzgledniaojciec As Boolean

        ' Last month of the quarter (1→3, 4→12); Kwartal outside 1..4 makes DaysInMonth throw
        ' ArgumentOutOfRangeException.
        kwartalmies = Kwartal * 3
        ' The start date is always 1 January, whatever the quarter.
        DataOd = DateSerial(Rok, 1, 1)
        DataDo = DateSerial(Rok, kwartalmies, DateTime.DaysInMonth(Rok, kwartalmies))
        Etaty = 0

        Dim SystemGodzinowy As Boolean = Me.SystemGodzinowy()

        ' A progress window stays open for the whole calculation and is closed only after all
        ' employees are processed.
        Dim frm As New frmMessage
        Dim dtpracownicy2 As DataTable
        Dim SQL As String
        frm.ShowMessage("Trwa obliczanie średniego zatrudnienia")
        ' The whole employee row is kept because GetEtat receives it later together with each
        ' date.
        SQL = "SELECT id,etat,etat1,KOD_UBEZPIECZENIA,nazwisko + ' ' + imie1 as name FROM pracownicy WHERE id IN (" & GetSqlPracownicyIDFromGroup(-23, "id", False, False) & ")"
        dtpracownicy2 = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        ' ile is used only for the progress percentage; when the query returns no rows the loop
        ' body never runs, so it is never divided by.
        Dim ile As Integer = dtpracownicy2.Rows.Count
        Dim row As Integer = 0
        For Each drpracownicy As DataRow In dtpracownicy2.Rows
            ID = CLng(drpracownicy("id"))
            ST = 0
            'Czy liczyc dla prac dla którego urlop bezpłatny > 90 dni
            Limit = False
            ' Unpaid leave days are summed over the whole period once per employee. Those days are
            ' excluded only when the total exceeds 90, so 90 days or fewer still count as
            ' employment.
            TBTypyNieobecnosc = {CzasPracy.enNieobecnosciTypy.Urlopbezplatny, _
                                 CzasPracy.enNieobecnosciTypy.UrlopBezplatnyObligatoryjny}
            If oCzasPracy.NieobecnosciCzasDniWOkresie(ID, DataOd, DataDo, SystemGodzinowy, TBTypyNieobecnosc, False) > 90 Then Limit = True

            LimitWychow = False
            ' Parental-leave types get the same rule under their own flag, counted separately from
            ' unpaid leave.
            TBTypyNieobecnosc = {CzasPracy.enNieobecnosciTypy.Urlopwychowawczy, _
                                 CzasPracy.enNieobecnosciTypy.UrlopwychowawczySamMat}
            If oCzasPracy.NieobecnosciCzasDniWOkresie(ID, DataOd, DataDo, SystemGodzinowy, TBTypyNieobecnosc, False) > 90 Then LimitWychow = True

            ' The flag is always True here, so rehabilitation-period days are always excluded from
            ' the sum.
            CzyUwzgledniaojciec = True
            For iMies = 1 To kwartalmies
                For D = 1 To DateTime.DaysInMonth(Rok, iMies)
                    Dim data As DateTime = DateSerial(Rok, iMies, D)
                    CzyZatrudnionyWTymDniu = True
                    ' An absence record with ID greater than 0 means the employee has an absence
                    ' on that day; any other absence type falls to Case Else and leaves the day
                    ' counted.
                    NieobecnoscStruct = oCzasPracy.NieobecnosciwDniu(ID, data)
                    If NieobecnoscStruct.ID > 0 Then
                        Select Case NieobecnoscStruct.Typ
                            Case CzasPracy.enNieobecnosciTypy.Urlopbezplatny, _
                            CzasPracy.enNieobecnosciTypy.UrlopBezplatnyObligatoryjny
                                If Limit = True Then CzyZatrudnionyWTymDniu = False
                            Case CzasPracy.enNieobecnosciTypy.Urlopwychowawczy, _
                            CzasPracy.enNieobecnosciTypy.UrlopwychowawczySamMat
                                If LimitWychow = True Then CzyZatrudnionyWTymDniu = False
                            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, _
                            CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90

                                If CzyUwzgledniaojciec = True Then CzyZatrudnionyWTymDniu = False
                            Case Else
                        End Select
                    End If
                    ' A day counts only if the employee is employed on it and no absence rule
                    ' excluded it; And is not short-circuiting, so ZatrudnionyNaDzien is called on
                    ' every day.
                    If ZatrudnionyNaDzien(ID, data) And CzyZatrudnionyWTymDniu Then
                        ST = ST + GetEtat(drpracownicy, data)
                    End If
                Next
            Next
            row = row + 1
            ' Progress as a percentage of employees processed, e.g. 3 of 12 gives 25.
            frm.ShowStatus(row / ile * 100)
            Etaty = Etaty + ST
        Next
        ' The divisor is the number of calendar days from January through the quarter's last
        ' month, matching the days looped above.
        DniWMies = 0
        For iMies = 1 To kwartalmies
            DniWMies = DniWMies + DateTime.DaysInMonth(Rok, iMies)
        Next


        frm.Close()

        ' Decimal division; for Kwartal 1..4 the divisor is at least 90, so it cannot be zero.
        Return Etaty / DniWMies


    End Function

    ''' <summary>
    ''' Schema shared by the month, PFRON month and year tables. SrednieZatrudnienieAddRow writes by
    ''' column position, so the order of these columns must not change.
    ''' </summary>
    Private Function SrednieZatrudnienieDT() As DataTable
        Dim DT As New DataTable("sredniezatrudnienie")
        DT.Columns.Add("id", GetType(System.Int32))
        DT.Columns.Add("Osoby", GetType(System.Decimal))
        DT.Columns.Add("Etaty", GetType(System.Decimal))
        DT.Columns.Add("Osoby0", GetType(System.Decimal))
        DT.Columns.Add("Etaty0", GetType(System.Decimal))
        DT.Columns.Add("Osoby1", GetType(System.Decimal))
        DT.Columns.Add("Etaty1", GetType(System.Decimal))
        DT.Columns.Add("Osoby2", GetType(System.Decimal))
        DT.Columns.Add("Etaty2", GetType(System.Decimal))
        DT.Columns.Add("Osoby3", GetType(System.Decimal))
        DT.Columns.Add("Etaty3", GetType(System.Decimal))
        DT.Columns.Add("Osoby4", GetType(System.Decimal))
        DT.Columns.Add("Etaty4", GetType(System.Decimal))
        Return DT
    End Function


    ''' <summary>
    ''' Copies a 6x2 array into a new row by position. Column 0 of the array fills columns 1–6
    ''' (Osoby through Etaty1) and column 1 fills columns 7–12 (Osoby2 through Etaty4). The row is
    ''' appended to dt.
    ''' </summary>
    Private Sub SrednieZatrudnienieAddRow(ByRef dt As DataTable, ByVal id As Integer, ByVal tb(,) As Decimal)
        Dim DR As DataRow
        DR = dt.NewRow
        DR(0) = id
        DR(1) = tb(0, 0)
        DR(2) = tb(1, 0)
        ' When the third value is zero it is replaced by the sum of the next three. Example:
        ' tb(2,0)=0, tb(3,0)=1.5, tb(4,0)=2, tb(5,0)=0.5 gives DR(3)=4; any non-zero tb(2,0) is
        ' copied unchanged.
        If tb(2, 0) = 0 Then
            DR(3) = tb(3, 0) + tb(4, 0) + tb(5, 0)
        Else
            DR(3) = tb(2, 0)
        End If
        DR(4) = tb(3, 0)
        DR(5) = tb(4, 0)
        DR(6) = tb(5, 0)


        DR(7) = tb(0, 1)
        DR(8) = tb(1, 1)
        ' The same fallback rule applied to the second set of values, which fills column 9.
        If Val(tb(2, 1)) = 0 Then
            DR(9) = tb(3, 1) + tb(4, 1) + tb(5, 1)
        Else
            DR(9) = tb(2, 1)
        End If
        DR(10) = tb(3, 1)
        DR(11) = tb(4, 1)
        DR(12) = tb(5, 1)

        dt.Rows.Add(DR)
    End Sub

    ''' <summary>
    ''' Builds one row per day of the month, with the day number as id, from
    ''' SrednieZatrudnienieNaDzien, and shows progress as a percentage of days done.
    ''' </summary>
    Public Function SrednieZatrudnienieNaMiesiacGetTB(ByVal Mies As Integer, ByVal Rok As Integer) As DataTable
        Dim DT As DataTable
        Dim I As Integer
        Dim N As Integer
        Dim TB(,) As Decimal
        DT = SrednieZatrudnienieDT()
        N = DateTime.DaysInMonth(Rok, Mies)
        Dim frm As New frmMessage
        frm.ShowMessage("Trwa obliczanie zatrudnienia")
        For I = 1 To N
            TB = SrednieZatrudnienieNaDzien(DateSerial(Rok, Mies, I), False)
            SrednieZatrudnienieAddRow(DT, I, TB)
            frm.ShowStatus(I / N * 100)
        Next
        frm.Close()
        Return DT
    End Function

    ''' <summary>
    ''' Same as the monthly table, but each day comes from the PFRON per-day calculation, with Typ
    ''' passed through unchanged.
    ''' </summary>
    Public Function PFRONSrednieZatrudnienieNaMiesiacGetTB(ByVal Mies As Integer, ByVal Rok As Integer, ByVal Typ As Integer) As DataTable
        Dim DT As DataTable
        Dim I As Integer
        Dim N As Integer
        Dim TB(,) As Decimal
        DT = SrednieZatrudnienieDT()
        N = DateTime.DaysInMonth(Rok, Mies)
        Dim frm As New frmMessage
        frm.ShowMessage("Trwa obliczanie zatrudnienia")
        For I = 1 To N
            TB = PFRONSrednieZatrudnienieNaDzien(DateSerial(Rok, Mies, I), Typ)
            SrednieZatrudnienieAddRow(DT, I, TB)
            frm.ShowStatus(I / N * 100)
        Next
        frm.Close()
        Return DT
    End Function

    ''' <summary>
    ''' Averages the 6x2 monthly arrays for months 1 to Mies by summing each cell and dividing by
    ''' Mies. Example: Mies=3 with a cell of 10, 12 and 14 gives 12. Mies must be at least 1, since
    ''' zero ends in a Decimal division by zero.
    ''' </summary>
    Public Function SrednieZatrudnienieNaRok(ByVal Mies As Integer, ByVal Rok As Integer) As Decimal(,)
        Dim D As Integer
        Dim TB(,) As Decimal
        Dim TBWynik(,) As Decimal

        ReDim TBWynik(5, 1)
        TBWynik(0, 0) = 0
        TBWynik(0, 1) = 0
        TBWynik(1, 0) = 0
        TBWynik(1, 1) = 0
        TBWynik(2, 0) = 0
        TBWynik(2, 1) = 0
        TBWynik(3, 0) = 0
        TBWynik(3, 1) = 0
        TBWynik(4, 0) = 0
        TBWynik(4, 1) = 0
        TBWynik(5, 0) = 0
        TBWynik(5, 1) = 0


        Dim iMies As Integer
        Dim I As Integer


        ' Each month's array must have at least the bounds (5,1) that are read here.
        For iMies = 1 To Mies
            TB = SrednieZatrudnienieNaMiesiac(iMies, Rok, False)
            For I = 0 To 1
                For D = 0 To 5
                    TBWynik(D, I) = TBWynik(D, I) + TB(D, I)
                Next
            Next

        Next

        For I = 0 To 1
            For D = 0 To 5
                TBWynik(D, I) = TBWynik(D, I) / Mies
            Next
        Next
        Return TBWynik
    End Function


    ''' <summary>
    ''' One row per month 1 to Mies, with the month number as id; unlike the daily tables, no
    ''' progress window is shown.
    ''' </summary>
    Public Function SrednieZatrudnienieNaRokGetTB(ByVal Mies As Integer, ByVal Rok As Integer) As DataTable
        Dim DT As DataTable
        Dim I As Integer
        Dim TB(,) As Decimal
        DT = SrednieZatrudnienieDT()

        For I = 1 To Mies
            TB = SrednieZatrudnienieNaMiesiac(I, Rok, False)
            SrednieZatrudnienieAddRow(DT, I, TB)
        Next


        Return DT
    End Function

#End Region



#Region "Liczba Pnieosprawnych, osob powyzej 50"
    ''' <summary>
    ''' Counts employees whose insurance code does not end in '0' and who are in the list of IDs
    ''' employed on NaDzien. The list text is appended straight after "IN ", so it must supply its
    ''' own parentheses. A null count becomes 0.
    ''' </summary>
    Public Function LiczbaNiepelnosprawnych(ByVal NaDzien As Date) As Integer
        Dim DT As DataTable
        Dim I As Integer
        Dim SQL As String
        SQL = "SELECT COUNT(ID) FROM Pracownicy WHERE RIGHT(KOD_UBEZPIECZENIA,1) <> '0'"
        SQL = SQL & " and  id IN " & Me.ZatrudnieniNaDzienListID(NaDzien, True, True, False, False, False, False, False, False, False, False)
        DT = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        I = Lanlerix.Common.ADONET.CorrectNull(DT.Rows(0).Item(0), 0)
        Return I
    End Function

    ''' <summary>
    ''' Sums etat/etat1 for employees hired in the given month and year whose insurance code does
    ''' not end in '0'. Example: etat 1 and etat1 2 add 0.5. Rows with etat1 null or 0 are skipped
    ''' to avoid dividing by zero. The query is not limited to any group.
    ''' </summary>
    Public Function LiczbaPrzyjetychNiepelnosprawnych(ByVal Mies As Integer, ByVal ROk As Integer) As Decimal
        Dim DT As DataTable
        Dim DR As DataRow
        Dim ST As Decimal
        Dim SQL As String
        SQL = "SELECT etat,etat1 FROM Pracownicy WHERE RIGHT(KOD_UBEZPIECZENIA,1) <> '0'"
        SQL = SQL & " and year(DATAPRZYJECIA)=" & ROk
        SQL = SQL & " and month(DATAPRZYJECIA)=" & Mies
        DT = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        ST = 0
        For Each DR In DT.Rows
            If Lanlerix.Common.ADONET.CorrectNull(DR("etat1"), 0) <> 0 Then
                ST = ST + DR("etat") / DR("etat1")
            End If
        Next
        Return ST
    End Function

#End Region

#Region "Kalendarze pracy"
    Public Sub KalendarzePracFillManager(ByVal Manager As Lanlerix.Controls.dsTextBoxManager)
        With Manager
            .ConnectionString = Me.ConnectionString
            .TableName = "pracownicy"

            .SqlSelect = "SELECT kal_id,limitnadgodzin FROM pracownicy WHERE id=@id "
            .SqlUpdate = "UPDATE pracownicy SET kal_id=@KAL_ID ,limitnadgodzin=@limitnadgodzin WHERE id=@id "

            Dim P As New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(P)


        End With
    End Sub

    ''' <summary>
    ''' Refresh is suspended while the three columns are added and restored afterwards.
    ''' </summary>
    Public Sub KalendarzePracInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)

        With Grid
            .NoRefresh = True

            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Nazwisko i imię", 300, HorizontalAlignment.Left, "Pracownik", GetType(String)))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Nazwa", 350, HorizontalAlignment.Left, "Kalendarz", GetType(String)))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("limit", 350, HorizontalAlignment.Left, "Nadgodziny", GetType(Decimal)))

            .NoRefresh = False
        End With
    End Sub


    ''' <summary>
    ''' Lists the group's employees with their calendar and overtime limit, sorted by surname and
    ''' first name. The calendar column is built by GetCaseString from the list returned by
    ''' KalendarzList. FiltrIndex 1 keeps only employees with no calendar (kal_id 0 or null); any
    ''' other value adds no filter.
    ''' </summary>
    Public Function KalendarzePracDataForGrid(ByVal GroupID As Long, ByVal FiltrIndex As Integer) As DataTable
        Dim DT As DataTable
        Dim DTKalendarz As DataTable
        Dim oCzasPracy As New CzasPracy

        DTKalendarz = oCzasPracy.KalendarzList

        Dim SQL As String
        SQL = "SELECT id,nazwisko + ' ' + imie1 as name," & Lanlerix.Common.ADONET.GetCaseString(DTKalendarz, "kal_id") & ",limitnadgodzin" & _
            " FROM pracownicy" & _
            " WHERE id IN (" & Me.GetSqlPracownicyIDFromGroup(GroupID, "id", False, False) & ")"
        Select Case FiltrIndex
            Case 1
                SQL = SQL & " and (kal_id=0 or kal_id is null)"
        End Select
        SQL = SQL & " ORDER BY nazwisko,imie1"

        DT = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Return DT
    End Function

#End Region



#Region "System wynagradzania"
#Region "SWZ pracownika"

    ''' <summary>
    ''' Returns every pay-system record of the employee, newest date first; both Typ cases are
    ''' empty, so Typ does not change the query.
    ''' </summary>
    Public Function SWZListShort(ByVal PracID As Long, ByVal Typ As Integer) As DataTable
        Dim SQL As String
        SQL = "SELECT id,data FROM PracownicySWZ WHERE prac_id=" & PracID
        Select Case Typ
            Case 0
            Case 1
        End Select

        SQL = SQL & " ORDER BY DATA DESC"
        Return Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function

    Public Sub SWZFillManager(ByVal Manager As Lanlerix.Controls.dsTextBoxManager)
        With Manager
            .ConnectionString = Me.ConnectionString
            .TableName = "PracownicySWZ"
            .SqlSelect = "SELECT * FROM PracownicySWZ WHERE id=@id "
            .SqlUpdate = "UPDATE PracownicySWZ SET DATA=@DATA ,czaspracy_typ=@czaspracy_typ ,czaspracy_dzien=@czaspracy_dzien ,czaspracy_tydzien=@czaspracy_tydzien ,czaspracy_miesiac=@czaspracy_miesiac ,czaspracy_tydzien_1=@czaspracy_tydzien_1 ,czaspracy_tydzien_2=@czaspracy_tydzien_2 ,czaspracy_tydzien_3=@czaspracy_tydzien_3 ,czaspracy_tydzien_4=@czaspracy_tydzien_4 ,czaspracy_tydzien_5=@czaspracy_tydzien_5 ,czaspracy_tydzien_6=@czaspracy_tydzien_6 ,czaspracy_tydzien_7=@czaspracy_tydzien_7 ,czaspracy_system=@czaspracy_system ,czaspracy_GodzOd=@czaspracy_GodzOd ,czaspracy_GodzDo=@czaspracy_GodzDo ,czaspracy_GodzOd2=@czaspracy_GodzOd2 ,czaspracy_GodzDo2=@czaspracy_GodzDo2 ,czaspracy_GodzOd3=@czaspracy_GodzOd3 ,czaspracy_GodzDo3=@czaspracy_GodzDo3 ,wynagrodzenie_ileraz=@wynagrodzenie_ileraz ,Urlop=@Urlop ,okreswypowiedzenia=@okreswypowiedzenia ,regulaminpracy=@regulaminpracy ,poranocna_GodzOd=@poranocna_GodzOd ,poranocna_GodzDo=@poranocna_GodzDo ,wynagrodzenie_dzien=@wynagrodzenie_dzien ,wynagrodzenie_godzina=@wynagrodzenie_godzina ,UkladZbiorowy=@UkladZbiorowy ,UkladZbiorowyOznaczenie=@UkladZbiorowyOznaczenie WHERE id=@id "
            .SqlInsert = "INSERT INTO PracownicySWZ (prac_id,DATA,czaspracy_typ,czaspracy_dzien,czaspracy_tydzien,czaspracy_miesiac,czaspracy_tydzien_1,czaspracy_tydzien_2,czaspracy_tydzien_3,czaspracy_tydzien_4,czaspracy_tydzien_5,czaspracy_tydzien_6,czaspracy_tydzien_7,czaspracy_system,czaspracy_GodzOd,czaspracy_GodzDo,czaspracy_GodzOd2,czaspracy_GodzDo2,czaspracy_GodzOd3,czaspracy_GodzDo3,wynagrodzenie_ileraz,Urlop,okreswypowiedzenia,regulaminpracy,poranocna_GodzOd,poranocna_GodzDo,wynagrodzenie_dzien,wynagrodzenie_godzina,UkladZbiorowy,UkladZbiorowyOznaczenie) VALUES (@prac_id ,@DATA ,@czaspracy_typ ,@czaspracy_dzien ,@czaspracy_tydzien ,@czaspracy_miesiac ,@czaspracy_tydzien_1 ,@czaspracy_tydzien_2 ,@czaspracy_tydzien_3 ,@czaspracy_tydzien_4 ,@czaspracy_tydzien_5 ,@czaspracy_tydzien_6 ,@czaspracy_tydzien_7 ,@czaspracy_system ,@czaspracy_GodzOd ,@czaspracy_GodzDo ,@czaspracy_GodzOd2 ,@czaspracy_GodzDo2 ,@czaspracy_GodzOd3 ,@czaspracy_GodzDo3 ,@wynagrodzenie_ileraz ,@Urlop ,@okreswypowiedzenia ,@regulaminpracy ,@poranocna_GodzOd ,@poranocna_GodzDo ,@wynagrodzenie_dzien ,@wynagrodzenie_godzina ,@UkladZbiorowy ,@UkladZbiorowyOznaczenie )"
            .SqlDelete = "DELETE FROM PracownicySWZ WHERE id=@id "

            Dim P As SqlClient.SqlParameter
            P = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(P)


            P = New SqlClient.SqlParameter("@prac_id", 0)
            .ParameterCollection.Add(P)


        End With
    End Sub

    ''' <summary>
    ''' Builds the same query as SWZListShort, so Typ again has no effect on the result.
    ''' </summary>
    Public Function SWZDataForGrid(ByVal PracID As Long, ByVal Typ As Integer) As DataTable
        Dim SQL As String
        SQL = "SELECT id,data FROM PracownicySWZ WHERE prac_id=" & PracID
        Select Case Typ
            Case 0
            Case 1
        End Select
        SQL = SQL & " ORDER BY DATA DESC"
        Return Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function

    ''' <summary>
    ''' The single column shows the record date, matching the data column returned by
    ''' SWZDataForGrid.
    ''' </summary>
    Public Sub SWZInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)
        With Grid
            .NoRefresh = True

            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Data", 80, HorizontalAlignment.Left, "Dokument"))

            .NoRefresh = False
        End With
    End Sub

    ''' <summary>
    ''' Returns all columns of one record, or an empty table if the id does not exist.
    ''' </summary>
    Public Function SWZGet(ByVal ID As Long) As DataTable
        Dim SQL As String
        SQL = "SELECT * FROM PracownicySWZ WHERE id=" & ID
        Return Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function


    ''' <summary>
    ''' Records dated on or before WaznyNaDzien, newest first, so row 0 is the record in force on
    ''' that date; an empty table means none applies yet.
    ''' </summary>
    Public Function SWZPracGet(ByVal ID As Long, ByVal WaznyNaDzien As Date) As DataTable
        Dim SQL As String
        SQL = "SELECT * FROM PracownicySWZ WHERE Prac_id=" & ID
        SQL = SQL & " and DATA<=" & Lanlerix.Common.Formating.ToDBDate(WaznyNaDzien, True)
        SQL = SQL & " ORDER BY data DESC"
        Return Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function

#End Region
#End Region

#Region "ZUS szczegolne warunki"
    ''' <summary>
    ''' The literal '-' column sits between the two dates for display. Typ 1 keeps only records with
    ''' status 0 or 2; any other Typ returns all of them. Newest start date comes first.
    ''' </summary>
    Public Function ZusSzczegolneWarunkiListShort(ByVal PracID As Long, ByVal Typ As Integer) As DataTable
        Dim SQL As String

        SQL = "SELECT id,data_od,'-',data_do "
        SQL = SQL & "FROM ZUSszczegolnewarunki "
        SQL = SQL & "WHERE prac_id=" & PracID
        Select Case Typ
            Case 1
                SQL = SQL & " and (status=0 or status=2)"
        End Select
        SQL = SQL & " ORDER BY data_od DESC "

        Return Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function

    Public Sub ZusSzczegolneWarunkiFillManager(ByVal Manager As Lanlerix.Controls.dsTextBoxManager)

        With Manager
            .ConnectionString = Me.ConnectionString
            .TableName = "Zajecia_komornicze"

            .SqlSelect = "SELECT * FROM ZUSszczegolnewarunki WHERE id=@id "
            .SqlUpdate = "UPDATE ZUSszczegolnewarunki SET kod=@kod ,data_od=@data_od ,data_do=@data_do ,status=@status ,etat=@etat ,etat1=@etat1 " & _
                "WHERE id=@id "

            .SqlInsert = "INSERT INTO ZUSszczegolnewarunki (prac_id,kod,data_od,data_do,status,etat,etat1) VALUES (@PRAC_ID ,@kod ,@data_od ,@data_do ,@status ,@etat ,@etat1 )"

            .SqlDelete = "DELETE FROM ZUSszczegolnewarunki WHERE id=@id "

            Dim P As SqlClient.SqlParameter
            P = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(P)

            P = New SqlClient.SqlParameter("@PRAC_ID", 0)
            .ParameterCollection.Add(P)

        End With
    End Sub

    ''' <summary>
    ''' The six headers follow the column order of ZusSzczegolneWarunkiDataForGrid after its id
    ''' column.
    ''' </summary>
    Public Sub ZusSzczegolneWarunkiInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)
        With Grid
            .NoRefresh = True

            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Kod", 100, HorizontalAlignment.Left, "Szczególne warunki/charakter"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Data  od", 110, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Data  do", 110, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Etat", 110, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("/Etat", 110, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Status", 110, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub

    ''' <summary>
    ''' Same filter and ordering as ZusSzczegolneWarunkiListShort, but it returns the code,
    ''' share-of-time fields and status for the grid.
    ''' </summary>
    Public Function ZusSzczegolneWarunkiDataForGrid(ByVal PracID As Long, ByVal Typ As Integer) As DataTable
        Dim SQL As String

        SQL = "SELECT id, kod ,data_od,data_do,etat,etat1,status "
        SQL = SQL & "FROM ZUSszczegolnewarunki "
        SQL = SQL & "WHERE prac_id=" & PracID
        Select Case Typ
            Case 1
                SQL = SQL & " and (status=0 or status=2)"
        End Select
        SQL = SQL & " ORDER BY data_od DESC"

        Return Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
    End Function

    ''' <summary>
    ''' Lists the employee's special-conditions records that overlap the range, one per line. Each
    ''' line holds both dates and the code's name from the ZUS dictionary, and the lines are joined
    ''' by CRLF.
    ''' </summary>
    Public Function ZusSzczegolneWarunkiListString(ByVal PracID As Long, ByVal DataOd As DateTime, ByVal DataDo As DateTime) As String
        Dim SQL As String
        Dim DT As DataTable
        Dim ST As String
        Dim DR As DataRow
        SQL = "SELECT * FROM ZUSszczegolnewarunki WHERE prac_id=" & PracID & " and "
        ' Overlap test: a record overlaps when it ends on or after DataOd and starts on or before
        ' DataDo. A record with a null data_do fails this SQL comparison and is left out.
        SQL = SQL & "(data_do>=" & Lanlerix.Common.Formating.ToDBDate(DataOd, True) & " and data_od<=" & Lanlerix.Common.Formating.ToDBDate(DataDo, True) & ")"
        DT = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")

        ' With no matching records the result is an empty string.
        ST = ""
        Dim Dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        For Each DR In DT.Rows
            ST = ST & "Od: " & DR("data_od") & " do: " & DR("data_do") & "-" & Dic.GetName("szczegolnewarunki", CStr(DR("kod"))) & vbCrLf
        Next

        Return ST

    End Function

    ''' <summary>
    ''' Counts the distinct special-conditions codes in force during the month. It looks only at
    ''' employees with a positive pl_obliczone value for component 9101 in a typ 0 pay period of
    ''' that year and month. GROUP BY kod leaves one row per code, so the row count is the number of
    ''' distinct codes.
    ''' </summary>
    Public Function FEPIloscStanowisk(ByVal Rok As Integer, ByVal Mies As Integer) As Integer
        Dim DT As DataTable
        Dim SQL As String
        Dim P As Place
        Dim I As Integer
        SQL = "SELECT kod FROM ZUSszczegolnewarunki WHERE "
        SQL = SQL & "data_do>=" & Lanlerix.Common.Formating.ToDBDate(DateSerial(Rok, Mies, 1), True) & " and data_od<=" & Lanlerix.Common.Formating.ToDBDate(DateSerial(Rok, Mies, DateTime.DaysInMonth(Rok, Mies)), True)
        SQL = SQL & "and prac_id in ("
        SQL = SQL & "SELECT prac_id FROM pl_obliczone WHERE skl_id=9101 AND SKL_wartosc>0 and okres_id IN ("
        P = New Place
        SQL = SQL & "SELECT ID FROM placeokresy WHERE typ=0 and rok_id=" & Rok & " and mies_id=" & Mies
        SQL = SQL & ")) GROUP BY kod"

        DT = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        I = DT.Rows.Count
        Return I
    End Function

    ''' <summary>
    ''' Returns the record with its empty opis column filled from the dictionary name of its code,
    ''' or Nothing when the id does not exist.
    ''' </summary>
    Public Function ZusSzczegolneWarunki(ByVal ID As Long) As DataRow
        Dim SQL As String
        Dim DT As DataTable
        SQL = "SELECT id,prac_id,data_od,data_do,kod,'' as opis FROM ZUSszczegolnewarunki WHERE id=" & ID
        DT = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Dim Dic As Lanlerix.Common.Xml.Dictionary
        If DT.Rows.Count > 0 Then
            Dim DR As DataRow = DT.Rows(0)
            Dic = New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
            ' Index 5 is the opis column, which the query adds as an empty string.
            DR(5) = Dic.GetName("szczegolnewarunki", CStr(DR("kod")))
            Return DR
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Takes the code with the latest data_od; an employee with no records gets an empty string.
    ''' </summary>
    Public Function ZusSzczegolneWarunkiDefKod(ByVal PracID As Long) As String
        'Zwraca domyślny kod szczegolnych warunków. Na kadrach to ostatni kod.
        Dim SQL As String

        SQL = "SELECT kod "
        SQL = SQL & "FROM ZUSszczegolnewarunki "
        SQL = SQL & "WHERE prac_id=" & PracID
        SQL = SQL & " ORDER by data_od DESC"

        Dim DT As DataTable
        DT = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        If DT.Rows.Count > 0 Then
            Return CStr(DT.Rows(0).Item(0))
        Else
            Return ""
        End If

    End Function


#End Region


End Class
