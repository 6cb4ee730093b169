' Three variants of the equipment report each override Init, run the base setup first, and then
' set their own column headers, alignments, widths, print formats and titles before loading
' ReportData from LogicKadry. The first and third variants share one layout and differ only in
' title and data source, while the second puts the columns in a different order to group by
' equipment.
Imports Lanlerix.Kadry
Public Class prKadryWyposazenieWgPrac
    Inherits prKadryWyposazenie

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Wyposażenie", "Daty"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Nazwa", "Ilość", "Wypożycz.", "Zwrotu"}
        ReportAlignment = New System.Drawing.ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ' Widths are column boundaries. The six in ReportColsWidth frame five columns, and these
        ' four frame the three top headers, so 200 and 470 reappear below and "Wyposażenie" spans
        ' Nazwa (200–400) and Ilość (400–470).
        ReportHeadersWidth = New Int32() {0, 200, 470, 680}
        ReportColsWidth = New Int32() {0, 200, 400, 470, 560, 680}
        ' Each column has one format, in the same order as ReportHeaders2 and ReportAlignment, so
        ' all three arrays keep five entries.
        ReportFmt = New enFmt() {Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enDate, Print.enFmt.enDate}
        ReportTitles = New String() {"Wyposażenie", "zgrupowane wg. pracowników"}

        ReportData = LogicKadry.WyposazenieListWgosob()
    End Sub


End Class

Public Class prKadryWyposazenieWgWyposazenia
    Inherits prKadryWyposazenie

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Wyposażenie", "Pracownik", "Daty"}
        ReportHeaders2 = New String() {"Nazwa", "Ilość", "Nazwisko i imię", "Wypożycz.", "Zwrotu"}
        ReportAlignment = New System.Drawing.ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ' Here the first top header ends at 270, so it spans Nazwa (0–200) and Ilość (200–270).
        ReportHeadersWidth = New Int32() {0, 270, 470, 680}
        ReportColsWidth = New Int32() {0, 200, 270, 470, 560, 680}
        ReportFmt = New enFmt() {Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enString, Print.enFmt.enDate, Print.enFmt.enDate}
        ReportTitles = New String() {"Wyposażenie", "zgrupowane wg. wyposażenia"}

        ReportData = LogicKadry.WyposazenieListWgWyposazenia()
    End Sub


End Class

Public Class prKadryWyposazenieWgPracPrzekroczone
    Inherits prKadryWyposazenie

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Wyposażenie", "Daty"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Nazwa", "Ilość", "Wypożycz.", "Zwrotu"}
        ReportAlignment = New System.Drawing.ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ReportHeadersWidth = New Int32() {0, 200, 470, 680}
        ReportColsWidth = New Int32() {0, 200, 400, 470, 560, 680}
        ReportFmt = New enFmt() {Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enDate, Print.enFmt.enDate}
        ReportTitles = New String() {"Wyposażenie", "przekroczone daty zwrotu"}

        ' The "data" parameter must convert with CDate, or the conversion throws before any data
        ' loads.
        ReportData = LogicKadry.WyposazeniePracownikaPrzekroczonaDataZwrotu(CDate(Parameters("data", "")), 1)
    End Sub
End Class
