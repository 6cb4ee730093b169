' Formats an employee's pay components for a grid and manages payroll periods stored in the
' placeokresy table. SkladnikiPracFiltr turns the rows from SkladnikiPrac into display text and
' keeps only entries whose validity overlaps a given year. The period methods set up grids and a
' text-box manager, list periods by year, month and type, close or reopen a period, generate a
' year of standard periods through OkresAdd, delete open periods, load one period into a
' structOkres, and build a subquery that selects period ids by payout, calculation, tax or ZUS
' month. Every query is assembled from integer values and run through GetQuery or ExecuteQuery
' with the shared ConnectionString.
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports Lanlerix.Common
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Common.ADONET.SqlBuilder
Partial Public Class Place
    Inherits BaseLogic

#Region "Definicje placy"


    ''' <summary>
    ''' The four columns line up with the nazwa, wartosc, od and do columns that SkladnikiPracFiltr
    ''' returns. NoRefresh is raised before the columns are added and cleared after them.
    ''' </summary>
    Public Sub DefiniowaniePlacInitGrid(ByVal Grid As Controls.dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Nazwa składnika", 350, HorizontalAlignment.Left, "Wybrane składniki płacowe"))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Wartość / Rodzaj", 230, HorizontalAlignment.Left))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Od", 100, HorizontalAlignment.Left, "Obowiązuje"))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Do", 100, HorizontalAlignment.Left))
            .NoRefresh = False
        End With
    End Sub


    ''' <summary>
    ''' Filtruje i sortuje składniki pracownika
    ''' </summary>
    Public Function SkladnikiPracFiltr(ByVal PracID As Long, ByVal NumerDefinicjiPlacy As Integer, ByVal ROk As Integer) As DataTable
        ' Each source row carries the component type in "id" and the employee's own entry in
        ' "ppid". The output row takes ppid as its id, so grid selections refer to the employee's
        ' entry and not to the component type.
        Dim Tabela As DataTable = SkladnikiPrac(PracID, NumerDefinicjiPlacy)
        Dim NewTabela As New DataTable("skladnikiprac")
        With NewTabela
            .Columns.Add("id", GetType(Long), "")
            .Columns.Add("nazwa", GetType(String), "")
            .Columns.Add("wartosc", GetType(String), "")
            .Columns.Add("od", GetType(String), "")
            .Columns.Add("do", GetType(String), "")
        End With
        Dim Row As DataRow
        Dim NewRow As DataRow
        For Each Row In Tabela.Rows
            NewRow = NewTabela.NewRow
            NewRow("id") = Row("ppid")
            NewRow("nazwa") = Row("nazwa")

            ' The case labels are computed at run time by PodajIdzTraktujJako, so this Select
            ' works as a chain of comparisons in which the first matching case wins. Ids that
            ' match no label fall to Case Else.
            Select Case CType(Row("id"), Long)
                Case _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasRodzinny1d), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasPielegnacyjny), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasWychowawczy)


                    ' pptyp holds a number of children here, e.g. pptyp 2 gives "na 2 dziecko(i)".
                    NewRow("wartosc") = "na " & Row("pptyp") & " dziecko(i)"

                Case _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.DodatekRodzinnyRozpoczecieNauki), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka2), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.DodatekRodzinnyUrodzenieDziecka), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania2)

                    NewRow("wartosc") = "na " & Row("pptyp") & " dziecko(i)"


                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.UlgaPodatkowa)
                    Dim Wart As String = ""
                    ' Only pptyp values 0, 1 and 2 have a label. Any other value leaves Wart
                    ' empty, so the cell shows nothing.
                    Select Case CType(Row("pptyp"), Integer)
                        Case 0 : Wart = "standardowa"
                        Case 1 : Wart = "zerowa"
                        Case 2 : Wart = "podwójna"
                    End Select
                    NewRow("wartosc") = Wart
                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.ZusPodstFPiFGSP)
                    ' pptyp 1 shows "zerowa" and every other value shows "standardowa".
                    NewRow("wartosc") = IIf(Row("pptyp") = 1, "zerowa", "standardowa")
                Case _
                    8001, _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilekRodzicielski60), PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilekRodzicielski80)

                    ' For these components ppwartosc is a coefficient and is shown as it is
                    ' stored.
                    NewRow("wartosc") = "Współczynnik: " & Row("ppwartosc")

                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.KosztyUzyskania)
                    Dim Wart As String = ""
                    ' Only pptyp values 0, 1 and 2 have a label, and any other value leaves the
                    ' cell empty. The KosztyAutorskie case below has labels for 0 and 1 only.
                    Select Case CType(Row("pptyp"), Integer)
                        Case 0 : Wart = "standardowe"
                        Case 1 : Wart = "podwyższone"
                        Case 2 : Wart = "zerowe"
                    End Select
                    NewRow("wartosc") = Wart
                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.KosztyAutorskie)
                    Dim Wart As String = ""
                    Select Case CType(Row("pptyp"), Integer)
                        Case 0 : Wart = "standardowe"
                        Case 1 : Wart = "zerowe"
                    End Select
                    NewRow("wartosc") = Wart

                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.ZastosujProgPodatkowy)
                    NewRow("wartosc") = "próg numer " & Row("pptyp")


                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.KwotaOdliczenOdPodatku)
                    NewRow("wartosc") = "w wysokości: " & Row("ppwartosc")
                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.ROR)
                    Dim Wart As String = ""
                    ' Type 1 means the whole amount and type 2 a fixed amount. Type 3 is a
                    ' fraction of pay, scaled by 100 for display: ppwartosc 0.25 gives "W
                    ' wysokości: 25% wynagrodzenia". Any other type leaves the cell empty.
                    Select Case CType(Row("pptyp"), Integer)
                        Case 1 : Wart = "W całości"
                        Case 2 : Wart = "W kwocie: " & Row("ppwartosc")
                        Case 3 : Wart = "W wysokości: " & Row("ppwartosc") * 100 & "% wynagrodzenia"
                    End Select
                    NewRow("wartosc") = Wart
                Case _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.PodstSredniaChoroba), _
                    PodajIdzTraktujJako(enSkladnikiTraktujJako.PodstSredniaUrlop)

                    ' ppwartosc is a number of months. A value of 0 shows the standard basis, and
                    ' 3 shows "z 3 mies.".
                    Dim Miesiace As Integer = CType(Row("ppwartosc"), Integer)
                    Dim Wart As String
                    If Miesiace = 0 Then
                        Wart = "standardowa"
                    Else
                        Wart = "z " & Miesiace & " mies."
                    End If
                    NewRow("wartosc") = Wart
                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.ZusPodstZdrow)
                    ' pptyp values below 2 show "Standardowa". A value of 2 or more shows the
                    ' multiplier, e.g. 3 gives "Multiplikowana (3)".
                    Dim MoznaMultiplikowac As Integer = CType(Row("pptyp"), Integer)
                    If MoznaMultiplikowac < 2 Then
                        NewRow("wartosc") = "Standardowa"
                    Else
                        NewRow("wartosc") = "Multiplikowana (" & MoznaMultiplikowac & ")"
                    End If

                Case PodajIdzTraktujJako(enSkladnikiTraktujJako.OddelegowanieZaGranice)
                    ' Any non-zero ppwartosc counts as yes.
                    Dim Tak As Integer = CType(Row("ppwartosc"), Integer)
                    If Tak = 0 Then
                        NewRow("wartosc") = "Nie"
                    Else
                        NewRow("wartosc") = "Tak"
                    End If
                Case Else
                    ' A system-computed threshold overrides the value (wartosc) text. Otherwise a
                    ' numeric value is shown as is, an empty one as "Brak definicji" and
                    ' any other text as "Definicja".
                    If Row("OBLICZANY_PROG") = 1 Then
                        NewRow("wartosc") = "Systemowy"
                    Else
                        Dim Wart As String = CorrectNull(Row("wartosc"), "")
                        ' IsNumeric returns False for an empty string, so an empty value goes on
                        ' to the "Brak definicji" branch rather than being shown as a number.
                        If IsNumeric(Wart) Then
                            NewRow("wartosc") = Wart
                        Else
                            If Wart = "" Then
                                NewRow("wartosc") = "Brak definicji"
                            Else
                                NewRow("wartosc") = "Definicja"
                            End If
                        End If

                    End If

            End Select

            'Data ważności
            Dim OK As Boolean = True
            ' Blanko stays True only when both validity dates are null. OK becomes False when
            ' validity starts in a year after ROk or ends in a year before it. Only years are
            ' compared: with ROk = Y, a row starting in January of Y+1 is dropped, while a row
            ' ending in January of Y is kept.
            Dim Blanko As Boolean = True
            Dim DataOd, DataDo As Date

            If Not IsDBNull(Row("ppwaznosc_od")) Then
                Blanko = False
                DataOd = CType(Row("ppwaznosc_od"), Date)
                ' The date is shown as month/year without padding, e.g. 3/Y for March.
                NewRow("od") = DataOd.Month & "/" & DataOd.Year

                If DataOd.Year > ROk Then
                    OK = False
                End If

            End If
            If Not IsDBNull(Row("ppwaznosc_do")) Then
                Blanko = False
                DataDo = CType(Row("ppwaznosc_do"), Date)
                NewRow("do") = DataDo.Month & "/" & DataDo.Year
                If DataDo.Year < ROk Then
                    OK = False
                End If
            End If

            ' A row is kept when it has no validity dates or when its range overlaps the year ROk.
            ' Rows that fail the check are never added, even though their text has been built.
            If Blanko Or OK Then
                NewTabela.Rows.Add(NewRow)
            End If
        Next
        Return NewTabela
    End Function
#End Region


#Region "Okresy rozliczeń"


    ''' <summary>
    ''' Typ 0 returns every period of the year and 1 only typ=0 periods. Typ 2 returns only typ=1
    ''' periods, and 3 only periods whose mies_id equals AktualnaData's month. Any other value
    ''' applies no extra filter. The year always comes from AktualnaData, and rows are ordered by
    ''' month, then name.
    ''' </summary>
    Public Function OkresyRozliczListShort(ByVal Typ As Integer, ByVal AktualnaData As Date) As DataTable
        Dim SQL As String = "SELECT id,mies_id,nazwa FROM placeokresy WHERE rok_id=" & AktualnaData.Year
        Select Case Typ
            Case 0
            Case 1
                SQL &= " and typ=0"
            Case 2
                SQL &= " and typ=1"
            Case 3
                SQL = SQL & " and mies_id=" & AktualnaData.Month
        End Select
        SQL &= " ORDER BY mies_id,nazwa"
        Return GetQuery(ConnectionString, SQL, False)
    End Function


    Public Sub OkresyRozliczFillManager(ByVal Manager As Controls.dsTextBoxManager)

        With Manager
            .ConnectionString = ConnectionString
            .TableName = "placeokresy"
            .SqlSelect = "SELECT * FROM placeokresy WHERE id=@id "
            .SqlUpdate = "UPDATE placeokresy SET " & _
                            "NAZWA=@NAZWA ," & _
                            "ZUS_MIESIAC=@ZUS_MIESIAC ," & _
                            "ZUS_ROK=@ZUS_ROK ," & _
                            "US_MIESIAC=@US_MIESIAC ," & _
                            "US_ROK=@US_ROK ," & _
                            "WYP_DZIEN=@WYP_DZIEN ," & _
                            "WYP_MIESIAC=@WYP_MIESIAC ," & _
                            "WYP_ROK=@WYP_ROK ," & _
                            "WYPLATA_NR=@WYPLATA_NR ," & _
                            "PODSTAWOWY=@PODSTAWOWY ," & _
                            "ZAMKNIETY=@ZAMKNIETY ," & _
                            "TYP=@TYP " & _
                         "WHERE id=@id "

            .SqlInsert = "INSERT INTO placeokresy " & _
                            "(NAZWA,MIES_ID,ROK_ID,ZUS_MIESIAC,ZUS_ROK,US_MIESIAC,US_ROK,WYP_DZIEN,WYP_MIESIAC,WYP_ROK,WYPLATA_NR,PODSTAWOWY,ZAMKNIETY,TYP) " & _
                        "VALUES (" & _
                            "@NAZWA ," & _
                            "@MIES_ID ," & _
                            "@ROK_ID ," & _
                            "@ZUS_MIESIAC ," & _
                            "@ZUS_ROK ," & _
                            "@US_MIESIAC ," & _
                            "@US_ROK ," & _
                            "@WYP_DZIEN ," & _
                            "@WYP_MIESIAC ," & _
                            "@WYP_ROK ," & _
                            "@WYPLATA_NR ," & _
                            "@PODSTAWOWY ," & _
                            "@ZAMKNIETY ," & _
                            "@TYP )"


            .SqlDelete = "DELETE FROM placeokresy WHERE id=@id "

            Dim Param As SqlClient.SqlParameter
            Param = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(Param)

            Param = New SqlClient.SqlParameter("@ROK_ID", 0)
            .ParameterCollection.Add(Param)

            Param = New SqlClient.SqlParameter("@MIES_ID", 0)
            .ParameterCollection.Add(Param)
        End With
    End Sub


    ''' <summary>
    ''' The nine columns match, in order, the columns that OkresyRozliczDataForGrid selects after
    ''' id.
    ''' </summary>
    Public Sub OkresyRozliczInitGrid(ByVal Grid As Controls.dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Nazwa", 200, HorizontalAlignment.Left, "Okresy płacowe"))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Typ", 110, HorizontalAlignment.Left))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Mies.", 80, HorizontalAlignment.Right, "Za okres"))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Mies.", 80, HorizontalAlignment.Right, "Wypłata w"))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Dzień", 80, HorizontalAlignment.Right))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("ZUS", 80, HorizontalAlignment.Right, "Rozlicz w"))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("US", 80, HorizontalAlignment.Right))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Podstawowy", 80, HorizontalAlignment.Left, "Cechy"))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Zamknięty", 80, HorizontalAlignment.Left))
            .NoRefresh = False
        End With
    End Sub


    ''' <summary>
    ''' Filters by Typ in the same way as OkresyRozliczListShort, but selects the fields the period
    ''' grid shows. Typ 0 falls through the Select and applies no extra filter.
    ''' </summary>
    Public Function OkresyRozliczDataForGrid(ByVal Typ As Integer, ByVal AktualnaData As Date) As DataTable
        Dim SQL As String = "SELECT id,nazwa,typ,MIES_ID,WYP_MIESIAC,WYP_DZIEN,ZUS_MIESIAC,US_MIESIAC,Podstawowy,zamkniety"
        SQL = SQL & " FROM placeokresy WHERE rok_id=" & AktualnaData.Year
        Select Case Typ
            Case 1
                SQL &= " and typ=0"
            Case 2
                SQL &= " and typ=1"
            Case 3
                SQL = SQL & " and mies_id=" & AktualnaData.Month
        End Select
        SQL &= " ORDER BY mies_id,nazwa"
        Return GetQuery(ConnectionString, SQL, False)
    End Function

    ''' <summary>
    ''' Aliases nazwa as "name", so the result has an id/name pair for list controls. It covers
    ''' every period of the year.
    ''' </summary>
    Public Function OkresyList(ByVal Rok As Integer) As DataTable
        Dim SQL As String = "SELECT id,nazwa as name FROM placeokresy WHERE rok_id=" & Rok
        Return GetQuery(ConnectionString, SQL, False)
    End Function

    ''' <summary>
    ''' Narrows the list to periods whose own month, mies_id, equals Miesiac.
    ''' </summary>
    Public Function OkresyList(ByVal Miesiac As Integer, ByVal Rok As Integer) As DataTable
        Dim SQL As String = "SELECT id,nazwa as name FROM placeokresy WHERE rok_id=" & Rok & " and mies_id=" & Miesiac
        Return GetQuery(ConnectionString, SQL, False)
    End Function

    ''' <summary>
    ''' Adds typ=0 to the month filter. OkresAdd creates its payroll periods with that type.
    ''' </summary>
    Public Function OkresyPlacoweList(ByVal Miesiac As Integer, ByVal Rok As Integer) As DataTable
        Dim SQL As String = "SELECT id,nazwa as name FROM placeokresy WHERE typ=0 and rok_id=" & Rok & " and mies_id=" & Miesiac
        Return GetQuery(ConnectionString, SQL, False)
    End Function

    ''' <summary>
    ''' Limits the list further to periods flagged as basic (PODSTAWOWY=1).
    ''' </summary>
    Public Function OkresyPlacowePodstawoweList(ByVal Miesiac As Integer, ByVal Rok As Integer) As DataTable
        Dim SQL As String = "SELECT id,nazwa as name FROM placeokresy WHERE PODSTAWOWY=1 and typ=0 and rok_id=" & Rok & " and mies_id=" & Miesiac
        Return GetQuery(ConnectionString, SQL, False)
    End Function

    ''' <summary>
    ''' Sets the closed flag. OkresyDelete skips closed periods, so a closed period survives when a
    ''' year's periods are deleted.
    ''' </summary>
    Public Sub OkresPlacowyZamknij(ByVal ID As Long)
        Dim SQL As String = "UPDATE placeokresy SET zamkniety=1 WHERE id=" & ID
        ExecuteQuery(ConnectionString, SQL, False)
    End Sub

    ''' <summary>
    ''' Clears the closed flag, so OkresyDelete can remove the period again.
    ''' </summary>
    Public Sub OkresPlacowyOtworz(ByVal ID As Long)
        Dim SQL As String = "UPDATE placeokresy SET zamkniety=0 WHERE id=" & ID
        ExecuteQuery(ConnectionString, SQL, False)
    End Sub

    ''' <summary>
    ''' Inserts a standard set of periods for each month of Rok through OkresAdd. Typ 1 gives a
    ''' basic payroll and a contract period; Typ 2 gives a basic payroll, a second payroll and a
    ''' contract period; Typ 3 gives two basic payrolls and a contract period. Any other Typ inserts
    ''' nothing. Existing rows are not checked; OkresyRozliczIs reports whether the year already has
    ''' periods.
    ''' </summary>
    Public Sub OkresyStandCreate(ByVal Typ As Integer, ByVal Rok As Integer, ByVal RozliczwNast As Boolean, Optional ByVal RozliczwNast2 As Boolean = False)

        For Miesiac As Integer = 1 To 12


            Select Case Typ
                Case 1
                    ' With RozliczwNast the payout is on day 10 of the next month, because
                    ' OkresAdd moves the month forward. Otherwise it falls on the last day of the
                    ' period's month, e.g. 29 for February in a leap year.
                    Dim Dzien As Integer = IIf(RozliczwNast, 10, Date.DaysInMonth(Rok, Miesiac))
                    OkresAdd(Dzien, Miesiac, Rok, RozliczwNast, True, 0) 'Stand. płace, podstawowy
                    OkresAdd(Dzien, Miesiac, Rok, RozliczwNast, False, 1) 'Stand. umowy

                Case 2
                    Dim Dzien As Integer = IIf(RozliczwNast, 5, Date.DaysInMonth(Rok, Miesiac))

                    OkresAdd(Dzien, Miesiac, Rok, RozliczwNast, True, 0) 'Stand. płace, podstawowy
                    ' The second payroll is always paid on day 10, and RozliczwNast2 alone decides
                    ' whether that is in the same month or the next.
                    OkresAdd(10, Miesiac, Rok, RozliczwNast2, False, 0) 'Stand. płace
                    OkresAdd(10, Miesiac, Rok, RozliczwNast, False, 1) 'Stand. umowy

                Case 3
                    OkresAdd(Date.DaysInMonth(Rok, Miesiac), Miesiac, Rok, RozliczwNast, True, 0) 'Stand. płace, podstawowy
                    ' Both payroll periods are flagged as basic, so OkresAdd gives both wyplata_nr
                    ' 1. They differ only in payout day: the 15th and the last day of the month.
                    OkresAdd(15, Miesiac, Rok, RozliczwNast, True, 0) 'Stand. płace, podstawowy
                    OkresAdd(Date.DaysInMonth(Rok, Miesiac), Miesiac, Rok, RozliczwNast, False, 1) 'Stand. umowy
            End Select


        Next

    End Sub

    ''' <summary>
    ''' Removes only open periods of the year. Closed ones stay, so regenerating a year after this
    ''' call can leave them next to the new rows.
    ''' </summary>
    Public Sub OkresyDelete(ByVal Rok As Integer)
        Dim SQL As String
        SQL = "DELETE FROM placeokresy WHERE zamkniety=0 and rok_id=" & Rok
        ExecuteQuery(ConnectionString, SQL, False)
    End Sub

    ''' <summary>
    ''' Inserts one period. Its ZUS, tax and payout month all equal the period's month, or the
    ''' following month when RozliczwNast is set. Wyplata_nr is 1 for basic and contract periods and
    ''' 2 for any other payroll period. The name is "Stand. płace" for typ 0 and "Stand. umowy"
    ''' otherwise.
    ''' </summary>
    Private Sub OkresAdd(ByVal Dzien As Integer, ByVal Mies As Integer, ByVal Rok As Integer, ByVal RozliczwNast As Boolean, ByVal Podstawowy As Boolean, ByVal Typ As Integer)
        Dim SqlBuild As New SqlBuilder
        Dim Fields As String() = New String() {"nazwa", "mies_id", "rok_id", "zus_miesiac", "zus_rok", "us_miesiac", "us_rok", "wyp_dzien", "wyp_miesiac", "wyp_rok", "wyplata_nr", "podstawowy", "zamkniety", "typ"}
        Dim Values As String()
        Dim Rok2 As Integer = Rok
        Dim Mies2 As Integer = Mies

        If RozliczwNast = True Then
            Mies2 = Mies2 + 1
            ' December rolls into the next year. Mies 12 of year Y gives Mies2 1 and Rok2 Y+1.
            If Mies2 = 13 Then
                Mies2 = 1
                Rok2 = Rok2 + 1
            End If
        End If
        Dim Wyplata_nr As Integer
        If Podstawowy Or (Typ = 1) Then
            Wyplata_nr = 1
        Else
            Wyplata_nr = 2
        End If
        Dim NazwaOkresu As String
        NazwaOkresu = "Stand. " & IIf(Typ = 0, "płace", "umowy")
        ' The values must match Fields position by position. The name is wrapped in single-quote
        ' delimiters, and the numbers are converted to strings implicitly.
        Values = New String() {Formating.AddOgraniczniki(NazwaOkresu, "'"), Mies, Rok, _
                               Mies2, Rok2, Mies2, Rok2, Dzien, Mies2, Rok2, _
                               Wyplata_nr, IIf(Podstawowy, 1, 0), 0, Typ}

        Dim Puste1 As String() = New String() {}
        Dim Puste2 As String() = New String() {}

        Dim SQL As String = SqlBuild.GetSqlFromValues(ConnectionString, "placeokresy", _
           Puste1, Puste2, Fields, Values, enSqlBuilderType.Insert)

        ExecuteQuery(ConnectionString, SQL, False)
    End Sub


    ''' <summary>
    ''' Returns Nothing for ids 0 and -1. For any other id the row is read from Rows(0), so an id
    ''' that has no row makes that access throw. Podstawowy and zamkniety are converted to Boolean,
    ''' so any non-zero value becomes True.
    ''' </summary>
    Public Function OkresGetStruct(ByVal ID As Long) As structOkres
        If ID = -1 Or ID = 0 Then Return Nothing
        Dim SQL As String = "SELECT * FROM placeokresy WHERE id=" & ID
        Dim Tabela As DataTable = GetQuery(ConnectionString, SQL, False)
        Dim Row As DataRow
        Row = Tabela.Rows(0)
        Dim Struct As New structOkres
        With Struct
            .ID = ID
            .Nazwa = Row("nazwa")
            .Rok = Row("rok_id")
            .Miesiac = Row("mies_id")
            .ZusRok = Row("zus_rok")
            .ZusMiesiac = Row("zus_miesiac")
            .UsRok = Row("us_rok")
            .UsMiesiac = Row("us_miesiac")
            .WyplataRok = Row("wyp_rok")
            .WyplataMiesiac = Row("wyp_miesiac")
            .WyplataDzien = Row("wyp_dzien")
            .WyplataNumer = Row("wyplata_nr")
            .Podstawowy = CType(Row("podstawowy"), Boolean)
            .Zamkniety = CType(Row("zamkniety"), Boolean)
            .Typ = Row("typ")
        End With
        Return Struct
    End Function

    ''' <summary>
    ''' Returns True when at least one period, open or closed, exists for the year.
    ''' </summary>
    Public Function OkresyRozliczIs(ByVal Year As Integer) As Boolean
        Dim SQL As String = "SELECT id FROM placeokresy WHERE rok_id=" & Year
        Dim Tabela As DataTable
        Tabela = GetQuery(ConnectionString, SQL, False)
        Return IIf(Tabela.Rows.Count > 0, True, False)
    End Function

    ''' <summary>
    ''' Runs the subquery text from OkresyRozliczWMiesiacuGetSql on its own and returns a single id
    ''' column.
    ''' </summary>
    Public Function OkresyRozliczWMiesiacuGet(ByVal Rok As Integer, _
                                           ByVal MiesiacOD As Integer, _
                                           Optional ByVal MiesiacDO As Integer = Nothing, _
                                           Optional ByVal Typ As enSkladnikiWedlugTypu = enSkladnikiWedlugTypu.Standard, _
                                           Optional ByVal TylkoPodstawowy As Boolean = False) As DataTable
        Dim Sql As String
        Sql = OkresyRozliczWMiesiacuGetSql(Rok, MiesiacOD, MiesiacDO, Typ, TylkoPodstawowy)
        Return GetQuery(ConnectionString, Sql, False)

    End Function

    ''' <summary>
    ''' Returns a parenthesised subquery of period ids without running it. Typ chooses which year
    ''' and month columns to compare: Standard and Wyplaty use the payout columns, Obliczenia the
    ''' period's own, US the tax columns and ZUS the ZUS columns. Example: Rok Y, MiesiacOD 3,
    ''' MiesiacDO 5 and Typ ZUS give "(SELECT id FROM placeokresy WHERE zus_rok=Y and
    ''' zus_miesiac&gt;=3 and zus_miesiac&lt;=5)".
    ''' </summary>
    Public Function OkresyRozliczWMiesiacuGetSql(ByVal Rok As Integer, _
                                           ByVal MiesiacOD As Integer, _
                                           Optional ByVal MiesiacDO As Integer = Nothing, _
                                           Optional ByVal Typ As enSkladnikiWedlugTypu = enSkladnikiWedlugTypu.Standard, _
                                           Optional ByVal TylkoPodstawowy As Boolean = False) As String
        Dim SQL As String
        SQL = "(SELECT id FROM placeokresy WHERE "
        If TylkoPodstawowy Then
            SQL = SQL & "PODSTAWOWY=1 and "
        End If
        Dim Mies As String
        Dim Rozl As String = ""
        Dim Wyp As String = ""
        Select Case Typ
            Case enSkladnikiWedlugTypu.Standard, enSkladnikiWedlugTypu.Wyplaty
                Rozl = Rozl & "wyp_rok"
                Wyp = Wyp & "wyp_miesiac"
            Case enSkladnikiWedlugTypu.Obliczenia
                Rozl = Rozl & "rok_id"
                Wyp = Wyp & "mies_id"
            Case enSkladnikiWedlugTypu.US
                Rozl = Rozl & "us_rok"
                Wyp = Wyp & "us_miesiac"
            Case enSkladnikiWedlugTypu.ZUS
                Rozl = Rozl & "zus_rok"
                Wyp = Wyp & "zus_miesiac"
        End Select
        SQL = SQL & Rozl & "=" & Rok
        ' Nothing for an Integer is 0, so MiesiacDO 0 selects the single month MiesiacOD. A range
        ' from 1 to 12 drops the month condition and selects the whole year.
        If MiesiacDO = Nothing Then
            Mies = "=" & MiesiacOD
            SQL = SQL & " and " & Wyp & Mies & ")"
        Else
            If (MiesiacOD = 1) And (MiesiacDO = 12) Then
                SQL = SQL & ")"
            Else
                Mies = ">=" & MiesiacOD & " and " & Wyp & "<=" & MiesiacDO
                SQL = SQL & " and " & Wyp & Mies & ")"
            End If
        End If
        Return SQL
    End Function

#End Region

End Class
