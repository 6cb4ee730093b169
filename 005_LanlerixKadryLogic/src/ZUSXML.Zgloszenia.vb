' Produces declaration documents as XML through the shared Writer, one Fill_ routine per document
' kind, plus a few Spr predicates that test computed amounts or employee flags. Each Fill_ routine
' starts the document with WriteDokument, then writes sections labelled with Roman numerals,
' mostly through shared FillB_/FIllB_ helpers. It then writes a completion-date section with
' FillB_DataWypelnienia and calls one last WriteEndElement, which closes the element WriteDokument
' left open. Period and employee selection come from the shared privRok, privMies and _PracIDSql
' fields. Company data comes from _FirmaDane, which Fill_ZIPA replaces, so later documents see
' whichever Firma it left there.
Imports System.Xml
Imports Lanlerix.Kadry.Logic.Place

Partial Public Class ZUSXML
    Inherits BaseLogic

    ''' <summary>
    ''' Used as the caption of the warning box in Fill_ZCNA.
    ''' </summary>
    Private Const ZCNA As String = "ZCNA"

    ''' <summary>
    ''' Returns True at the first of eight computed amounts for the period that is above zero, and
    ''' False only when all eight are zero or negative. TrybPlaceUmowy does not affect the result.
    ''' </summary>
    Private Function SprSaZasilki(ByVal PracID As Long, ByVal TrybPlaceUmowy As enOkresTyp) As Boolean
        If GetObliczonaKwota(PracID, 112, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, 122, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, 170, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, 172, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, 168, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, 171, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, 169, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        If GetObliczonaKwota(PracID, 167, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Returns True if any of seven insurance flags on the employee is set. A flag absent from the
    ''' record counts as False because of the default passed to the indexer.
    ''' </summary>
    Private Function SprPodleganieZUS(ByVal osoba As Kadry.cPracownik) As Boolean
        If osoba("UbezpSpol_EMER", False) = True Then Return True
        If osoba("UbezpSpol_RENT", False) = True Then Return True
        If osoba("UbezpSpol_CHOR", False) = True Then Return True
        If osoba("UbezpSpol_WYPAD", False) = True Then Return True
        If osoba("UbezpSpolDobr_EMER", False) = True Then Return True
        If osoba("UbezpSpolDobr_RENT", False) = True Then Return True
        If osoba("UbezpSpolDobr_CHOR", False) = True Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Only the first base pay period for privMies/privRok decides the answer. If its payout month
    ''' differs from privMies, the computed amount 22 must be positive to give True. Otherwise, or
    ''' when no period exists, the result is False, the last case by VB's default return value.
    ''' </summary>
    Private Function SprRcaZerowe01(ByVal PracID As Long) As Boolean
        Dim dt As DataTable = PlaceLogic.OkresyPlacowePodstawoweList(privMies, privRok)
        For Each dr As DataRow In dt.Rows
            Dim OkresID As Long = CLng(dr("id"))
            Dim wOkres As Place.structOkres = PlaceLogic.OkresGetStruct(OkresID)
            If Not (wOkres.WyplataMiesiac = privMies) Then
                If GetObliczonaKwota(PracID, 22, enTObliczOkres.Okres, 0, 0) > 0 Then Return True
                Return False
            End If
            Return False
        Next
    End Function

    Private Function SprRcaZerowe04(ByVal PracID As Long) As Boolean
        Return (PlaceLogic.UZsawmiesiacu(PracID, privRok, privMies))
    End Function

#Region "Deklaracja zwolnieniu ze skladek ZSWA"


    ''' <summary>
    ''' The warning is informational only: with no rows the document is still written, with sections
    ''' I, II and VII but no section III.
    ''' </summary>
    Private Sub Fill_ZSWA()
        WriteDokument("ZUSZSWA")

        Writer.WriteStartElement("I")
        Writer.WriteStartElement("p1")
        Writer.WriteElementString("p1", Identyfikator)
        Writer.WriteElementString("p2", privRok)
        Writer.WriteEndElement()
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")

        Dim dtPrac As DataTable = KadryLogic.ZusSzczegolneWarunkiListaDeklaracjaZUSPrac(_PracIDSql, privRok)

        If dtPrac.Rows.Count = 0 Then
            MsgBox("Brak pracowników spełniających kryteria", MsgBoxStyle.Exclamation)
        End If

        For Each drPrac As DataRow In dtPrac.Rows
            Dim PracID As Long = CLng(drPrac("prac_id"))
            Dim Status As Integer = CInt(drPrac("status"))
            Dim StartData As Integer = 0

            ' Each call writes at most four detail rows. It returns True while rows remain, so
            ' StartData advances by 4. For example, 10 rows give calls at 0, 4 and 8, and the
            ' third call writes rows 8 and 9 and returns False.
            Do While Fill_ZSWA_Prac(PracID, Status, StartData, privRok)
                StartData += 4
            Loop
        Next

        FillB_DataWypelnienia("VII")
        Writer.WriteEndElement()

        ' Runs only after the whole document has been written, so an exception during writing
        ' skips it.
        KadryLogic.ZusSzczegolneWarunkiListaDeklaracjaZeruj(_PracIDSql, privRok)
    End Sub

    ''' <summary>
    ''' The detail table is queried again on every call, and StartRow selects a window of four rows.
    ''' When StartRow is at or past the row count, nothing is written and False is returned, so an
    ''' employee with no detail rows adds no section III.
    ''' </summary>
    Private Function Fill_ZSWA_Prac(ByVal PracID As Long, ByVal Status As Integer, ByVal StartRow As Integer, ByVal Rok As Integer) As Boolean
        Dim Prac As New Kadry.cPracownik(PracID)
        Dim dt As DataTable = KadryLogic.ZusSzczegolneWarunkiListaDeklaracjaZUSDetale(PracID, Status, Rok)
        If StartRow >= dt.Rows.Count Then Return False
        WriteBlok("III")

        Writer.WriteStartElement("A")
        ' Status 0 sets only p1, status 2 sets only p2, and any other status sets neither.
        Writer.WriteElementString("p1", IIf(Status = 0, "true", "false"))
        Writer.WriteElementString("p2", IIf(Status = 2, "true", "false"))
        Writer.WriteElementString("p3", Prac.PESELNorm)
        Writer.WriteElementString("p7", Prac.Nazwisko)
        Writer.WriteElementString("p8", Prac.Imie)
        WriteData_yyyMMdd("p9", Prac.DataUrodzenia)
        Writer.WriteEndElement()

        Writer.WriteStartElement("B")
        Writer.WriteStartElement("p1")
        FIllB_TytulUbezpieczenia(Prac, "")
        Writer.WriteEndElement()

        ' Predicts whether rows remain after this window. For 8 rows and StartRow 4, 8 < 8 is
        ' false, so the loop in Fill_ZSWA stops without an empty extra call.
        Dim MoreData As Boolean = StartRow + 4 < dt.Rows.Count
        For i As Integer = 0 To 3
            If StartRow + i >= dt.Rows.Count Then
                MoreData = False
                Exit For
            End If

            ' Element names step by 4 per row: row 0 uses p2 to p5, and row 3 uses p14 to p17.
            Writer.WriteElementString("p" & (2 + i * 4), dt.Rows(StartRow + i)("kod"))
            WriteData_yyyMMdd("p" & (3 + i * 4), dt.Rows(StartRow + i)("data_od"))
            WriteData_yyyMMdd("p" & (4 + i * 4), dt.Rows(StartRow + i)("data_do"))

            Writer.WriteStartElement("p" & (5 + i * 4))
            Writer.WriteElementString("p1", dt.Rows(StartRow + i)("etat"))
            Writer.WriteElementString("p2", dt.Rows(StartRow + i)("etat1"))
            Writer.WriteEndElement()

        Next

        Writer.WriteEndElement()
        ' Closes B and then the section element opened before A. The open and close counts must
        ' stay balanced with WriteBlok.
        Writer.WriteEndElement()

        Return MoreData

    End Function

#End Region

#Region "Raport dla Zuslub1"

    ''' <summary>
    ''' Returns False when the employee query yields no rows; in that case sections VIII and the
    ''' closing element are never written. Otherwise it returns False if any employee produced at
    ''' least one section III entry.
    ''' </summary>
    Private Function Fill_RZA() As Boolean
        WriteDokument("ZUSRZA")
        Writer.WriteStartElement("I")
        Writer.WriteStartElement("p1")
        Writer.WriteElementString("p1", Identyfikator)
        WriteData_yyyMM("p2", DateSerial(privRok, privMies, 1))
        Writer.WriteEndElement()
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")

        ' _PracIDSql is appended directly after IN, so it must already be a bracketed ID list.
        Dim dt As DataTable = Common.ADONET.GetQuery(ConnectionString, "SELECT ID FROM pracownicy WHERE ID IN " & _PracIDSql, False, "ADO.NET")
        If dt.Rows.Count = 0 Then
            Return False
        End If

        Dim Result As Boolean = True
        ' Each employee advances the progress counter by an equal share, so the status display
        ' totals about 100 after the last one.
        MessageStep = 100 / dt.Rows.Count

        For Each dr As DataRow In dt.Rows
            Dim PracID As Long = CLng(dr("id"))
            If Not Fill_RZA_prac(PracID) Then
                Result = False
            End If
            MessageZaawansowanie += MessageStep
            Message.ShowStatus(CInt(MessageZaawansowanie))
        Next

        FillB_DataWypelnienia("VIII")
        Writer.WriteEndElement()

        Return Result
    End Function

    ''' <summary>
    ''' Kwota1 always goes to p2, while p4 and p6 are always zero. Kwota2 goes to p3 when
    ''' KodUbezpieczenia4 is "0511", and to p5 otherwise.
    ''' </summary>
    Private Sub Fill_RZA_prac_wpis(ByVal Prac As Kadry.cPracownik, ByVal Kwota1 As Decimal, ByVal Kwota2 As Decimal, Optional ByVal KodZUS As String = "")
        WriteBlok("III")

        FillB_DaneIdentUB(Prac, "A")

        Writer.WriteStartElement("B")
        Writer.WriteStartElement("p1")
        FIllB_TytulUbezpieczenia(Prac, KodZUS)
        Writer.WriteEndElement()

        Writer.WriteElementString("p2", FNum2(Kwota1))
        If Prac.KodUbezpieczenia4 = "0511" Then
            Writer.WriteElementString("p3", FNum2(Kwota2))
            Writer.WriteElementString("p4", FNum2(0))
            Writer.WriteElementString("p5", FNum2(0))
        Else
            Writer.WriteElementString("p3", FNum2(0))
            Writer.WriteElementString("p4", FNum2(0))
            Writer.WriteElementString("p5", FNum2(Kwota2))
        End If
        Writer.WriteElementString("p6", FNum2(0))

        Writer.WriteEndElement()
        Writer.WriteEndElement()

    End Sub

    ''' <summary>
    ''' The four checks below are independent, so one employee can produce up to four section III
    ''' entries. The function returns True only when none of them applied.
    ''' </summary>
    Private Function Fill_RZA_prac(ByVal PracID As Long) As Boolean
        Dim res As Boolean = True

        Dim Prac As New Kadry.cPracownik(PracID)
        ' Runs before any check. The contract branch below reads the shared UZkwoty instead of
        ' computing its own amounts.
        Call ObliczUmowyZleceniaTylkoPodlegZdrow(PracID)

        Dim PPstRes As Decimal = 0
        Dim PZdrRes As Decimal = 0

        If SprSaTylkoZdrowotne(Prac, enOkresTyp.Place) Then

            PPstRes = GetObliczonaKwota(Prac.ID, 56, enTObliczOkres.Okres, 0, 0)
            PZdrRes = GetObliczonaKwota(Prac.ID, 62, enTObliczOkres.Okres, 0, 0)

            Fill_RZA_prac_wpis(Prac, PPstRes, PZdrRes, "")
            res = False

        End If

        If SprSaTylkoZdrowotne(Prac, enOkresTyp.UmowyZlecenia) Then

            PPstRes = PlaceLogic.UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusPodstZdrow, UZkwoty)
            PZdrRes = PlaceLogic.UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)
            ' Unlike the other entries, this one passes the contract-specific code from
            ' GetKodUmowZlecen into the insurance title.
            Fill_RZA_prac_wpis(Prac, PPstRes, PZdrRes, GetKodUmowZlecen(Prac))
            res = False

        End If

        If TestRZAZeroweDlaUZ(Prac) Then

            PPstRes = 0
            PZdrRes = 0

            Fill_RZA_prac_wpis(Prac, PPstRes, PZdrRes, "")
            res = False

        End If

        If Me.ZusCzyKod5Jest2(Prac.KodUbezpieczenia, "12200", "12300") Then
            Dim tmp As String

            ' The base is the sum of computed amounts 128 and 124. The contribution is 7.75% of
            ' it, rounded to 0.01. For example, a base of 1000 gives 77.50.
            tmp = GetObliczonaKwota(Prac.ID, 128, enTObliczOkres.Okres, 0, 0) + _
                  GetObliczonaKwota(Prac.ID, 124, enTObliczOkres.Okres, 0, 0)
            PPstRes = tmp
            PZdrRes = Common.Formating.Zaokr(tmp * 0.0775, 0.01D)

            Fill_RZA_prac_wpis(Prac, PPstRes, PZdrRes, "")
            res = False
        End If

        Return res
    End Function

#End Region

#Region "Zglaszanie/Wyrejestrowanie ZUS"

    Private Sub Fill_ZUA(ByVal PracID As Long)
        Dim Prac As New Kadry.cPracownik(PracID)

        WriteDokument("ZUSZUA")
        Writer.WriteStartElement("I")
        Dim ZUA_R As Boolean = False
        ' A non-zero stored ZUA_R forces p1 to false and writes that value in p2. When ZUA_R is
        ' zero, p1 is true if either registration flag is set. If neither flag is set, p2 is
        ' written as 0.
        If Prac("ZUA_R", 0) = 0 Then
            ZUA_R = Prac("zglos_zdrow", "") Or Prac("zglos_Spol", "")
        Else
            ZUA_R = False
        End If
        Writer.WriteElementString("p1", FBool(ZUA_R))
        If ZUA_R = False Then Writer.WriteElementString("p2", Prac("ZUA_R", 0))
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")
        FIllB_DaneIdentOsoby(Prac, "III", False)
        FIllB_DaneEwidOsoby(Prac, "IV")

        Writer.WriteStartElement("V")
        Writer.WriteStartElement("p1")
        FIllB_TytulUbezpieczenia(Prac, "")
        Writer.WriteEndElement()
        Writer.WriteEndElement()

        ' Sections VI to XIII are always emitted in this fixed order, each by its own helper:
        ' compulsory and voluntary insurance, other data, then the seat, residence and
        ' correspondence addresses.
        FIllB_DaneOObowUbezpSpol(Prac, "VI")
        FIllB_DaneOObowUbezpZdrow(Prac, "VII")
        FIllB_DaneODobrowUbezpSpol(Prac, "VIII")
        FIllB_DaneODobrowUbezpZdrow(Prac, "IX")

        FIllB_DaneOsobyInne(Prac, "X")
        FIllB_AdresOsoby(Firma.enAdresTyp.Siedziby, Prac, "XI")
        FIllB_AdresOsoby(Firma.enAdresTyp.Zamieszkania, Prac, "XII")
        FIllB_AdresOsoby(Firma.enAdresTyp.Korespondencji, Prac, "XIII")

        FillB_DataWypelnienia("XIV")
        Writer.WriteEndElement()

    End Sub

    Private Sub Fill_ZZA(ByVal PracID As Long)
        Dim Prac As New Kadry.cPracownik(PracID)

        WriteDokument("ZUSZZA")
        Writer.WriteStartElement("I")
        Dim ZZA_R As Boolean = False
        ' Same rule as in Fill_ZUA, except that only the health registration flag sets p1. The
        ' insurance sections are limited to the two health ones.
        If Prac("ZZA_R", 0) = 0 Then
            ZZA_R = Prac("zglos_zdrow", "")
        Else
            ZZA_R = False
        End If
        Writer.WriteElementString("p1", FBool(ZZA_R))
        If ZZA_R = False Then Writer.WriteElementString("p2", Prac("ZZA_R", 0))
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")
        FIllB_DaneIdentOsoby(Prac, "III", False)
        FIllB_DaneEwidOsoby(Prac, "IV")

        Writer.WriteStartElement("V")
        Writer.WriteStartElement("p1")
        FIllB_TytulUbezpieczenia(Prac, "")
        Writer.WriteEndElement()
        Writer.WriteEndElement()

        FIllB_DaneOObowUbezpZdrow(Prac, "VI")
        FIllB_DaneODobrowUbezpZdrow(Prac, "VII")

        FIllB_AdresOsoby(Firma.enAdresTyp.Siedziby, Prac, "VIII")
        FIllB_AdresOsoby(Firma.enAdresTyp.Zamieszkania, Prac, "IX")
        FIllB_AdresOsoby(Firma.enAdresTyp.Korespondencji, Prac, "X")

        FillB_DataWypelnienia("XI")
        Writer.WriteEndElement()

    End Sub

    Private Function Fill_ZCNA(ByVal PracID As Long) As Boolean
        Dim Prac As New Kadry.cPracownik(PracID)

        ' Selects only family members marked as entitled whose UPR_rodzaj is 1 or 2, the two
        ' values FIllB_DaneROdzina distinguishes.
        Dim SQL As String = "SELECT * FROM pracownicyRODZina "
        SQL += "WHERE uprawniona_ubezp = 1 "
        SQL += "And (UPR_rodzaj = 1 Or UPR_rodzaj = 2) And prac_id = " & Prac.ID
        Dim dt As DataTable = Common.ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")

        ' Returns before WriteDokument, so no document element is started for this employee.
        If dt.Rows.Count = 0 Then
            MsgBox("Przygotowanie eksportu dokumentu ZCNA dla osoby " & Prac.Name & " jest niemożliwie z uwagi na brak członków rodziny o statusie ‘zgłoszenie członka’ albo ‘wyrejestrowanie członka’.", MsgBoxStyle.Exclamation, ZCNA)
            Return False
        End If

        WriteDokument("ZUSZCNA")

        FillB_DaneIdentPlatnika("II")
        FIllB_DaneIdentOsoby(Prac, "III", False)

        ' Every selected family member gets its own section IV.
        For Each dr As DataRow In dt.Rows
            FIllB_DaneROdzina(dr, "IV")
        Next

        FillB_DataWypelnienia("VI")
        Writer.WriteEndElement()

        Return True
    End Function

    Private Sub FIllB_DaneROdzina(ByVal Row As DataRow, ByVal Sekcja As String)
        WriteBlok(Sekcja)
        Writer.WriteStartElement("A")

        Dim TypZgloszenia As Integer = Row("UPR_rodzaj")
        Writer.WriteElementString("p1", TypZgloszenia)
        ' Type 1 takes the date from upr_datauzysk; any other type, here only 2, takes it from
        ' upr_datautraty.
        If TypZgloszenia = 1 Then
            WriteData_yyyMMdd("p2", Row("upr_datauzysk"))
        Else
            WriteData_yyyMMdd("p2", Row("upr_datautraty"))
        End If

        ' The PESEL is normalised and written only when non-empty. A null value becomes an empty
        ' string first, so it produces no p3.
        WriteIfNotEmpty("p3", Fstr(Common.Formating.NormalizePesel(Common.ADONET.CorrectNull(Row("pesel"), ""))))
        ' A document kind of 3 is written as a single space instead of its code.
        Writer.WriteElementString("p5", IIf(Row("dokrodz") = 3, " ", Row("dokrodz")))
        Writer.WriteElementString("p6", Fstr(Row("doknumer")))

        Writer.WriteElementString("p7", Fstr(Row("nazwisko")))
        Writer.WriteElementString("p8", Fstr(Row("imie1")))
        WriteData_yyyMMdd("p9", Row("dataurodz"))

        Writer.WriteElementString("p10", Row("POKREWIENSTWO"))
        Writer.WriteElementString("p11", FBool(CBool(Row("WspolGosp"))))
        Writer.WriteElementString("p12", Row("Niepelnosprawnosc_KOD"))

        Writer.WriteEndElement()

        Writer.WriteStartElement("B")
        ' The address block is upper-cased, with nulls mapped to empty strings first. Only the
        ' postal code goes through DelMyslnik, and only it is skipped when empty.
        WriteIfNotEmpty("p1", DelMyslnik(Fstr(Common.ADONET.CorrectNull(Row("Kod"), ""))).ToUpper)
        Writer.WriteElementString("p2", Fstr(Common.ADONET.CorrectNull(Row("miasto"), "").ToUpper))
        Writer.WriteElementString("p3", Fstr(Common.ADONET.CorrectNull(Row("GMINADZIELNICA"), "").ToUpper))
        Writer.WriteElementString("p4", Fstr(Common.ADONET.CorrectNull(Row("ULICA"), "").ToUpper))
        Writer.WriteElementString("p5", Fstr(Common.ADONET.CorrectNull(Row("NRDOMU"), "").ToUpper))
        Writer.WriteElementString("p6", Fstr(Common.ADONET.CorrectNull(Row("NRMIESZKANIA"), "").ToUpper))
        Writer.WriteElementString("p7", Fstr(Common.ADONET.CorrectNull(Row("TELEFON1"), "").ToUpper))
        Writer.WriteEndElement()

        Writer.WriteEndElement()

    End Sub

#End Region

    Private Sub Fill_ZIPA(ByVal ZUSdok As DataRow)

        WriteDokument("ZUSZIPA")
        Writer.WriteStartElement("I")
        ' The previous settings (those in effect before the change) are described in section II
        ' and the current ones in section III. This is done by reconstructing _FirmaDane before
        ' each call, once with True and once with False. _FirmaDane keeps the False instance after
        ' this method.
        Writer.WriteElementString("p1", FNum0(ZUSdok.Item("P1")))
        Writer.WriteEndElement()
        _FirmaDane = New Firma(True)

        FillB_DaneIdentPlatnika("II")

        _FirmaDane = New Firma(False)
        FillB_DaneIdentPlatnika("III")


        FillB_DataWypelnienia("IV")
        Writer.WriteEndElement()
    End Sub

    Private Sub Fill_ZIUA(ByVal PracID As Long)

        WriteDokument("ZUSZIUA")
        Dim Prac As New Kadry.cPracownik(PracID)

        Writer.WriteStartElement("I")
        If Prac("ZIUA_R", "") <> "" Then Writer.WriteElementString("p1", Prac("ZIUA_R", 0))
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")
        ' The same person is written twice, in section III with True and in section IV with False.
        FIllB_DaneIdentOsoby(Prac, "III", True)
        FIllB_DaneIdentOsoby(Prac, "IV", False)

        FillB_DataWypelnienia("V")
        Writer.WriteEndElement()
    End Sub

    Private Sub fill_ZWPA(ByVal ZUSdok As DataRow)

        WriteDokument("ZUSZWPA")
        Writer.WriteStartElement("I")
        ' Exactly one of p1 and p2 is true. p1 is true when column p3 of the source row holds a
        ' value, and p2 is true when it is null.
        If IsDBNull(ZUSdok.Item("p3")) = False Then
            Writer.WriteElementString("p1", FBool(True))
            Writer.WriteElementString("p2", FBool(False))
        Else
            Writer.WriteElementString("p1", FBool(False))
            Writer.WriteElementString("p2", FBool(True))
        End If

        Writer.WriteEndElement()
        FillB_DaneIdentPlatnika("II")
        Writer.WriteStartElement("III")
        ' Section III reads the deregistration code and date from whatever Firma instance
        ' _FirmaDane currently holds.
        Writer.WriteElementString("p1", _FirmaDane("wyrej_kod", ""))
        Writer.WriteElementString("p2", FData_yyyyMMdd(_FirmaDane("wyrej_data", "")))
        Writer.WriteEndElement()

        FillB_DataWypelnienia("IV")
        Writer.WriteEndElement()
    End Sub


End Class
