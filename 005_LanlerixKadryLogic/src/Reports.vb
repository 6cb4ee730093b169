''' <summary>
''' Builds and runs report queries against the personnel database. A caller sets Name to pick a
''' report, passes a Hashtable of parameters through SetParameters, and then reads DataTable to get
''' the rows. DataTable picks an SQL text by Name and splices in numbers, dates and a group filter
''' taken from the parameters. It runs that text through the inherited ConnectionString. The group
''' filter comes from KryteriaGrupySQl, which passes the "groupid" entry to Kadry and places the
''' returned SQL inside an IN list, while ParametersValue turns the same parameters into display
''' text. SetParameters must be called before either property is read, because both dereference the
''' stored table.
''' </summary>
Public Class Reports
    Inherits BaseLogic

    ''' <summary>
    ''' Report key matched by DataTable's Select Case. For the nieobecnoscir and nieobecnoscim
    ''' reports it also carries a type code after the prefix, and that code is left in place here.
    ''' </summary>
    Private _Name As String
    ''' <summary>
    ''' Parameter table read by the keys "groupid", "rok", "miesiac", "data" and "pracid". It stays
    ''' Nothing until SetParameters runs. A Hashtable lookup of a missing key returns Nothing, and
    ''' CInt or CLng of Nothing gives 0, so a missing "rok" filters on year 0 instead of failing.
    ''' </summary>
    Private _Parameters As Collections.Hashtable

    Public Sub New()
        ' BaseLogic receives the Zmienne server and database names, and the ConnectionString read
        ' in DataTable comes from the base class.
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

    ''' <summary>
    ''' Nothing is checked when Name is set. It is only matched when DataTable is read, and an
    ''' unknown value matches no Case there.
    ''' </summary>
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps a reference to the caller's table, not a copy, so entries the caller changes later are
    ''' seen by the next read of DataTable or ParametersValue.
    ''' </summary>
    Public Sub SetParameters(ByVal parameters As Hashtable)
        _Parameters = parameters
    End Sub

    ''' <summary>
    ''' Only "groupid" is turned into text, by asking Kadry.GroupName for the group's name, and it
    ''' lands in slot 0 because i is never advanced.
    ''' </summary>
    ReadOnly Property ParametersValue() As String()
        Get
            ' A VB array declaration gives the upper bound, so this makes Count + 1 slots. Every
            ' slot except possibly the first stays Nothing, and without a groupid key all of them
            ' do.
            Dim result(_Parameters.Count) As String
            Dim i As Integer = 0

            If _Parameters.ContainsKey("groupid") Then
                Dim kadryObj As New Kadry
                result(i) = kadryObj.GroupName(_Parameters.Item("groupid"))
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Each read rebuilds the SQL and runs a new query, so reading the property twice queries the
    ''' database twice. Every branch except pracownicy.grupy reads _Parameters. CInt, CLng and CDate
    ''' convert values before they are concatenated, so a value that cannot be converted throws
    ''' before any query runs.
    ''' </summary>
    ReadOnly Property DataTable() As DataTable
        Get
            Dim Wynik As Data.DataTable
            Dim SQL As String = ""
            ' Kod stays 0 unless a prefix with a suffix matched, so a bare 13-character
            ' "nieobecnoscir" or "nieobecnoscim" selects absences of type 0.
            Dim Kod As Integer
            Dim Nazwa As String = _Name

            ' Both prefixes are 13 characters long, and Substring(14) skips one separator after
            ' them. The rest is converted to an Integer type code and a local copy of Name is cut
            ' back to the bare prefix, so "nieobecnoscir.5" reads absences of type 5. Name itself
            ' keeps the code for later reads. A name with nothing after the separator cannot be
            ' converted and throws.
            If Nazwa.Length > 13 AndAlso Nazwa.Substring(0, 13) = "nieobecnoscim" Then Kod = Nazwa.Substring(14) : Nazwa = "nieobecnoscim"
            ' This test runs after the line above may have shortened the copy to exactly 13
            ' characters, so at most one of the two rewrites applies.
            If Nazwa.Length > 13 AndAlso Nazwa.Substring(0, 13) = "nieobecnoscir" Then Kod = Nazwa.Substring(14) : Nazwa = "nieobecnoscir"

            ' There is no Case Else, so an unrecognised report name leaves SQL as an empty string,
            ' which is passed on to GetQuery as it is. Most branches restrict rows with an "id IN
            ' (...)" group filter and order by nazwisko, then imie1.
            Select Case Nazwa
                ' Etat joins ETAT and ETAT1 as text with a slash between them, so ETAT 1 and ETAT1
                ' 2 show as "1/2".
                Case "pracownicy.lista"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik , " _
                        & "DATAURODZ AS [Data urodz.] , MIEJSCEURODZ as [Miejsce urodz.] , " _
                        & "DATAPRZYJECIA as [Data zatrud.] , Stanowisko , " _
                        & "CONVERT(varchar(2), ETAT) + '/' + CONVERT(varchar(2), ETAT1) as [Etat] "
                    SQL = SQL & "FROM pracownicy " _
                            & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' The address is assembled from Kod, miasto, ulica, nrdomu and nrmieszkania.
                ' isnull turns a missing ulica into an empty string, and the CASE adds "/" and
                ' nrmieszkania only when a flat number is present. House 5 with flat 3 reads "5
                ' /3", and house 5 without a flat reads "5" followed by two spaces.
                Case "pracownicy.prawozawodu"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,DATAURODZ AS [Data urodz.],"
                    SQL = SQL & "Kod + ' ' + miasto + ',' + isnull(ulica,'') + ' ' + nrdomu + ' ' + "
                    SQL = SQL & "CASE WHEN isnull(nrmieszkania,'')='' THEN ' ' ELSE '/' + nrmieszkania END as [Adres],"
                    SQL = SQL & "numerprawozawodu AS [Numer PWZ],dataprawozawodu AS [Data ważności] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                Case "pracownicy.legitymacje"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,legitymacja_numer AS [Numer leg.],legitymacja_datawydania AS [Data wydania],legitymacja_datawaznosci AS [Data ważności] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Szkoła is an expression built from the Kadrydictionary.xml dictionary over
                ' SZK_TYP_ID and wrapped in parentheses as a column. Rows are further limited to
                ' pierwsza_praca=1 and a DATAPRZYJECIA in the "rok" year.
                Case "pracownicy.pierwsza.praca"
                    Dim DICTIONARY As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,(" & DICTIONARY.GetCaseString("szkola.typ", "SZK_TYP_ID") & ") as [Szkoła]"
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")" _
                        & " and pierwsza_praca=1 and year(DATAPRZYJECIA)=" & CInt(_Parameters("rok"))
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Same columns as pracownicy.lista, restricted to plec=1.
                Case "pracownicy.kobiety"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik , " _
                        & "DATAURODZ AS [Data urodz.] , MIEJSCEURODZ as [Miejsce urodz.] , " _
                        & "DATAPRZYJECIA as [Data zatrud.] , Stanowisko , " _
                        & "CONVERT(varchar(2), ETAT) + '/' + CONVERT(varchar(2), ETAT1) as [Etat] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE plec=1 and id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Same columns as pracownicy.lista, restricted to plec=0.
                Case "pracownicy.mezczyzni"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik , " _
                        & "DATAURODZ AS [Data urodz.] , MIEJSCEURODZ as [Miejsce urodz.] , " _
                        & "DATAPRZYJECIA as [Data zatrud.] , Stanowisko , " _
                        & "CONVERT(varchar(2), ETAT) + '/' + CONVERT(varchar(2), ETAT1) as [Etat] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE plec=0 and id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Rodzaj comes from the "rodzajedokumentow" dictionary entry over DOKRODZ, placed
                ' in parentheses as a column expression.
                Case "pracownicy.dowody"
                    Dim DICTIONARY As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik ," _
                        & "(" & DICTIONARY.GetCaseString("rodzajedokumentow", "DOKRODZ") & ") as [Rodzaj]," _
                        & " DokNumer as [Numer],DOWODWYDANY AS [Wydany przez],datawyddok as [W dniu],do_termin as [Termin ważności]"
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' The cutoff is the "data" parameter converted with CDate and moved back 50 years,
                ' and only birth dates strictly before it pass, so someone born exactly 50 years
                ' before "data" is left out. Rows with pracodawca_typ 4 or prac_typ 3 are excluded
                ' as well.
                Case "pracownicy.ponad50"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik , " _
                        & "DATAURODZ AS [Data urodz.] , " _
                        & "DATAPRZYJECIA as [Data zatrud.] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")" _
                        & " and pracodawca_typ<>4 and prac_typ<>3"
                    SQL = SQL & "and DATAURODZ<" & Common.Formating.ToDBDate(CDate(_Parameters("data")).AddYears(-50), True)
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Counts, for each employee, the pracownicyrodzina rows whose pokrewienstwo is
                ' '11' or '21'. The inner join and the WHERE clause drop employees with no such
                ' rows, so nobody is listed with a count of 0. nazwisko and imie1 are in the GROUP
                ' BY so they can be selected and ordered.
                Case "pracownicy.dzieci"
                    SQL = "SELECT pracownicy.id,pracownicy.nazwisko + ' ' + pracownicy.imie1 AS Pracownik,"
                    SQL = SQL & "count(pracownicyrodzina.prac_id) as [Ilość dzieci] "
                    SQL = SQL & "FROM pracownicy INNER JOIN pracownicyrodzina ON pracownicy.id=pracownicyrodzina.prac_id "
                    SQL = SQL & "WHERE pracownicyrodzina.pokrewienstwo IN ('11','21') and pracownicy.id IN (" & KryteriaGrupySQl() & ") "
                    SQL = SQL & "GROUP BY pracownicy.id,pracownicy.nazwisko,pracownicy.imie1"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Gives one row per family member born after "data", with no pokrewienstwo filter,
                ' so an employee appears once for each such row. The raw parameter goes to
                ' ToDBDate without CDate.
                Case "pracownicy.dzieci.data"
                    SQL = "SELECT pracownicy.id,pracownicy.nazwisko + ' ' + pracownicy.imie1 AS Pracownik,"
                    SQL = SQL & "pracownicyrodzina.nazwisko + ' ' + pracownicyrodzina.imie1 AS dziecko,pracownicyrodzina.dataurodz AS [Data urodzenia] "
                    SQL = SQL & "FROM pracownicy INNER JOIN pracownicyrodzina ON pracownicy.id=pracownicyrodzina.prac_id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ") "
                    SQL = SQL & "and pracownicyrodzina.dataurodz>" & Common.Formating.ToDBDate(_Parameters("data"))
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Lists the stored staz_f and staz columns as they are, with no filter beyond the
                ' group.
                Case "pracownicy.staz"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "staz_fl as [Firma lat],staz_fm as [Firma mies.],staz_fd as [Firma dni],staz_l as [Lat],staz_m as [Mies.],staz_d  as [Dni] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Has the same shape as pracownicy.staz, using the staz_b and staz_br columns.
                Case "pracownicy.staz.branzowy"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "staz_bl as [Hist.lat],staz_bm as [Hist.mies.],staz_bd as [Hist.dni],staz_brl as [Raz.lat],staz_brm as [Raz.mies.],staz_brd as [Raz.dni] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Keeps rows with staz_l above 4 and staz_m of 0 or 11. For example, staz_l 5 with
                ' staz_m 11 passes, and staz_l 4 never does.
                Case "pracownicy.staz.pelny"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "staz_fl as [Firma lat],staz_fm as [Firma mies.],staz_fd as [Firma dni],staz_l as [Lat],staz_m as [Mies.],staz_d  as [Dni] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and staz_l > 4 and (staz_m=0 or staz_m=11)"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Matches a milestone just reached (staz_l of 10, 15 … 50 with staz_m 0) or one
                ' month away (staz_l one lower with staz_m 11). So 20 years 0 months and 19 years
                ' 11 months both pass, while 19 years 10 months does not.
                Case "pracownicy.staz.jubileuszowy"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "staz_fl as [Firma lat],staz_fm as [Firma mies.],staz_fd as [Firma dni],staz_l as [Lat],staz_m as [Mies.],staz_d  as [Dni] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and ((staz_l IN (10,15,20,25,30,35,40,45,50) and staz_m=0)"
                    SQL = SQL & " or (staz_l IN (9,14,19,24,29,34,39,44,49) and staz_m=11))"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Same as the previous report, except the second list has no staz_m test. So 19
                ' years 10 months now passes, and anyone in the year before a milestone is listed.
                Case "pracownicy.staz.jubileuszowy.rok"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "staz_fl as [Firma lat],staz_fm as [Firma mies.],staz_fd as [Firma dni],staz_l as [Lat],staz_m as [Mies.],staz_d  as [Dni] "
                    SQL = SQL & "FROM pracownicy " _
                        & "WHERE id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and ((staz_l IN (10,15,20,25,30,35,40,45,50) and staz_m=0)"
                    SQL = SQL & " or (staz_l IN (9,14,19,24,29,34,39,44,49)))"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Counts employees per dzialy row across all employees, with no group filter and
                ' no parameters. The inner join leaves out dzialy rows that have no employees, and
                ' the result has no ORDER BY.
                Case "pracownicy.grupy"
                    SQL = "SELECT dzialy.id,dzialy.name as [Dział],count(pracownicy.id) as [Ilość osób] "
                    SQL = SQL & "FROM dzialy INNER JOIN pracownicy ON dzialy.id=pracownicy.grupa_id "
                    SQL = SQL & "GROUP BY dzialy.id,dzialy.name"
                ' Stopień is read from the last character of kod_ubezpieczenia. '1', '2' and '3'
                ' map to labels, and any other non-zero character gives NULL because the CASE has
                ' no ELSE. Rows ending in '0' are excluded, and a NULL kod_ubezpieczenia makes the
                ' comparison unknown, so those rows drop out too.
                Case "pracownicy.niepelnosprawni"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS Pracownik,NIEPELNOSPR_OD as [Data od],NIEPELNOSPR_DO as [Data do],"
                    SQL = SQL & "'Stopień'= CASE "
                    SQL = SQL & "WHEN right(kod_ubezpieczenia,1) ='1' THEN 'Lekki' "
                    SQL = SQL & "WHEN right(kod_ubezpieczenia,1) ='2' THEN 'Umiarkowany' "
                    SQL = SQL & "WHEN right(kod_ubezpieczenia,1) ='3' THEN 'Znaczny' "
                    SQL = SQL & "END "
                    SQL = SQL & "FROM pracownicy "
                    SQL = SQL & "WHERE right(kod_ubezpieczenia,1)<>'0' and id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Gives one obecnosci row per employee for the given "rok" and "miesiac", with the
                ' four nadgodziny columns side by side.
                Case "czaspracy.nadgodziny"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS Pracownik , " _
                        & "nadgodziny0 as [Nadgodz.0],nadgodziny1 as [Nadgodz.1],nadgodziny2 as [Nadgodz.2],nadgodziny3 as [Nadgodz.3] "
                    SQL = SQL & "FROM obecnosci INNER JOIN pracownicy ON obecnosci.prac_id=pracownicy.id WHERE pracownicy.id in (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and obecnosci.rok=" & CInt(_Parameters("rok")) & " and obecnosci.miesiac=" & CInt(_Parameters("miesiac"))
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Covers a single employee: "pracid", converted with CLng, replaces the group
                ' filter. The rows are that employee's months of "rok", ordered by miesiac.
                Case "czaspracy.nadgodziny.rok"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS Pracownik ," _
                        & " obecnosci.miesiac as [Mies.]," _
                        & " nadgodziny0 as [Nadgodz.0],nadgodziny1 as [Nadgodz.1],nadgodziny2 as [Nadgodz.2],nadgodziny3 as [Nadgodz.3] "
                    SQL = SQL & "FROM obecnosci INNER JOIN pracownicy ON obecnosci.prac_id=pracownicy.id WHERE pracownicy.id=" & CLng(_Parameters("pracid"))
                    SQL = SQL & " and obecnosci.rok=" & CInt(_Parameters("rok"))
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1,obecnosci.miesiac"
                ' Dni (szac.) divides pozostalo by the daily norm scaled by ETAT/ETAT1. When ETAT1
                ' is not above 0 the factor falls back to 1, so ETAT1 is never used as a divisor.
                ' For example, pozostalo 60, dziennanormaczp 8, ETAT 1 and ETAT1 2 give 60 / (8 ×
                ' 0.5) = 15.
                Case "czaspracy.urlopy"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "Nalezny as [Należny],z_zeszlego as [Z ub. roku],urlopuzupelniajacy as [Uzupełniający],RAZEM_NALEZNY as [Razem],WYKORZYSTANE as [Wykorzystane],pozostalo  as [Pozostało] "
                    SQL = SQL & ",[Dni (szac.)] = cast(pozostalo / (pracownicy.dziennanormaczp * (case when ETAT1>0 then cast(etat as decimal) / cast(etat1 as decimal) else 1 end)) as integer)"
                    SQL = SQL & "FROM urlopy INNER JOIN pracownicy ON urlopy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ") "
                    SQL = SQL & "and rok_id=" & CInt(_Parameters("rok"))
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Keeps only rows with a positive Z_ZESZLEGO-WYKORZYSTANE. For example, 40 minus
                ' 16 leaves 24, which at dziennanormaczp 8 and equal ETAT and ETAT1 gives 3 in Dni
                ' (szac.).
                Case "czaspracy.urlopy.zalegly"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "Z_ZESZLEGO as [Zalegly ub.r.],WYKORZYSTANE AS [Wykorzystany],Z_ZESZLEGO-WYKORZYSTANE as [zalegly]"
                    SQL = SQL & ",[Dni (szac.)] = cast((Z_ZESZLEGO-WYKORZYSTANE) / (pracownicy.dziennanormaczp * (case when ETAT1>0 then cast(etat as decimal) / cast(etat1 as decimal) else 1 end)) as integer)"
                    SQL = SQL & " FROM urlopy INNER JOIN pracownicy ON urlopy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ") "
                    SQL = SQL & "and rok_id=" & CInt(_Parameters("rok")) & " and Z_ZESZLEGO-WYKORZYSTANE>0"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Shorter column set from the same urlopy rows, with the same day estimate as
                ' czaspracy.urlopy.
                Case "czaspracy.urlopy.short"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "RAZEM_NALEZNY as [Razem],WYKORZYSTANE as [Wykorzystane],pozostalo  as [Pozostało] "
                    SQL = SQL & ",[Dni (szac.)] = cast(pozostalo / (pracownicy.dziennanormaczp * (case when ETAT1>0 then cast(etat as decimal) / cast(etat1 as decimal) else 1 end)) as integer)"
                    SQL = SQL & "FROM urlopy INNER JOIN pracownicy ON urlopy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ") "
                    SQL = SQL & "and rok_id=" & CInt(_Parameters("rok"))
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Keeps only rows with urlopszkoleniowy_NALEZNY above 0 for the "rok" year.
                Case "czaspracy.urlopy.szkoleniowe"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS Pracownik,"
                    SQL = SQL & "urlopszkoleniowy_NALEZNY as [Należne],urlopszkoleniowy  as [Pozostało] "
                    SQL = SQL & "FROM urlopy INNER JOIN pracownicy ON urlopy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE urlopszkoleniowy_NALEZNY>0 and pracownicy.id IN (" & KryteriaGrupySQl() & ") "
                    SQL = SQL & "and rok_id=" & CInt(_Parameters("rok"))
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' The umowy reports split PracownicyUmowy by OKRES_PRACY_typ: 1 here, above 1 for
                ' okreslony and 0 for probny. Each matching contract row gives one output row, so
                ' an employee with several matching contracts appears several times.
                Case "umowy.nieokreslony"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "PracownicyUmowy.DATAZATRUDnienia as [Data zatrudnienia] "
                    SQL = SQL & "FROM PracownicyUmowy INNER JOIN pracownicy ON PracownicyUmowy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE PracownicyUmowy.OKRES_PRACY_typ=1 and pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                Case "umowy.okreslony"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "PracownicyUmowy.OKRES_OD as [Od],PracownicyUmowy.OKRES_DO as [Do] "
                    SQL = SQL & "FROM PracownicyUmowy INNER JOIN pracownicy ON PracownicyUmowy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE PracownicyUmowy.OKRES_PRACY_typ>1 and pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                Case "umowy.probny"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "PracownicyUmowy.OKRES_OD as [Od],PracownicyUmowy.OKRES_DO as [Do] "
                    SQL = SQL & "FROM PracownicyUmowy INNER JOIN pracownicy ON PracownicyUmowy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE PracownicyUmowy.OKRES_PRACY_typ=0 and pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' A contract matches when it starts or ends in "rok" or runs across it. With rok
                ' R, a contract with OKRES_OD in R-1 and okres_do in R+1 passes through the second
                ' clause only. A NULL okres_do fails both clauses unless OKRES_OD is in R.
                Case "umowy.okreslony.rok"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "PracownicyUmowy.OKRES_OD as [Od],PracownicyUmowy.OKRES_DO as [Do] "
                    SQL = SQL & "FROM PracownicyUmowy INNER JOIN pracownicy ON PracownicyUmowy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE PracownicyUmowy.OKRES_PRACY_typ>1 and pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and ((year(OKRES_OD)=" & CInt(_Parameters("rok")) & " or year(okres_do)=" & CInt(_Parameters("rok")) & ")"
                    SQL = SQL & " or (year(OKRES_OD)<=" & CInt(_Parameters("rok")) & " and year(okres_do)>=" & CInt(_Parameters("rok")) & "))"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Applies the same year-overlap test as umowy.okreslony.rok, for OKRES_PRACY_typ
                ' 0.
                Case "umowy.probny.rok"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "PracownicyUmowy.OKRES_OD as [Od],PracownicyUmowy.OKRES_DO as [Do] "
                    SQL = SQL & "FROM PracownicyUmowy INNER JOIN pracownicy ON PracownicyUmowy.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE PracownicyUmowy.OKRES_PRACY_typ=0 and pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and ((year(OKRES_OD)=" & CInt(_Parameters("rok")) & " or year(okres_do)=" & CInt(_Parameters("rok")) & ")"
                    SQL = SQL & " or (year(OKRES_OD)<=" & CInt(_Parameters("rok")) & " and year(okres_do)>=" & CInt(_Parameters("rok")) & "))"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1"
                ' Rodzaj nieobecności comes from the "rodzajenieobecnosci" dictionary over
                ' Nieobecnosci.typ. An absence is listed when data_od or data_do falls in "rok".
                ' There is no clause for an absence that starts before the year and ends after it.
                Case "nieobecnosci.all"
                    Dim DICTIONARY As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "data_od as [Data od],data_do as [Data do],dninb as [Dni],dninbr as [Dni (R)],godzinnbr as [Godz.R],"
                    SQL = SQL & "(" & DICTIONARY.GetCaseString("rodzajenieobecnosci", "Nieobecnosci.typ") & ") as [Rodzaj nieobecności] "
                    SQL = SQL & "FROM Nieobecnosci INNER JOIN pracownicy ON nieobecnosci.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and (year(Nieobecnosci.data_od)=" & CInt(_Parameters("rok")) & " or year(Nieobecnosci.data_do)=" & CInt(_Parameters("rok")) & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1,Nieobecnosci.data_od"
                ' Year and month are tested separately. With rok R and miesiac 3, an absence from
                ' month 3 of R-1 to month 5 of R passes, because its end is in R and its start is
                ' in month 3.
                Case "nieobecnosci.all.mies"
                    Dim DICTIONARY As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "data_od as [Data od],data_do as [Data do],dninb as [Dni],dninbr as [Dni (R)],godzinnbr as [Godz.R],"
                    SQL = SQL & "(" & DICTIONARY.GetCaseString("rodzajenieobecnosci", "Nieobecnosci.typ") & ") as [Rodzaj nieobecności] "
                    SQL = SQL & "FROM Nieobecnosci INNER JOIN pracownicy ON nieobecnosci.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " and (year(Nieobecnosci.data_od)=" & CInt(_Parameters("rok")) & " or year(Nieobecnosci.data_do)=" & CInt(_Parameters("rok")) & ")"
                    SQL = SQL & " and (month(Nieobecnosci.data_od)=" & CInt(_Parameters("miesiac")) & " or month(Nieobecnosci.data_do)=" & CInt(_Parameters("miesiac")) & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1,Nieobecnosci.data_od"
                ' Returns absences of the single type Kod parsed from Name whose start or end year
                ' is "rok". No type column is selected.
                Case "nieobecnoscir"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "data_od as [Data od],data_do as [Data do],dninb as [Dni],dninbr as [Dni (R)],godzinnbr as [Godz.R]"
                    SQL = SQL & "FROM Nieobecnosci INNER JOIN pracownicy ON nieobecnosci.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() + ")"
                    SQL = SQL & " and Nieobecnosci.typ=" & Kod
                    SQL = SQL & " and (year(Nieobecnosci.data_od)=" & CInt(_Parameters("rok")) & " or year(Nieobecnosci.data_do)=" & CInt(_Parameters("rok")) & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1,Nieobecnosci.data_od"
                ' Each side pairs a year with a month: start in rok and miesiac, or end in rok and
                ' miesiac. The data_do year test sits in its own parentheses, but because AND
                ' binds tighter than OR, the month test still pairs with it.
                Case "nieobecnoscim"
                    SQL = "SELECT pracownicy.id,nazwisko + ' ' + imie1 AS [Pracownik],"
                    SQL = SQL & "data_od as [Data od],data_do as [Data do],dninb as [Dni],dninbr as [Dni (R)],godzinnbr as [Godz.R]"
                    SQL = SQL & "FROM Nieobecnosci INNER JOIN pracownicy ON nieobecnosci.prac_id=pracownicy.id "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() + ")"
                    SQL = SQL & " and Nieobecnosci.typ=" & Kod
                    SQL = SQL & " and ((year(Nieobecnosci.data_od)=" & CInt(_Parameters("rok")) & " and month(Nieobecnosci.data_od)=" & CInt(_Parameters("miesiac")) & ")"
                    SQL = SQL & " or (year(Nieobecnosci.data_do)=" & CInt(_Parameters("rok")) & ")" & " and month(Nieobecnosci.data_do)=" & CInt(_Parameters("miesiac")) & ")"
                    SQL = SQL & " ORDER BY pracownicy.nazwisko,pracownicy.imie1,Nieobecnosci.data_od"
                ' Returns one row per szk_wyksztalcenie_id with the number of matching employees
                ' in Ilosc, labelled by the "wyksztalcenie" dictionary expression.
                Case "pracownicy.wyksztalceniegrupowo"
                    Dim DICTIONARY As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                    SQL = "SELECT szk_wyksztalcenie_id as ID,(" & DICTIONARY.GetCaseString("wyksztalcenie", "szk_wyksztalcenie_id") & ") as Wykształcenie"
                    SQL = SQL & ",COUNT(id) as Ilosc FROM pracownicy "
                    SQL = SQL & "WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " GROUP BY szk_wyksztalcenie_id"
                ' Per-employee form of the same "wyksztalcenie" label, ordered by name.
                Case "pracownicy.wyksztalcenie"
                    Dim DICTIONARY As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS [Pracownik],(" & DICTIONARY.GetCaseString("wyksztalcenie", "szk_wyksztalcenie_id") & ") as Wykształcenie"
                    SQL = SQL & " FROM pracownicy"
                    SQL = SQL & " WHERE pracownicy.id IN (" & KryteriaGrupySQl() & ")"
                    SQL = SQL & " ORDER BY nazwisko,imie1"
                ' The zatrudnieni and zwolnieni reports filter only on DATAPRZYJECIA or
                ' DATAZWOLNIENIA and have no group filter, so they cover every row in pracownicy.
                Case "pracownicy.zatrudnieni.rok"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS [Pracownik],DATAPRZYJECIA AS [Data zatrudnienia]"
                    SQL = SQL & " FROM pracownicy"
                    SQL = SQL & " WHERE year(DATAPRZYJECIA)=" & CInt(_Parameters("rok"))
                    SQL = SQL & " ORDER BY nazwisko,imie1"
                Case "pracownicy.zatrudnieni.mies"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS [Pracownik],DATAPRZYJECIA AS [Data zatrudnienia]"
                    SQL = SQL & " FROM pracownicy"
                    SQL = SQL & " WHERE year(DATAPRZYJECIA)=" & CInt(_Parameters("rok")) & " and month(DATAPRZYJECIA)=" & CInt(_Parameters("miesiac"))
                    SQL = SQL & " ORDER BY nazwisko,imie1"
                ' A NULL DATAZWOLNIENIA never equals the year, so only employees with a release
                ' date recorded can appear.
                Case "pracownicy.zwolnieni.rok"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS [Pracownik],DATAZWOLNIENIA AS [Data zwolnienia]"
                    SQL = SQL & " FROM pracownicy"
                    SQL = SQL & " WHERE year(DATAZWOLNIENIA)=" & CInt(_Parameters("rok"))
                    SQL = SQL & " ORDER BY nazwisko,imie1"
                Case "pracownicy.zwolnieni.mies"
                    SQL = "SELECT id,nazwisko + ' ' + imie1 AS [Pracownik],DATAZWOLNIENIA AS [Data zwolnienia]"
                    SQL = SQL & " FROM pracownicy"
                    SQL = SQL & " WHERE year(DATAZWOLNIENIA)=" & CInt(_Parameters("rok")) & " and month(DATAZWOLNIENIA)=" & CInt(_Parameters("miesiac"))
                    SQL = SQL & " ORDER BY nazwisko,imie1"

            End Select

            ' The query runs on the inherited ConnectionString, and the resulting table is handed
            ' back unchanged.
            Wynik = Common.ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
            Return Wynik
        End Get
    End Property

    ''' <summary>
    ''' Supplies the SQL placed inside every "id IN (...)" group filter, so its result must read as
    ''' an id list or subquery. It builds a new Logic.Kadry on each call and passes the "groupid"
    ''' entry unchanged, which is Nothing when that key is missing.
    ''' </summary>
    Private Function KryteriaGrupySQl() As String
        Dim kadryObj As New Logic.Kadry
        Return kadryObj.GetSqlPracownicyIDFromGroup(_Parameters("groupid"))
    End Function

End Class
