' Lists civil-law contracts whose terms end near the "datawaznosci" date. Init reads both
' "datawaznosci" and "dataforward" from Parameters and passes them to the logic query, which fills
' ReportData. RequiredParameters names "datawaznosci".
Imports System.Drawing

Friend Class prKadryUmowyCywilnePrzeterminowane
    Inherits prReportBase

    Protected LogicKadry As Kadry.Logic.Kadry = New Kadry.Logic.Kadry

    Sub New()
        ErrorMessageTrack = "prKadry.new"
        DocumentName = "Lista umów cywilnych"
        ' A title section 85 tall holds the two-line ReportTitles.
        Me(enSections.Title) = 85
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Umowa"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Rodzaj", "Okres do"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter}
        ReportHeadersWidth = New Integer() {0, 250, 680}

        ' The "Pracownik" header covers 0–250, and "Umowa" covers 250–680, spanning the Rodzaj
        ' (250–550) and Okres do (550–680) columns.
        ReportColsWidth = New Integer() {0, 250, 550, 680}
        ReportFmt = New enFmt() {enFmt.enString, enFmt.enString, enFmt.enDate}

        Dim DataWaznosci As Date = Parameters("datawaznosci")
        ' "dataforward" is converted to Integer and passed as the second query argument next to
        ' the date.
        Dim Forward As Integer = Parameters("dataforward")

        ReportTitles = New String() {"Lista umów cywilnych", "kończące się terminy ważności"}

        ReportData = LogicKadry.UmowyCywilneListPrzeterminowane(DataWaznosci, Forward)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"datawaznosci"}
    End Function

End Class
