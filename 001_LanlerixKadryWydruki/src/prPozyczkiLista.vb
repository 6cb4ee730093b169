''' <summary>
''' Prints a landscape list of employee loans and savings, with eight columns grouped under four
''' captions, totalling the credit, instalment and savings amounts.
''' </summary>
Public Class prPozyczkiLista
    Inherits prReportBaseSum
    Dim _rok As Integer
    Dim _mies As Integer
    Sub New()
        MyBase.New()
        OrientationPortrait = False
        DocumentName = "Pożyczki"
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()
        _rok = Parameters("rok", "")
        _mies = Parameters("miesiac", "")
        Dim PlaceL As New Logic.Place
        ReportData = PlaceL.PozyczkiList(-1L, 0)
    End Sub
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        ReportHeaders1 = New String() {"Pracownik", "Wpływ na wypłatę", "Spłacanie", "Oszczędzanie"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Tryb", "Kredyt", "Rata", "Rok/Mies.", "Oszczędności", "Rata", "Rok/Mies."}
        ReportAlignment = New System.Drawing.ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter}
        ' Pracownik spans 0 to 250 over the name, and Wpływ na wypłatę spans 250 to 430 over Tryb.
        ' Spłacanie spans 430 to 710 over Kredyt, Rata and Rok/Mies., and Oszczędzanie spans 710
        ' to 1000 over the last three columns.
        ReportHeadersWidth = New Integer() {0, 250, 430, 710, 1000}
        ReportColsWidth = New Integer() {0, 250, 430, 510, 620, 710, 800, 910, 1000}
        ReportFmt = New Print.enFmt() {Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enDecimal, Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enDecimal, Print.enFmt.enString}
        ' Only Kredyt, Oszczędności and the two Rata columns are totalled, while the mode and
        ' period columns are not.
        SumMark = New Boolean() {False, False, True, True, False, True, True, False}
        ReportTitles = New String() {"Lista pożyczek / oszczędności"}
    End Sub
End Class
