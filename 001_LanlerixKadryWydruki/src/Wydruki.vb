''' <summary>
''' Prints a contract and its settlement document (a plain bill or a VAT invoice) through the
''' prHFBase page framework, one class per document. prUmowaZlecenieNew loads the contract record in
''' Init, reads a text template chosen by the contract type, fills its *name* placeholders and keeps
''' the result as an array of lines; CalculatePages counts those lines and PrintDetail draws one
''' line per detail. PrintTitle adds the heading and the parties block, and PrintSummary adds the
''' signature lines. prUmowaZlecenieRachunek only names the document in Init and draws the whole
''' settlement in PrintDetail, choosing the layout from the VAT amount. Both classes read the record
''' ID from the "currentid" parameter, which each declares as required.
''' </summary>
Public Class prUmowaZlecenieNew
    Inherits prHFBase

    ''' <summary>
    ''' Data-access object used by Init to load the contract record.
    ''' </summary>
    Private LogicPlace As New Logic.Place
    ''' <summary>
    ''' Contract record loaded once in Init; PrintTitle reads its number, date and employee ID from
    ''' here rather than reloading it.
    ''' </summary>
    Private Umowa As Logic.Place.structUmowaZlecenie
    ''' <summary>
    ''' Record ID taken from the "currentid" parameter in Init.
    ''' </summary>
    Private ID As Long
    ''' <summary>
    ''' Contract type cached in Init; it selects the template file, the title text, the party labels
    ''' and the signature captions.
    ''' </summary>
    Private Typ As Logic.Place.enUmowaZleceiaTyp
    ''' <summary>
    ''' Fixes the sizes of the base class's sections: no header, a title area and a summary area,
    ''' and a small detail size repeated once per template line. Calculate mode lets the base class
    ''' work out the page count through the CalculatePages override below.
    ''' </summary>
    Public Sub New()
        Me.Sections(enSections.Title) = 340
        Me.Sections(enSections.Header) = 0
        Me.Sections(enSections.Detail) = 19
        Me.Sections(enSections.Summary) = 90
        Me.CalculatePagesMode = enCalculatePagesMode.Calculate
    End Sub

    ''' <summary>
    ''' Must run before CalculatePages and any Print method, because it sets Umowa, Typ and _Text,
    ''' which they all read.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()

        ' The record ID arrives as a report parameter and is converted to Long on assignment.
        ID = Parameters("currentid", "")

        ' Loads the contract once; its Rodzaj becomes Typ and drives every type-dependent choice
        ' in this class.
        Umowa = LogicPlace.UmowyZleceniaGet(ID)
        Typ = Umowa.Rodzaj

        '----------------------------------------------------
        Dim Pracownik As New Logic.Kadry.cPracownik(Umowa.PracID)
        Dim sr As System.IO.TextReader
        Dim Path As String
        Dim Firma As New Logic.Firma(False)

        ' Builds the output name from three parts joined by underscores: the employee's file-safe
        ' name, the company's short file-safe name and the contract type text.
        Me.DocumentName = Pracownik.Name_File & "_" & Firma.NazwaSkrocona_File & "_" & Umowa.RodzajStr
        '----------------------------------------------------
        Dim Logic As New Logic.Kadry
        ' Template files are numbered from zero, one below the enum value, so a type whose value
        ' is 3 reads "umowa2.txt" from the template folder.
        Path = Logic.DocTemplatePath & "umowa" & CInt(Typ - 1) & ".txt"
        '----------------------------------------------------

        sr = New System.IO.StreamReader(Path, System.Text.Encoding.GetEncoding("windows-1250"))

        ' The whole template is read as text in the windows-1250 code page, so it is decoded
        ' correctly only if it is stored in that code page.
        Dim zz As String = sr.ReadToEnd

        ' Closes the file right after reading; the rest of Init works only on the in-memory
        ' string.
        sr.Close()

        ' Placeholders are filled before the text is split, so the line breaks that StringDivide
        ' puts into the topic are split by the next step like any other line break.
        FillZMienne(zz, Umowa)

        ' Removes every ASCII 10 character and splits on ASCII 13, so each element of _Text
        ' becomes one detail line. This includes each wrapped piece of the topic, because vbCrLf
        ' is those two characters.
        _Text = zz.Replace(System.Text.Encoding.ASCII.GetString(New Byte() {10}), "").Split(System.Text.Encoding.ASCII.GetString(New Byte() {13}))

        ' Uses the small text font for every detail line of the contract body.
        Me.StandardFont = Fonts(enStandardFont.Tekst8)
    End Sub

    ''' <summary>
    ''' Ignores the count that the base class passes in and uses the number of template lines
    ''' instead, so the page count follows the length of the filled template.
    ''' </summary>
    Protected Overrides Sub CalculatePages(ByVal DetailsCount As Integer)
        MyBase.CalculatePages(_Text.Length)
    End Sub

    ''' <summary>
    ''' Filled template split into printable lines, set only in Init.
    ''' </summary>
    Private _Text() As String

    ''' <summary>
    ''' Draws the template line that matches the current detail index. The guard skips any index
    ''' past the last line, so calls the base class makes beyond the end draw nothing.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        If Me.CurrentDetail > _Text.Length - 1 Then Exit Sub
        Me.DrawString(g, _Text(Me.CurrentDetail), 26, 0, HorizontalAlignment.Left)

    End Sub


    ''' <summary>
    ''' y is the running vertical offset within the title section. Each block moves it down by a
    ''' fixed step before the next block is drawn.
    ''' </summary>
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        Dim y As Integer = 0
        Dim sSpolka As String, sSpolkaManager As String, sPracownik As String, sPracownikManager As String, sNumer As String

        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
        y += 5

        ' Chooses the heading by contract type. There is no Case Else, so a type outside these
        ' five draws no heading between the two rules.
        Select Case Typ
            Case Logic.Place.enUmowaZleceiaTyp.Zlecenie
                Me.Title(g, "U M O W A  -  Z L E C E N I E", y)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaDzielo
                Me.Title(g, "U M O W A  O   D Z I E Ł O", y)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaDzieloIPrzeniesieniemPrawAutorskich
                Me.Title(g, New String() {"UMOWA O DZIEŁO", "WRAZ Z PRZENIESIENIEM PRAW AUTORSKICH"}, y)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaOUdzialWPracachOrganowSpolki
                Me.Title(g, New String() {"UMOWA O UDZIAŁ W PRACACH", "ORGANÓW STANOWIĄCYCH OSÓB PRAWNYCH"}, y)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaWykonanieUslug
                Me.Title(g, "KONTRAKT MENADŻERSKI", y)
        End Select
        y += 5
        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
        y += 10

        ' A contract with NR equal to 0 is printed without a number. For example NR = 0 gives
        ' "Zawarta w dniu: …", while any other NR gives "Numer <Numer>, zawarta w dniu: …".
        sNumer = ""
        If Umowa.NR = 0 Then
            sNumer = "Zawarta"
        Else
            sNumer = "Numer " & Umowa.Numer & ", zawarta"
        End If
        Me.DrawString(g, sNumer & " w dniu: " & Umowa.DATAZawarcia & ", pomiędzy:", 0, y, HorizontalAlignment.Left)


        sSpolka = ""
        sSpolkaManager = ""
        sPracownik = ""
        sPracownikManager = ""

        ' Fills the caption above each party's data block and the phrase that follows it. Both
        ' types of contract for a specific work share one pair of labels, and a type not listed
        ' here leaves all four strings empty.
        Select Case Typ
            Case Logic.Place.enUmowaZleceiaTyp.Zlecenie
                sSpolka = "Dane zleceniodawcy"
                sSpolkaManager = "zwanym w treści umowy ZLECENIODAWCĄ, a Panem - Panią :"
                sPracownik = "Dane zleceniobiorcy"
                sPracownikManager = "zwanym dalej ZLECENIOBIORCĄ, o następujacej treści"
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaDzielo, Logic.Place.enUmowaZleceiaTyp.UmowaONaDzieloIPrzeniesieniemPrawAutorskich
                sSpolka = "Dane zamawiającego"
                sSpolkaManager = "zwanym w treści umowy ZAMAWIAJĄCYM, a Panem - Panią :"
                sPracownik = "Dane wykonawcy"
                sPracownikManager = "zwanym dalej WYKONAWCĄ, o następujacej treści"
            Case Logic.Place.enUmowaZleceiaTyp.UmowaOUdzialWPracachOrganowSpolki
                sSpolka = "Dane firmy"
                sSpolkaManager = "zwanym w treści umowy FIRMĄ, a Panem - Panią :"
                sPracownik = "Dane członka organu stanowiącego"
                sPracownikManager = "zwanym dalej CZŁONKIEM ORGANU STANOWIĄCEGO, o następujacej treści"
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaWykonanieUslug
                sSpolka = "Dane firmy"
                sSpolkaManager = "zwanym w treści umowy FIRMĄ, a Panem - Panią :"
                sPracownik = "Dane wykonawcy"
                sPracownikManager = "zwanym dalej WYKONAWCĄ, o następujacej treści"
        End Select

        ' Order matters: company data, then the company's role phrase, then the employee data for
        ' the contract's PracID, then the employee's role phrase, each lower on the page than the
        ' last.
        y += 5
        Me.KadryFirma(g, y, 0, sSpolka)
        y += 5
        Me.DrawString(g, sSpolkaManager, 0, y, HorizontalAlignment.Left)
        y += 5
        Me.KadryPracownik(g, Umowa.PracID, y, 0, sPracownik)
        y += 5
        Me.DrawString(g, sPracownikManager, 0, y, HorizontalAlignment.Left)
    End Sub
    ''' <summary>
    ''' Draws the two signature captions at a quarter and three quarters of the page width; for a
    ''' page width of 800 they land at 200 and 600. Case Else covers the Zlecenie type and any other
    ''' value.
    ''' </summary>
    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        MyBase.PrintSummary(g)
        Dim y As Integer = 50
        Select Case Typ
            Case Logic.Place.enUmowaZleceiaTyp.UmowaOUdzialWPracachOrganowSpolki
                Podpisy(g, "spółka", "członek", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaWykonanieUslug
                Podpisy(g, "firma", "wykonawca", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaDzielo, Logic.Place.enUmowaZleceiaTyp.UmowaONaDzieloIPrzeniesieniemPrawAutorskich
                Podpisy(g, "podpis i pieczęć Zamawiającego", "podpis Wykonawcy", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
            Case Else
                Podpisy(g, "podpis i pieczęć Zleceniodawcy", "podpis Zleceniobiorcy", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
        End Select
    End Sub
    ''' <summary>
    ''' str is ByRef, so every replacement changes the caller's template string directly. Each
    ''' placeholder is replaced wherever it appears in the template, and one that does not appear is
    ''' simply ignored.
    ''' </summary>
    Private Sub FillZMienne(ByRef str As String, ByVal Umowa As Logic.Place.structUmowaZlecenie)
        ' The topic is wrapped at 78 characters before it is inserted, so a long topic spreads
        ' over several template lines.
        str = str.Replace("*temat*", StringDivide(Umowa.Temat, 78))
        str = str.Replace("*data0*", Umowa.DataOD)
        str = str.Replace("*data1*", Umowa.DataDo)
        ' Inserts "nie" only when the flag is false and nothing when it is true, so the template's
        ' sentence switches between its plain and negated form; the same holds for *zus_ch* on the
        ' next line.
        str = str.Replace("*zus*", Microsoft.VisualBasic.IIf(Umowa.PodlegaZus, "", "nie"))
        str = str.Replace("*zus_ch*", Microsoft.VisualBasic.IIf(Umowa.UbezpSpol_CHOR, "", "nie"))
        str = str.Replace("*wynagrodzenie*", Umowa.WynagrodzenieOpis)

        ' Loads the employee for the contract and sets the residence address type before the
        ' e-mail field is read.
        Dim Pracownik As New Logic.Kadry.cPracownik(Umowa.PracID)
        Pracownik.SetAdres(Logic.Kadry.cPracownik.enAdresTyp.Zamieszkania)

        str = str.Replace("*ak_email*", Pracownik.Field("ak_email", ""))
    End Sub

    ''' <summary>
    ''' Word-wraps value into pieces of at most Length characters, ending every piece with vbCrLf,
    ''' and returns "" for an empty value. For example, with Length 78 and a 100-character value
    ''' whose last space at or before index 78 is at 70, it emits characters 0–69, drops the space
    ''' and wraps the remaining 29 characters as the final piece.
    ''' </summary>
    Private Function StringDivide(ByVal value As String, ByVal Length As Integer) As String
        Dim newSTR As String = ""
        Dim i As Integer = 0

        Do While value.Length > 0
            i = Length
            ' A remaining text of Length characters or fewer (78 or fewer here) is emitted whole
            ' and ends the loop.
            If i > value.Length - 1 Then
                newSTR &= value & vbCrLf
                value = ""
                Exit Do
            Else
                ' Scans back from index Length to the nearest space, stopping at index 1 at the
                ' latest, so a space at index 0 is never used as a break.
                Do Until value.Substring(i, 1) = " " Or i <= 1
                    i -= 1
                Loop
                ' When no space is found, the piece is cut hard at exactly Length characters.
                ' Otherwise it is cut at the space, and the space itself is dropped from both
                ' pieces.
                If value.Substring(i, 1) <> " " Then
                    newSTR &= value.Substring(0, Length) & vbCrLf
                    value = value.Substring(Length)
                Else
                    newSTR &= value.Substring(0, i) & vbCrLf
                    value = value.Substring(i + 1)
                End If
            End If
        Loop
        Return newSTR
    End Function

    ''' <summary>
    ''' Declares the one parameter that Init reads.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"currentid"}
    End Function
End Class

''' <summary>
''' Settlement printout for a single contract. Init sets only the document name, while PrintDetail
''' loads the record itself and draws every section from the top of the page.
''' </summary>
Public Class prUmowaZlecenieRachunek
    Inherits prHFBase

    Private LogicPlace As New Logic.Place

    ''' <summary>
    ''' Gives the title section no size, since PrintDetail draws its own title between the party
    ''' blocks.
    ''' </summary>
    Public Sub New()
        Me.Sections(enSections.Title) = 0
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ' The same "currentid" parameter is read again in PrintDetail, which loads the record a
        ' second time rather than keeping it from here.
        Dim ID As Long = Parameters("currentid", "")
        Dim rachunek As Logic.Place.structUmowaZlecenieRachunek
        rachunek = LogicPlace.UmowaZlecenieRachunekGet(ID)

        Dim Pracownik As New Logic.Kadry.cPracownik(rachunek.PracID)
        Dim Firma As New Logic.Firma(False)

        ' Output name is the employee's file-safe name, the company's short file-safe name and the
        ' fixed suffix "_rachunek", joined by underscores.
        Me.DocumentName = Pracownik.Name_File & "_" & Firma.NazwaSkrocona_File & "_rachunek"
    End Sub
    ''' <summary>
    ''' Left empty on purpose so that nothing is drawn in the header section.
    ''' </summary>
    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
    End Sub
    ''' <summary>
    ''' Draws the whole document from top to bottom, with y as the running vertical offset. Each
    ''' RamkaAddWysokosc(y) call after a frame row moves y down before the next row is drawn.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)
        Dim E_Kwota As New Common.KwotySlownie
        Dim RozmiarySzerokosci() As Integer
        Dim iWsp As Boolean
        Dim ID As Long = Me.Parameters("currentid", "")

        Dim rachunek As Logic.Place.structUmowaZlecenieRachunek
        rachunek = LogicPlace.UmowaZlecenieRachunekGet(ID)

        ' Any VAT amount above zero switches the whole page to the VAT invoice layout. Zero or a
        ' negative amount gives the plain bill layout.
        iWsp = IIf(rachunek.Wynagrodzenie.Vat > 0, True, False)

        '--------------------------------------------------------------------------------

        Dim y As Integer = 0

        ' Both labels start with "dane " and get a role word appended by contract type. A type not
        ' listed here keeps just "dane ".
        Dim FirmaType As String = "dane "
        Dim PracownikType As String = "dane "

        Select Case rachunek.Rodzaj
            Case Logic.Place.enUmowaZleceiaTyp.Zlecenie
                FirmaType &= "zleceniodawcy"
                PracownikType &= "zleceniobiorcy"
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaDzielo, Logic.Place.enUmowaZleceiaTyp.UmowaONaDzieloIPrzeniesieniemPrawAutorskich
                FirmaType &= "zamawiającego"
                PracownikType &= "wykonawcy"
            Case Logic.Place.enUmowaZleceiaTyp.UmowaOUdzialWPracachOrganowSpolki
                FirmaType &= "firmy"
                PracownikType &= "członka organu stanowiącego"
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaWykonanieUslug
                FirmaType &= "firmy"
                PracownikType &= "wykonacy"
        End Select

        '--------------------------------------------------------------------------------

        Me.KadryPracownik(g, rachunek.PracID, y, 0, "SPRZEDAWCA (" & PracownikType & ")")
        ' The employee is printed as seller and the company as buyer, with the buyer block drawn
        ' 10 units below the top.
        y += 10
        Me.KadryFirma(g, y, 0, "NABYWCA (" & FirmaType & ")")

        y += 5
        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
        y += 5

        ' Plain bills get a single-line title. VAT invoices get a two-line title whose second line
        ' is "Oryginał/kopia".
        If iWsp = False Then

            Me.Title(g, "R A C H U N E K  NR  " & rachunek.NUMER, y)
        ElseIf iWsp = True Then
            Me.Title(g, New String() {"F A K T U R A   V A T   NR " & rachunek.NUMER, "Oryginał/kopia"}, y)
        End If


        y += 5
        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)

        ' Three horizontal positions shared by every frame below: the left edge, the split between
        ' label and value columns, and the right edge. Changing one of them moves every row.
        RozmiarySzerokosci = New Integer() {0, 350, 680}

        y += 5
        If iWsp = False Then
            '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------

            Me.RamkiGrupujace(g, "I", "DANE  RACHUNKU", y, enRamkiIloscWierszy.Wiersze11, RozmiarySzerokosci(2))
            Me.RamkaPodwojna(g, "1. Wynagrodzenie brutto:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Brutto), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPodwojna(g, "Z dnia:", rachunek.DATADokumentu, RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPojedyncza(g, "za wykonanie następujących prac:", RozmiarySzerokosci(0), RozmiarySzerokosci(2), y, enWypelnienie.Lekkie)
            RamkaAddWysokosc(y)
            ' The topic is wrapped inside the frame; the row below it is drawn at whatever y
            ' stands at afterwards.
            Me.RamkaWrapString(g, rachunek.TEMAT, RozmiarySzerokosci(2), y, 6, enWypelnienie.Brak)

            ' Period line printed from the record's start and end dates.
            Me.RamkaPojedyncza(g, "w czasie od " & rachunek.DATARozpoczecia & " do " & rachunek.DATAZakonczenia, RozmiarySzerokosci(0), RozmiarySzerokosci(2), y, enWypelnienie.Brak)
            RamkaAddWysokosc(y)
            '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        ElseIf iWsp = True Then
            Me.RamkiGrupujace(g, "I", "DANE", y, enRamkiIloscWierszy.Wiersze18, RozmiarySzerokosci(2))
            Me.RamkaPodwojna(g, "Data wystawienia:", rachunek.DATADokumentu, RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPodwojna(g, "Data sprzedaży:", rachunek.DATAWyplacenia, RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPojedyncza(g, "1. Nazwa usługi: za wykonanie następujących prac:", RozmiarySzerokosci(0), RozmiarySzerokosci(2), y, enWypelnienie.Lekkie)
            RamkaAddWysokosc(y)
            Me.RamkaWrapString(g, rachunek.TEMAT, RozmiarySzerokosci(2), y, 6, enWypelnienie.Brak)

            ' Quantity is always one unit, so the net unit price and the net value on the next two
            ' rows both show the same Brutto amount.
            Me.RamkaPodwojna(g, "2. Jednostka miary:", "szt. 1", RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPodwojna(g, "3. Cena jednostkowa bez VAT:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Brutto), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPodwojna(g, "4. Wartość wykonanych usług bez VAT:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Brutto), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            ' Int truncates the rate toward negative infinity, so 23 prints as "23%" and 7.5
            ' prints as "7%".
            Me.RamkaPodwojna(g, "5. Stawka podatku VAT:", Int(rachunek.Wynagrodzenie.VATProc) & "%", RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPodwojna(g, "6. Kwota podatku VAT:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Vat), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPodwojna(g, "7. Wartość brutto z podatkiem VAT:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.BruttoZVat), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            Me.RamkaPodwojna(g, "Należność ogółem:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.BruttoZVat), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
            ' Amount in words is produced by KwotySlownie from the gross-with-VAT total.
            Me.RamkaPojedyncza(g, "t.j.slownie: " & E_Kwota.Slownie(rachunek.Wynagrodzenie.BruttoZVat), RozmiarySzerokosci(0), RozmiarySzerokosci(2), y, enWypelnienie.Brak)
            RamkaAddWysokosc(y)
        End If

        '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------

        y += 5

        ' Only the first row of section II depends on the layout; rows 2 to 8 below are shared by
        ' both.
        If iWsp = False Then
            Me.RamkiGrupujace(g, "II", "ROZLICZENIE", y, enRamkiIloscWierszy.Wiersze9, RozmiarySzerokosci(2))
            Me.RamkaPodwojna(g, "1. Wynagrodzenie brutto:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Brutto), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
        ElseIf iWsp = True Then
            Me.RamkiGrupujace(g, "II", "ROZLICZENIE PODATKU DOCHODOWEGO I SKŁADEK POTRĄCANYCH PRZEZ PŁATNIKA ", y, enRamkiIloscWierszy.Wiersze9, RozmiarySzerokosci(2))
            Me.RamkaPodwojna(g, "1. Wartość wykonanych usług bez VAT:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Brutto), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
            RamkaAddWysokosc(y)
        End If

        Me.RamkaPodwojna(g, "2. Składki ZUS:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.ZusSklUbezp), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        ' The cost and tax rates are also passed through Int, so any fractional part of a
        ' percentage is dropped from the label.
        Me.RamkaPodwojna(g, "3. Koszty uzyskania (" & Int(rachunek.Wynagrodzenie.KosztyProc) & "%):", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Koszty), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        Me.RamkaPodwojna(g, "4. Podstawa opodatkowania:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.PodstawaOpodatkowania), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        Me.RamkaPodwojna(g, "5. Podatek dochodowy (" & Int(rachunek.Wynagrodzenie.PodatekProc) & "%):", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Podatek), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        Me.RamkaPodwojna(g, "6. Składka ubezp. Zdrowotne:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Zuszdrowotne), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        Me.RamkaPodwojna(g, "7. Suma obowiązkowych potrąceń:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.SumaPotracen), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        Me.RamkaPodwojna(g, "8. Potrącenia inne:", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.Potracenia), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        y += 5

        ' Section III shows the payable amount in figures and in words, then the line stating that
        ' the work was completed on DATAWykonania.
        Me.RamkiGrupujace(g, "III", "KWOTA DO WYPŁATY (Należność ogółem pomniejszona o Sumę potrąceń)", y, enRamkiIloscWierszy.Wiersze5, RozmiarySzerokosci(2))
        Me.RamkaPodwojna(g, "Należność do wypłaty", Lanlerix.Common.Formating.FormatToDecimal(rachunek.Wynagrodzenie.DoWyplaty), RozmiarySzerokosci(0), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        Me.RamkaPojedyncza(g, "t.j.slownie: " & E_Kwota.Slownie(rachunek.Wynagrodzenie.DoWyplaty), RozmiarySzerokosci(0), RozmiarySzerokosci(2), y, enWypelnienie.Brak)
        RamkaAddWysokosc(y)

        Me.RamkaPojedyncza(g, "Praca została wykonana i przyjęta bez zastrzeżeń, dnia " & rachunek.DATAWykonania, RozmiarySzerokosci(0), RozmiarySzerokosci(2), y, enWypelnienie.Brak)
        RamkaAddWysokosc(y)

        ' FormaPlatnosci 0 prints a cash receipt line across the full width. Any other value
        ' prints the transfer text in the left column and the employee's BANK_KONTO field in bold
        ' in the right column.
        If rachunek.FormaPlatnosci = 0 Then
            Me.RamkaPojedyncza(g, "Kwituję odbiór powyższej kwoty", RozmiarySzerokosci(0), RozmiarySzerokosci(2), y, enWypelnienie.Brak)
        Else
            Me.RamkaPojedyncza(g, "Płatność powyższej kwoty przelewem na rachunek numer", RozmiarySzerokosci(0), RozmiarySzerokosci(1), y, enWypelnienie.Brak)
            Dim Pracownik As New Logic.Kadry.cPracownik(rachunek.PracID)
            Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Pracownik.Field("BANK_KONTO", ""), RozmiarySzerokosci(1), RozmiarySzerokosci(2), y, enWypelnienie.Brak)
        End If
        ' A single height step follows whichever branch ran, so the two frames of the transfer
        ' case sit on one row.
        RamkaAddWysokosc(y)
        ' Leaves 70 units of space before the signatures.
        y += 70

        ' Same caption choice as the contract's PrintSummary, placed at a quarter and three
        ' quarters of the page width.
        Select Case rachunek.Rodzaj
            Case Logic.Place.enUmowaZleceiaTyp.UmowaOUdzialWPracachOrganowSpolki
                Podpisy(g, "spółka", "członek", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaWykonanieUslug
                Podpisy(g, "firma", "wykonawca", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
            Case Logic.Place.enUmowaZleceiaTyp.UmowaONaDzielo, Logic.Place.enUmowaZleceiaTyp.UmowaONaDzieloIPrzeniesieniemPrawAutorskich
                Podpisy(g, "podpis i pieczęć Zamawiającego", "podpis Wykonawcy", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
            Case Else
                Podpisy(g, "podpis i pieczęć Zleceniodawcy", "podpis Zleceniobiorcy", y, Me.PageWidth / 4, Me.PageWidth / 4 * 3, 50)
        End Select

    End Sub

    ''' <summary>
    ''' Declares the one parameter that both Init and PrintDetail read.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"currentid"}
    End Function
End Class
