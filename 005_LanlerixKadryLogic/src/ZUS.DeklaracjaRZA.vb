' Builds the RZA section of a ZUS declaration as tagged, fixed-width records written through PID.
' Fill_RZA first writes the organisation header and the payer identification. It then walks every
' row of _Osoby, loading each person into the shared _Osoba field, and writes up to four
' independent <DDORZA> blocks for that person: health-only payroll, health-only commission
' contracts, a zero-amount contract block, and a block for codes 12200/12300. TestRZAZeroweDlaUZ
' reads _Osoba and UZkwoty, so it only gives meaningful results inside the loop after the current
' person is loaded.
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic.Progbar
Imports System.Math

Partial Public Class ZUS
    Inherits BaseLogic

#Region "zmienne"

#End Region

    Private Function Fill_RZA() As Boolean
        ' Stays True only if no block is written for anyone; the True result also appends "RZA,"
        ' to _EmptyList.
        Dim bPusty As Boolean = True
        Dim PESEL As String
        Dim dr As DataRow
        Dim wartoscSkladka As String
        PESEL = ""
        'unikalna funkcja w ZUS!
        FIllB_DekDaneOrgan(ZUS.RZA, IdentRaportu, 0)
        'dane identyfikacyjne plantnika: NIP, Nazwa skrócona i pelna
        FillB_DaneIdentPlatnika(2)
        For Each dr In _Osoby.Rows
            ' _Osoba is a shared field, and every helper called later in this iteration reads the
            ' person set here.
            _Osoba = New Kadry.cPracownik(dr("ID"))
            ' An identifier type other than P, N, R, 1 or 2 writes an empty number, not the
            ' previous employee's.
            PESEL = ""
            'oblicz umowy zlecenia
            ObliczUmowyZleceniaTylkoPodlegZdrow(dr("id"))
            'sprawdzanie czy dany kod ubezpieczenia nie jest juz zgloszony
            If SprSaTylkoZdrowotne(_Osoba.ID, Place.enOkresTyp.Place) Then
                ' Each block uses the same field layout and widths (31, 22, 1, 11, 6, 8, 7), so a
                ' layout change must be made in all four blocks.
                PID("<DDORZA>")
                PID(Fmt(_Osoba.Nazwisko, ZUS.enfTyp.fstr, 31))
                PID(Fmt(_Osoba.Imie, ZUS.enfTyp.fstr, 22))
                PID(Fmt(_Osoba("zus_identyfikator", ""), ZUS.enfTyp.fstr, 1))
                ' The identifier type decides which number fills the 11-character field: "P" gives
                ' the PESEL, "N" the NIP, "1" or "2" the document number, and "R" an empty field.
                Select Case _Osoba("zus_identyfikator", "").ToString
                    Case "P" : PESEL = _Osoba.PESEL
                    Case "N" : PESEL = _Osoba.NIP
                    Case "R" : PESEL = ""
                    Case "1", "2" : PESEL = _Osoba("doknumer", "")
                End Select
                PID(Fmt(PESEL, ZUS.enfTyp.FSTRbezMYS, 11))
                'pesel ,nip, lub brak dla reki
                PID(Fmt(_Osoba.KodUbezpieczenia, ZUS.enfTyp.fstr, 6))

                'kwota podstawa
                PID(Fmt(GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZusPodstZdrow, Place.enTObliczOkres.enWszystkie, 0), ZUS.enfTyp.fcur, 8))
                'kwota skladki
                PID(Fmt(GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZusSklZdrow, Place.enTObliczOkres.enWszystkie, 0), ZUS.enfTyp.fcur, 7))
                fillB_SYSTEM()
                PID("</DDORZA>")
                bPusty = False
            End If

            'jesli jest osobą ze zleceniem najpierw sprawdz czy ma jakieś zlecenia, 
            'jesli tak to sprawdzanie czy składa tylko ZDrowotne
            If SprSaTylkoZdrowotne(_Osoba.ID, Place.enOkresTyp.UmowyZlecenia) Then
                ' This block is checked separately from the payroll block, so one person can get
                ' both records, and its code and amounts come from contract data rather than from
                ' the person's record.
                PID("<DDORZA>")
                PID(Fmt(_Osoba.Nazwisko, ZUS.enfTyp.fstr, 31))
                PID(Fmt(_Osoba.Imie, ZUS.enfTyp.fstr, 22))
                PID(Fmt(_Osoba("zus_identyfikator", ""), ZUS.enfTyp.fstr, 1))
                Select Case _Osoba("zus_identyfikator", "").ToString
                    Case "P" : PESEL = _Osoba.PESEL
                    Case "N" : PESEL = _Osoba.NIP
                    Case "R" : PESEL = ""
                    Case "1", "2" : PESEL = _Osoba("doknumer", "")
                End Select
                PID(Fmt(PESEL, ZUS.enfTyp.FSTRbezMYS, 11))
                'pesel ,nip, lub brak dla reki
                PID(Fmt(GetKodUmowZlecen(_Osoba.ID), ZUS.enfTyp.fstr, 6))

                'kwota podstawa
                PID(Fmt(_PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusPodstZdrow, UZkwoty), ZUS.enfTyp.fcur, 8))
                'kwota skladki
                PID(Fmt(_PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty), ZUS.enfTyp.fcur, 7))
                fillB_SYSTEM()
                PID("</DDORZA>")
                bPusty = False
            End If

            ' Writes a block with base and contribution both 0, for contract workers whose health
            ' contribution came out as zero (see TestRZAZeroweDlaUZ).
            If TestRZAZeroweDlaUZ() Then
                PID("<DDORZA>")
                PID(Fmt(_Osoba.Nazwisko, ZUS.enfTyp.fstr, 31))
                PID(Fmt(_Osoba.Imie, ZUS.enfTyp.fstr, 22))
                PID(Fmt(_Osoba("zus_identyfikator", ""), ZUS.enfTyp.fstr, 1))
                Select Case _Osoba("zus_identyfikator", "").ToString
                    Case "P" : PESEL = _Osoba.PESEL
                    Case "N" : PESEL = _Osoba.NIP
                    Case "R" : PESEL = ""
                    Case "1", "2" : PESEL = _Osoba("doknumer", "")
                End Select
                PID(Fmt(PESEL, ZUS.enfTyp.FSTRbezMYS, 11))
                'pesel ,nip, lub brak dla reki
                PID(Fmt(_Osoba.KodUbezpieczenia, ZUS.enfTyp.fstr, 6))

                'kwota podstawa
                PID(Fmt(0, ZUS.enfTyp.fcur, 8))
                'kwota skladki
                PID(Fmt(0, ZUS.enfTyp.fcur, 7))
                fillB_SYSTEM()
                PID("</DDORZA>")
                bPusty = False
            End If

            ' The base is the sum of the ZasWychowawczy and ZasWychowawczySamMat amounts, and the
            ' contribution is 7.75% of that base rounded by Zaokr to a 0.01 step; a base of
            ' 1000.00 gives 77.50.
            If ZusCzyKod5Jest(_Osoba.KodUbezpieczenia, "12200", "12300") Then
                PID("<DDORZA>")
                PID(Fmt(_Osoba.Nazwisko, ZUS.enfTyp.fstr, 31))
                PID(Fmt(_Osoba.Imie, ZUS.enfTyp.fstr, 22))
                PID(Fmt(_Osoba("zus_identyfikator", ""), ZUS.enfTyp.fstr, 1))
                Select Case _Osoba("zus_identyfikator", "")
                    Case "P" : PESEL = _Osoba.PESEL
                    Case "N" : PESEL = _Osoba.NIP
                    Case "R" : PESEL = ""
                    Case "1", "2" : PESEL = _Osoba("doknumer", "")
                End Select
                PID(Fmt(PESEL, ZUS.enfTyp.FSTRbezMYS, 11))
                'pesel ,nip, lub brak dla reki
                PID(Fmt(_Osoba.KodUbezpieczenia, ZUS.enfTyp.fstr, 6))

                'kwota podstawa
                wartoscSkladka = GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasWychowawczy, Place.enTObliczOkres.enWszystkie, 0) + _
                                GetObliczonaKwota(_Osoba.ID, Place.enSkladnikiTraktujJako.ZasWychowawczySamMat, Place.enTObliczOkres.enWszystkie, 0)
                PID(Fmt(wartoscSkladka, ZUS.enfTyp.fcur, 8))
                'kwota skladki
                PID(Fmt(Formating.Zaokr(CDec(wartoscSkladka * 0.0775), CDec(0.01)), ZUS.enfTyp.fcur, 7))
                fillB_SYSTEM()
                PID("</DDORZA>")
                bPusty = False
            End If

            ' Progress advances by one step per person, whether or not any block was written for
            ' them.
            MessageZaawansowanie += MessageStep
            Message.ShowStatus(CInt(MessageZaawansowanie))

        Next

        ' The OPLR statement is appended after all persons, even when the section is empty.
        fillB_Oswiadczenie("OPLR")
        If bPusty Then _EmptyList &= "RZA,"
        Return bPusty
    End Function

    ''' <summary>
    ''' Returns True only when all of these hold: the insurance code starts with "04" or "2240";
    ''' none of the seven social insurance flags is set (a missing flag counts as False); the health
    ''' fund code is not empty; contract bills exist in privROK/privMIES; and the computed health
    ''' contribution in UZkwoty is zero. Example: code "041100", no flags, a fund code, a bill in
    ''' the month and a zero contribution gives True.
    ''' </summary>
    Private Function TestRZAZeroweDlaUZ() As Boolean
        Dim result As Boolean = False

        ' The length check runs first through AndAlso and guards Substring(0, 4); the
        ' non-short-circuit Or is then safe because both substrings fit.
        If _Osoba.KodUbezpieczenia.Length >= 4 AndAlso _
            (_Osoba.KodUbezpieczenia.Substring(0, 2) = "04" Or _Osoba.KodUbezpieczenia.Substring(0, 4) = "2240") _
            AndAlso _
            (_Osoba("UbezpSpol_EMER", False) = False And _
            _Osoba("UbezpSpol_RENT", False) = False And _
            _Osoba("UbezpSpol_CHOR", False) = False And _
            _Osoba("UbezpSpol_WYPAD", False) = False And _
            _Osoba("UbezpSpolDobr_EMER", False) = False And _
            _Osoba("UbezpSpolDobr_RENT", False) = False And _
            _Osoba("UbezpSpolDobr_CHOR", False) = False And _
            _Osoba("KasaCH_KOD", "") <> "") Then
            Dim objPlace As New Place


            ' A fresh Place instance is used only for this month check.
            If objPlace.UmowyZleceniaRachunkiSaWmiesiacu(_Osoba.ID, privROK, privMIES) Then
                Dim ObliczonaSkladkaZdrowotna As Decimal = _PlaceLogic.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, UZkwoty)

                If ObliczonaSkladkaZdrowotna = 0 Then
                    result = True
                End If
            End If
        End If

        Return result
    End Function
End Class
