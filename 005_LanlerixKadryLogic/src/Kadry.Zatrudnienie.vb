Imports Lanlerix.Common

''' <summary>
''' Employment counts for GUS, PFRON and SODiR. The day tables (Decimal(5,1)) hold in column 0
''' persons and in column 1 full-time equivalents (etat / etat1); row 0 everybody counted, row 1
''' the able-bodied, row 2 the disabled, rows 3-5 the disabled by degree (last digit of
''' kod_ubezpieczenia: 3 severe, 2 moderate, 1 light).
''' </summary>
Partial Public Class Kadry

    ''' <summary>etat / etat1 of a pracownicy row; full time when not set.</summary>
    Public Function GetEtat(ByVal Pracownik As DataRow, ByVal Data As Date) As Decimal
        Return EtatZWiersza(Pracownik)
    End Function

    Public Shared Function EtatZWiersza(ByVal Pracownik As DataRow) As Decimal
        Dim Licznik As Decimal = CDec(Val(ADONET.CorrectNull(Pracownik("etat"), 1)))
        Dim Mianownik As Decimal = CDec(Val(ADONET.CorrectNull(Pracownik("etat1"), 1)))
        If Licznik <= 0 OrElse Mianownik <= 0 Then Return 1
        Return Licznik / Mianownik
    End Function

    ''' <summary>The degree of disability: the last digit of kod_ubezpieczenia (0 none).</summary>
    Public Shared Function StopienNiepelnosprawnosci(ByVal KodUbezpieczenia As String) As Integer
        KodUbezpieczenia = KodUbezpieczenia.Trim
        If KodUbezpieczenia = "" Then Return 0
        Dim c As Char = KodUbezpieczenia(KodUbezpieczenia.Length - 1)
        If Char.IsDigit(c) Then Return AscW(c) - AscW("0"c)
        Return 0
    End Function

    ''' <summary>Counts the persons of an IN list ("(1,2)") into a day table.</summary>
    Private Function TabelaZatrudnienia(ByVal ListaID As String) As Decimal(,)
        Dim TB(5, 1) As Decimal
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT id,plec,etat,etat1,kod_ubezpieczenia FROM pracownicy WHERE id IN " & ListaID, False, "ADO.NET")
        For Each R As DataRow In DT.Rows
            Dim Etat As Decimal = EtatZWiersza(R)
            Dim Wiersze As New List(Of Integer)
            Wiersze.Add(0)
            Select Case StopienNiepelnosprawnosci(ADONET.CorrectNull(R("kod_ubezpieczenia"), ""))
                Case 3 : Wiersze.Add(2) : Wiersze.Add(3)
                Case 2 : Wiersze.Add(2) : Wiersze.Add(4)
                Case 1 : Wiersze.Add(2) : Wiersze.Add(5)
                Case Else : Wiersze.Add(1)
            End Select
            For Each W As Integer In Wiersze
                TB(W, 0) += 1
                TB(W, 1) += Etat
            Next
        Next
        Return TB
    End Function

    ''' <summary>
    ''' Those employed on the day, apprentices and persons on child-care leave left out; with
    ''' UsunBezplatne also those on unpaid leave.
    ''' </summary>
    Public Function SrednieZatrudnienieNaDzien(ByVal Data As Date, ByVal UsunBezplatne As Boolean) As Decimal(,)
        Return TabelaZatrudnienia(ZatrudnieniNaDzienListID(Data, True, True, False, False, UsunBezplatne))
    End Function

    ''' <summary>PFRON: Typ 1 the state of employment (all employed), 2 the current state (without child-care and unpaid leave).</summary>
    Public Function PFRONSrednieZatrudnienieNaDzien(ByVal Data As Date, ByVal Typ As Integer) As Decimal(,)
        If Typ = 1 Then Return TabelaZatrudnienia(ZatrudnieniNaDzienListID(Data, False, True))
        Return TabelaZatrudnienia(ZatrudnieniNaDzienListID(Data, True, True, False, False, True))
    End Function

    ''' <summary>The month's average: the sum of the day tables divided by the days of the month.</summary>
    Public Function SrednieZatrudnienieNaMiesiac(ByVal Mies As Integer, ByVal Rok As Integer, ByVal UsunBezplatne As Boolean) As Decimal(,)
        Dim Wynik(5, 1) As Decimal
        Dim N As Integer = Date.DaysInMonth(Rok, Mies)
        For D As Integer = 1 To N
            Dim TB(,) As Decimal = SrednieZatrudnienieNaDzien(DateSerial(Rok, Mies, D), UsunBezplatne)
            For W As Integer = 0 To 5
                For K As Integer = 0 To 1
                    Wynik(W, K) += TB(W, K)
                Next
            Next
        Next
        For W As Integer = 0 To 5
            For K As Integer = 0 To 1
                Wynik(W, K) = Wynik(W, K) / N
            Next
        Next
        Return Wynik
    End Function

    ''' <summary>The persons of an IN list on a day, counted into the employment structure.</summary>
    Private Function ZatrudnienieZListy(ByVal ListaID As String) As structZatrudnienie
        Dim S As New structZatrudnienie
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT * FROM pracownicy WHERE id IN " & ListaID, False, "ADO.NET")
        For Each R As DataRow In DT.Rows
            Dim Kobieta As Boolean = CInt(Val(ADONET.CorrectNull(R("plec"), 0))) = 1
            Dim Etat As Decimal = EtatZWiersza(R)
            Dim PracodawcaTyp As Integer = CInt(Val(ADONET.CorrectNull(R("pracodawca_typ"), 0)))
            S.Osoby += 1 : S.Etaty += Etat
            Dim Umowa As structUmowaoPrace = UmowaAktualna(CLng(R("id")))
            ' Okresowa: a contract of employment in force on any term but the indefinite one (kind 1)
            Dim Okresowa As Boolean = Umowa.ID <> 0 AndAlso Umowa.RodzajID <> 1
            If Umowa.RodzajID = 1 Then S.OsobyNaCzasNIeokreslony += 1
            If Kobieta Then S.OsobyKobiety += 1 Else S.OsobyMezczyzni += 1
            If CBool(ADONET.CorrectNull(R("glownemiejscepracy"), True)) Then
                S.OsobyGlowneMiejscePracy += 1
                If Kobieta Then S.OsobyKobietyGlowneMiejscePracy += 1 Else S.OsobyMezczyzniGlowneMiejscePracy += 1
            End If
            If PracodawcaTyp = enPracodawcaTyp.Uczen Then
                S.Uczniowie += 1
                If Kobieta Then S.UczniowieKobiety += 1 Else S.UczniowieMezczyzni += 1
            ElseIf PracodawcaTyp = enPracodawcaTyp.Właściciel OrElse PracodawcaTyp = enPracodawcaTyp.Wspolnik OrElse PracodawcaTyp = enPracodawcaTyp.OsobaWspolpracujaca Then
                S.Wlasciciele += 1
                If Kobieta Then S.WlascicieleKobiety += 1 Else S.WlascicieleMezczyzni += 1
            ElseIf Etat >= 1 Then
                S.Pelnozatrudnieni += 1
                If Kobieta Then S.PelnozatrudnieniKobiety += 1 Else S.PelnozatrudnieniMezczyzni += 1
                If Okresowa Then S.pelnozatrudnieniokresowe += 1
                If Okresowa AndAlso Kobieta Then S.pelnozatrudnieniokresowekobiety += 1
            Else
                S.NiePelnozatrudnieni += 1
                If Kobieta Then S.NiePelnozatrudnieniKobiety += 1 Else S.NiePelnozatrudnieniMezczyzni += 1
                If Okresowa Then S.niepelnozatrudnieniokresowe += 1
                If Okresowa AndAlso Kobieta Then S.niepelnozatrudnieniokresowekobiety += 1
            End If
            If StopienNiepelnosprawnosci(ADONET.CorrectNull(R("kod_ubezpieczenia"), "")) > 0 Then
                S.Niepelnosprawni += 1 : S.NiepelnosprawniEtaty += Etat
                If Kobieta Then S.NiepelnosprawniKobiety += 1 Else S.NiepelnosprawniMezczyzni += 1
            End If
        Next
        Return S
    End Function

    ''' <summary>Those employed on the day (the flags as in ZatrudnieniNaDzienListID).</summary>
    Public Function GetZatrudnienie(ByVal Data As Date, ByVal UsunWychowawcze As Boolean, Optional ByVal UsunUczniow As Boolean = True) As structZatrudnienie
        Dim S As structZatrudnienie = ZatrudnienieZListy(ZatrudnieniNaDzienListID(Data, UsunWychowawcze, UsunUczniow))
        ' Those hired and released in the year and the month of Data, as the staff reports of the same names count them
        Dim R As New Reports : R.SetParameters(New Hashtable From {{"rok", Data.Year}, {"miesiac", Data.Month}})
        R.Name = "pracownicy.zatrudnieni.rok" : S.PrzyjeciwRoku = R.DataTable.Rows.Count
        R.Name = "pracownicy.zatrudnieni.mies" : S.PrzyjeciwMiesiacu = R.DataTable.Rows.Count
        R.Name = "pracownicy.zwolnieni.rok" : S.ZwolnieniwRoku = R.DataTable.Rows.Count
        R.Name = "pracownicy.zwolnieni.mies" : S.ZwolnieniwMiesiacu = R.DataTable.Rows.Count
        ' Those on a contract only (prac_typ 2) with a civil contract in force on the day
        Dim DZ As DataTable = LogicSql.Query(ConnectionString, "SELECT DISTINCT pracownicy.id,pracownicy.plec FROM pracownicy INNER JOIN umowyzlecenia ON umowyzlecenia.prac_id=pracownicy.id WHERE isnull(pracownicy.prac_typ,0)=2 and umowyzlecenia.datarozpoczecia<=@dzien and (umowyzlecenia.datazakonczenia>=@dzien or umowyzlecenia.datazakonczenia IS NULL)", LogicSql.P("@dzien", Data))
        S.niezatrudnioneumowa = DZ.Rows.Count : S.niezatrudnioneumowakobiety = DZ.Select("plec=1").Length
        Return S
    End Function

    ''' <summary>
    ''' Average employment over the days Od..Do: the etaty are averaged exactly, the persons
    ''' rounded to whole persons.
    ''' </summary>
    Private Function ZatrudnienieSrednie(ByVal Od As Date, ByVal DoDnia As Date, ByVal UsunWychowawcze As Boolean, ByVal UsunUczniow As Boolean, ByVal TylkoUczniowie As Boolean, ByVal TylkoStanowiskaRobotnicze As Boolean, _
                                         ByVal UsunBezplatne As Boolean, ByVal UsunMacierzynskie As Boolean, ByVal DodajPracodawcow As Boolean, ByVal UsunRodzicielskie As Boolean, ByVal UsunMacierzynskie80 As Boolean, ByVal UsunOjcowski As Boolean) As structZatrudnienie
        Dim Ret As New structZatrudnienie
        If DoDnia < Od Then Return Ret
        Dim Dni As Integer = 0
        Dim Osoby As Decimal = 0, Niepelnosprawni As Decimal = 0, Kobiety As Decimal = 0
        Dim Data As Date = Od
        While Data <= DoDnia
            Dim S As structZatrudnienie = ZatrudnienieZListy(ZatrudnieniNaDzienListID(Data, UsunWychowawcze, UsunUczniow, TylkoUczniowie, TylkoStanowiskaRobotnicze, UsunBezplatne, UsunMacierzynskie, DodajPracodawcow, UsunRodzicielskie, UsunMacierzynskie80, UsunOjcowski))
            Ret.Etaty += S.Etaty : Ret.NiepelnosprawniEtaty += S.NiepelnosprawniEtaty
            Osoby += S.Osoby : Niepelnosprawni += S.Niepelnosprawni : Kobiety += S.OsobyKobiety
            Dni += 1
            Data = Data.AddDays(1)
        End While
        Ret.Etaty /= Dni : Ret.NiepelnosprawniEtaty /= Dni
        Ret.Osoby = CInt(Math.Round(Osoby / Dni, MidpointRounding.AwayFromZero))
        Ret.Niepelnosprawni = CInt(Math.Round(Niepelnosprawni / Dni, MidpointRounding.AwayFromZero))
        Ret.OsobyKobiety = CInt(Math.Round(Kobiety / Dni, MidpointRounding.AwayFromZero))
        Ret.OsobyMezczyzni = Ret.Osoby - Ret.OsobyKobiety
        Return Ret
    End Function

    Public Function SrednieZatrudnienieNaMiesiacSpec(ByVal Mies As Integer, ByVal Rok As Integer, ByVal UsunWychowawcze As Boolean, ByVal UsunUczniow As Boolean, ByVal TylkoUczniowie As Boolean, ByVal TylkoStanowiskaRobotnicze As Boolean, _
                                                     ByVal UsunBezplatne As Boolean, ByVal UsunMacierzynskie As Boolean, ByVal DodajPracodawcow As Boolean, ByVal UsunRodzicielskie As Boolean, ByVal UsunMacierzynskie80 As Boolean, ByVal UsunOjcowski As Boolean) As structZatrudnienie
        Return ZatrudnienieSrednie(DateSerial(Rok, Mies, 1), DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies)), UsunWychowawcze, UsunUczniow, TylkoUczniowie, TylkoStanowiskaRobotnicze, _
                                   UsunBezplatne, UsunMacierzynskie, DodajPracodawcow, UsunRodzicielskie, UsunMacierzynskie80, UsunOjcowski)
    End Function

    ''' <summary>The average from 1 January to the end of month DoMies (nothing for DoMies 0).</summary>
    Public Function SrednieZatrudnienieNaROkSpec(ByVal Rok As Integer, ByVal UsunWychowawcze As Boolean, ByVal UsunUczniow As Boolean, ByVal TylkoUczniowie As Boolean, ByVal TylkoStanowiskaRobotnicze As Boolean, _
                                                 ByVal DoMies As Integer, ByVal UsunBezplatne As Boolean) As structZatrudnienie
        If DoMies < 1 Then Return New structZatrudnienie
        Return ZatrudnienieSrednie(DateSerial(Rok, 1, 1), DateSerial(Rok, DoMies, Date.DaysInMonth(Rok, DoMies)), UsunWychowawcze, UsunUczniow, TylkoUczniowie, TylkoStanowiskaRobotnicze, _
                                   UsunBezplatne, False, False, False, False, False)
    End Function

#Region "Etat i okresy ubezpieczenia (podstawa chorobowa)"

    ''' <summary>
    ''' Whether the etat changed within the Ile months before NaDzien (by the contracts'
    ''' wymiaretatu, latest first). When it did, DataZmiany is the start of the contract with the
    ''' new etat and Ile becomes the number of whole months from then to the month before NaDzien.
    ''' </summary>
    Public Function JestZmianaEtatu(ByVal PracID As Long, ByVal NaDzien As Date, ByRef Ile As Integer, ByRef DataZmiany As Date) As Boolean
        Dim Poczatek As Date = DateSerial(NaDzien.Year, NaDzien.Month, 1).AddMonths(-Ile)
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT okres_od,wymiaretatu FROM pracownicyumowy WHERE prac_id=@id and okres_od IS NOT NULL and okres_od<@dzien ORDER BY okres_od DESC", _
                                             LogicSql.P("@id", PracID), LogicSql.P("@dzien", NaDzien.Date))
        If DT.Rows.Count < 2 Then Return False
        Dim Ostatni As String = ADONET.CorrectNull(DT.Rows(0)("wymiaretatu"), "").ToString.Trim
        For I As Integer = 1 To DT.Rows.Count - 1
            Dim Od As Date = DT.Rows(I - 1)("okres_od")
            If Od <= Poczatek Then Return False
            If ADONET.CorrectNull(DT.Rows(I)("wymiaretatu"), "").ToString.Trim <> Ostatni Then
                DataZmiany = Od
                Dim Pierwszy As Date = IIf(Od.Day = 1, Od, DateSerial(Od.Year, Od.Month, 1).AddMonths(1))
                Ile = CInt(DateDiff(DateInterval.Month, Pierwszy, DateSerial(NaDzien.Year, NaDzien.Month, 1)))
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Whether the first of the Ile months before NaDzien is a whole calendar month of insurance:
    ''' the employee was taken on (dataprzyjecia) not later than its first day.
    ''' </summary>
    Public Function JestPierwszyMiesiacPelnymOkresemUbezp(ByVal PracID As Long, ByVal NaDzien As Date, ByVal Ile As Integer) As Boolean
        If Ile < 1 Then Return True
        Dim Pierwszy As Date = DateSerial(NaDzien.Year, NaDzien.Month, 1).AddMonths(-Ile)
        Dim Przyjety As Date = New cPracownik(PracID).DataZatrudnienia
        If Przyjety = Nothing Then Return True
        Return Przyjety <= Pierwszy
    End Function

#End Region

End Class

''' <summary>
''' GUS Z-06 staff movements in a year: full-time persons (etat/etat1 at least 1) hired and
''' released, all of them or (Kobiety) women only.
''' </summary>
Partial Public Class Kadry

    ''' <summary>Full-time persons of pracownicy that the condition (on @od..@do, the year) picks.</summary>
    Private Function PelnozatrudnieniLicz(ByVal Warunek As String, ByVal Rok As Integer, ByVal Kobiety As Boolean) As Integer
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT plec,etat,etat1 FROM pracownicy WHERE " & Warunek,
                                             LogicSql.P("@od", New Date(Rok, 1, 1)), LogicSql.P("@do", New Date(Rok + 1, 1, 1)))
        Dim Ile As Integer = 0
        If DT Is Nothing Then Return 0
        For Each R As DataRow In DT.Rows
            If EtatZWiersza(R) >= 1 AndAlso (Not Kobiety OrElse CInt(Val(ADONET.CorrectNull(R("plec"), 0))) = 1) Then Ile += 1
        Next
        Return Ile
    End Function

    Public Function GetPelnozatrudnieniZwolnieni(ByVal Rok As Integer, ByVal Kobiety As Boolean) As Integer
        Return PelnozatrudnieniLicz("datazwolnienia>=@od AND datazwolnienia<@do", Rok, Kobiety)
    End Function

    ''' <summary>
    ''' Released in the year by the way the contract of employment ended (rozw_typ, the
    ''' "wypowiedzeniarodzaj" dictionary): 1 notice by the employer, 2 of these for reasons not
    ''' concerning the employee, 3 notice by the employee, 4 mutual agreement, 5 a fixed term
    ''' that ran out (a contract ending in the year and not terminated).
    ''' </summary>
    Public Function GetPelnozatrudnieniZwolnieniWypowiedzenie(ByVal Rok As Integer, ByVal Typ As Integer, ByVal Kobiety As Boolean) As Integer
        Dim Umowa As String = "SELECT prac_id FROM pracownicyumowy WHERE isnull(rodzaj,1)=1 AND "
        Select Case Typ
            Case 1 : Umowa &= "rozwiazana=1 AND rozw_typ IN (0,4)"
            Case 2 : Umowa &= "rozwiazana=1 AND rozw_typ=4"
            Case 3 : Umowa &= "rozwiazana=1 AND rozw_typ=1"
            Case 4 : Umowa &= "rozwiazana=1 AND rozw_typ=2"
            Case 5 : Umowa &= "isnull(rozwiazana,0)=0 AND okres_do>=@od AND okres_do<@do"
            Case Else : Return 0
        End Select
        Return PelnozatrudnieniLicz("datazwolnienia>=@od AND datazwolnienia<@do AND id IN (" & Umowa & ")", Rok, Kobiety)
    End Function

    ''' <summary>Those whose child-care leave (absence types 27-29) began in the year.</summary>
    Public Function GetPelnozatrudnieniZwolnieniWychowawcze(ByVal Rok As Integer, ByVal Kobiety As Boolean) As Integer
        Return PelnozatrudnieniLicz("id IN (SELECT prac_id FROM nieobecnosci WHERE typ IN (27,28,29) AND data_od>=@od AND data_od<@do)", Rok, Kobiety)
    End Function

    ''' <summary>Those whose child-care leave (absence types 27-29) ended in the year.</summary>
    Public Function GetPelnozatrudnieniPrzyjeciWychowawcze(ByVal Rok As Integer, ByVal Kobiety As Boolean) As Integer
        Return PelnozatrudnieniLicz("id IN (SELECT prac_id FROM nieobecnosci WHERE typ IN (27,28,29) AND data_do>=@od AND data_do<@do)", Rok, Kobiety)
    End Function

    ''' <summary>
    ''' Hired in the year after a previous job (HistoriaZatrudnienia) that ended at most one month
    ''' before the hiring day.
    ''' </summary>
    Public Function GetPelnozatrudnieniPrzyjeciWCIaguMIesiaca(ByVal Rok As Integer, ByVal Kobiety As Boolean) As Integer
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT plec,etat,etat1,dataprzyjecia,(SELECT MAX(data_do) FROM HistoriaZatrudnienia WHERE HistoriaZatrudnienia.prac_id=pracownicy.id AND HistoriaZatrudnienia.data_do<=pracownicy.dataprzyjecia) AS poprzednia " &
                                             "FROM pracownicy WHERE dataprzyjecia>=@od AND dataprzyjecia<@do", LogicSql.P("@od", New Date(Rok, 1, 1)), LogicSql.P("@do", New Date(Rok + 1, 1, 1)))
        Dim Ile As Integer = 0
        If DT Is Nothing Then Return 0
        For Each R As DataRow In DT.Rows
            If IsDBNull(R("poprzednia")) OrElse EtatZWiersza(R) < 1 Then Continue For
            If Kobiety AndAlso CInt(Val(ADONET.CorrectNull(R("plec"), 0))) <> 1 Then Continue For
            If CDate(R("poprzednia")) >= CDate(R("dataprzyjecia")).AddMonths(-1) Then Ile += 1
        Next
        Return Ile
    End Function
    ''' <summary>
    ''' ZUS Z-05: those employed on the day (child-care leave and apprentices left out) by occupation
    ''' code (kod_zawodu): Kod, Ogółem, Mężczyźni, Kobiety.
    ''' </summary>
    Public Function ZatrudnienieWKodachZawodow(ByVal Data As Date) As DataTable
        Dim Ret As New DataTable
        Ret.Columns.Add("Kod") : Ret.Columns.Add("Ogolem", GetType(Integer)) : Ret.Columns.Add("Mezczyzni", GetType(Integer)) : Ret.Columns.Add("Kobiety", GetType(Integer))
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT isnull(kod_zawodu,'') AS kod, plec FROM pracownicy WHERE id IN " & ZatrudnieniNaDzienListID(Data, True, True) & " ORDER BY kod_zawodu", False, "ADO.NET")
        For Each R As DataRow In DT.Rows
            Dim Kod As String = ADONET.CorrectNull(R("kod"), "")
            Dim W As DataRow = Nothing
            For Each X As DataRow In Ret.Rows
                If X("Kod") = Kod Then W = X
            Next
            If W Is Nothing Then W = Ret.Rows.Add(Kod, 0, 0, 0)
            W("Ogolem") += 1
            If CInt(Val(ADONET.CorrectNull(R("plec"), 0))) = 1 Then W("Kobiety") += 1 Else W("Mezczyzni") += 1
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' The day the working time (etat) last changed in this firm, from the employment history
    ''' (HistoriaZatrudnienia rows with staz_tafirma): 1/1/0001 when it never changed.
    ''' </summary>
    Public Function HistoriaZatrudnieniaZmianaEtatu(ByVal PracID As Long) As Date
        Dim Ret As Date = DateSerial(1, 1, 1)
        Dim Poprzedni As String = Nothing
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT data_od,etat FROM HistoriaZatrudnienia WHERE prac_id=@id AND staz_tafirma=1 AND data_od IS NOT NULL ORDER BY data_od", LogicSql.P("@id", PracID)).Rows
            Dim Etat As String = ADONET.CorrectNull(R("etat"), "").Trim
            If Poprzedni IsNot Nothing AndAlso Etat <> Poprzedni Then Ret = CDate(R("data_od"))
            Poprzedni = Etat
        Next
        Return Ret
    End Function
End Class
