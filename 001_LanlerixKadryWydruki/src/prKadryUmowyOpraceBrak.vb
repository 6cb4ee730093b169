' Lists employment contracts whose term has ended, together with people who have no contract, as
' of the "data" parameter. The layout matches the other contract lists, but there is only a single
' date argument and no RequiredParameters override.
Imports System.Drawing

Friend Class prKadryUmowyOpraceBrak
    Inherits prReportBase

    Protected LogicKadry As Kadry.Logic.Kadry = New Kadry.Logic.Kadry

    Sub New()
        ErrorMessageTrack = "prKadry.new"
        DocumentName = "Lista umów o pracę"
        Me(enSections.Title) = 85
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Ostatnia umowa/brak"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Rodzaj", "Okres do"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter}
        ReportHeadersWidth = New Integer() {0, 250, 680}

        ReportColsWidth = New Integer() {0, 250, 550, 680}
        ReportFmt = New enFmt() {enFmt.enString, enFmt.enString, enFmt.enDate}

        ' The key here is "data", not "datawaznosci" as in the sibling contract reports, so
        ' callers must supply this name.
        Dim DataWaznosci As Date = Parameters("data")

        ReportTitles = New String() {"Lista braków - umów o pracę", "umowy którym skończyły się terminy lub osoby bez umów"}

        ' The query receives only the date, with no forward-day count.
        ReportData = LogicKadry.UmowyListPrzeterminowaneBrak(DataWaznosci)
    End Sub


End Class
