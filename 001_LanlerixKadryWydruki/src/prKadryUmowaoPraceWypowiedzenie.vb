''' <summary>
''' Prints a two-page notice that changes the terms of an employment contract. It reads a contract
''' record treated as an amendment (Aneks) together with the original contract that record points
''' to. Init loads the amendment by currentid and then the original contract through the amendment's
''' DoUmowyID, so the amendment must be read first; PracID also comes from the amendment. The page
''' count is fixed at 2, and PrintDetail switches on CurrentPage. Page 1 carries the parties, the
''' original contract, the notice data, the reason and the proposed terms. Page 2 carries the
''' acceptance rules, the appeal information and the signatures. Empty proposed-term fields print as
''' "Bez zmian" through CorrectBezZmian.
''' </summary>
Public Class prKadryUmowaoPraceWypowiedzenie
    Inherits prHFBase
    Protected LogicKadry As New Logic.Kadry
    ''' <summary>
    ''' The amendment record, source of most printed values: notice date, period, reason, new terms
    ''' and termination date.
    ''' </summary>
    Dim Aneks As Logic.Kadry.structUmowaoPrace
    ''' <summary>
    ''' The original contract, used only for its date and kind in the first frame on page 1.
    ''' </summary>
    Dim Umowa As Logic.Kadry.structUmowaoPrace
    Dim PracID As Int64

    Public Sub New()
        DocumentName = "Wypowiedzenie warunków umowy o pracę"
        Me(enSections.Title) = 110
        ' With a fixed page count of 2, PrintDetail is called for pages 1 and 2, which are the
        ' only cases it handles.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        MaxPage = 2
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"currentid"}
    End Function

    Public Overrides Sub Init()
        Dim currentid As Int64 = Parameters("currentid", 0)

        Aneks = LogicKadry.UmowaGet(currentid)
        ' Depends on the line above, because the original contract's id is taken from the loaded
        ' amendment.
        Umowa = LogicKadry.UmowaGet(Aneks.DoUmowyID)
        PracID = Aneks.PracID
    End Sub

    ''' <summary>
    ''' Draws the company town followed by the amendment date, right-aligned at PageWidth. No MyBase
    ''' call is made here, unlike PrintTitle and PrintDetail.
    ''' </summary>
    Protected Overrides Sub PrintHeader(ByVal g As Graphics)
        Dim firma As New Logic.Firma(False)
        Dim Miejscowosc As String

        Miejscowosc = firma.Miasto & ", " & Aneks.DataUmowy

        DrawString(g, Miejscowosc, Fonts(enStandardFont.Tekst10), Brushes.Black, PageWidth, 0, HorizontalAlignment.Right)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        Dim tmpHeight As Integer = 0

        ' Unlike the termination notice, the stamp is always drawn, and the title sits 5 units
        ' below it.
        FirmaPieczecShort(g, tmpHeight)
        tmpHeight += 5
        Title(g, "WYPOWIEDZENIE WARUNKÓW UMOWY O PRACĘ", tmpHeight)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        MyBase.PrintDetail(g)

        ' Sep(1)=170 splits label from value in the proposed-terms rows. The notice-data rows use
        ' Sep(2)=300 because their labels are longer. Sep(4)=680 is the right edge, so wrapped
        ' boxes are 680-23=657 wide.
        Dim Sep() As Integer = {0, 170, 300, 470, 680}
        ' Reset for each page, so page 2 starts again at the top of the detail area.
        Dim tmpHeight As Integer = 0
        Dim tmpRectangle As Rectangle
        Dim firma As Logic.Firma

        Dim tmpPodpis, tmpOdbiór As String()
        Select Case CurrentPage
            Case 1
                KadryFirma(g, tmpHeight, 0, "Zawartej pomiędzy pracodawcą:")
                tmpHeight += 5
                KadryPracownik(g, PracID, tmpHeight, 0, "a pracownikiem:")
                tmpHeight += 5

                RamkiGrupujace(g, 1, "Wypowiadam umowę o pracę", tmpHeight, enRamkiIloscWierszy.Wiersze3, Sep(4))
                RamkaPodwojna(g, "Zawartą w dniu", fmtDate(Umowa.DataUmowy), Sep(0), Sep(1), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                RamkaPodwojna(g, "Rodzaj", Umowa.RodzajWithDatyString, Sep(0), Sep(1), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                tmpHeight += 5
                ' Eleven rows cover four two-column rows, the reason caption and the 95-high
                ' reason box.
                RamkiGrupujace(g, 2, "Dane wypowiedzenia", tmpHeight, enRamkiIloscWierszy.Wiersze11, Sep(4))
                RamkaPodwojna(g, "Data wypowiedzenia:", fmtDate(Aneks.DataUmowy), Sep(0), Sep(2), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                RamkaPodwojna(g, "Z zachowaniem okresu wypowiedzenia:", Aneks.RozwiazanieOkres, Sep(0), Sep(2), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                ' The expiry date is printed as returned, while the other dates in this frame go
                ' through fmtDate.
                RamkaPodwojna(g, "Który upłynie w dniu:", Aneks.ROzwazanieOkresData, Sep(0), Sep(2), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                RamkaPodwojna(g, "Nowe warunki obowiązują od:", fmtDate(Aneks.DataZatrudnienia), Sep(0), Sep(2), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                RamkaPojedyncza(g, "Przyczyną wypowiedzenia dotychczasowych warunków umowy o pracę jest:", Sep(0), Sep(4), tmpHeight, enWypelnienie.Lekkie)
                RamkaAddWysokosc(tmpHeight)
                tmpRectangle = New Rectangle(23, tmpHeight, Sep(4) - 23, 95)
                DrawStringWrap(g, Aneks.ROzwiaznaniePrzyczyny, Fonts(enStandardFont.Tekst8B), StandardBrush, tmpRectangle, 0, -1)
                tmpHeight += 95
                tmpHeight += 5
                ' Eighteen rows span every proposed-term row and wrapped box down to the
                ' extra-hours row.
                RamkiGrupujace(g, 3, "Po upływie okresu wypowiedzenia proponuję następujące, nowe warunki umowy o pracę", tmpHeight, enRamkiIloscWierszy.Wiersze18, Sep(4))
                RamkaPojedyncza(g, "Rodzaj umówionej pracy:", Sep(0), Sep(1), tmpHeight, enWypelnienie.Lekkie)
                RamkaAddWysokosc(tmpHeight)
                tmpRectangle = New Rectangle(23, tmpHeight, Sep(4) - 23, 38)
                ' Empty amendment fields mean the term is unchanged, so "Bez zmian" is printed in
                ' their place.
                DrawStringWrap(g, CorrectBezZmian(Aneks.RodzajPracy), Fonts(enStandardFont.Tekst8B), StandardBrush, tmpRectangle, 0, -1)
                tmpHeight += 38
                RamkaPodwojna(g, "Miejsce wykonywania pracy:", CorrectBezZmian(Aneks.MiejscePracy), Sep(0), Sep(1), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                RamkaPodwojna(g, "Wymiar czasu pracy:", CorrectBezZmian(Aneks.WymiarEtatu), Sep(0), Sep(1), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)
                RamkaPojedyncza(g, "Wynagrodzenie:", Sep(0), Sep(1), tmpHeight, enWypelnienie.Lekkie)
                RamkaAddWysokosc(tmpHeight)
                tmpRectangle = New Rectangle(23, tmpHeight, Sep(4) - 23, 76)
                DrawStringWrap(g, CorrectBezZmian(Aneks.Wynagrodzenie), Fonts(enStandardFont.Tekst8B), StandardBrush, tmpRectangle, 0, -1)
                tmpHeight += 76
                RamkaPojedyncza(g, "Inne warunki zatrudnienia:", Sep(0), Sep(1), tmpHeight, enWypelnienie.Lekkie)
                RamkaAddWysokosc(tmpHeight)
                tmpRectangle = New Rectangle(23, tmpHeight, Sep(4) - 23, 76)
                DrawStringWrap(g, CorrectBezZmian(Aneks.InneWarunki), Fonts(enStandardFont.Tekst8B), StandardBrush, tmpRectangle, 0, -1)
                tmpHeight += 95
                RamkaPodwojna(g, "Godzin dodatku:", CorrectBezZmian(Aneks.GodzinDodatku), Sep(0), Sep(1), Sep(4), tmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(tmpHeight)

            Case 2
                tmpHeight += 0
                RamkiGrupujace(g, 4, "Inne postanowienia", tmpHeight, enRamkiIloscWierszy.Wiersze6, Sep(4))
                ' States the half-period deadline by which refusal must be declared, taken from
                ' the amendment.
                RamkaPojedyncza(g, "Jeżeli pan(i) przed upływem połowy okresu wypowiedzenia, tj. do dnia " & Aneks.ROzwazanieOkresDataPolowa, Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(tmpHeight)
                RamkaPojedyncza(g, "nie złoży oświadczenia o odmowie przyjęcia nowych warunków umowy o pracę, będzie to", Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(tmpHeight)
                RamkaPojedyncza(g, "równoznaczne z wyrażeniem zgody na proponowaną zmianę warunków umowy.", Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(tmpHeight)
                RamkaPojedyncza(g, "W razie odmowy przyjęcia przez pana(ią) zaproponowanych warunków umowy o pracę,", Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(tmpHeight)

                ' If the employee refuses, the contract ends on the amendment's termination date.
                RamkaPojedyncza(g, "umowa rozwiąże się z upływem okresu wypowiedzenia, tj. z dniem " & Aneks.RozwiazanieData, Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(tmpHeight)
                firma = New Logic.Firma(False)
                tmpHeight += 5
                ' komisja defaults to False. When True, the frame has 8 rows instead of 5 to fit
                ' the three conciliation lines drawn below.
                If Parameters("komisja", False) Then
                    RamkiGrupujace(g, 5, "Inne informacje", tmpHeight, enRamkiIloscWierszy.Wiersze8, Sep(4))
                Else
                    RamkiGrupujace(g, 5, "Inne informacje", tmpHeight, enRamkiIloscWierszy.Wiersze5, Sep(4))
                End If
                ' The appeal period is fixed at 7 days here, not chosen by type as in the
                ' termination notice.
                RamkaPojedyncza(g, "Jednocześnie informuję, iż w terminie 7 dni od daty doręczenia niniejszego pisma", Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(tmpHeight)
                RamkaPojedyncza(g, "przysługuje panu(i) prawo wniesienia odwołania do Sądu rejonowego - Sądu Pracy w", Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(tmpHeight)
                ' The employee's labour court name gets a fixed 38-high box.
                tmpRectangle = New Rectangle(23, tmpHeight, Sep(4) - 23, 38)
                DrawStringWrap(g, LogicKadry.SadPracyPracownika(PracID), Fonts(enStandardFont.Tekst8), StandardBrush, tmpRectangle, 0, -1)
                tmpHeight += 38
                If Parameters("komisja", False) Then
                    RamkaPojedyncza(g, "Przed upływem tego terminu może pan(i) złożyć wniosek o wszczęcie", Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                    RamkaAddWysokosc(tmpHeight)
                    RamkaPojedyncza(g, "postępowania pojednawczego przed Komisją Pojednawczą w:", Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                    RamkaAddWysokosc(tmpHeight)
                    RamkaPojedyncza(g, firma.Field("komisja", ""), Sep(0), Sep(4), tmpHeight, enWypelnienie.Brak)
                    RamkaAddWysokosc(tmpHeight)
                End If
                ' A 40-unit gap separates the last frame from the signature lines.
                tmpHeight += 40
                tmpPodpis = New String() {"(podpis pracodawcy lub osoby reprezentującej pracodawcę", _
                                            "albo osoby upoważnionej do składania oświadczeń w imieniu pracodawcy)"}
                tmpOdbiór = New String() {"(potwierdzenie odbioru przez pracownika", _
                                          "data i podpis)"}
                ' The receipt captions are passed first and the employer captions second, the same
                ' order the termination notice uses.
                Podpisy(g, tmpOdbiór, tmpPodpis, tmpHeight, 0, 0, 50)

        End Select
    End Sub

    ''' <summary>
    ''' Nothing compares equal to "" in Visual Basic string comparison, so both Nothing and ""
    ''' return "Bez zmian". Any other text, including spaces, is returned as it is, e.g. "pełny
    ''' etat" stays "pełny etat".
    ''' </summary>
    Private Function CorrectBezZmian(ByVal Tekst As String) As String
        If Tekst = "" Then
            CorrectBezZmian = "Bez zmian"
        Else
            CorrectBezZmian = Tekst
        End If
    End Function
End Class
