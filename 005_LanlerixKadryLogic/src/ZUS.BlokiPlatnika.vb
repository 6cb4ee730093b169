' Builds payer-related blocks of a document as tagged text. Each method emits an opening tag
' through PID, then a fixed sequence of fields formatted by Fmt, then the matching closing tag.
' Field values come mostly from the current records in _Firma, _Osoba and _ZusDok. Two blocks read
' from other sources: a ZUS_DOK query and a Kadry instance. TypDokumentu, or a Typ argument, picks
' the tag names and which fields appear, so those records and TypDokumentu must be set before
' these methods run. FillB_AdresPlatnika also moves the current address of _Firma through AdresSet
' before reading it.
Imports Lanlerix.Common

Partial Public Class ZUS
    Inherits BaseLogic

    ''' <summary>
    ''' Typ picks both the opening tag and the leading flags, while kod keeps the tag suffix so the
    ''' shared trailer closes the same block. ZPA and ZFA share the DOZPF block, and ZBA, ZAA, ZCNA
    ''' and ZCZA share DOZCBA, which carries only the trailer.
    ''' </summary>
    Private Sub FillB_DaneOrganizacyjne(ByVal Typ As String)
        Dim kod As String = ""
        If Typ = ZUA Then
            kod = ZUA
            PID("<DOZUA>")
            ' A zero ZUA_R lets the person's zglos_Spol and zglos_zdrow set the two flags; any
            ' other value writes both as False. ZUA_R itself then follows as a one-character code.
            If _Osoba("ZUA_R", 0) = 0 Then
                PID(Fmt(_Osoba("zglos_Spol", ""), enfTyp.fbool, 0))
                PID(Fmt(_Osoba("zglos_zdrow", ""), enfTyp.fbool, 0))
            Else
                PID(Fmt(False, enfTyp.fbool, 0))
                PID(Fmt(False, enfTyp.fbool, 0))
            End If
            PID(Fmt(_Osoba("ZUA_R", 0), enfTyp.fstrkod, 1))
        ElseIf Typ = ZZA Then
            kod = ZZA
            PID("<DOZZA>")
            If _Osoba("ZZA_R", 0) = 0 Then
                PID(Fmt(_Osoba("zglos_zdrow", ""), enfTyp.fbool, 0))
            Else
                PID(Fmt(False, enfTyp.fbool, 0))
            End If
            PID(Fmt(_Osoba("ZZA_R", 0), enfTyp.fstrkod, 1))
        ElseIf Typ = ZWUA Then
            kod = ZWUA
            PID("<DOZWUA>")
            ' Three flags follow. A true ZWUA_R clears all three. When both WYREJ flags are true,
            ' they collapse into the first flag alone. Otherwise the second and third flags copy
            ' them, so WYREJ_UBSPOL True and WYREJ_UBZDROW False gives False, True, False.
            If _Osoba("ZWUA_R", 0) = True Then
                PID(Fmt(False, enfTyp.fbool, 0))
                PID(Fmt(False, enfTyp.fbool, 0))
                PID(Fmt(False, enfTyp.fbool, 0))
            ElseIf (_Osoba("WYREJ_UBSPOL", 0) = True And _Osoba("WYREJ_UBZDROW", 0) = True) Then
                PID(Fmt(True, enfTyp.fbool, 0))
                PID(Fmt(False, enfTyp.fbool, 0))
                PID(Fmt(False, enfTyp.fbool, 0))

            Else
                PID(Fmt(False, enfTyp.fbool, 0))
                PID(Fmt(_Osoba("WYREJ_UBSPOL", 0), enfTyp.fbool, 0))
                PID(Fmt(_Osoba("WYREJ_UBZDROW", 0), enfTyp.fbool, 0))

            End If

            ' ZWUA_R is written once more after the three flags, this time as a flag.
            PID(Fmt(_Osoba("ZWUA_R", ""), enfTyp.fbool, 1))
        ElseIf Typ = ZIUA Then
            ' The tag is built from the constant's own value rather than a literal.
            kod = Typ
            PID("<DO" & kod & ">")
            PID(Fmt(_Osoba("ZIUA_R", ""), enfTyp.fstrkod, 1))
        ElseIf Typ = ZPA Or Typ = ZFA Then
            kod = "ZPF"
            PID("<DOZPF>")
            ' P1 of the document row becomes a flag and P2 a one-wide number.
            PID(Fmt(_ZusDok("P1"), enfTyp.fbool, 0))
            PID(Fmt(_ZusDok("P2"), enfTyp.fnumbezzera, 1))
        Else
            If Typ = ZIPA Then
                kod = ZIPA
                PID("<DOZIPA>")
                PID(Fmt(_ZusDok("P1"), enfTyp.fnumbezzera, 1))
                PID(Fmt(_ZusDok("P2"), enfTyp.fnumbezzera, 1))
            ElseIf Typ = ZWPA Then
                kod = ZWPA
                PID("<DOZWPA>")
                ' Exactly one of three flags is set. A non-null p3 sets the third. Otherwise the
                ' firm's rodzaj picks the first or second, with rodzaj 1 giving False, True,
                ' False.
                If IsDBNull(_ZusDok("p3")) = False Then
                    PID(Fmt(False, enfTyp.fbool, 0))
                    PID(Fmt(False, enfTyp.fbool, 0))
                    PID(Fmt(True, enfTyp.fbool, 0))
                Else
                    If _Firma("rodzaj", "") = 1 Then

                        PID(Fmt(False, enfTyp.fbool, 0))
                        PID(Fmt(True, enfTyp.fbool, 0))
                    Else
                        PID(Fmt(True, enfTyp.fbool, 0))
                        PID(Fmt(False, enfTyp.fbool, 0))
                    End If

                    PID(Fmt(False, enfTyp.fbool, 0))
                End If
            ElseIf Typ = ZBA Or Typ = ZAA Or Typ = ZCNA Or Typ = ZCZA Then
                kod = "ZCBA"
                PID("<DOZCBA>")
            End If
        End If
        ' Every branch ends with the same trailer: DataNadania, six spaces, then the closing tag
        ' built from kod.
        PID(Fmt(DataNadania, enfTyp.fddmmrrrr, 0))
        PID(Space(6))
        PID("</DO" & kod & ">")
    End Sub

    ''' <summary>
    ''' Writes the firm's registration data into DAPL, and the order of the PID calls is the order
    ''' of the fields in the block.
    ''' </summary>
    Private Sub FillB_DaneEwidPlatnikaPraw()

        PID("<DAPL>")

        PID(Fmt(_Firma.Nazwa, enfTyp.fstr, 62))
        PID(Fmt(_Firma("JednBudzet", ""), enfTyp.fbool, 0))
        PID(Fmt(_Firma("JednpozaBudzet", ""), enfTyp.fbool, 0))
        PID(Fmt(_Firma("OrganZalozycielski", ""), enfTyp.fstr, 31))
        PID(Fmt(_Firma("podlegarejestr", ""), enfTyp.fbool, 0))
        PID(Fmt(_Firma("rejestr_data", ""), enfTyp.fddmmrrrr, 0))
        PID(Fmt(_Firma("rejestr_numer", ""), enfTyp.fstr, 15))
        PID(Fmt(_Firma("rejestr_organ", ""), enfTyp.fstr, 72))
        PID(Fmt(_Firma("dataobowzus", ""), enfTyp.fddmmrrrr, 0))
        PID(Fmt(_Firma("datarozpdzial", ""), enfTyp.fddmmrrrr, 0))
        PID("</DAPL>")
    End Sub

    ''' <summary>
    ''' Only the first account's number is written. The one-character marker that follows is X when
    ''' there is more than one account and a space otherwise. For example, three rows give the first
    ''' nr_konta and then X. No rows give an empty number formatted to 36, then a space.
    ''' </summary>
    Private Sub FillB_DaneORachBank()
        PID("<DORB>")
        Dim dtRachunki As DataTable = _Firma.RachunkiBankowe(Firma.enRachunkiTyp.Wszystkie)
        Dim strNrKonta As String = ""
        If dtRachunki.Rows.Count > 0 Then
            strNrKonta = dtRachunki.Rows(0)("nr_konta")
        End If
        PID(Fmt(strNrKonta, enfTyp.fstr, 36))
        If dtRachunki.Rows.Count > 1 Then
            PID("X")
        Else
            PID(" ")
        End If
        PID("</DORB>")
    End Sub
    ''' <summary>
    ''' The tag is IDO1 for ZPA and IDOP for every other type, and ZFA alone adds dataobowzus. The
    ''' closing tag repeats the same test so the pair always matches.
    ''' </summary>
    Private Sub FillB_DaneInnePlatnika()
        If TypDokumentu = ZPA Then
            PID("<IDO1>")
        Else
            PID("<IDOP>")
        End If

        PID(Fmt(_Firma("PracChron_Status", ""), enfTyp.fbool, 0))
        PID(Fmt(_Firma("PracChron_DataOtrzym", ""), enfTyp.fddmmrrrr, 0))
        PID(Fmt(_Firma("PracChron_Datautraty", ""), enfTyp.fddmmrrrr, 0))
        If TypDokumentu = ZFA Then
            PID(Fmt(_Firma("dataobowzus", ""), enfTyp.fddmmrrrr, 0))
        End If

        ' The marker is X when the firm has more than two addresses of any kind.
        If _Firma.AdresyCount(Firma.enAdresTyp.Wszystkie) > 2 Then
            PID("X")
        Else
            PID(" ")
        End If
        If TypDokumentu = ZPA Then
            PID("</IDO1>")
        Else
            PID("</IDOP>")
        End If

    End Sub

    ''' <summary>
    ''' Typ 0 gives DIPL and Typ 1 gives ADIP. Typ 2 defers to TypDokumentu, where only ZPA gives
    ''' DAIP and every other type gives DIPL.
    ''' </summary>
    Private Sub FillB_DaneIdentPlatnika(ByVal Typ As Integer)
        Dim kod As String = ""
        Select Case Typ
            Case 0
                kod = "DIPL"
            Case 1
                kod = "ADIP"
            Case 2
                Select Case TypDokumentu
                    Case ZFA, ZWPA, ZAA, ZBA, ZUA, ZZA, ZIUA, ZCNA, ZCZA, ZWUA, RCA, RNA, RZA, DRA, RSA
                        kod = "DIPL"
                    Case ZPA
                        kod = "DAIP"

                    Case Else
                        kod = "DIPL"
                End Select
        End Select

        PID("<" & kod & ">")

        PID(Fmt(_Firma.Nip, enfTyp.FSTRbezMYS, 10))
        PID(Fmt(_Firma.Regon, enfTyp.fstr, 14))

        Select Case TypDokumentu
            ' The listed types carry PESEL and identity-document fields, and ZPA is not among
            ' them, so a ZPA block omits these fields entirely. For a firm that is not Fizyczna,
            ' spaces of 11, 1 and 9 keep the same widths.
            Case ZIPA, ZFA, ZAA, ZBA, ZWPA, ZUA, ZZA, ZIUA, ZCNA, ZCZA, ZWUA, RCA, RNA, RZA, DRA, RSA
                If _Firma.Rodzaj = Firma.enFirmaRodzaj.Fizyczna Then
                    PID(Fmt(_Firma.Pesel, enfTyp.fstr, 11))
                    Dim numer As Integer = _Firma.DokRodzaj
                    ' A DokRodzaj of 3 is written as 0, and other values pass through unchanged as
                    ' a one-character code.
                    If numer = 3 Then numer = 0
                    PID(Fmt(numer, enfTyp.fstrkod, 1))
                    PID(Fmt(_Firma.DokNumer, enfTyp.fstr, 9))
                Else
                    PID(Space(11))
                    PID(Space(1))
                    PID(Space(9))

                End If
        End Select

        PID(Fmt(_Firma("NAZWA_SKRocona", ""), enfTyp.fstr, 31))

        ' Surname, first name and birth date follow the same type list and the same blank padding
        ' of 31, 22 and 8 for non-Fizyczna firms.
        Select Case TypDokumentu
            Case ZIPA, ZFA, ZAA, ZBA, ZWPA, ZUA, ZZA, ZIUA, ZCNA, ZCZA, ZWUA, RCA, RNA, RZA, DRA, RSA
                If _Firma.Rodzaj = Firma.enFirmaRodzaj.Fizyczna Then
                    PID(Fmt(_Firma.Nazwisko, enfTyp.fstr, 31))
                    PID(Fmt(_Firma.Imie, enfTyp.fstr, 22))
                    PID(Fmt(_Firma.DataUrodzenia, enfTyp.fddmmrrrr, 0))
                Else
                    PID(Space(31))
                    PID(Space(22))
                    PID(Space(8))
                End If
        End Select
        fillB_SYSTEM()
        PID("</" & kod & ">")
    End Sub

    ''' <summary>
    ''' The tag comes from TypDokumentu and Typ. Under ZPA, Siedziby gives ASZP and Korespondencji
    ''' gives ADKP. Under ZFA, Siedziby gives ASPL, Korespondencji ADKP and Zamieszkania ASZP. ZAA
    ''' always gives APDG whatever Typ is.
    ''' </summary>
    Private Sub FillB_AdresPlatnika(ByVal Typ As Logic.Firma.enAdresTyp)
        Dim kod As String = ""
        Dim nr_typ As Long = 0

        Dim istrue As Long = 0

        If TypDokumentu = ZPA Then
            Select Case Typ
                Case Firma.enAdresTyp.Siedziby
                    kod = "ASZP"
                    nr_typ = 1
                Case Firma.enAdresTyp.Korespondencji
                    kod = "ADKP"
                    nr_typ = 2

            End Select
        ElseIf TypDokumentu = ZFA Then
            Select Case Typ
                Case Firma.enAdresTyp.Siedziby
                    kod = "ASPL"
                    nr_typ = 1

                Case Firma.enAdresTyp.Korespondencji
                    kod = "ADKP"
                    nr_typ = 2

                Case Firma.enAdresTyp.Zamieszkania
                    kod = "ASZP"
                    nr_typ = 3
            End Select
        ElseIf TypDokumentu = ZAA Then
            kod = "APDG"
        End If

        ' ZAA skips AdresSet, so it reads whichever address _Firma already has selected, and
        ' istrue stays 0 so its fields are filled, not blanked.
        If TypDokumentu <> ZAA Then
            ' This selects the first address of the requested kind before the fields are read. If
            ' nothing is filled in, istrue becomes -1 and the whole block is written as spaces.
            _Firma.AdresSet(Typ)
            If _Firma.AdresIsEmpty(Firma.enAdresTyp.Wszystkie) = True Then
                istrue = -1
            End If

        End If

        PID("<" & kod & ">")
        ' ZAA alone opens the block with AdresStatus.
        If TypDokumentu = ZAA Then
            PID(Fmt(_Firma.AdresStatus, enfTyp.fnum, 1))
        End If

        ' The blank branch mirrors the filled one width for width, so a change to one must be made
        ' to both. For Korespondencji it writes 5+26+30+7+7+12+5+12+12+30 = 146 spaces.
        If Not istrue = 0 Then
            PID(Space(5))
            PID(Space(26))

            Select Case Typ
                Case Firma.enAdresTyp.Siedziby, Firma.enAdresTyp.Zamieszkania, Firma.enAdresTyp.DzialalnosciGospodarczej
                    PID(Space(26))
            End Select

            PID(Space(30))
            PID(Space(7))
            PID(Space(7))
            If Typ = Firma.enAdresTyp.Korespondencji Then
                PID(Space(12))
                PID(Space(5))
            End If
            PID(Space(12))
            PID(Space(12))
            If Not Typ = Firma.enAdresTyp.DzialalnosciGospodarczej Then
                PID(Space(30))
            End If
        Else
            ' The type-dependent fields are the same as in the blank branch. Gmina applies to
            ' Siedziby, Zamieszkania and DzialalnosciGospodarczej, the transfer phone and PO box
            ' to Korespondencji, and email to every type except DzialalnosciGospodarczej.
            PID(Fmt(_Firma.Kod, enfTyp.FSTRbezMYS, 5))
            PID(Fmt(_Firma.Miasto, enfTyp.fstr, 26))
            Select Case Typ
                Case Firma.enAdresTyp.Siedziby, Firma.enAdresTyp.Zamieszkania, Firma.enAdresTyp.DzialalnosciGospodarczej
                    PID(Fmt(_Firma.GminaDzielnica, enfTyp.fstr, 26))
            End Select

            PID(Fmt(_Firma.Ulica, enfTyp.fstr, 30))
            PID(Fmt(_Firma.NrDomu, enfTyp.fstr, 7))
            PID(Fmt(_Firma.NrLokalu, enfTyp.fstr, 7))
            If Typ = Firma.enAdresTyp.Korespondencji Then
                PID(Fmt(_Firma("telefontrans", ""), enfTyp.fstr, 12))
                PID(Fmt(_Firma.SkrytkaPocztowa, enfTyp.fstr, 5))
            End If
            PID(Fmt(_Firma.Telefon, enfTyp.fstr, 12))
            PID(Fmt(_Firma.Fax, enfTyp.fstr, 12))
            If Not Typ = Firma.enAdresTyp.DzialalnosciGospodarczej Then
                PID(Fmt(_Firma.Email, enfTyp.fstr, 30))
            End If
        End If

        PID("</" & kod & ">")
    End Sub


    ''' <summary>
    ''' Typ is used directly as the tag name. Only OPL2 adds two three-wide fields before
    ''' DataWypelnienia, one for ZBA and then one for ZAA.
    ''' </summary>
    Private Sub fillB_Oswiadczenie(ByVal Typ As String)
        PID("<" & Typ & ">")

        If Typ = OPL2 Then
            ' Only the first ZUS_DOK row of that type counts. Its Wystaw gives 1 when true and 0
            ' otherwise, and no row at all gives 0.
            Dim dt As DataTable = ADONET.GetQuery(ConnectionString, "SELECT * FROM ZUS_DOK WHERE typ='ZBA'", False, "ADO.NET")
            Dim wyst As Long
            If dt.Rows.Count = 0 Then
                wyst = 0
            Else
                If dt.Rows(0)("Wystaw") = True Then
                    wyst = 1
                Else
                    wyst = 0
                End If
            End If

            PID(Fmt(wyst, enfTyp.fnum, 3))
            dt = ADONET.GetQuery(ConnectionString, "SELECT * FROM ZUS_DOK WHERE typ='ZAA'", False, "ADO.NET")
            If dt.Rows.Count = 0 Then
                wyst = 0
            Else
                If dt.Rows(0)("Wystaw") = True Then
                    wyst = 1
                Else
                    wyst = 0
                End If
            End If
            PID(Fmt(wyst, enfTyp.fnum, 3))
        End If
        PID(Fmt(DataWypelnienia, enfTyp.fddmmrrrr, 0))
        PID("</" & Typ & ">")
    End Sub

    ''' <summary>
    ''' The office's NIP, REGON and short name all use FSTRbezMYS, followed by the same fillB_SYSTEM
    ''' block the identity section ends with.
    ''' </summary>
    Private Sub FillB_BiuroRachunkowe()
        PID("<DOBR>")
        PID(Fmt(_Firma("BiurRach_Nip", ""), enfTyp.FSTRbezMYS, 10))
        PID(Fmt(_Firma("BiurRach_regon", ""), enfTyp.FSTRbezMYS, 14))
        PID(Fmt(_Firma("BiurRach_nazwaskr", ""), enfTyp.FSTRbezMYS, 31))
        fillB_SYSTEM()

        PID("</DOBR>")
    End Sub

    Private Sub FillB_DaneEwidPlatnikaFiz()
        PID("<DEPL>")

        ' The owner's row comes from a fresh Kadry instance. CorrectNull turns database nulls into
        ' empty strings before formatting.
        Dim kady As New Kadry
        Dim wlasc As DataRow = kady.PracownikWlascicel

        If Not wlasc Is Nothing Then
            PID(Fmt(ADONET.CorrectNull(wlasc("IMIE2"), ""), enfTyp.fstr, 22))
            PID(Fmt(ADONET.CorrectNull(wlasc("miejsceurodz"), ""), enfTyp.fstr, 26))
            PID(Fmt(ADONET.CorrectNull(wlasc("obywatelstwo"), ""), enfTyp.fstr, 22))

        Else
            ' Without an owner row, the three fields are still written empty at widths 22, 26 and
            ' 22, so the block keeps its length.
            PID(Fmt("", enfTyp.fstr, 22))
            PID(Fmt("", enfTyp.fstr, 26))

            PID(Fmt("", enfTyp.fstr, 22))
        End If

        PID("</DEPL>")
    End Sub


    ''' <summary>
    ''' Writes the firm's permission code, number, issuing body and date into PPDB, followed by
    ''' datarozpdzial, which DAPL also carries.
    ''' </summary>
    Private Sub Fill_DaneoDzialalnosci()

        PID("<PPDB>")
        PID(Fmt(_Firma("uprawnieniekod", ""), enfTyp.fnum, 2))
        PID(Fmt(_Firma("uprawnienienumer", ""), enfTyp.fstr, 15))
        PID(Fmt(_Firma("uprawnienieorgan", ""), enfTyp.fstr, 72))
        PID(Fmt(_Firma("uprawnieniedata", ""), enfTyp.fddmmrrrr, 0))
        PID(Fmt(_Firma("datarozpdzial", ""), enfTyp.fddmmrrrr, 0))
        PID("</PPDB>")
    End Sub
End Class
