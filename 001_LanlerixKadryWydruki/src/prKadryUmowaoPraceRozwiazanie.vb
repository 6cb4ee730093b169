''' <summary>
''' Prints the termination notice for one employment contract, with the contract's termination type
''' (RozwiazanieTyp) choosing both the title layout and the detail layout. Init must run first,
''' because PrintTitle and PrintDetail read the Umowa and PracID fields it fills. PrintDetail stacks
''' blocks from top to bottom on one running height: parties, opening sentence, contract frame,
''' termination data, reasons, appeal information and signatures. The same type is tested in several
''' Select Case blocks, so a new termination type has to be added to each of them.
''' </summary>
Public Class prKadryUmowaoPraceRozwiazanie
    Inherits prHFBase
    ''' <summary>
    ''' Used by Init to load the contract and by PrintDetail to look up the employee's labour court.
    ''' </summary>
    Protected LogicKadry As New Logic.Kadry
    Dim Umowa As Logic.Kadry.structUmowaoPrace
    ''' <summary>
    ''' Copied from the contract so that the employee block and the court lookup need no second
    ''' load.
    ''' </summary>
    Dim PracID As Int64

    Public Sub New()
        DocumentName = "Rozwiązanie umowy o pracę"
        Me(enSections.Title) = 110
    End Sub

    Public Overrides Function RequiredParameters() As String()
        ' currentid is the contract id that Init passes to UmowaGet.
        Return New String() {"currentid"}
    End Function

    Public Overrides Sub Init()
        ' A missing parameter falls back to 0, which is passed to UmowaGet unchanged.
        Dim currentid As Int64 = Parameters("currentid", 0)

        Umowa = LogicKadry.UmowaGet(currentid)
        PracID = Umowa.PracID
    End Sub


    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        Dim tmpHeight As Integer = 0

        ' The company stamp is drawn for every type except ZADBZeWskazaniem, whose opening
        ' sentence is written by the employee. In that case the title starts at height 0 instead
        ' of below the stamp plus 5.
        Select Case Umowa.RozwiazanieTyp
            Case Is <> Logic.Kadry.enRozwiazanieTyp.ZADBZeWskazaniem
                FirmaPieczecShort(g, tmpHeight)
                tmpHeight += 5
        End Select
        Title(g, "ROZWIĄZANIE UMOWY O PRACĘ", tmpHeight)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        MyBase.PrintDetail(g)

        ' Column x positions. Sep(1)=190 splits label from value in two-column rows, and
        ' Sep(4)=680 is the right edge, so each wrapped text box starts at 23 and is 680-23=657
        ' wide.
        Dim Sep() As Integer = {0, 190, 300, 470, 680}
        Dim TmpHeight As Integer = 0
        Dim Tmp As String

        KadryFirma(g, TmpHeight, 0, "Zawartej pomiędzy pracodawcą:")
        TmpHeight += 5

        KadryPracownik(g, PracID, TmpHeight, 0, "a pracownikiem:")
        TmpHeight += 20

        ' Types with no case here draw no opening sentence, but the 10-unit gap below is still
        ' added.
        Select Case Umowa.RozwiazanieTyp
            Case Logic.Kadry.enRozwiazanieTyp.ZLinijki, _
                Logic.Kadry.enRozwiazanieTyp.ZaWypowiedzeniem, _
                Logic.Kadry.enRozwiazanieTyp.BezPowodu

                DrawString(g, "Rozwiązuję z Panem(ią)", Fonts(enStandardFont.Tekst10), 0, TmpHeight, HorizontalAlignment.Left)

            Case Logic.Kadry.enRozwiazanieTyp.ZADBZeWskazaniem
                DrawString(g, "Rozwiązuję z pracodawcą", Fonts(enStandardFont.Tekst10), 0, TmpHeight, HorizontalAlignment.Left)

            Case Logic.Kadry.enRozwiazanieTyp.PorozumienieStron
                DrawString(g, "Strony umowy zgodnie postanawiają, by na zasadzie porozumienia stron ", Fonts(enStandardFont.Tekst10), 0, TmpHeight, HorizontalAlignment.Left)
                DrawString(g, "(art.30 § 1 pkt.1 Kodeksu pracy), z dniem " & Umowa.RozwiazanieData & " rozwiązać łączącą je umowę o pracę.", Fonts(enStandardFont.Tekst10), 0, TmpHeight, HorizontalAlignment.Left)
        End Select

        TmpHeight += 10

        ' Group 1, three rows, shows the date and kind of the contract being terminated.
        RamkiGrupujace(g, 1, "Umowę o pracę", TmpHeight, enRamkiIloscWierszy.Wiersze3, Sep(4))
        RamkaPodwojna(g, "Zawartą w dniu", fmtDate(Umowa.DataUmowy), Sep(0), Sep(1), Sep(4), TmpHeight, HorizontalAlignment.Left)
        RamkaAddWysokosc(TmpHeight)
        RamkaPodwojna(g, "Rodzaj", Umowa.RodzajWithDatyString, Sep(0), Sep(1), Sep(4), TmpHeight, HorizontalAlignment.Left)
        RamkaAddWysokosc(TmpHeight)

        ' PorozumienieStron has no case here, so it gets no termination-data frame. This is why
        ' its reasons frame below is numbered 2 instead of 3.
        Select Case Umowa.RozwiazanieTyp
            Case Logic.Kadry.enRozwiazanieTyp.ZLinijki, _
                 Logic.Kadry.enRozwiazanieTyp.BezPowodu, _
                 Logic.Kadry.enRozwiazanieTyp.ZADBZeWskazaniem

                TmpHeight += 5
                ' Six rows cover the type, the notice period and the 57-high date box.
                ' ZaWypowiedzeniem below uses five rows because it has no notice-period row.
                RamkiGrupujace(g, 2, "Dane rozwiązania", TmpHeight, enRamkiIloscWierszy.Wiersze6, Sep(4))
                RamkaPodwojna(g, "Tryb rozwiązania:", Umowa.RozwiazanieTypStr, Sep(0), Sep(1), Sep(4), TmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(TmpHeight)
                RamkaPodwojna(g, "Okres wypowiedzenia:", Umowa.RozwiazanieOkres, Sep(0), Sep(1), Sep(4), TmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(TmpHeight)

                Tmp = "Rozwiązanie nastąpi: "
                ' The date is appended only when it differs from the midnight literal; otherwise
                ' the label prints on its own.
                If Umowa.RozwiazanieData <> "#12:00:00 AM#" Then
                    Tmp = Tmp & Umowa.RozwiazanieData
                End If
                ' The box height and the height advance are both 57, so the next frame starts at
                ' the same place whatever the length of the text.
                Dim RozwiazanieData As New Rectangle(23, TmpHeight, Sep(4) - 23, 57)
                DrawStringWrap(g, Tmp, Fonts(enStandardFont.Tekst8B), StandardBrush, RozwiazanieData, 0, -1)

                TmpHeight += 57

            Case Logic.Kadry.enRozwiazanieTyp.ZaWypowiedzeniem

                TmpHeight += 5
                RamkiGrupujace(g, 2, "Dane rozwiązania", TmpHeight, enRamkiIloscWierszy.Wiersze5, Sep(4))
                RamkaPodwojna(g, "Tryb rozwiązania:", Umowa.RozwiazanieTypStr, Sep(0), Sep(1), Sep(4), TmpHeight, HorizontalAlignment.Left)
                RamkaAddWysokosc(TmpHeight)

                Tmp = "Rozwiązanie nastąpi: "
                If Umowa.RozwiazanieData <> "#12:00:00 AM#" Then
                    Tmp = Tmp & Umowa.RozwiazanieData
                End If
                Dim RozwiazanieData As New Rectangle(23, TmpHeight, Sep(4) - 23, 57)
                DrawStringWrap(g, Tmp, Fonts(enStandardFont.Tekst8B), StandardBrush, RozwiazanieData, 0, -1)
                TmpHeight += 57
        End Select
        TmpHeight += 5
        Select Case Umowa.RozwiazanieTyp
            Case Logic.Kadry.enRozwiazanieTyp.ZLinijki, _
                 Logic.Kadry.enRozwiazanieTyp.BezPowodu, _
                 Logic.Kadry.enRozwiazanieTyp.ZADBZeWskazaniem

                RamkiGrupujace(g, 3, "Przyczyny wypowiedzenia umowy o pracę", TmpHeight, enRamkiIloscWierszy.Wiersze12, Sep(4))
            Case Logic.Kadry.enRozwiazanieTyp.ZaWypowiedzeniem
                RamkiGrupujace(g, 3, "Powody rozwiązania umowy o pracę", TmpHeight, enRamkiIloscWierszy.Wiersze12, Sep(4))
            Case Logic.Kadry.enRozwiazanieTyp.PorozumienieStron
                RamkiGrupujace(g, 2, "Przyczyny rozwiązania umowy o pracę", TmpHeight, enRamkiIloscWierszy.Wiersze12, Sep(4))
        End Select
        ' Every type shares one 209-high reasons box, drawn under whichever group heading was
        ' chosen above.
        Dim Przyczyny As New Rectangle(23, TmpHeight, Sep(4) - 23, 209)
        DrawStringWrap(g, Umowa.ROzwiazaniePrzyczyny, Fonts(enStandardFont.Tekst8B), StandardBrush, Przyczyny, 0, -1)
        TmpHeight += 209

        ' ZADBZeWskazaniem and PorozumienieStron skip the appeal block entirely and go straight to
        ' the signatures.
        Select Case Umowa.RozwiazanieTyp
            Case Logic.Kadry.enRozwiazanieTyp.ZLinijki, _
                 Logic.Kadry.enRozwiazanieTyp.ZaWypowiedzeniem, _
                 Logic.Kadry.enRozwiazanieTyp.BezPowodu

                Dim firma As New Logic.Firma(False)
                Dim Dni As Integer
                TmpHeight += 15
                ' komisja is optional and defaults to False. When True, the frame grows from 5 to
                ' 8 rows to hold the three extra lines drawn further down.
                If Parameters("komisja", False) Then
                    RamkiGrupujace(g, 4, "Inne informacje", TmpHeight, enRamkiIloscWierszy.Wiersze8, Sep(4))
                Else
                    RamkiGrupujace(g, 4, "Inne informacje", TmpHeight, enRamkiIloscWierszy.Wiersze5, Sep(4))
                End If

                ' ZaWypowiedzeniem prints "14 dni"; ZLinijki and BezPowodu print "7 dni". IIf
                ' evaluates both values and returns an Object, which is then converted to Integer.
                Dni = IIf(Umowa.RozwiazanieTyp = Logic.Kadry.enRozwiazanieTyp.ZaWypowiedzeniem, 14, 7)

                RamkaPojedyncza(g, "Jednocześnie informuję, iż w terminie " & Dni & " dni od daty doręczenia niniejszego pisma", Sep(0), Sep(4), TmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(TmpHeight)
                RamkaPojedyncza(g, "przysługuje Panu(Pani) prawo wniesienia odwołania do Sądu Rejonowego - Sądu Pracy w", Sep(0), Sep(4), TmpHeight, enWypelnienie.Brak)
                RamkaAddWysokosc(TmpHeight)
                ' The court name gets a fixed 38-high box, and the height advances by the same
                ' amount.
                Dim Sad As New Rectangle(23, TmpHeight, Sep(4) - 23, 38)
                DrawStringWrap(g, LogicKadry.SadPracyPracownika(PracID), Fonts(enStandardFont.Tekst8), StandardBrush, Sad, 0, -1)
                TmpHeight += 38
                If Parameters("komisja", False) Then
                    RamkaPojedyncza(g, "Przed upływem tego terminu może Pan(Pani) złożyć wniosek o wszczęcie", Sep(0), Sep(4), TmpHeight, enWypelnienie.Brak)
                    RamkaAddWysokosc(TmpHeight)
                    RamkaPojedyncza(g, "postępowania pojednawczego przed Komisją Pojednawczą w:", Sep(0), Sep(4), TmpHeight, enWypelnienie.Brak)
                    RamkaAddWysokosc(TmpHeight)
                    ' Reads the company's "komisja" field; an empty default prints a blank row.
                    RamkaPojedyncza(g, firma.Field("komisja", ""), Sep(0), Sep(4), TmpHeight, enWypelnienie.Brak)
                    RamkaAddWysokosc(TmpHeight)
                End If
        End Select

        Dim tmpPodpis, tmpOdbiór As String()
        TmpHeight += 40
        Select Case Umowa.RozwiazanieTyp
            ' For ZADBZeWskazaniem the employee signs as author and the employer confirms receipt.
            ' Both branches pass the receipt captions to Podpisy first.
            Case Logic.Kadry.enRozwiazanieTyp.ZADBZeWskazaniem
                tmpPodpis = New String() {"(data i podpis pracodawcy ", _
                                          "potwierdzenie odbioru przez osobe upowaznioną)"}
                tmpOdbiór = New String() {"(data i podpis pracownika)"}
                Podpisy(g, tmpOdbiór, tmpPodpis, TmpHeight, 0, 0, 50)
            Case Else
                tmpPodpis = New String() {"(podpis pracodawcy lub osoby reprezentującej pracodawcę", _
                                            "albo osoby upoważnionej do składania oświadczeń w imieniu pracodawcy)"}
                tmpOdbiór = New String() {"(potwierdzenie odbioru przez pracownika", _
                                          "data i podpis)"}
                Podpisy(g, tmpOdbiór, tmpPodpis, TmpHeight, 0, 0, 50)

        End Select
    End Sub
End Class
