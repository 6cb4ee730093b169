' Lists declarations ending employment contracts whose termination dates fall near "datawaznosci",
' using "dataforward" as the second query argument. It shares the layout and parameter handling of
' the other contract lists, and only the titles and the logic method differ. RequiredParameters
' names "datawaznosci".
Imports System.Drawing

Friend Class prKadryUmowyOpraceRozwiazaniaZblizajace
    Inherits prReportBase

    Protected LogicKadry As Kadry.Logic.Kadry = New Kadry.Logic.Kadry

    Sub New()
        ErrorMessageTrack = "prKadry.new"
        DocumentName = "Oswiadczenia o rozwiązaniu umów o pracę"
        Me(enSections.Title) = 85
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Rozwiązanie umowy"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Rodzaj", "Okres do"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter}
        ReportHeadersWidth = New Integer() {0, 250, 680}

        ReportColsWidth = New Integer() {0, 250, 550, 680}
        ReportFmt = New enFmt() {enFmt.enString, enFmt.enString, enFmt.enDate}

        ' If either parameter cannot be converted, the assignment throws before the query runs.
        Dim DataWaznosci As Date = Parameters("datawaznosci")
        Dim Forward As Integer = Parameters("dataforward")

        ReportTitles = New String() {"Oswiadczenia o rozwiązaniu umów o pracę", "kończące się terminy "}

        ' The rows must supply the three columns in the order name, type and date to match
        ' ReportFmt.
        ReportData = LogicKadry.UmowyListRozwiazania(DataWaznosci, Forward)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"datawaznosci"}
    End Function


End Class
