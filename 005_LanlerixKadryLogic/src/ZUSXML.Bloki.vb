' Writes ZUS registration documents (ZWUA, ZPA, ZFA, ZAA, ZBA) and the KEDU header into the shared
' XmlWriter. Each Fill_* document method calls WriteDokument, then the FillB_* section helpers in
' section order, and ends with a WriteEndElement for the document element. Each helper emits one
' lettered section of p1..pN elements and expects the writer to be positioned inside that
' document. Payer data comes from _FirmaDane or a fresh Firma instance, and person data from
' Kadry.cPracownik lookups with defaults. The address helpers read whichever address _FirmaDane
' currently has selected through AdresSet, so the selection must be made before the reads.
Imports System.Xml
Imports Lanlerix.Common.ADONET

Partial Public Class ZUSXML
    Inherits BaseLogic

#Region "     Fill_*  Wypełnianie poszczególnych dokumentów "
#Region "         Wypełnianie dokumntów dla 'właścicieli firmy'  'brak obsługi, nie sprawdzałem i prawdopodobnie błędnie sformułowane'"
    ''' <summary>
    ''' Used as the message box title when the ZWUA export cannot be prepared.
    ''' </summary>
    Private Const ZWUA As String = "ZWUA"

    ''' <summary>
    ''' Returns False without writing anything when neither deregistration data set is complete.
    ''' Returns True once the whole ZUSZWUA document has been written, so callers can skip a person
    ''' cleanly.
    ''' </summary>
    Private Function Fill_ZWUA(ByVal PracID As Long) As Boolean
        Dim Prac As New Kadry.cPracownik(PracID)
        Dim DataZdarzenia As Date
        Dim PrzyczynaKod As String
        Dim PrzyczynaKnown As Boolean = False
        PrzyczynaKod = ""
        'sekcja IV
        If Prac("WYREJ_UBSPOL", False) = True _
                And Prac("WYREJ_EMER_DATA", Nothing) <> Nothing _
                And Prac("WYREJ_EMER_KOD", "") <> "" Then
            ' The UBSPOL set takes priority and needs its flag, date and code all present. The
            ' plain And evaluates all three lookups even when the flag is false.
            PrzyczynaKnown = True
            DataZdarzenia = CDate(Prac("WYREJ_EMER_DATA", ""))
            PrzyczynaKod = CStr(Prac("WYREJ_EMER_KOD", ""))
        End If
        ' The ZDROW set is consulted only when the UBSPOL set was incomplete. AndAlso skips its
        ' lookups once a reason is already known.
        If PrzyczynaKnown = False _
                AndAlso (Prac("WYREJ_UBZDROW", False) = True _
                And Prac("WYREJ_ZDROW_DATA", Nothing) <> Nothing _
                And Prac("WYREJ_ZDROW_KOD", "") <> "") Then
            PrzyczynaKnown = True
            DataZdarzenia = CDate(Prac("WYREJ_ZDROW_DATA", ""))
            PrzyczynaKod = CStr(Prac("WYREJ_ZDROW_KOD", ""))
        End If

        ' This check comes before WriteDokument, so a False result leaves the writer untouched and
        ' no partial document is emitted.
        If PrzyczynaKnown = False Then
            MsgBox("Przygotowanie eksportu dokumentu ZWUA dla osoby " + Prac.Name _
                   + " jest niemożliwie z uwagi na brak wypełnienia danych w oknie ‘Dane pracownika ZUS’ zakładka ‘Wyrejestrowanie’.", _
                   MsgBoxStyle.Exclamation, ZWUA)
            Return False
        End If
        WriteDokument("ZUSZWUA")
        Writer.WriteStartElement("I")
        Writer.WriteElementString("p1", FBool(True))
        Writer.WriteElementString("p2", FBool(CBool(Prac("ZWUA_R", False))))
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")
        FIllB_DaneIdentOsoby(Prac, "III", False)
        Writer.WriteStartElement("IV")
        ' p1 of section IV is a wrapper element. The insurance title codes are written inside it,
        ' and the empty KodZUS makes the helper use the person's own stored codes.
        Writer.WriteStartElement("p1")
        FIllB_TytulUbezpieczenia(Prac, "")
        Writer.WriteEndElement()
        ' DataZdarzenia and PrzyczynaKod come from whichever data set satisfied the checks above.
        WriteData_yyyMMdd("p2", DataZdarzenia)
        WriteIfNotEmpty("p3", PrzyczynaKod)
        Writer.WriteEndElement() 'IV

        FillB_DataWypelnienia("V")
        Writer.WriteEndElement() 'ZUSZWUA

        Return True
    End Function
#End Region

    Private Sub Fill_ZPA(ByVal ZUSdok As DataRow)
        'w docelowym obiekcie w metodzie Xml będzie: WriteDokument("ZUSZPA")

        WriteDokument("ZUSZPA")
        Writer.WriteStartElement("I")
        Writer.WriteElementString("p1", FBool(ZUSdok("P1")))
        Writer.WriteElementString("p2", FNum0(ZUSdok("P2")))
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnikaShort("II", "p3")
        FillB_DaneEwidPlatnikaPraw("III")
        FillB_DaneORachBank("IV")
        FIllB_AdresPlatnika(Firma.enAdresTyp.Siedziby, "V")
        FIllB_AdresPlatnika(Firma.enAdresTyp.Korespondencji, "VI")
        FillB_BiuroRachunkowe("VII")

        FillB_DataWypelnienia("VIII")
        Writer.WriteEndElement() 'ZUSZPA
    End Sub

    ''' <summary>
    ''' Follows the same pattern as ZPA, but uses the full payer identification plus the
    ''' FIllB_DaneEwidPlatnikaFiz and activity sections. It also adds a residence address, so the
    ''' fill date lands in section X instead of VIII.
    ''' </summary>
    Private Sub Fill_ZFA(ByVal ZUSdok As DataRow)
        WriteDokument("ZUSZFA")
        Writer.WriteStartElement("I")
        Writer.WriteElementString("p1", FBool(ZUSdok("P1")))
        Writer.WriteElementString("p2", FNum0(ZUSdok("P2")))
        Writer.WriteEndElement()
        FillB_DaneIdentPlatnika("II")
        FillB_DaneEwidPlatnikaFiz("III")
        Fill_DaneoDzialalnosci("IV")
        FillB_DaneORachBank("V")
        FIllB_AdresPlatnika(Firma.enAdresTyp.Siedziby, "VI")
        FIllB_AdresPlatnika(Firma.enAdresTyp.Zamieszkania, "VII")
        FIllB_AdresPlatnika(Firma.enAdresTyp.Korespondencji, "VIII")
        FillB_BiuroRachunkowe("IX")

        FillB_DataWypelnienia("X")
        Writer.WriteEndElement() 'ZUSZFA
    End Sub

    ''' <summary>
    ''' Writes one section III block per row of AdresyDzialalnosci. AdresSet selects that row's
    ''' address by id before FIllB_AdresPlatnika reads it. The helper does not reset the selection
    ''' for this address type, so the selected row is the one written. An empty table produces no
    ''' section III at all.
    ''' </summary>
    Private Sub Fill_ZAA()
        Dim DB As DataTable
        'w docelowym obiekcie w metodzie Xml będzie: WriteDokument("ZUSZAA")
        WriteDokument("ZUSZAA")
        FillB_DaneIdentPlatnika("II")

        DB = _FirmaDane.AdresyDzialalnosci
        For Each row As DataRow In DB.Rows
            _FirmaDane.AdresSet(Firma.enAdresTyp.DzialalnosciGospodarczej, CInt(row("id")))
            FIllB_AdresPlatnika(Firma.enAdresTyp.DzialalnosciGospodarczej, "III")
        Next
        FillB_DataWypelnienia("IX")
        Writer.WriteEndElement() 'ZUSZAA
    End Sub

    ''' <summary>
    ''' Writes one section III block per account returned for NoweOrazDoUsuniecia. With no such
    ''' accounts, only sections II and IX appear.
    ''' </summary>
    Private Sub Fill_ZBA(ByVal ZUSdok As DataRow)
        Dim DT As DataTable
        WriteDokument("ZUSZBA")
        FillB_DaneIdentPlatnika("II")

        DT = _FirmaDane.RachunkiBankowe(Firma.enRachunkiTyp.NoweOrazDoUsuniecia)
        For Each row As DataRow In DT.Rows
            FillB_RachBankPlatnika(row, "III")
        Next

        FillB_DataWypelnienia("IX")
        Writer.WriteEndElement() 'ZUSZBA
    End Sub

    ''' <summary>
    ''' Opens the section through WriteBlok and closes it here. Status and account number are
    ''' written as stored, without formatting.
    ''' </summary>
    Private Sub FillB_RachBankPlatnika(ByVal row As DataRow, ByVal Sekcja As String)
        WriteBlok(Sekcja)
        Writer.WriteElementString("p1", row("Status"))
        Writer.WriteElementString("p2", row("nr_konta"))
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Flags pass through FBool and dates through WriteData_yyyMMdd, all read with "" defaults. p4,
    ''' p7 and p8 are written as raw strings even when empty.
    ''' </summary>
    Private Sub FillB_DaneEwidPlatnikaPraw(ByVal Sekcja As String)
        Writer.WriteStartElement(Sekcja)
        Writer.WriteElementString("p1", _FirmaDane.Nazwa)
        Writer.WriteElementString("p2", FBool(_FirmaDane("JednBudzet", "")))
        Writer.WriteElementString("p3", FBool(_FirmaDane("JednpozaBudzet", "")))
        Writer.WriteElementString("p4", _FirmaDane("OrganZalozycielski", ""))
        Writer.WriteElementString("p5", FBool(_FirmaDane("podlegarejestr", "")))
        WriteData_yyyMMdd("p6", _FirmaDane("rejestr_data", ""))
        Writer.WriteElementString("p7", _FirmaDane("rejestr_numer", ""))
        Writer.WriteElementString("p8", _FirmaDane("rejestr_organ", ""))
        WriteData_yyyMMdd("p9", _FirmaDane("dataobowzus", ""))
        Writer.WriteEndElement() 'daneewidpraw
    End Sub

    ''' <summary>
    ''' Reads the owner's person row. When there is none, the whole section is left out rather than
    ''' written empty. Null columns become "".
    ''' </summary>
    Private Sub FillB_DaneEwidPlatnikaFiz(ByVal Sekcja As String)
        Dim DB As DataRow
        DB = KadryLogic.PracownikWlascicel()
        If DB Is Nothing Then Exit Sub
        Writer.WriteStartElement(Sekcja)
        Writer.WriteElementString("p1", CorrectNull(DB("IMIE2"), ""))
        Writer.WriteElementString("p2", CorrectNull(DB("miejsceurodz"), ""))
        Writer.WriteElementString("p3", CorrectNull(DB("obywatelstwo"), ""))

        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Permission code, number and authority are null-corrected to "". The permission date and
    ''' activity start date are formatted through WriteData_yyyMMdd.
    ''' </summary>
    Private Sub Fill_DaneoDzialalnosci(ByVal Sekcja As String)
        Writer.WriteStartElement(Sekcja)
        Writer.WriteElementString("p1", CorrectNull(_FirmaDane("uprawnieniekod", ""), ""))
        Writer.WriteElementString("p2", CorrectNull(_FirmaDane("uprawnienienumer", ""), ""))
        Writer.WriteElementString("p3", CorrectNull(_FirmaDane("uprawnienieorgan", ""), ""))
        WriteData_yyyMMdd("p4", _FirmaDane("uprawnieniedata", ""))
        WriteData_yyyMMdd("p5", _FirmaDane("datarozpdzial", ""))
        Writer.WriteEndElement() 'daneoDzialalnosci
    End Sub

    ''' <summary>
    ''' p1 is the first account of the full list, or "" when there are none. p2 is true only when
    ''' more than one account exists. Example: 3 accounts give the first number and true, 1 account
    ''' gives its number and false, and 0 accounts give "" and false.
    ''' </summary>
    Private Sub FillB_DaneORachBank(ByVal Sekcja As String)
        Dim DB As DataTable
        Dim PierwszyRachunek As String
        Writer.WriteStartElement(Sekcja)

        DB = _FirmaDane.RachunkiBankowe(Firma.enRachunkiTyp.Wszystkie)
        PierwszyRachunek = ""
        If DB.Rows.Count > 0 Then PierwszyRachunek = DB.Rows(0)("nr_konta")

        Writer.WriteElementString("p1", PierwszyRachunek)
        Writer.WriteElementString("p2", FBool(IIf(DB.Rows.Count > 1, True, False)))
        Writer.WriteEndElement() 'daneoraachbank
    End Sub

    ''' <summary>
    ''' The section appears only when the office NIP is filled. The NIP is written with dashes
    ''' stripped, for example "123-456-78-90" becomes "1234567890".
    ''' </summary>
    Private Sub FillB_BiuroRachunkowe(ByVal Sekcja As String)
        If _FirmaDane("BiurRach_Nip", "") = "" Then Exit Sub
        Writer.WriteStartElement(Sekcja)
        Writer.WriteElementString("p1", _FirmaDane("BiurRach_Nip", "").ToString.Replace("-", ""))
        Writer.WriteElementString("p2", _FirmaDane("BiurRach_regon", ""))
        Writer.WriteElementString("p3", _FirmaDane("BiurRach_nazwaskr", ""))
        Writer.WriteEndElement()
    End Sub
#End Region

#Region "     Fill{,Block}...{,Enpty,Short} - wypełnienie bloków lub elementów podrzędnych"

    ''' <summary>
    ''' The XML declaration and the opening KEDU tag are emitted with WriteRaw, so the writer does
    ''' not track KEDU as an open element. naglowek.KEDU is then built normally and closed, with the
    ''' creation date taken from DataWypelnienia.
    ''' </summary>
    Private Sub Fill_NaglowekKedu()
        Writer.WriteRaw("<?xml version=""1.0"" encoding=""UTF-8"" ?>")
        Writer.WriteRaw("<KEDU wersja_schematu=""1"" xmlns=""http://www.zus.pl/2013/KEDU_4"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation=""http://www.zus.pl/2013/KEDU_4 kedu_4.xsd"">")
        Writer.WriteStartElement("naglowek.KEDU")
        Writer.WriteStartElement("program")
        Writer.WriteElementString("producent", "ralveNix & ralveNix Calritix")
        Writer.WriteElementString("symbol", "Kadry PRO")
        Writer.WriteElementString("wersja", "5.8")
        Writer.WriteEndElement()
        Writer.WriteElementString("data_utworzenia_KEDU", FData_yyyyMMdd(DataWypelnienia))
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Loads a new Firma each call instead of using _FirmaDane. Only Fizyczna payers get the
    ''' personal fields. Other payer kinds fall back to the short form with the short name placed in
    ''' p6, matching its position in the full layout.
    ''' </summary>
    Private Sub FillB_DaneIdentPlatnika(ByVal ElementName As String)
        With New Firma(False)
            If .Rodzaj = Firma.enFirmaRodzaj.Fizyczna Then
                Writer.WriteStartElement(ElementName)
                WriteIfNotEmpty("p1", .Nipnorm)
                WriteIfNotEmpty("p2", .Regon)
                Writer.WriteElementString("p3", Lanlerix.Common.Formating.NormalizePesel(.Pesel))
                ' A document type of 3 leaves out p4, while p5 still carries the document number.
                If .DokRodzaj <> 3 Then
                    Writer.WriteElementString("p4", CStr(.DokRodzaj))
                End If
                Writer.WriteElementString("p5", DelSpacDot(.DokNumer))
                Writer.WriteElementString("p6", .NazwaSkrocona)
                Writer.WriteElementString("p7", .Nazwisko)
                Writer.WriteElementString("p8", .Imie)
                WriteData_yyyMMdd("p9", .DataUrodzenia)
                Writer.WriteEndElement()
            Else
                FillB_DaneIdentPlatnikaShort(ElementName, "p6")
            End If
        End With
    End Sub

    ''' <summary>
    ''' NazwaSkrPole names the element that receives the short name: the default p3 is used by ZPA,
    ''' and FillB_DaneIdentPlatnika passes p6. NIP and REGON are written only when non-empty.
    ''' </summary>
    Private Sub FillB_DaneIdentPlatnikaShort(ByVal ElementName As String, Optional ByVal NazwaSkrPole As String = "p3")
        With New Firma(False)
            Writer.WriteStartElement(ElementName)
            WriteIfNotEmpty("p1", .Nipnorm)
            WriteIfNotEmpty("p2", .Regon)
            Writer.WriteElementString(NazwaSkrPole, .NazwaSkrocona)
            Writer.WriteEndElement()
        End With
    End Sub

    ''' <summary>
    ''' Poprzednie switches between the OLD_* columns, meaning previous identity data, and the
    ''' person's current data. Both branches skip p2 and leave out p3 when the document type is 3.
    ''' </summary>
    Private Sub FIllB_DaneIdentOsoby(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String, Optional ByVal Poprzednie As Boolean = False)
        Writer.WriteStartElement(Sekcja)
        If Poprzednie Then
            Writer.WriteElementString("p1", Lanlerix.Common.Formating.NormalizePesel(CStr(Prac("OLD_PESEL", ""))))
            If Prac("OLD_dokrodz", "") <> 3 Then
                Writer.WriteElementString("p3", Prac("OLD_dokrodz", ""))
            End If
            Writer.WriteElementString("p4", Prac("OLD_doknumer", ""))
            Writer.WriteElementString("p5", Prac("OLD_nazwisko", ""))
            WriteIfNotEmpty("p6", CStr(Prac("OLD_imie", "")))
            WriteData_yyyMMdd("p7", Prac("OLD_dataurodzenia", ""))
        Else
            ' The current PESEL is optional here, unlike the previous one in the other branch,
            ' which is always written after normalization.
            WriteIfNotEmpty("p1", Prac.PESELNorm)
            If Prac.DokRodzaj <> 3 Then
                Writer.WriteElementString("p3", CStr(Prac.DokRodzaj))
            End If
            Writer.WriteElementString("p4", Prac.DokNumer)
            Writer.WriteElementString("p5", Prac.Nazwisko)
            Writer.WriteElementString("p6", Prac.Imie)
            WriteData_yyyMMdd("p7", Prac.DataUrodzenia)
        End If
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The second first name and nazwiskopan are written only when present. Citizenship is
    ''' uppercased, and p4 always carries the sex symbol.
    ''' </summary>
    Private Sub FIllB_DaneEwidOsoby(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        Writer.WriteStartElement(Sekcja)
        WriteIfNotEmpty("p1", CStr(Prac("imie2", "")))
        WriteIfNotEmpty("p2", CStr(Prac("nazwiskopan", "")))
        Writer.WriteElementString("p3", Prac("obywatelstwo", "").ToString.ToUpper)
        Writer.WriteElementString("p4", Prac.PlecSymbol)
        Writer.WriteEndElement()
    End Sub

    Private Sub FillB_DaneIdentUB(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        '# Problem z nazewnictwem, identyfikator ubezpieczonego to nie to samo co 
        '# identyfikator pracownika (PracID) - identyfikator ZI to identyfikator
        '# nadawany przez system ZUS, identyfikator w bazie to ZwWlasciwyId...
        Writer.WriteStartElement(Sekcja)
        Writer.WriteElementString("p1", Prac.Nazwisko)
        Writer.WriteElementString("p2", Prac.Imie)
        Writer.WriteElementString("p3", Prac.ZusIdentyfikator)
        Writer.WriteElementString("p4", Prac.ZusIdentyfikatorWlasciwy)
        ' The p4 element is already written even when empty. The message only warns the user, and
        ' the section is still closed so the export continues.
        If Prac.ZusIdentyfikatorWlasciwy = "" Then
            MsgBox("Dla osoby: " + Prac.Name + " nie można utworzyć poprawnego eksportu do płatnika z uwagi na brak identyfikatora ZUS, którym dla tej osoby jest: " + Prac.ZusIdentyfikatorName + vbCrLf + "Prosimy o sprawdzenie ustawień w oknie ‘Dane pracowników ZUS’ pole ‘Identyfikator ZUS’, względnie w oknie ‘Dane pracowników’", MsgBoxStyle.Critical, "UWAGA ")
        End If
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes two bare elements without opening a section, so the caller must already have the
    ''' target element open.
    ''' </summary>
    Private Sub FIllB_KasaChorych(ByVal Prac As Kadry.cPracownik)
        Writer.WriteElementString("p1", Prac("KasaCH_DATA", ""))
        Writer.WriteElementString("p2", Prac("KasaCH_KOD", ""))
    End Sub

    ''' <summary>
    ''' For all types except the business-activity type, AdresSet(Typ, 0) selects the address here.
    ''' For the activity type, the caller must have selected the row beforehand, as Fill_ZAA does.
    ''' An empty selected address suppresses the whole section.
    ''' </summary>
    Private Sub FIllB_AdresPlatnika(ByVal Typ As Firma.enAdresTyp, ByVal Sekcja As String)
        If Typ <> Firma.enAdresTyp.DzialalnosciGospodarczej Then _FirmaDane.AdresSet(Typ, 0)
        If _FirmaDane.AdresIsEmpty(Firma.enAdresTyp.Wszystkie) Then Exit Sub
        ' Activity addresses repeat per row, so they open through WriteBlok. Other address types
        ' open a plain element.
        If Typ = Firma.enAdresTyp.DzialalnosciGospodarczej Then
            WriteBlok(Sekcja)
        Else
            Writer.WriteStartElement(Sekcja)
        End If
        ' Each type has its own field layout. The activity layout starts with the status in p1 and
        ' shifts the rest by one. Siedziby skips p8 and ends with email in p9 and a flag in p10.
        ' Korespondencji skips p6 and p9. Zamieszkania stops at p7. All text is uppercased.
        Select Case Typ
            Case Firma.enAdresTyp.DzialalnosciGospodarczej
                Writer.WriteElementString("p1", CStr(_FirmaDane.AdresStatus))
                Writer.WriteElementString("p2", DelMyslnik(_FirmaDane.Kod).ToUpper)
                Writer.WriteElementString("p3", _FirmaDane.Miasto.ToUpper)
                Writer.WriteElementString("p4", _FirmaDane.GminaDzielnica.ToUpper)
                Writer.WriteElementString("p5", _FirmaDane.Ulica.ToUpper)
                Writer.WriteElementString("p6", _FirmaDane.NrDomu.ToUpper)
                Writer.WriteElementString("p7", _FirmaDane.NrLokalu.ToUpper)
                Writer.WriteElementString("p8", _FirmaDane.Telefon.ToUpper)
            Case Firma.enAdresTyp.Siedziby
                Writer.WriteElementString("p1", DelMyslnik(_FirmaDane.Kod).ToUpper)
                Writer.WriteElementString("p2", _FirmaDane.Miasto.ToUpper)
                Writer.WriteElementString("p3", _FirmaDane.GminaDzielnica.ToUpper)
                Writer.WriteElementString("p4", _FirmaDane.Ulica.ToUpper)
                Writer.WriteElementString("p5", _FirmaDane.NrDomu.ToUpper)
                Writer.WriteElementString("p6", _FirmaDane.NrLokalu.ToUpper)
                Writer.WriteElementString("p7", _FirmaDane.Telefon.ToUpper)
                Writer.WriteElementString("p9", _FirmaDane.Email.ToUpper)
                Writer.WriteElementString("p10", FBool(_FirmaDane.AdresSiedzibyInnyNizDzialalnosci))
            Case Firma.enAdresTyp.Korespondencji
                Writer.WriteElementString("p1", DelMyslnik(_FirmaDane.Kod).ToUpper)
                Writer.WriteElementString("p2", _FirmaDane.Miasto.ToUpper)
                Writer.WriteElementString("p3", _FirmaDane.Ulica.ToUpper)
                Writer.WriteElementString("p4", _FirmaDane.NrDomu.ToUpper)
                Writer.WriteElementString("p5", _FirmaDane.NrLokalu.ToUpper)
                Writer.WriteElementString("p7", _FirmaDane.SkrytkaPocztowa.ToUpper)
                Writer.WriteElementString("p8", _FirmaDane.Telefon.ToUpper)
                Writer.WriteElementString("p10", _FirmaDane.Email.ToUpper)
            Case Firma.enAdresTyp.Zamieszkania 'Właściciel albo Płatnik
                Writer.WriteElementString("p1", DelMyslnik(_FirmaDane.Kod).ToUpper)
                Writer.WriteElementString("p2", _FirmaDane.Miasto.ToUpper)
                Writer.WriteElementString("p3", _FirmaDane.GminaDzielnica.ToUpper)
                Writer.WriteElementString("p4", _FirmaDane.Ulica.ToUpper)
                Writer.WriteElementString("p5", _FirmaDane.NrDomu.ToUpper)
                Writer.WriteElementString("p6", _FirmaDane.NrLokalu.ToUpper)
                Writer.WriteElementString("p7", _FirmaDane.Telefon.ToUpper)
        End Select

        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Reads the person's address columns by prefix. Siedziby uses no prefix, Zamieszkania uses
    ''' "am_", and Korespondencji uses "AK_". Any other type also falls back to no prefix, so for
    ''' example Zamieszkania reads am_KOD, am_miasto, am_ulica and so on.
    ''' </summary>
    Private Sub FIllB_AdresOsoby(ByVal Typ As Firma.enAdresTyp, ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        '0.525 adres łączony
        Dim TypeProfix As String
        Writer.WriteStartElement(Sekcja)
        '# Adresy osoby
        TypeProfix = ""
        Select Case Typ
            Case Firma.enAdresTyp.Siedziby
                TypeProfix = ""
            Case Firma.enAdresTyp.Zamieszkania
                TypeProfix = "am_"
            Case Firma.enAdresTyp.Korespondencji
                TypeProfix = "AK_"
        End Select
        ' The postal code is written only when non-empty. The city is always written.
        WriteIfNotEmpty("p1", DelMyslnik(CStr(Prac(TypeProfix + "KOD", ""))))
        Writer.WriteElementString("p2", Prac(TypeProfix + "miasto", "").ToString.ToUpper)
        ' Only Siedziby and Zamieszkania carry the municipality in p3. Korespondencji instead
        ' moves the street into p3, shifting its remaining fields down one and adding email at p9.
        Select Case Typ
            Case Firma.enAdresTyp.Siedziby, _
                Firma.enAdresTyp.Zamieszkania
                Writer.WriteElementString("p3", Prac(TypeProfix + "gminadzielnica", "").ToString.ToUpper)
        End Select
        Select Case Typ
            Case Firma.enAdresTyp.Korespondencji
                Writer.WriteElementString("p3", Prac(TypeProfix + "ulica", "").ToString.ToUpper)
                Writer.WriteElementString("p4", Prac(TypeProfix + "nrdomu", "").ToString.ToUpper)
                Writer.WriteElementString("p5", Prac(TypeProfix + "nrmieszkania", "").ToString.ToUpper)
                Writer.WriteElementString("p6", Prac(TypeProfix + "telefon1", "").ToString.ToUpper)
                Writer.WriteElementString("p9", Prac(TypeProfix + "EMAIL", "").ToString.ToUpper)
            Case Else
                Writer.WriteElementString("p4", Prac(TypeProfix + "ulica", "").ToString.ToUpper)
                Writer.WriteElementString("p5", Prac(TypeProfix + "nrdomu", "").ToString.ToUpper)
                Writer.WriteElementString("p6", Prac(TypeProfix + "nrmieszkania", "").ToString.ToUpper)
                Writer.WriteElementString("p7", Prac(TypeProfix + "telefon1", "").ToString.ToUpper)
        End Select
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' With a KodZUS argument, the three code parts are extracted from that code. Otherwise the
    ''' person's stored code parts are used. The elements are written into whatever element the
    ''' caller has open.
    ''' </summary>
    Private Sub FIllB_TytulUbezpieczenia(ByVal Prac As Kadry.cPracownik, Optional ByVal KodZUS As String = "")
        If KodZUS <> "" Then
            Writer.WriteElementString("p1", Prac.ExtractKodUbezpieczenia4(KodZUS))
            Writer.WriteElementString("p2", Prac.ExtractKodUbezpieczenia5th(KodZUS))
            Writer.WriteElementString("p3", Prac.ExtractKodUbezpieczenia6th(KodZUS))
        Else
            Writer.WriteElementString("p1", Prac.KodUbezpieczenia4)
            Writer.WriteElementString("p2", Prac.KodUbezpieczenia5th)
            Writer.WriteElementString("p3", Prac.KodUbezpieczenia6th)
        End If
    End Sub

    ''' <summary>
    ''' Skipped for the employer person, and skipped when either part is zero. Example: Etat 1 and
    ''' Etat1 2 write p1=1 and p2=2, while Etat 0 writes nothing. The plain Or evaluates both
    ''' lookups.
    ''' </summary>
    Private Sub FillB_WymiarEtatu(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        If Prac.Pracodawca Then Exit Sub
        If Prac("Etat", 0) = 0 Or Prac("etat1", 0) = 0 Then Exit Sub
        Writer.WriteStartElement(Sekcja)
        Writer.WriteElementString("p1", Prac("Etat", 0))
        Writer.WriteElementString("p2", Prac("Etat1", 0))
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Always written, even when every value is missing. The four flags go through FBool with ""
    ''' defaults, and the mandatory-insurance date goes in p1.
    ''' </summary>
    Private Sub FIllB_DaneOObowUbezpSpol(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        Writer.WriteStartElement(Sekcja)
        WriteData_yyyMMdd("p1", Prac("UbezpSpol_DATAOBOW", ""))
        Writer.WriteElementString("p2", FBool(Prac("UbezpSpol_EMER", "")))
        Writer.WriteElementString("p3", FBool(Prac("UbezpSpol_RENT", "")))
        Writer.WriteElementString("p4", FBool(Prac("UbezpSpol_CHOR", "")))
        Writer.WriteElementString("p5", FBool(Prac("UbezpSpol_WYPAD", "")))
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Each voluntary insurance flag is followed by its own date in the next element. The section
    ''' is written unconditionally.
    ''' </summary>
    Private Sub FIllB_DaneODobrowUbezpSpol(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        Writer.WriteStartElement(Sekcja)
        Writer.WriteElementString("p1", FBool(Prac("UbezpSpolDobr_EMER", "")))
        WriteData_yyyMMdd("p2", Prac("UbezpSpolDobr_EMERDATA", ""))
        Writer.WriteElementString("p3", FBool(Prac("UbezpSpolDobr_RENT", "")))
        WriteData_yyyMMdd("p4", Prac("UbezpSpolDobr_RENTDATA", ""))
        Writer.WriteElementString("p5", FBool(Prac("UbezpSpolDobr_CHOR", "")))
        WriteData_yyyMMdd("p6", Prac("UbezpSpolDobr_CHORDATA", ""))
        Writer.WriteEndElement()
    End Sub

    Private Sub FIllB_DaneOObowUbezpZdrow(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        ' The section is skipped when the date is empty. p2 reuses the KasaCH_KOD code.
        If Fstr(Prac("UbezpZdrow_DATAOBOW", "")) = "" Then Exit Sub

        Writer.WriteStartElement(Sekcja)

        WriteData_yyyMMdd("p1", Prac("UbezpZdrow_DATAOBOW", ""))
        Writer.WriteElementString("p2", Prac("KasaCH_KOD", ""))
        Writer.WriteEndElement()
    End Sub

    Private Sub FIllB_DaneODobrowUbezpZdrow(ByVal Prac As Kadry.cPracownik, ByVal Sekcja As String)
        ' The section holds only the voluntary health insurance date, so it is left out entirely
        ' when that date is empty.
        If Fstr(Prac("UbezpZdrowDobr_DATAOBOW", "")) = "" Then Exit Sub
        Writer.WriteStartElement(Sekcja)
        WriteData_yyyMMdd("p1", Prac("UbezpZdrowDobr_DATAOBOW", ""))
        Writer.WriteEndElement()
    End Sub

#End Region

End Class
