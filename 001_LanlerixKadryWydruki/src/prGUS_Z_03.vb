' Builds the one-page GUS Z-03 printout for the quarter before the month chosen in the parameters.
' Init picks the quarter, asks the user to confirm and computes five figures: average employment,
' headcount at the quarter's end, hours worked, gross pay and social insurance. It stores them in
' fields. The header, title and detail print methods then draw those fields. Init must therefore
' run before printing, and a "No" answer stops printing before anything is computed.
Option Strict Off
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic
Public Class prGUS_Z_03
    Inherits prHF_firma_Base

    Protected LogicKadry As New Logic.Kadry
    Private LogicCzasPracy As New CzasPracy, LogicPlace As New Place
    ''' <summary>
    ''' Set only by Init from the "miesiac" and "rok" parameters and read by the amount helpers and
    ''' the title.
    ''' </summary>
    Private _rok, _ostatniMies, _kwartal As Integer
    Private _data As Date
    Public Sub New()
        MyBase.New()
        Me(enSections.Header) = 40
        Me(enSections.Title) = 90

        DocumentName = "GUS Z-03"

        ' The page count is not measured from the content; the report always has exactly one page.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        MaxPage = 1
    End Sub
    ''' <summary>
    ''' Filled by Init and only read by PrintDetail.
    ''' </summary>
    Dim LiczbaZatrudnionych As Decimal
    Dim LiczbaZatrudnionychGlowne As Integer
    Dim CzasPrzepracowany As Decimal
    Dim Brutto As Decimal
    Dim UbezpSpol As Decimal

    Public Overrides Sub Init()
        ' The month maps to the previous finished quarter. For example, month 2 of year R gives
        ' quarter 4, last month 12 and 31 December of year R-1. Month 8 gives quarter 2 of year R,
        ' ending 30 June. A month outside 1–12 matches no case and leaves the fields at their
        ' defaults.
        Select Case CInt(Parameters("miesiac", ""))
            Case 1, 2, 3
                ' Option Strict Off lets the parameter be converted implicitly before subtracting
                ' 1.
                _rok = Parameters("rok", "") - 1
                _ostatniMies = 12
                _kwartal = 4
                _data = DateSerial(_rok, 12, 31)
            Case 4, 5, 6
                _rok = Parameters("rok", "")
                _ostatniMies = 3
                _kwartal = 1
                _data = DateSerial(_rok, 3, 31)
            Case 7, 8, 9
                _rok = Parameters("rok", "")
                _ostatniMies = 6
                _kwartal = 2
                _data = DateSerial(_rok, 6, 30)
            Case 10, 11, 12
                _rok = Parameters("rok", "")
                _ostatniMies = 9
                _kwartal = 3
                _data = DateSerial(_rok, 9, 30)
        End Select

        ' Answering No sets StopPrinting and skips every calculation.
        If MsgBox("Czy generować raport do sprawozdania GUS-Z03 za " & _kwartal & " kwartał " & _rok & " roku", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Wydruki") = MsgBoxResult.No Then
            StopPrinting = True
            Exit Sub
        End If

        Dim frmM As New frmMessage
        ' The number passed with each message is the progress value shown on the message form.
        frmM.ShowMessage("Trwa obliczanie: średniego zatrudnienia", 0)
        LiczbaZatrudnionych = LogicKadry.SrednieZatrudnienieNaKwartalSpec(_rok, _kwartal)

        frmM.ShowMessage("Trwa obliczanie: liczby zatrudnionych", 80)
        ' Headcount is taken on the last day of the quarter, not averaged.
        Dim z As Logic.Kadry.structZatrudnienie = LogicKadry.GetZatrudnienie(_data, True, True)
        LiczbaZatrudnionychGlowne = z.OsobyGlowneMiejscePracy

        frmM.ShowMessage("Trwa obliczanie: czas przepracowany", 85)
        ' Hours are summed from month 1 through _ostatniMies of _rok and then scaled to thousands,
        ' matching the "tys.h" label.
        CzasPrzepracowany = LogicCzasPracy.repCzasPrzepracowanyDoMiesiaca(_rok, _ostatniMies, Parameters("systemgodzinowy", ""))
        CzasPrzepracowany /= 1000

        frmM.ShowMessage("Trwa obliczanie: wynagrodzenie brutto", 90)
        ' Gross pay starts from the unfiltered total of the gross-pay component. Each listed
        ' component is then subtracted, counting only items flagged dod_brutto=1. For example, a
        ' total of 500000 less 20000 of such items gives 480000, printed as 480.0.
        Brutto = GetKwota2(Place.enSkladnikiTraktujJako.WynagrodzenieBrutto)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.RekompensataZaPracęWSWiecieDodatkoweZasilekRodzinny)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.DzieńWolnyZaPracęWSWiecieDodatkoweZasilekRodzinny)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.DodatkoweWynagrodzenie12)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.StypendiumnaukowePŁ)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.NagrodaJubileuszowaZrównującaSięZpit91)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.OdprawaPośmiertnaSuplementowaPodlegająObowiązkowemuubezpieczeniuSpołecznemu)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.WynagrodzenieOświadczenieNFZPodlegajaceOUS)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.Brutto2)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.DomaHonoraria)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.Zasiłekprzedemerytalny)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.ODDZIELNIK16WynagrodzenieZaUrlopowanieSpełniającychWarunekUszczerbkuNaZdrowiu)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.ODDZIELNIK14WynagrodzenieDodatkoweDlaPracownikowokreślonychWUstawieZdnia27Sierpnia1997rOrehabilitacjiZawodowejISpołecznejOrazZatrudnianiuOsóbNiepełnosprawnychPodlegającewynagrodzenieZaUrlopowanie)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.OdliczenieZa1Miesiac)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.WynagrodzeniePodlegająceUrlopKadry)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.SkladkaNaZdrowieOdEmerytury)
        Brutto -= GetKwota(Place.enSkladnikiTraktujJako.SkladkaNaZdrowieOdUmowYZlecen)

        ' Converted to thousands of zloty, as labelled in the detail section.
        Brutto /= 1000

        frmM.ShowMessage("Trwa obliczanie: ubezp. społeczne", 95)
        UbezpSpol = GetKwota2(Place.enSkladnikiTraktujJako.NaleznaSkladkaNaUbezpieczenieSpoleczneIInneRozlicz)
        UbezpSpol /= 1000
        ' Closes the progress form only after all five figures are stored.
        frmM.Close()
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)


        PrintMiastoData(g)
        Me.KadryFirmaAdresShort(g)


    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        g.DrawLine(Pens.DarkBlue, 0, 0, Me.PageWidth, 0)
        Title(g, New String() {"RAPORT DO GUS Z-03", "Za: " & _kwartal & " kwartał w roku:" & _rok}, 10)

        ' Draws the closing rule 10 units above the bottom of the title section, at 80 with the
        ' height of 90 set in the constructor.
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title) - 10, Me.PageWidth, Me(enSections.Title) - 10)
    End Sub
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim top, x As Integer
        ' Each row's label starts at 0, and its value is boxed between 550 and 700.
        Dim kolumny() As Integer = {0, 400, 550, 700}

        ' The same x is passed through every frame call and through RamkaAddWysokosc between them,
        ' so the rows are laid out one after another.
        RamkiGrupujace(g, 1, "Dane", x, enRamkiIloscWierszy.Wiersze6, kolumny(3))
        RamkaPodwojna(g, "Przeciętna liczba zatrudnionych", FormatToDecimalOneDigit(LiczbaZatrudnionych), kolumny(0), kolumny(2), kolumny(3), x)
        RamkaAddWysokosc(x)
        ' The headcount is an integer, so it is printed without the one-digit decimal formatting.
        ' The quarter-end date is appended to the label.
        RamkaPodwojna(g, "Pracujący w głównym miejscu pracy (na " & _data & ")", LiczbaZatrudnionychGlowne, kolumny(0), kolumny(2), kolumny(3), x)
        RamkaAddWysokosc(x)
        RamkaPodwojna(g, "Czas faktycznie przepracowny (tys.h)", FormatToDecimalOneDigit(CzasPrzepracowany), kolumny(0), kolumny(2), kolumny(3), x)
        RamkaAddWysokosc(x)
        RamkaPodwojna(g, "Wynagrodzenie brutto (tys.zł)", FormatToDecimalOneDigit(Brutto), kolumny(0), kolumny(2), kolumny(3), x)
        RamkaAddWysokosc(x)
        RamkaPodwojna(g, "Składki na ubezp. społeczne (tys.zł)", FormatToDecimalOneDigit(UbezpSpol), kolumny(0), kolumny(2), kolumny(3), x)
        RamkaAddWysokosc(x)

    End Sub

    ''' <summary>
    ''' Cumulative amount for months 1 to _ostatniMies of _rok. The extra SQL clause restricts it to
    ''' pay components whose placeskladniki row has dod_brutto=1.
    ''' </summary>
    Private Function GetKwota(ByVal tj As Place.enSkladnikiTraktujJako) As Decimal
        Dim sql As String = "and skl_id IN (SELECT ID FROM placeskladniki WHERE dod_brutto=1)"
        Return LogicPlace.GetObliczonaKwotaExt(-23, tj, _rok, 1, _ostatniMies, , , , , sql)
    End Function
    ''' <summary>
    ''' Same range as GetKwota but without the component filter, so it returns the whole amount for
    ''' the given category.
    ''' </summary>
    Private Function GetKwota2(ByVal tj As Place.enSkladnikiTraktujJako) As Decimal
        Return LogicPlace.GetObliczonaKwotaExt(-23, tj, _rok, 1, _ostatniMies)
    End Function

End Class
