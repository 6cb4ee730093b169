' Prints one employee's absence record for the absence type in RodzajNieobecnosci, as a table of
' year, days and hours with days and hours flagged in SumMark for summing. Init sets the layout,
' builds the title from the employee name and the type, and loads the rows from
' NieobecnosciKartoteka.
Imports System.Drawing
Imports Lanlerix.Kadry.Logic

Public Class prKartotekaNieobecnosci
    Inherits prReportBaseSum

    ''' <summary>
    ''' Must be set before Init. Only UrlopyBezplatne and UrlopyWychowawcze get a label, so any
    ''' other type leaves the title ending in "urlopy: ".
    ''' </summary>
    Public RodzajNieobecnosci As CzasPracy.enNieobecnosciTypy

    Public Sub New()
        MyBase.New()
        DocumentName = "Kartoteka nieobecności"
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()


        ReportHeaders1 = New String() {"Okres", "Dane - ilości"}
        ReportHeaders2 = New String() {"Rok", "Dni", "Godziny"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight}

        ' Each of the three columns is 100 units wide; Okres spans Rok, and Dane - ilości spans
        ' Dni and Godziny.
        ReportHeadersWidth = New Integer() {0, 100, 300}
        ReportColsWidth = New Integer() {0, 100, 200, 300}
        ReportFmt = New Print.enFmt() {Print.enFmt.enString, Print.enFmt.enNumber, Print.enFmt.enDecimal}

        SumMark = New Boolean() {False, True, True}
        SumMarkSpec = New Boolean() {False, False, True}

        ' Read before the data call because NieobecnosciKartoteka receives it along with the
        ' employee id and the absence type.
        _SystemGodzinowy = Parameters("systemgodzinowy", "")

        Dim Rodzaj As String = ""
        Select Case RodzajNieobecnosci
            Case CzasPracy.enNieobecnosciTypy.UrlopyBezplatne
                Rodzaj = "bezpłatne"
            Case CzasPracy.enNieobecnosciTypy.UrlopyWychowawcze
                Rodzaj = "wychowawcze"
        End Select


        Dim pracID As Long = Parameters("pracid", "")
        Dim pracLogic As New Logic.Kadry.cPracownik(pracID)

        ReportTitles = New String() {"Kartoteka nieobecności", "Dla: " & pracLogic.Name & ", urlopy: " & Rodzaj}
        Dim CzasPracyLogic As New CzasPracy

        ReportData = CzasPracyLogic.NieobecnosciKartoteka(pracID, RodzajNieobecnosci, _SystemGodzinowy)

    End Sub
End Class
