' Manages payroll components stored in the placeskladniki table: copying a row under a new name
' and value, finding components of a standard kind, naming them, attaching them to employees, and
' clearing the DEF_FOR_PRAC flag. Each method builds its SQL text by concatenation and runs it
' through ADONET with the class's ConnectionString. Adding to employees works in two steps: the
' group-level method works out a name once and passes it to the per-employee overload. That
' overload first creates the component and then links the returned id to the employee.
Imports System.Data
Imports System.Data.OleDb
Imports Lanlerix.Common

Partial Public Class Place
    Inherits BaseLogic


    ''' <summary>
    ''' The source row is copied whole, except that nazwa and wartosc take the given values.
    ''' </summary>
    Public Sub SkladnikAddCopy(ByVal TypID As Long, ByVal Nazwa As String, ByVal Wartosc As String)
        'dodaje skladnik na podstawie wskazanego id
        Dim SQL As String
        Dim lID As Long


        ' INSERT ... SELECT matches columns by position, so this column list and the SELECT list
        ' below must keep the same order and length; a column added to one list must be added to
        ' the other at the same place.
        SQL = "INSERT INTO placeskladniki (WARTOSC,NAZWA,SYSTEMOWY,OBLICZANY_PROG,FOR_ALL,VISIBLE,"
        SQL = SQL & "STALY,POZIOM,TRAKTUJ_JAKO,DEC_URLOP,DEC_CHOROBA,POTRACENIE,KONTROLA,ZUS_KOD,"
        SQL = SQL & "ZAOKR,srd_chor_typ,Typ_zaokres,"
        SQL = SQL & "DOD_NETTO,DOD_BRUTTO,DOD_PODSTOPOD,DOD_DOWYPLATY,"
        SQL = SQL & "DOD_ZUS1,DOD_ZUS2,DOD_ZUS3,DOD_ZUS4,DOD_SRDURLOP,DOD_SRDDCHOROBA,"
        SQL = SQL & "DOD_Stazpracy,DOD_PREMIA,DOD_POTRWYPLATY,DOD_POM1,DOD_POM2,DOD_POM3,DOD_POM4,"
        SQL = SQL & "DOD_POM5,DOD_POM6,DOD_POM7,DOD_POM8,DOD_POM9,DOD_POM10,DOD_POM11,DOD_POM12,"
        SQL = SQL & "DOD_POM13,DOD_POM14,DOD_POM15,GRUPA_ID,kontokosztow,visiblelistaskladnikow,rozdysp_rp7,rozdysp_spec)"
        ' The first two selected values are literals rather than source columns, so they land in
        ' WARTOSC and NAZWA; single quotes are doubled to keep the string literal intact, e.g.
        ' O'Neil becomes O''Neil.
        SQL = SQL & " SELECT '" & Replace(Wartosc, "'", "''") & "','" & Replace(Nazwa, "'", "''") & "',SYSTEMOWY,OBLICZANY_PROG,FOR_ALL,VISIBLE,STALY,POZIOM,"
        SQL = SQL & "TRAKTUJ_JAKO,DEC_URLOP,DEC_CHOROBA,POTRACENIE,KONTROLA,ZUS_KOD,ZAOKR,"
        SQL = SQL & "srd_chor_typ,Typ_zaokres,DOD_NETTO,DOD_BRUTTO,DOD_PODSTOPOD,DOD_DOWYPLATY,"
        SQL = SQL & "DOD_ZUS1,DOD_ZUS2,DOD_ZUS3,DOD_ZUS4,DOD_SRDURLOP,DOD_SRDDCHOROBA,"
        SQL = SQL & "DOD_Stazpracy,DOD_PREMIA,DOD_POTRWYPLATY,DOD_POM1,DOD_POM2,DOD_POM3,DOD_POM4,"
        SQL = SQL & "DOD_POM5,DOD_POM6,DOD_POM7,DOD_POM8,DOD_POM9,DOD_POM10,DOD_POM11,DOD_POM12,"
        SQL = SQL & "DOD_POM13,DOD_POM14,DOD_POM15,GRUPA_ID,kontokosztow,visiblelistaskladnikow,rozdysp_rp7,rozdysp_spec"
        ' If no row has this id the SELECT returns nothing and no row is inserted, without an
        ' error being raised here.
        SQL = SQL & " FROM placeskladniki WHERE id=" & TypID
        ADONET.ExecuteQuery(ConnectionString, SQL, False)

    End Sub
    ''' <summary>
    ''' Returns id and nazwa of components matching a standard type; Kwota = -1 means no amount
    ''' filter.
    ''' </summary>
    Public Function SkladnikiStandardoweGet(ByVal Typ As enSkladnikiStandardowe, Optional ByVal Kwota As Decimal = -1) As DataTable
        Dim dt As DataTable
        Dim SQL As String
        Dim lID As Long = 0

        ' The WHERE clause is (grupa_id=N or traktuj_JAKO=X), so a component matches either by its
        ' group or by how it is treated, even if the group differs.
        SQL = "SELECT id,nazwa FROM placeskladniki WHERE (grupa_id="
        'Okreslam warunek wyszukiwania skladnika tego typu
        Select Case Typ
            Case enSkladnikiStandardowe.Zasadnicza, enSkladnikiStandardowe.ZasadniczaZaGodzine, enSkladnikiStandardowe.Akord
                SQL = SQL & "12 or traktuj_JAKO=" & enSkladnikTraktujJako.SkladnikStandardowy

            Case enSkladnikiStandardowe.Dodatek
                SQL = SQL & "13 or traktuj_JAKO=" & enSkladnikTraktujJako.Dodatek
            Case enSkladnikiStandardowe.Premia
                SQL = SQL & "15 or traktuj_JAKO=" & enSkladnikTraktujJako.Premia
                SQL = SQL & " or traktuj_JAKO=" & enSkladnikTraktujJako.PremiaStala
                SQL = SQL & " or traktuj_JAKO=" & enSkladnikTraktujJako.PremiaRegulaminowa
            Case enSkladnikiStandardowe.Potracenie
                ' Potracenie and Ubezpieczenie share group 14 and differ only in the traktuj_JAKO
                ' value.
                SQL = SQL & "14 or traktuj_JAKO=" & enSkladnikTraktujJako.Potracenie
            Case enSkladnikiStandardowe.Ubezpieczenie
                SQL = SQL & "14 or traktuj_JAKO=" & enSkladnikTraktujJako.Ubezpieczenie
            Case enSkladnikiStandardowe.Nadgodziny, enSkladnikiStandardowe.NadgodzinyMiesieczne
                SQL = SQL & "16 or traktuj_JAKO=" & enSkladnikTraktujJako.Nadgodziny

        End Select
        SQL = SQL & ")"
        If Kwota <> -1 Then
            'do warunku dodaje jeszcze kwote
            Dim strKwota As String

            strKwota = Lanlerix.Common.Formating.ToDBNumeric(CDec(Format(Kwota, "########0.00")))
            ' wartosc is compared as text, so the amount is reduced to the stored form; when the
            ' formatted text is "1500.00", removing spaces and ".00" leaves "1500", while
            ' "1500.50" stays unchanged.
            strKwota = strKwota.Replace(" ", "").Replace(".00", "")
            SQL = SQL & " and wartosc='" & strKwota & "'"
        End If
        SQL = SQL & " ORDER BY nazwa"
        dt = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Return dt
    End Function
    ''' <summary>
    ''' Resolves the target employees from OsobaTyp; any value other than Jeden, Wszyscy or Grupa
    ''' adds nothing.
    ''' </summary>
    Public Sub SkladnikStandardAddToPrac(ByVal Typ As enSkladnikiStandardowe, ByVal Nazwa As String, _
                                                  ByVal Kwota As Double, ByVal OsobaTyp As enTypWyboruOsoby, _
                                                  ByVal GroupPracID As Long, Optional ByVal DefPlac As Integer = 1)
        'metoda wlasciwa, dla dodaniania skladnikow standardowych do wybranych pracownikow (1 osoba, grupa, wszyscy)
        Dim dt As DataTable
        Dim k As Kadry
        Dim row As DataRow
        Dim PracID As Long
        ' The name is worked out once here, so every employee in a group gets a component with the
        ' same name.
        If Nazwa = "" Then
            Nazwa = SkladnikStandardGetNazwa(Typ, Kwota, -1)
        End If


        Select Case OsobaTyp
            Case enTypWyboruOsoby.Jeden
                ' For Jeden, GroupPracID holds an employee id; the call resolves to the
                ' per-employee overload because its fourth argument is a Long, not an
                ' enSkladnikiStandardowe value.
                SkladnikStandardAddToPrac(Typ, Nazwa, Kwota, GroupPracID, DefPlac)
            Case enTypWyboruOsoby.Wszyscy, enTypWyboruOsoby.Grupa
                k = New Kadry
                dt = k.PracownicyIDFromGroup(GroupPracID, False)
                For Each row In dt.Rows
                    ' The first column of each row from PracownicyIDFromGroup is taken as the
                    ' employee id.
                    PracID = row(0)

                    SkladnikStandardAddToPrac(Typ, Nazwa, Kwota, PracID, DefPlac)
                Next
        End Select
    End Sub
    ''' <summary>
    ''' The component must be created first, because the id returned by SkladnikStandardAdd is the
    ''' one linked to the employee.
    ''' </summary>
    Public Sub SkladnikStandardAddToPrac(ByVal Typ As enSkladnikiStandardowe, ByVal Nazwa As String, _
                                                  ByVal Kwota As Double, ByVal PracID As Long, _
                                                  Optional ByVal DefPlac As Integer = 1)
        'dodanie tylko do wybranego pracownika, reszta w innych przeciazeniach
        Dim SklID As Long

        '1 Dodaje skladnik generyczny ktorego tu dodajemy to pracownika
        SklID = SkladnikStandardAdd(Typ, Nazwa, Kwota, False)

        'dodaje ten skladnik do pracownika
        SkladnikAddToPrac(PracID, SklID, DefPlac, 0, 0)
    End Sub
    Public Function SkladnikStandardGetNazwa(ByVal Typ As enSkladnikiStandardowe, ByVal Kwota As String, _
                                              Optional ByVal Index As Integer = -1) As String

        ' Most names are "Standard" plus a suffix and the amount, e.g. Zasadnicza with 2500 gives
        ' "Standardowa Zasadnicza 2500".
        Dim Nazwa As String = "Standard"
        'Generuje nazwe standardowego skladnika pracownika na podstawie przekazanego typu

        Select Case Typ
            Case enSkladnikiStandardowe.Zasadnicza
                Nazwa = Nazwa & "owa Zasadnicza"
            Case enSkladnikiStandardowe.ZasadniczaZaGodzine
                Nazwa = Nazwa & "owa Zasadnicza za godzinę"
            Case enSkladnikiStandardowe.Nadgodziny
                Nazwa = Nazwa & "owa za nadgodziny od stawki godzinowej"
            Case enSkladnikiStandardowe.NadgodzinyMiesieczne
                Nazwa = Nazwa & "owa za nadgodziny od stawki miesięcznej"
            Case enSkladnikiStandardowe.Dodatek
                Nazwa = Nazwa & "owy Dodatek"
            Case enSkladnikiStandardowe.DodatekPytanie
                Nazwa = Nazwa & "owy Dodatek (pytanie w czasie liczenia)"
            Case enSkladnikiStandardowe.Premia
                ' For Premia only Index 1 or 2 changes the name; with the default -1 the result is
                ' just "Standard " plus the amount.
                Select Case Index
                    Case 1
                        'premia regulaminowa
                        Nazwa = "Premia regulaminowa"
                        ' Returns early so the amount is followed by " proc", e.g. 10 gives
                        ' "Premia regulaminowa 10 proc".
                        Return Nazwa & " " & Kwota & " proc"
                    Case 2
                        'premia stala
                        Nazwa = "Premia stała"
                End Select
            Case enSkladnikiStandardowe.PremiaStala
                Nazwa = "Premia stała"
            Case enSkladnikiStandardowe.Potracenie
                Nazwa = Nazwa & "owe Potrącenie"
            Case enSkladnikiStandardowe.PotracenieKomornik
                Nazwa = "Komornik"
            Case enSkladnikiStandardowe.Ubezpieczenie
                Nazwa = Nazwa & "owe Ubezpieczenie"
            Case enSkladnikiStandardowe.Akord
                ' Akord returns without the amount, so every akord name is "Standardowy Akord".
                Return Nazwa & "owy Akord"
        End Select
        Return Nazwa & " " & Kwota
    End Function
    ''' <summary>
    ''' Clears DEF_FOR_PRAC on every component treated as SkladnikStandardowy at once, with no
    ''' filter by employee or id.
    ''' </summary>
    Public Sub RemoveDefForPrac()
        Dim SQL As String

        SQL = "UPDATE placeskladniki SET DEF_FOR_PRAC=0 WHERE traktuj_jako=" & enSkladnikTraktujJako.SkladnikStandardowy
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
    End Sub
End Class
