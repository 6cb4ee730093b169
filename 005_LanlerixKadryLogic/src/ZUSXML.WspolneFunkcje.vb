' Shared helpers for the partial ZUSXML class that writes ZUS declaration XML through the shared
' Writer and reads the payroll data behind it for the month privRok/privMies. CreateFile must
' succeed first, since every Write helper uses Writer, and CloseFile flushes and closes it at the
' end. WriteDokument and WriteBlok stamp running id counters and leave their elements open for the
' caller to close. FillOkresy caches the matching settlement periods in _Okresy. The absence
' readers walk those periods, keep only those where the employee has computed pay, and can split a
' computed amount across absence rows by day count. UZkwoty, filled by the ObliczUmowyZlecenia
' helpers, is read later by the health-only tests.
Imports System.Xml
Imports LanleRix.Common.DataUtils
Imports LanleRix.Common.ZUS
Partial Public Class ZUSXML
    Inherits BaseLogic



    '=============================numeracja sekcji

    Private Sub FIllB_DaneOsobyInne(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        'p#1Kod zawodu(5)                      p1
        '     p#2 Kod wypadku(7)                    p2
        '       Specjalny wymiar czasu pracy(19)     p3
        '         Data od(yyyyMMdd)                 p1 
        '          Data do(yyyyMMdd)                 p2
        Writer.WriteStartElement(Sekcja)
        ' p1 and p2 are always written, so an empty value still produces an empty element, unlike
        ' WriteIfNotEmpty.
        Writer.WriteElementString("p1", Prac("KOD_ZAWODU", ""))
        Writer.WriteElementString("p2", Prac("PracaSpec_KOD", ""))
        ' Fstr turns null into "", so p3 is left out only when both dates are empty or null; if
        ' just one is set, p3 holds only the dates WriteData_yyyMMdd manages to write.
        If Not (Fstr(Prac("PracaSpec_OD", "")) = "" And Fstr(Prac("PracaSpec_DO", "")) = "") Then
            Writer.WriteStartElement("p3")
            WriteData_yyyMMdd("p1", Prac("PracaSpec_OD", ""))
            WriteData_yyyMMdd("p2", Prac("PracaSpec_DO", ""))
            Writer.WriteEndElement()
        End If
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes the section with the fill date DataWypelnienia as its p1.
    ''' </summary>
    Private Sub FillB_DataWypelnienia(ByVal Sekcja As String)
        Writer.WriteStartElement(Sekcja)
        WriteData_yyyMMdd("p1", DataWypelnienia)
        Writer.WriteEndElement()

    End Sub

    ''' <summary>
    ''' An empty or Nothing value writes nothing. A value that cannot be converted to Date raises an
    ''' exception that is swallowed, so the element is silently omitted rather than failing the
    ''' whole file.
    ''' </summary>
    Private Sub WriteData_yyyMMdd(ByVal pole As String, ByVal val As Object)
        If val = Nothing Then Exit Sub
        Try
            Dim Data As Date
            Data = val
            Writer.WriteElementString(pole, FData_yyyyMMdd(Data))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same skip-and-swallow rules as WriteData_yyyMMdd, but only year and month are written.
    ''' </summary>
    Private Sub WriteData_yyyMM(ByVal pole As String, ByVal val As Object)
        If val = Nothing Then Exit Sub
        Try
            Dim Data As Date
            Data = val
            Writer.WriteElementString(pole, FData_yyyyMM(Data))
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Maps a database null to "" via CorrectNull, so null and empty fields compare the same in
    ''' tests such as the p3 check.
    ''' </summary>
    Private Function Fstr(ByVal val As Object) As String
        Dim Tmp As String
        Tmp = LanleRix.Common.ADONET.CorrectNull(val, "")
        Return Tmp
    End Function

    ''' <summary>
    ''' Four-digit year and two-digit month joined by a hyphen.
    ''' </summary>
    Private Function FData_yyyyMM(ByVal Data As Date) As String
        Dim Tmp As String
        Tmp = Data.ToString("yyyy-MM")
        Return Tmp
    End Function
    ''' <summary>
    ''' Four-digit year, two-digit month and two-digit day joined by hyphens.
    ''' </summary>
    Private Function FData_yyyyMMdd(ByVal Data As Date) As String
        Dim Tmp As String
        Tmp = Data.ToString("yyyy-MM-dd")
        Return Tmp
    End Function
    ''' <summary>
    ''' Strips every space and dot, e.g. "12 34.5" becomes "12345"; Nothing becomes "".
    ''' </summary>
    Private Function DelSpacDot(ByVal val As String) As String
        If val Is Nothing Then val = ""
        Dim Tmp As String
        Tmp = val.Replace(" ", "").Replace(".", "")
        Return Tmp
    End Function
    ''' <summary>
    ''' Strips hyphens and spaces, e.g. "12-345 6" becomes "123456"; Nothing becomes "".
    ''' </summary>
    Private Function DelMyslnik(ByVal val As String) As String
        If val Is Nothing Then val = ""
        Dim Tmp As String
        Tmp = val.Replace("-", "").Replace(" ", "")

        Return Tmp
    End Function

    ''' <summary>
    ''' Always two decimals and at least one integer digit, no grouping, e.g. 1234.5 gives "1234.50"
    ''' and 0 gives "0.00"; a comma from the current culture's decimal separator is replaced by a
    ''' dot.
    ''' </summary>
    Private Function FNum2(ByVal val As Decimal) As String
        Dim Tmp As String
        Tmp = val.ToString("########0.00").Replace(",", ".")
        Return Tmp
    End Function
    ''' <summary>
    ''' No decimal part and at least one digit, so 0 gives "0".
    ''' </summary>
    Private Function FNum0(ByVal val As Decimal) As String
        Dim Tmp As String
        Tmp = val.ToString("########0").Replace(",", ".")
        Return Tmp
    End Function
    ''' <summary>
    ''' Lowercase literals are written because Boolean.ToString would give "True"/"False".
    ''' </summary>
    Private Function FBool(ByVal val As Boolean) As String
        Dim Tmp As String
        If val Then
            Tmp = "true"
        Else
            Tmp = "false"
        End If
        Return Tmp
    End Function

    ''' <summary>
    ''' Opens the element without closing it, so the caller must issue the matching WriteEndElement.
    ''' Each call stamps the current IdDokumentu and then advances it, so ids follow write order.
    ''' </summary>
    Private Sub WriteDokument(ByVal Name As String)
        Writer.WriteStartElement(Name)
        Writer.WriteAttributeString("id_dokumentu", IdDokumentu)
        IdDokumentu += 1

    End Sub
    ''' <summary>
    ''' Same pattern as WriteDokument but with IdBloku; the caller must close the element.
    ''' </summary>
    Private Sub WriteBlok(ByVal Name As String)
        Writer.WriteStartElement(Name)
        Writer.WriteAttributeString("id_bloku", IdBloku)
        IdBloku += 1
    End Sub

    ''' <summary>
    ''' An empty or Nothing value omits the element entirely.
    ''' </summary>
    Private Sub WriteIfNotEmpty(ByVal Name As String, ByVal Value As String)
        If Value = "" Then Exit Sub
        Writer.WriteElementString(Name, Value)
    End Sub


    ''' <summary>
    ''' Must run before any Write helper, because they all use the Writer created here.
    ''' </summary>
    Private Function CreateFile() As Boolean
        Dim setting As New XmlWriterSettings
        setting.Indent = True
        setting.IndentChars = "    "
        setting.Encoding = System.Text.Encoding.UTF8
        ' CheckCharacters is off, so characters invalid in XML are written as given instead of
        ' raising an error.
        setting.CheckCharacters = False
        ' Fragment conformance lets the writer emit content without enforcing a single-root
        ' document.
        setting.ConformanceLevel = ConformanceLevel.Fragment
        Try
            Writer = XmlWriter.Create(FileName, setting)

        Catch
            ' Any exception while creating the file is reported as missing access, and False tells
            ' the caller to stop; Writer is not assigned in that case.
            MsgBox("Brak dostepu: " & FileName, MsgBoxStyle.Exclamation)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Flush precedes Close so buffered output reaches the file; Writer cannot be used afterwards.
    ''' </summary>
    Private Sub CloseFile()
        Writer.Flush()
        Writer.Close()
    End Sub
    Private Sub DeleteFile()
        ' Backslashes are converted to the platform's directory separator before deletion.
        System.IO.File.Delete(FileName.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
    End Sub

    ''' <summary>
    ''' Fixed to privRok/privMies and the Place period type. IleWystapien is passed by reference, so
    ''' the occurrence count reaches the caller.
    ''' </summary>
    Private Function GetObliczonaKwota(ByVal PracID As Long, ByVal Typ As Place.enSkladnikiTraktujJako, Optional ByVal TypOkresu As Place.enTObliczOkres = Place.enTObliczOkres.enWszystkie, Optional ByVal SklID As Long = 0, Optional ByRef IleWystapien As Integer = 0) As Decimal
        Return PL.GetObliczonaKwotaZUS(privRok, privMies, PracID, Typ, Place.enOkresTyp.Place, TypOkresu, SklID, IleWystapien)
    End Function

    ''' <summary>
    ''' Overwrites UZkwoty for this employee. SprSaTylkoZdrowotne and TestRZAZeroweDlaUZ read
    ''' UZkwoty, so one of these two must run for the same employee first.
    ''' </summary>
    Private Sub ObliczUmowyZleceniaTylkoPodlegZUS(ByVal PRacID As Long)
        UZkwoty = PlaceLogic.UZObliczoneGet_tylkopodlegzus(PRacID, privRok, privMies, 0, Place.enUmowaZleceiaTyp.Wszystkie, Place.enSkladnikiWedlugTypu.ZUS, "")
    End Sub
    ''' <summary>
    ''' Same as the previous routine but uses the health-insurance variant of the query; it also
    ''' overwrites UZkwoty.
    ''' </summary>
    Private Sub ObliczUmowyZleceniaTylkoPodlegZdrow(ByVal PRacID As Long)
        UZkwoty = PlaceLogic.UZObliczoneGet_tylkopodlegzdrow(PRacID, privRok, privMies, 0, Place.enUmowaZleceiaTyp.Wszystkie, Place.enSkladnikiWedlugTypu.ZUS, "")
    End Sub

    ''' <summary>
    ''' Compares the first five characters of KodZUS with each code (Left returns the whole string
    ''' if it is shorter). For example, "011000" matches when "01100" is among Kody. With no codes
    ''' UBound is -1, the loop never runs, and the result is False.
    ''' </summary>
    Private Function ZusCzyKod5Jest2(ByVal KodZUS As String, ByVal ParamArray Kody() As String) As Boolean
        Dim KZ As String
        KZ = Left(KodZUS, 5)
        For i As Long = 0 To UBound(Kody)
            If KZ = Kody(i) Then Return True
        Next
        Return False

    End Function

    ''' <summary>
    ''' True only when all seven social-insurance flags are off and the summed health contribution
    ''' is positive.
    ''' </summary>
    Private Function SprSaTylkoZdrowotne(ByVal Prac As Kadry.cPracownik, ByVal TrybPlaceUmowy As Place.enOkresTyp) As Boolean
        Dim UmZlec As Decimal
        If Prac("UbezpSpol_EMER", False) = False And
            Prac("UbezpSpol_RENT", False) = False And
            Prac("UbezpSpol_CHOR", False) = False And
            Prac("UbezpSpol_WYPAD", False) = False And
            Prac("UbezpSpolDobr_EMER", False) = False And
            Prac("UbezpSpolDobr_RENT", False) = False And
            Prac("UbezpSpolDobr_CHOR", False) = False Then

            ' The contract amount, taken from UZkwoty, counts for UmowyZlecenia and PlaceIUmowy.
            Select Case TrybPlaceUmowy
                Case Place.enOkresTyp.UmowyZlecenia, Place.enOkresTyp.PlaceIUmowy
                    UmZlec = PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)
            End Select
            ' The payroll amount is added for Place and PlaceIUmowy, so PlaceIUmowy sums both
            ' sources.
            Select Case TrybPlaceUmowy
                Case Place.enOkresTyp.Place, Place.enOkresTyp.PlaceIUmowy
                    UmZlec += GetObliczonaKwota(Prac.ID, Place.enSkladnikiTraktujJako.ZusSklZdrow)
            End Select
            Return IIf(UmZlec > 0, True, False)

        End If
        Return False
    End Function

    ''' <summary>
    ''' True only for insurance codes starting with "04" or "2240", with every social flag off, a
    ''' non-empty KasaCH_KOD, contract bills in the month, and a zero health amount in UZkwoty. The
    ''' Length check guards both Substring calls.
    ''' </summary>
    Private Function TestRZAZeroweDlaUZ(ByVal Prac As Kadry.cPracownik) As Boolean
        Dim Tmp As Boolean = False
        If (Prac.KodUbezpieczenia.Length >= 4 AndAlso (Prac.KodUbezpieczenia.Substring(0, 2) = "04" Or Prac.KodUbezpieczenia.Substring(0, 4) = "2240")) AndAlso
            Prac("UbezpSpol_EMER", False) = False And
            Prac("UbezpSpol_RENT", False) = False And
            Prac("UbezpSpol_CHOR", False) = False And
            Prac("UbezpSpol_WYPAD", False) = False And
            Prac("UbezpSpolDobr_EMER", False) = False And
            Prac("UbezpSpolDobr_RENT", False) = False And
            Prac("UbezpSpolDobr_CHOR", False) = False And
            Prac("KasaCH_KOD", "") <> "" Then

            Dim PL As New Place
            If PL.UmowyZleceniaRachunkiSaWmiesiacu(Prac.ID, privRok, privMies) Then
                Dim Wychor As Decimal
                Wychor = PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)
                If Wychor = 0 Then Tmp = True

            End If
        End If
        Return Tmp
    End Function


    ''' <summary>
    ''' Codes starting "04" or "2240" pass through unchanged; any other code becomes "5000" plus its
    ''' last two characters, e.g. "011010" gives "500010".
    ''' </summary>
    Private Function GetKodUmowZlecen(ByVal Prac As Kadry.cPracownik) As String
        'wyrównujemy kody słów na 6 liczb
        If Left(Prac.KodUbezpieczenia, 2) = "04" Then
            Return Prac.KodUbezpieczenia
        ElseIf Left(Prac.KodUbezpieczenia, 4) = "2240" Then
            Return Prac.KodUbezpieczenia
        Else
            Return "5000" & Right(Prac.KodUbezpieczenia, 2)
        End If
    End Function

    ''' <summary>
    ''' Reloads only when nothing is cached yet or the OrygOkres mode differs from the cached one;
    ''' otherwise the earlier _Okresy is reused.
    ''' </summary>
    Private Sub FillOkresy(Optional ByVal OrygOkres As Boolean = False)
        Dim Przeladuj As Boolean = False

        If _Okresy Is Nothing Then
            Przeladuj = True
        ElseIf _OkresyOrygOkres <> OrygOkres Then
            Przeladuj = True
        End If
        If Not Przeladuj Then Exit Sub

        _OkresyOrygOkres = OrygOkres
        Dim Sql As String = "SELECT mies_id,rok_id,id FROM placeokresy WHERE typ=0 and "
        ' OrygOkres selects periods by their own year and month; otherwise periods are selected by
        ' the ZUS year and month assigned to them. Only typ=0 periods are read.
        If OrygOkres Then
            Sql &= "rok_id=" & privRok & " and mies_id=" & privMies
        Else
            Sql &= "zus_rok=" & privRok & " and zus_miesiac=" & privMies
        End If

        _Okresy = LanleRix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        ' When no periods are found the user is warned, but the empty table stays cached, so the
        ' callers' loops simply run zero times.
        If _Okresy.Rows.Count = 0 Then MsgBox("Nie znaleziono okresów rozliczeniowych (dla ZUS) w danym okresie", MsgBoxStyle.Critical, "Błąd definicji okresów")

    End Sub
    ''' <summary>
    ''' To jest chyba pierwotna wersja zwracająca pierwszą pasującą NB (chyba niestosowana ). Następowa lepsza
    ''' </summary>
    Private Function GetNB(ByVal PracID As Long, ByVal Typ As CzasPracy.enNieobecnosciTypy, ByRef DataOD As Date, ByRef DataDo As Date, ByRef Kod As String, Optional ByRef KodChoroby As String = "", Optional ByVal OrygOkres As Boolean = False) As Boolean
        Dim Tmp As Boolean = False
        FillOkresy(OrygOkres)


        ' Stops at the first period that has pay and a matching absence, and returns only its
        ' first row. If nothing matches, the ByRef outputs are left untouched and False is
        ' returned.
        For Each Rp As DataRow In _Okresy.Rows
            If JestWynagrodzeniewOkresie(PracID, Rp("id")) Then
                Dim Sql As String
                Sql = "SELECT * FROM nieobecnosci WHERE prac_id=" & PracID
                Sql &= " AND platna_rok=" & Rp("rok_id") & " AND platna_mies=" & Rp("mies_id")
                Sql &= " AND typ=" & Typ

                Dim Tb As DataTable
                Tb = LanleRix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

                If LanleRix.Common.ADONET.IsRecord(Tb) Then
                    DataOD = Tb.Rows(0)("data_od")
                    DataDo = Tb.Rows(0)("data_do")
                    Kod = LanleRix.Common.ADONET.CorrectNull(Tb.Rows(0)("kodnieobecnosci"), "")
                    KodChoroby = LanleRix.Common.ADONET.CorrectNull(Tb.Rows(0)("KodChoroby"), "")
                    Tmp = True
                    Exit For
                End If
            End If
        Next
        Return Tmp

    End Function


    ''' <summary>
    ''' Fills TbNB from index 1, leaving slot 0 unused. The loop does not stop after a match, so
    ''' every period with rows re-dimensions the array, and the array and count reflect the last
    ''' such period.
    ''' </summary>
    Private Function GetNB2(ByVal PracID As Long, ByVal Typ As CzasPracy.enNieobecnosciTypy, ByRef TbNB() As TNBChor, Optional ByVal OrygOkres As Boolean = False) As Long
        FillOkresy(OrygOkres)

        Dim i As Integer = 0

        For Each Rp As DataRow In _Okresy.Rows
            If JestWynagrodzeniewOkresie(PracID, Rp("id")) Then
                Dim Sql As String
                Sql = "SELECT * FROM nieobecnosci WHERE prac_id=" & PracID
                Sql &= " AND platna_rok=" & Rp("rok_id") & " AND platna_mies=" & Rp("mies_id")
                Sql &= " AND typ=" & Typ
                Dim Tb As DataTable
                Tb = LanleRix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

                If LanleRix.Common.ADONET.IsRecord(Tb) Then
                    ReDim TbNB(Tb.Rows.Count)
                    i = 1
                    For Each Rw As DataRow In Tb.Rows
                        TbNB(i).DataOD = CDate(Rw("data_od"))
                        TbNB(i).DataDo = CDate(Rw("data_do"))
                        ' Days are counted inclusively, so a start and end on the same day gives
                        ' 1.
                        TbNB(i).Ldni = DateDiff(DateInterval.Day, TbNB(i).DataOD, TbNB(i).DataDo) + 1
                        TbNB(i).Kod = LanleRix.Common.ADONET.CorrectNull(Rw("kodnieobecnosci"), "")
                        TbNB(i).KodChor = LanleRix.Common.ADONET.CorrectNull(Rw("KodChoroby"), "")
                        i += 1
                    Next
                End If
            End If
        Next
        ' i stays 0 when no rows were found; otherwise it is one past the last filled index, so i
        ' - 1 is the row count.
        If i = 0 Then Return 0
        Return i - 1

    End Function

    ''' <summary>
    ''' Like GetNB2, but KodNB optionally narrows the rows, quotes in it are doubled, and the search
    ''' stops at the first period that has rows. The computed amount for TypKwota is then split
    ''' across those rows by days.
    ''' </summary>
    Private Function GetNBtb(ByVal PracID As Long, ByVal Typ As CzasPracy.enNieobecnosciTypy, ByVal KodNB As String, ByVal TypKwota As Place.enSkladnikiTraktujJako, ByRef TbNB() As TNBChor, Optional ByVal OrygOkres As Boolean = False, Optional ByVal SklID As Long = 0) As Long
        Dim Tmp As Boolean = False
        Dim LICZNIK As Long
        Dim MIANOWNIK As Long
        Dim WartoscDoRozbicia, JednDniRozb As Decimal
        FillOkresy(OrygOkres)

        Dim i As Integer = 0

        For Each Rp As DataRow In _Okresy.Rows
            If JestWynagrodzeniewOkresie(PracID, Rp("id")) Then
                Dim Sql As String
                Sql = "SELECT * FROM nieobecnosci WHERE prac_id=" & PracID
                Sql &= " AND platna_rok=" & Rp("rok_id") & " AND platna_mies=" & Rp("mies_id")
                Sql &= " AND typ=" & Typ
                If KodNB <> "" Then Sql &= " and kodnieobecnosci='" & Replace(KodNB, "'", "''") & "'"
                Dim Tb As DataTable
                Tb = LanleRix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

                If LanleRix.Common.ADONET.IsRecord(Tb) Then
                    ReDim TbNB(Tb.Rows.Count)
                    i = 1
                    For Each Rw As DataRow In Tb.Rows
                        TbNB(i).DataOD = CDate(Rw("data_od"))
                        TbNB(i).DataDo = CDate(Rw("data_do"))
                        TbNB(i).Ldni = DateDiff(DateInterval.Day, TbNB(i).DataOD, TbNB(i).DataDo) + 1
                        TbNB(i).Kod = Rw("kodnieobecnosci")
                        ' A missing disease code becomes 0 here, not "" as in GetNB2.
                        TbNB(i).KodChor = LanleRix.Common.ADONET.CorrectNull(Rw("KodChoroby"), 0)
                        MIANOWNIK += TbNB(i).Ldni
                        i += 1
                    Next
                    LICZNIK = i - 1
                    WartoscDoRozbicia = Me.GetObliczonaKwota(PracID, TypKwota, SklID:=SklID)

                    ' The per-day rate is rounded to 0.01 and the last row takes the remainder, so
                    ' the parts always sum to the total. For example, 100.00 over rows of 1 and 2
                    ' days gives a rate of 33.33, then 33.33 for the first row and 66.67 for the
                    ' second.
                    JednDniRozb = LanleRix.Common.Formating.Zaokr(WartoscDoRozbicia / MIANOWNIK, 0.01)
                    For i = 1 To LICZNIK
                        If i = LICZNIK Then
                            TbNB(i).Kwota = WartoscDoRozbicia
                        Else
                            TbNB(i).Kwota = JednDniRozb * TbNB(i).Ldni
                            WartoscDoRozbicia -= TbNB(i).Kwota
                        End If
                    Next i
                    Exit For
                End If
            End If
        Next
        Return LICZNIK

    End Function

    ''' <summary>
    ''' Same split as GetNBtb but for several absence types at once; the code filter is always
    ''' applied, even when KodNB is empty.
    ''' </summary>
    Private Function GetNBtb3(ByVal PracID As Long, ByVal TypyNB As String, ByVal KodNB As String, ByVal TypKwota As Place.enSkladnikiTraktujJako, ByRef TbNB() As TNBChor, Optional ByVal OrygOkres As Boolean = False, Optional ByVal SklID As Long = 0) As Long
        Dim Tmp As Boolean = False
        Dim LICZNIK As Long
        Dim MIANOWNIK As Long
        Dim WartoscDoRozbicia, JednDniRozb As Decimal
        FillOkresy(OrygOkres)

        Dim i As Integer = 0

        For Each Rp As DataRow In _Okresy.Rows
            If JestWynagrodzeniewOkresie(PracID, Rp("id")) Then
                Dim Sql As String
                Sql = "SELECT * FROM nieobecnosci WHERE prac_id=" & PracID
                Sql &= " AND platna_rok=" & Rp("rok_id") & " AND platna_mies=" & Rp("mies_id")
                ' Every character except digits, commas, spaces and hyphens is stripped from
                ' TypyNB before it goes into IN, e.g. "(1,3)" becomes "1,3".
                Sql &= " AND typ IN (" & System.Text.RegularExpressions.Regex.Replace(TypyNB & "", "[^0-9, -]", "") & ") and kodnieobecnosci='" & Replace(KodNB, "'", "''") & "'"

                Dim Tb As DataTable
                Tb = LanleRix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

                If LanleRix.Common.ADONET.IsRecord(Tb) Then
                    ReDim TbNB(Tb.Rows.Count)
                    i = 1
                    For Each Rw As DataRow In Tb.Rows
                        TbNB(i).DataOD = CDate(Rw("data_od"))
                        TbNB(i).DataDo = CDate(Rw("data_do"))
                        TbNB(i).Ldni = DateDiff(DateInterval.Day, TbNB(i).DataOD, TbNB(i).DataDo) + 1
                        TbNB(i).Kod = Rw("kodnieobecnosci")
                        TbNB(i).KodChor = LanleRix.Common.ADONET.CorrectNull(Rw("KodChoroby"), 0)
                        MIANOWNIK += TbNB(i).Ldni
                        i += 1
                    Next
                    LICZNIK = i - 1
                    WartoscDoRozbicia = Me.GetObliczonaKwota(PracID, TypKwota, SklID:=SklID)

                    JednDniRozb = LanleRix.Common.Formating.Zaokr(WartoscDoRozbicia / MIANOWNIK, 0.01)
                    For i = 1 To LICZNIK
                        If i = LICZNIK Then
                            TbNB(i).Kwota = WartoscDoRozbicia
                        Else
                            TbNB(i).Kwota = JednDniRozb * TbNB(i).Ldni
                            WartoscDoRozbicia -= TbNB(i).Kwota
                        End If
                    Next i
                    Exit For
                End If
            End If
        Next
        Return LICZNIK

    End Function

    ''' <summary>
    ''' True when pl_obliczone holds at least one computed-pay row for the employee in that period.
    ''' </summary>
    Private Function JestWynagrodzeniewOkresie(ByVal PracID As Long, ByVal OkresID As Long) As Boolean

        Dim Sql As String = "SELECT count(prac_id) as ile FROM pl_obliczone WHERE prac_id=" & PracID & " and okres_id=" & OkresID
        Dim Tb As DataTable = LanleRix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        If Tb.Rows.Count > 0 AndAlso CLng(Tb.Rows(0)("ile")) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
