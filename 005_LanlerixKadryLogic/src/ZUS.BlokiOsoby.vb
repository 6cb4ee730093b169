' Builds the person-level and payer-level blocks of the ZUS documents. Each method passes an
' opening tag to PID, then its fields as fixed-width values from Fmt in a fixed order, then the
' closing tag. Most fields come from the current person in _Osoba, read by column name with a
' fallback value; the payer deregistration block reads _Firma, and the bank account and family
' blocks read a DataRow given by the caller. Tag names, column prefixes and which fields are
' present depend on a type argument or on TypDokumentu. Where a field is left out, spaces of the
' same width are usually written in its place, so the fields after it keep their positions.
Partial Public Class ZUS
    Inherits BaseLogic

    ''' <summary>
    ''' Reads the payer's deregistration code (3 wide) and date from _Firma rather than from the
    ''' person record.
    ''' </summary>
    Private Sub FillB_WyrejestrPlatnika()
        PID("<DOWL>")
        PID(Fmt(_Firma("wyrej_kod", ""), enfTyp.fnum, 3))
        PID(Fmt(_Firma("wyrej_data", ""), enfTyp.fddmmrrrr, 0))
        PID("</DOWL>")
    End Sub
    ''' <summary>
    ''' Typ is appended to "DO" to form the tag, so Typ "X" gives "&lt;DOX&gt;" and "&lt;/DOX&gt;".
    ''' </summary>
    Private Sub FIllB_DekDaneOrgan(ByVal Typ As String, ByVal IdentRaportu As String, ByVal SumaKwota As Decimal)
        PID("<DO" & Typ & ">")
        ' Report ident (2), month (2) and year (4) go out as one 8-character field in a single PID
        ' call.
        PID(Fmt(IdentRaportu, enfTyp.fstr, 2) & Fmt(privMIES, enfTyp.fnum, 2) & Fmt(privROK, enfTyp.fnum, 4))
        ' RZA writes a 4-character serial and RSA a 3-character one. Every other document type,
        ' RCA and RNA included, writes the 5-character "00001".
        Select Case TypDokumentu
            Case RZA
                PID("0001")
            Case RSA
                PID("001")
            Case Else
                PID("00001")
        End Select


        ' The first amount is always zero and the second is SumaKwota. Both take the same width: 8
        ' for RZA and RSA, 9 for RCA, 10 for RNA. Any other document type writes no amount fields.
        Select Case TypDokumentu
            Case RZA, RSA
                PID(Fmt("0", enfTyp.fcur, 8))
                PID(Fmt(SumaKwota, enfTyp.fcur, 8))
            Case RCA
                PID(Fmt("0", enfTyp.fcur, 9))
                PID(Fmt(SumaKwota, enfTyp.fcur, 9))
            Case RNA
                PID(Fmt("0", enfTyp.fcur, 10))
                PID(Fmt(SumaKwota, enfTyp.fcur, 10))
        End Select
        PID("</DO" & Typ & ">")
    End Sub
    ''' <summary>
    ''' Writes fields 1–6 and 9–10 of a person's entry. This method does not emit any tags of its
    ''' own, so the caller must wrap it in a block.
    ''' </summary>
    Private Sub FillB_DekDaneUB(Optional ByVal Filtr As String = "")
        PID(Fmt(_Osoba.Nazwisko, enfTyp.fstr, 31))  'Pole 1
        PID(Fmt(_Osoba.Imie, enfTyp.fstr, 22))    'Pole 2
        PID(Fmt(_Osoba.ZusIdentyfikator, enfTyp.fstr, 1)) 'Pole 3
        PID(Fmt(_Osoba.ZusIdentyfikatorWlasciwy, enfTyp.FSTRbezMYS, 11)) 'Pole 4
        ' With an empty Filtr the insurance code is written as stored; otherwise it is first
        ' passed through KodFiltr with that filter.
        If Filtr = "" Then
            PID(Fmt(_Osoba.KodUbezpieczenia, enfTyp.fstr, 6))    'Pole 5
        Else
            PID(Fmt(KodFiltr(_Osoba.KodUbezpieczenia, Filtr), enfTyp.fstr, 6))    'Pole 5
        End If
        PID(Fmt(_Osoba("PODST_ROCZNA_PRZEKROCZ", ""), enfTyp.fnumbezzera, 1)) 'Pole 6
        ' Employer persons always get 6 blanks for fields 9–10, whatever their Etat values.
        If _Osoba.Pracodawca Then
            PID(Space(6))
        ElseIf _Osoba("Etat", 0) = 0 AndAlso _Osoba("etat1", 0) = 0 Then   'Pole 9,10
            PID(Space(6))
        Else
            PID(Fmt(_Osoba("Etat", 0), enfTyp.fstr, 3))
            PID(Fmt(_Osoba("etat1", 0), enfTyp.fstr, 3))
        End If

    End Sub
    ''' <summary>
    ''' Variant of FillB_DekDaneUB for a person on a contract. The identifier comes from
    ''' zus_identyfikator, and the insurance code comes from GetKodUmowZlecen for the person's ID
    ''' instead of KodUbezpieczenia.
    ''' </summary>
    Private Sub FillB_DekDaneUB_UZ()
        PID(Fmt(_Osoba.Nazwisko, enfTyp.fstr, 31))  'Pole 1
        PID(Fmt(_Osoba.Imie, enfTyp.fstr, 22))    'Pole 2
        PID(Fmt(_Osoba("zus_identyfikator", ""), enfTyp.fstr, 1)) 'Pole 3

        Dim imie1 As String = ""
        ' P selects the PESEL, N the NIP, and 1 or 2 the document number. R, or any value not
        ' listed, leaves field 4 as an 11-wide blank.
        Select Case _Osoba("zus_identyfikator", "").ToString
            Case "P" : imie1 = _Osoba.PESEL
            Case "N" : imie1 = _Osoba.NIP
            Case "R" : imie1 = ""
            Case "1", "2" : imie1 = _Osoba("doknumer", "")
        End Select
        PID(Fmt(imie1, enfTyp.FSTRbezMYS, 11)) 'Pole 4
        PID(Fmt(GetKodUmowZlecen(_Osoba.ID), enfTyp.fstr, 6))    'Pole 5zus na umowie
        PID(Fmt(_Osoba("PODST_ROCZNA_PRZEKROCZ", ""), enfTyp.fnumbezzera, 1)) 'Pole 6
        ' There is no employer check here, unlike FillB_DekDaneUB; only the two Etat values decide
        ' between blanks and the two 3-wide fields.
        If _Osoba("Etat", 0) = 0 AndAlso _Osoba("etat1", 0) = 0 Then   'Pole 9,10
            PID(Space(6))
        Else
            PID(Fmt(_Osoba("Etat", ""), enfTyp.fstr, 3))
            PID(Fmt(_Osoba("etat1", ""), enfTyp.fstr, 3))
        End If

    End Sub
    ''' <summary>
    ''' The row must have Status and nr_konta columns. The status goes out as one digit and the
    ''' account number as 36 characters.
    ''' </summary>
    Private Sub FillB_RachBankPlatnika(ByVal row As DataRow)
        PID("<IORB>")
        PID(Fmt(row("Status"), enfTyp.fnum, 1))
        PID(Fmt(row("nr_konta"), enfTyp.fstr, 36))
        PID("</IORB>")
    End Sub
    ''' <summary>
    ''' Typ selects both the tag and the column prefix. Only 0 reads the OLD_ columns; 1 and 2 read
    ''' the current ones, and any other value leaves both the tag name and the prefix empty.
    ''' </summary>
    Private Sub FIllB_DaneIdentOsoby(ByVal Typ As Integer) 'OLD_
        Dim prefix As String
        Dim nazwa As String = ""
        prefix = ""
        Select Case Typ
            Case 0 : nazwa = "DIOP" : prefix = "OLD_"
            Case 1 : nazwa = "ADIU" : prefix = ""
            Case 2 : nazwa = "DAU" : prefix = ""
        End Select
        PID("<" & nazwa & ">")
        PID(Fmt(_Osoba(prefix & "pesel", ""), enfTyp.fstr, 11))    'Pole 1
        ' The NIP is written only when there is no PESEL; otherwise 10 blanks keep field 3 in
        ' place.
        If _Osoba(prefix & "pesel", "") = "" Then
            PID(Fmt(_Osoba(prefix & "nip", ""), enfTyp.FSTRbezMYS, 10))   'Pole 2
        Else
            PID(Space(10))
        End If
        ' The document type and number are written only when both PESEL and NIP are empty and
        ' dokrodz is not 3; otherwise 1 and 9 blanks are written.
        If _Osoba(prefix & "pesel", "") = "" And _Osoba(prefix & "nip", "") = "" And _Osoba(prefix & "dokrodz", "") <> 3 Then
            PID(Fmt(_Osoba(prefix & "dokrodz", ""), enfTyp.fstr, 1))    'Pole 3
            PID(Fmt(_Osoba(prefix & "doknumer", ""), enfTyp.fstr, 9))  'Pole 4
        Else
            PID(Space(1))
            PID(Space(9))
        End If
        PID(Fmt(_Osoba(prefix & "nazwisko", ""), enfTyp.fstr, 31))    'Pole 5
        PID(Fmt(_Osoba(prefix & "imie1", ""), enfTyp.fstr, 22))    'Pole 6
        PID(Fmt(_Osoba(prefix & "dataurodz", ""), enfTyp.fddmmrrrr, 0))    'Pole 7
        fillB_SYSTEM()
        PID("</" & nazwa & ">")
    End Sub

    ''' <summary>
    ''' ZCNA selects DOCRA and ZCZA selects DOCRBA. Only DOCRA carries the address fields 14–21.
    ''' </summary>
    Private Sub FIllB_DaneROdzina(ByVal Typ As String, ByVal Row As DataRow)
        Dim BGIF As String = ""
        Select Case Typ
            Case ZCNA : BGIF = "DOCRA"
            Case ZCZA : BGIF = "DOCRBA"
        End Select

        PID("<" & BGIF & ">")
        PID(Fmt(Row("UPR_rodzaj"), enfTyp.fstr, 1))     'Pole 1
        ' Field 2 is the date gained for UPR_rodzaj 1 and the date lost for 2. For any other value
        ' no field 2 is written at all.
        If Row("UPR_rodzaj") = 1 Then
            PID(Fmt(Row("upr_datauzysk"), enfTyp.fddmmrrrr, 0))    'Pole 2
        ElseIf Row("UPR_rodzaj") = 2 Then
            PID(Fmt(Row("upr_datautraty"), enfTyp.fddmmrrrr, 0))  'Pole 2
        End If
        PID(Fmt(Row("pesel"), enfTyp.fstr, 11))    'Pole 3
        PID(Fmt(Row("nip"), enfTyp.FSTRbezMYS, 10))    'Pole 4
        ' A dokrodz of 3 is written as a single space; any other value is written as it is.
        PID(Fmt(IIf(Row("dokrodz") = 3, " ", Row("dokrodz")), enfTyp.fstr, 1))    'Pole 5
        PID(Fmt(Row("doknumer"), enfTyp.fstr, 9))    'Pole 6
        PID(Fmt(Row("nazwisko"), enfTyp.fstr, 31))    'Pole 7
        PID(Fmt(Row("imie1"), enfTyp.fstr, 22))    'Pole 8
        PID(Fmt(Row("dataurodz"), enfTyp.fddmmrrrr, 0))    'Pole 9
        PID(Fmt(Row("POKREWIENSTWO"), enfTyp.fstr, 2))    'Pole 10
        PID(Fmt(Row("WylUtrzymanie"), enfTyp.fbool, 0))    'Pole 11
        PID(Fmt(Row("WspolGosp"), enfTyp.fbool, 0))    'Pole 12
        PID(Fmt(Row("Niepelnosprawnosc_KOD"), enfTyp.fstr, 1))    'Pole 13
        ' The address columns are read from the same family row, without any prefix.
        If Typ = ZCNA Then
            PID(Fmt(Row("Kod"), enfTyp.FSTRbezMYS, 5))    'Pole 14
            PID(Fmt(Row("miasto"), enfTyp.fstr, 26))    'Pole 15
            PID(Fmt(Row("GMINADZIELNICA"), enfTyp.fstr, 26))    'Pole 16
            PID(Fmt(Row("ULICA"), enfTyp.fstr, 30))    'Pole 17
            PID(Fmt(Row("NRDOMU"), enfTyp.fstr, 7))    'Pole 18
            PID(Fmt(Row("NRMIESZKANIA"), enfTyp.fstr, 7))    'Pole 19
            PID(Fmt(Row("TELEFON1"), enfTyp.fstr, 12))    'Pole 20
            ' Field 21 is always written as 12 blanks.
            PID(Fmt("", enfTyp.fstr, 12))    'Pole 21
        End If
        fillB_SYSTEM()
        PID("</" & BGIF & ">")
    End Sub

    ''' <summary>
    ''' Writes the second name, family name, citizenship, sex and the two card flags for the current
    ''' person.
    ''' </summary>
    Private Sub FIllB_DaneEwidOsoby()
        PID("<DEOZ>")
        PID(Fmt(_Osoba("imie2", ""), enfTyp.fstr, 22))    'Pole 1
        PID(Fmt(_Osoba("nazwiskopan", ""), enfTyp.fstr, 31))    'Pole 2
        PID(Fmt(_Osoba("obywatelstwo", ""), enfTyp.fstr, 22))    'Pole 3
        ' A plec value of 0 gives "M"; any other value, or a missing one, gives "K".
        PID(Fmt(IIf(_Osoba("plec", 0) = 0, "M", "K"), enfTyp.fstr, 1))    'Pole 4
        PID(Fmt(_Osoba("CUDZ_KARTASTALA", ""), enfTyp.fbool, 0))    'Pole 5
        PID(Fmt(_Osoba("CUDZ_KARTACZAS", ""), enfTyp.fbool, 0))    'Pole 6
        PID("</DEOZ>")
    End Sub
    ''' <summary>
    ''' ZUA writes TYUB with the code and two dates, and ZZA writes TYUBZ with the code only. Any
    ''' other Typ writes nothing.
    ''' </summary>
    Private Sub FIllB_TytulUbezpieczenia(ByVal Typ As String)
        If Typ = ZUA Then
            PID("<TYUB>")
            PID(Fmt(_Osoba.KodUbezpieczenia, enfTyp.fstrkod, 6))    'Pole 1
            PID(Fmt(_Osoba("NIEPELNOSPR_OD", ""), enfTyp.fddmmrrrr, 0) & Fmt(_Osoba("NIEPELNOSPR_DO", ""), enfTyp.fddmmrrrr, 0))    'Pole 2-3
            PID("</TYUB>")
        ElseIf Typ = ZZA Then
            PID("<TYUBZ>")
            PID(Fmt(_Osoba.KodUbezpieczenia, enfTyp.fstrkod, 6))    'Pole 1
            PID("</TYUBZ>")
        End If
    End Sub
    ''' <summary>
    ''' There is no zero check on Etat here, unlike the entry blocks; both 3-wide values always go
    ''' out together in one PID call.
    ''' </summary>
    Private Sub FIllB_DaneOObowUbezpSpol()
        PID("<DOWP>")
        PID(Fmt(_Osoba("Etat", ""), enfTyp.fstr, 3) & Fmt(_Osoba("etat1", ""), enfTyp.fstr, 3))    'Pole 1,2
        PID(Fmt(_Osoba("UbezpSpol_DATAOBOW", ""), enfTyp.fddmmrrrr, 0))    'Pole 3
        PID(Fmt(_Osoba("UbezpSpol_EMER", ""), enfTyp.fbool, 0))    'Pole 4
        PID(Fmt(_Osoba("UbezpSpol_RENT", ""), enfTyp.fbool, 0))    'Pole 5
        PID(Fmt(_Osoba("UbezpSpol_CHOR", ""), enfTyp.fbool, 0))    'Pole 6
        PID(Fmt(_Osoba("UbezpSpol_WYPAD", ""), enfTyp.fbool, 0))    'Pole 7
        PID("</DOWP>")
    End Sub
    ''' <summary>
    ''' The block holds a single date field.
    ''' </summary>
    Private Sub FIllB_DaneOObowUbezpZdrow()
        PID("<DOOU>")
        PID(Fmt(_Osoba("UbezpZdrow_DATAOBOW", ""), enfTyp.fddmmrrrr, 0))    'Pole 3
        PID("</DOOU>")
    End Sub
    ''' <summary>
    ''' Each of the three voluntary insurances is written as a flag followed by its date.
    ''' </summary>
    Private Sub FIllB_DaneODobrowUbezpSpol()
        PID("<DOBU>")
        PID(Fmt(_Osoba("UbezpSpolDobr_EMER", ""), enfTyp.fbool, 0))    'Pole 1
        PID(Fmt(_Osoba("UbezpSpolDobr_EMERDATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 2
        PID(Fmt(_Osoba("UbezpSpolDobr_RENT", ""), enfTyp.fbool, 0))    'Pole 3
        PID(Fmt(_Osoba("UbezpSpolDobr_RENTDATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 4
        PID(Fmt(_Osoba("UbezpSpolDobr_CHOR", ""), enfTyp.fbool, 0))    'Pole 5
        PID(Fmt(_Osoba("UbezpSpolDobr_CHORDATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 6
        PID("</DOBU>")
    End Sub
    ''' <summary>
    ''' Writes the date and then the contribution, which takes 9 characters in the fcurbezzera
    ''' format.
    ''' </summary>
    Private Sub FIllB_DaneODobrowUbezpZdrow()
        PID("<DODU>")
        PID(Fmt(_Osoba("UbezpZdrowDobr_DATAOBOW", ""), enfTyp.fddmmrrrr, 0))    'Pole 2
        PID(Fmt(_Osoba("UbezpZdrowDobr_SKLADKA", ""), enfTyp.fcurbezzera, 9))    'Pole 3
        PID("</DODU>")
    End Sub
    ''' <summary>
    ''' Each "from" and "to" date pair is joined and sent to PID as one field.
    ''' </summary>
    Private Sub FIllB_DaneOsobyInne()
        PID("<IODZ>")
        PID(Fmt(_Osoba("KOD_POKREW", ""), enfTyp.fstrkod, 2))    'Pole 1
        PID(Fmt(_Osoba("WSPOLNE_GOSPOD", ""), enfTyp.fbool, 0))    'Pole 2
        PID(Fmt(_Osoba("NIEZDOLNOSC_KOD", ""), enfTyp.fstrkod, 2))    'Pole 3
        PID(Fmt(_Osoba("NIEZDOLNOSC_OD", ""), enfTyp.fddmmrrrr, 0) & Fmt(_Osoba("NIEZDOLNOSC_DO", ""), enfTyp.fddmmrrrr, 0))    'Pole 4-5
        PID(Fmt(_Osoba("KOD_ZAWODU", ""), enfTyp.fstrkod, 7))    'Pole 6
        PID(Fmt(_Osoba("GORNICZY_KOD", ""), enfTyp.fstrkod, 6))    'Pole 7
        PID(Fmt(_Osoba("GORNICZY_OD", ""), enfTyp.fddmmrrrr, 0) & Fmt(_Osoba("GORNICZY_DO", ""), enfTyp.fddmmrrrr, 0))    'Pole 8-9
        PID(Fmt(_Osoba("Kod_WYKSZTAL", ""), enfTyp.fstrkod, 2))    'Pole 10
        PID(Fmt(_Osoba("PracaSpec_KOD", ""), enfTyp.fstrkod, 9))    'Pole 11
        PID(Fmt(_Osoba("PracaSpec_OD", ""), enfTyp.fddmmrrrr, 0) & Fmt(_Osoba("PracaSpec_DO", ""), enfTyp.fddmmrrrr, 0))    'Pole 12-13
        PID("</IODZ>")
    End Sub
    ''' <summary>
    ''' Writes the code (3), name (23) and date for the current person.
    ''' </summary>
    Private Sub FIllB_KasaChorych()
        PID("<DOKC>")
        PID(Fmt(_Osoba("KasaCH_KOD", ""), enfTyp.fstrkod, 3))    'Pole 1
        PID(Fmt(_Osoba("KasaCH_Nazwa", ""), enfTyp.fstr, 23))    'Pole 2
        PID(Fmt(_Osoba("KasaCH_DATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 3
        PID("</DOKC>")
    End Sub
    ''' <summary>
    ''' Typ selects the tag and the column prefix. Siedziby reads unprefixed columns, Zamieszkania
    ''' reads am_ and Korespondencji reads AK_; any other value leaves both empty.
    ''' </summary>
    Private Sub FIllB_AdresOsoby(ByVal Typ As Firma.enAdresTyp)
        Dim nazwa As String = ""
        Dim prefix As String = ""
        Select Case Typ
            Case Firma.enAdresTyp.Siedziby : nazwa = "AZMO" : prefix = ""
            Case Firma.enAdresTyp.Zamieszkania : nazwa = "ADZA" : prefix = "am_"
            Case Firma.enAdresTyp.Korespondencji : nazwa = "ADKB" : prefix = "AK_"
        End Select

        PID("<" & nazwa & ">")
        PID(Fmt(_Osoba(prefix & "Kod", ""), enfTyp.FSTRbezMYS, 5))    'Pole 1
        PID(Fmt(_Osoba(prefix & "miasto", ""), enfTyp.fstr, 26))    'Pole 2
        ' Only the Siedziby and Zamieszkania addresses include the 26-wide field 3.
        Select Case Typ
            Case Firma.enAdresTyp.Siedziby, Firma.enAdresTyp.Zamieszkania
                PID(Fmt(_Osoba(prefix & "gminadzielnica", ""), enfTyp.fstr, 26))    'Pole 3
        End Select
        PID(Fmt(_Osoba(prefix & "ulica", ""), enfTyp.fstr, 30))    'Pole 4
        PID(Fmt(_Osoba(prefix & "nrdomu", ""), enfTyp.fstr, 7))    'Pole 5
        PID(Fmt(_Osoba(prefix & "nrmieszkania", ""), enfTyp.fstr, 7))    'Pole 6
        ' Korespondencji alone adds field 7 here and field 10 (EMAIL, 30 wide) after the phones,
        ' so its layout differs from the other two address types.
        If Typ = Firma.enAdresTyp.Korespondencji Then PID(Fmt(_Osoba(prefix & "skrpoczt", ""), enfTyp.fstr, 5))    'Pole 7
        PID(Fmt(_Osoba(prefix & "telefon1", ""), enfTyp.fstr, 12))    'Pole 8
        PID(Fmt(_Osoba(prefix & "telefon2", ""), enfTyp.fstr, 12))    'Pole 9
        If Typ = Firma.enAdresTyp.Korespondencji Then PID(Fmt(_Osoba(prefix & "EMAIL", ""), enfTyp.fstr, 30))    'Pole 10
        PID("</" & nazwa & ">")
    End Sub
    ''' <summary>
    ''' Writes five groups in a fixed order: EMER, RENT, CHOR, WYPAD, ZDROW. Each group is a flag, a
    ''' date and a 3-character code. All groups are written whether or not their flag is set.
    ''' </summary>
    Private Sub FIllB_WyrejestrowanieUbezp()
        PID("<WUBD>")
        PID(Fmt(_Osoba("KOD_UBEZPIECZENIA", ""), enfTyp.fstr, 6))    'Pole 1
        PID(Fmt(_Osoba("WYREJ_EMER", ""), enfTyp.fbool, 0))    'Pole 2
        PID(Fmt(_Osoba("WYREJ_EMER_DATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 3
        PID(Fmt(_Osoba("WYREJ_EMER_KOD", ""), enfTyp.fstr, 3))    'Pole 4
        PID(Fmt(_Osoba("WYREJ_RENT", ""), enfTyp.fbool, 0))    'Pole 5
        PID(Fmt(_Osoba("WYREJ_RENT_DATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 6
        PID(Fmt(_Osoba("WYREJ_RENT_KOD", ""), enfTyp.fstr, 3))    'Pole 7
        PID(Fmt(_Osoba("WYREJ_CHOR", ""), enfTyp.fbool, 0))    'Pole 8
        PID(Fmt(_Osoba("WYREJ_CHOROB_DATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 9
        PID(Fmt(_Osoba("WYREJ_CHOR_KOD", ""), enfTyp.fstr, 3))    'Pole 10
        PID(Fmt(_Osoba("WYREJ_WYPAD", ""), enfTyp.fbool, 0))    'Pole 11
        PID(Fmt(_Osoba("WYREJ_WYPAD_DATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 12
        PID(Fmt(_Osoba("WYREJ_WYPAD_KOD", ""), enfTyp.fstr, 3))    'Pole 13
        PID(Fmt(_Osoba("WYREJ_ZDROW", ""), enfTyp.fbool, 0))    'Pole 14
        PID(Fmt(_Osoba("WYREJ_ZDROW_DATA", ""), enfTyp.fddmmrrrr, 0))    'Pole 15
        PID(Fmt(_Osoba("WYREJ_ZDROW_KOD", ""), enfTyp.fstr, 3))    'Pole 16
        PID("</WUBD>")
    End Sub

End Class
