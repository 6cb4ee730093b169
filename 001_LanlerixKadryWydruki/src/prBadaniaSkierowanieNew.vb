' Prints a two-page referral of an employee for medical examinations. The constructor fixes the
' section sizes and sets CalculatePagesMode to Fixed with MaxPage 2, and PrintDetail sends page 1
' to Page1 and page 2 to Page2. Page1 fills the form from Parameters (pracid, s1, s2, s4, s5, c1
' to c5, c_suma) and from the cPracownik record, using the gender flag to choose Polish word
' endings. Page2 prints fixed explanatory text. The header draws the city, date and short company
' address, and the title draws the heading between two rules, with s2 as a subtitle.
Imports Lanlerix.Kadry.Logic.Kadry

Public Class prBadaniaSkierowanieNew
    Inherits prHF_firma_Base
    Private Empty As Boolean = False
    Protected LogicKadry As New Logic.Kadry

    Private fontB As Font

    Sub New()
        DocumentName = "Skierownie na badania"

        Me(enSections.Header) = 50

        Me(enSections.Title) = 70

        ' With a fixed page count the document always has exactly two pages, which matches the two
        ' cases handled in PrintDetail.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        MaxPage = 2

        ' Regular text uses the 10-point face; fontB holds the bold 10-point face used for the
        ' filled-in values.
        StandardFont = Fonts(enStandardFont.Tekst10)
        fontB = Fonts(enStandardFont.Tekst10B)
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        PrintMiastoData(g)

        Me.KadryFirmaAdresShort(g, 0)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        ' Rule along the top edge of the title section; the second rule is drawn at
        ' Me(enSections.Title), the height set to 70 in the constructor, so the heading sits
        ' between them.
        g.DrawLine(Pens.DarkBlue, 0, 0, Me.PageWidth, 0)

        Dim s2 As String = Me.Parameters("s2")
        Me.Title(g, {"SKIEROWANIE NA BADANIA LEKARSKIE", s2}, 10)

        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), Me.PageWidth, Me(enSections.Title))
    End Sub

    ''' <summary>
    ''' Appends a Polish adjective or participle ending by gender: plec 0 gives "ego" (for example
    ''' "zamieszkał" becomes "zamieszkałego"), and any other value gives "ą" ("zamieszkałą").
    ''' </summary>
    Private Function AddPlec(ByVal str As String, ByVal plec As Integer) As String
        If plec = 0 Then Return str & "ego" Else Return str & "ą"
    End Function

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        ' Pages other than 1 and 2 draw nothing here.
        Select Case CurrentPage
            Case 1
                Page1(g)
            Case 2
                Page2(g)
        End Select
    End Sub


    Private Sub Page1(ByVal g As System.Drawing.Graphics)
        Dim pracid As Long = Me.Parameters("pracid", "")
        Dim s1 As Integer = Me.Parameters()("s1")
        Dim s2 As String = Me.Parameters()("s2")
        Dim s3 As Integer = Me.Parameters()("s3")
        Dim s4 As String = Me.Parameters()("s4")
        Dim s5 As String = Me.Parameters()("s5")

        Dim ColsWidth As Integer() = _
                                    {0, _
                                     200 - 60, _
                                     350, _
                                     400, _
                                     PageWidth}

        Dim YPos As Integer = 10

        Dim StanowiskoPracy As String
        Dim HM As String
        Dim prac As New cPracownik(pracid)


        ' Builds the form of address: "Pana" when Plec is 0, "Panią" otherwise; the variable is
        ' reused later for other gender-dependent phrases.
        StanowiskoPracy = "Pan"
        If prac.Plec = 0 Then StanowiskoPracy &= "a" Else StanowiskoPracy &= "ią"

        DrawString(g, "Działając na podstawie art. 229 § 4a ustawy z dnia 26 czerwca 1974 r. – Kodeks pracy", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "(Dz. U. z 2014 r. poz. 1502,z późn. zm.), kieruję na badania lekarskie " & StanowiskoPracy & ":", 0, YPos, Windows.Forms.HorizontalAlignment.Left)

        DrawString(g, prac.Name, fontB, 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        YPos += 5

        ' Identifier fallback chain: the PESEL when present, otherwise the identity document
        ' number, and if that is empty too, the birth date; whichever is found is printed after
        ' the same label.
        HM = prac.PESEL
        If HM = "" Then
            HM = prac.DokNumer
        End If

        If HM = "" Then
            HM = prac.DataUrodzenia
        End If
        DrawString(g, "nr PESEL: " & HM, fontB, 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        YPos += 5

        StanowiskoPracy = AddPlec("zamieszkał", prac.Plec)
        DrawString(g, StanowiskoPracy & ":", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, prac.Adres, fontB, 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        YPos += 5

        ' s1 = 0 describes a current employee ("zatrudnionego"); any other value describes someone
        ' taking up work ("podejmującego pracę"), both inflected by gender.
        If s1 = 0 Then
            StanowiskoPracy = AddPlec("zatrudnion", prac.Plec)
        Else
            StanowiskoPracy = AddPlec("podejmując", prac.Plec) & " pracę"
        End If

        DrawString(g, StanowiskoPracy & " na stanowisku lub stanowiskach pracy:", 0, YPos, Windows.Forms.HorizontalAlignment.Left)

        DrawString(g, s4, fontB, 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        YPos += 5

        DrawString(g, "Określenie stanowiska pracy:", 0, YPos, Windows.Forms.HorizontalAlignment.Left)

        ' The job description s5 is wrapped in a box 95 units high in a smaller bold font, and
        ' YPos then moves down by the full 95 units however short the text is, so the next block's
        ' position does not depend on s5.
        Dim rc As New Rectangle(0, YPos, PageWidth, 95)
        DrawStringWrap(g, s5, Fonts(enStandardFont.Tekst8B), Brushes.Black, rc, 1, -1)
        YPos += 95

        YPos += 10

        DrawString(g, "Opis warunków pracy uwzględniający informacje o występowaniu na stanowisku lub stanowiskach pracy", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "czynników niebezpiecznych, szkodliwych dla zdrowia lub czynników uciążliwych i innych wynikających", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "ze sposobu wykonywania pracy, z podaniem wielkości narażenia oraz aktualnych wyników badań i", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "pomiarów czynników szkodliwych dla zdrowia, wykonanych na tym stanowisku/stanowiskach – należy", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "wpisać nazwę czynnika/czynników i wielkość/wielkości narażenia):", 0, YPos, Windows.Forms.HorizontalAlignment.Left)

        YPos += 10

        ' Each of the five hazard categories gets a box 19 * v units high; with v = 3 that is 57
        ' units each, 285 units in total. Changing v moves everything printed below the loop.
        Dim v As Integer = 3
        Dim c() As String = {"I. Czynniki fizyczne", _
                             "II. Pyły", _
                             "III. Czynniki chemiczne", _
                             "IV. Czynniki biologiczne", _
                             "V. Inne czynniki, w tym niebezpieczne"}
        Dim ile As Integer

        For ile = 1 To 5
            DrawString(g, c(ile - 1), 0, YPos, Windows.Forms.HorizontalAlignment.Left)

            rc = New Rectangle(0, YPos, PageWidth, 19 * v)

            ' Category texts come from the keys c1 to c5; an empty default leaves a blank box
            ' instead of failing when a key is absent.
            Dim s As String = Me.Parameters("c" & ile, "")

            DrawStringWrap(g, s, Fonts(enStandardFont.Tekst8B), Brushes.Black, rc, 1, -1)
            YPos += 19 * v
        Next

        DrawString(g, "Łączna liczba czynników niebezpiecznych, szkodliwych dla zdrowia lub czynników uciążliwych i innych", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        ' Both calls pass YPos + 0, an expression rather than the variable, so nothing DrawString
        ' does with its position argument can change YPos; the total from c_suma is drawn at x =
        ' 550 on the same line as the label's second line.
        DrawString(g, "wynikających ze sposobu wykonywania pracy wskazanych w skierowaniu: ", 0, YPos + 0, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, Me.Parameters()("c_suma"), fontB, 550, YPos + 0, Windows.Forms.HorizontalAlignment.Left)

        YPos += 50

        ' The employer's signature line is placed at two thirds of the page width, 50 units below
        ' the hazard total.
        Podpisy(g, "(podpis pracodawcy)", YPos, PageWidth / 3 * 2, 50)
    End Sub

    Private Sub Page2(ByVal g As System.Drawing.Graphics)
        ' Page 2 starts again at the top of the detail area and holds only fixed legal wording,
        ' with no parameters or employee data.
        Dim YPos As Integer
        YPos = 0


        DrawString(g, "Należy opisać: rodzaj pracy, podstawowe czynności, sposób i czas ich wykonywania", 0, YPos, Windows.Forms.HorizontalAlignment.Left)

        DrawString(g, "Opis warunków pracy uwzględniający w szczególności przepisy:", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "1) wydane na podstawie:", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "a) art. 222 § 3 ustawy z dnia 26 czerwca 1974 r. – Kodeks pracy dotyczące wykazu substancji ", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "chemicznych, ich mieszanin, czynników lub procesów technologicznych o działaniu rakotwórczym ", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "lub mutagennym,", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "b) art. 2221 § 3 ustawy z dnia 26 czerwca 1974 r. – Kodeks pracy dotyczące wykazu", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "szkodliwych czynników biologicznych,", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "c) art. 227 § 2 ustawy z dnia 26 czerwca 1974 r. – Kodeks pracy dotyczące badań i pomiarów", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "czynników szkodliwych dla zdrowia,", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "d) art. 228 § 3 ustawy z dnia 26 czerwca 1974 r. – Kodeks pracy dotyczące wykazu", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "najwyższych dopuszczalnych stężeń i natężeń czynników szkodliwych dla zdrowia", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "w środowisku pracy,", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "e) art. 25 pkt 1 ustawy z dnia 29 listopada 2000 r. – Prawo a tomowe ( Dz. U . z 2 014 r .", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "poz. 1512) dotyczące dawek granicznych promieniowania jonizującego;", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "2)załącznika nr 1 do rozporządzenia Ministra Zdrowia i Opieki Społecznej z dnia 30 maja 1996 r.", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "w sprawie przeprowadzania badań lekarskich pracowników, zakresu profilaktycznej opieki", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "zdrowotnej nad pracownikami oraz orzeczeń lekarskich wydawanych do celów przewidzianych", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "w Kodeksie pracy (Dz. U. Nr 69, poz. 332, z późn. zm.)", 0, YPos, Windows.Forms.HorizontalAlignment.Left)

        YPos += 15

        ' Closing note about the two copies, set 15 units below the legal references.
        DrawString(g, "Skierowanie na badania lekarskie jest wydawane w dwóch egzemplarzach, z których jeden ", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
        DrawString(g, "otrzymuje osoba kierowana na badania.", 0, YPos, Windows.Forms.HorizontalAlignment.Left)
    End Sub

End Class
