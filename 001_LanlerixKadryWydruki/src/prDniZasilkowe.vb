' Produces a landscape report listing, for each employee in the selected group, the year's benefit
' days split into nine categories. Init sets the headers, alignments, column edges and formats,
' then loads the rows from DniZasilkoweLista for the "rok" and "groupid" parameters. Drawing is
' left to the inherited report code.
Imports Lanlerix.Kadry.Logic.CzasPracy
Public Class prDniZasilkowe
    Inherits prReportBase

    Protected LogicCzasPracy As New Logic.CzasPracy

    Public Sub New()
        MyBase.New()

        OrientationPortrait = False

        DocumentName = "Dni zasilkowe"
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Dni zasiłkowe"}
        ' The ten column headers line up one-to-one with the ten alignments, the ten formats and
        ' the gaps between the eleven column edges.
        ReportHeaders2 = New String() {"Nazwisko i imię", "chor. (wyn)", "chor. (zas)", "macierz.", "macierz. (dod)", "macierz. (ojc.)", "opiek.", "opiek. (rodz)", "wychowawcze", "rehabilit."}

        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}

        ReportColsWidth = New Integer() {0, 220, 350, 450, 550, 700, 800, 900, 1000, 1100, 1200}
        Dim i As Integer
        ' Only edges 0 and 1 of the literal are kept. Each later edge is 95 px past the previous
        ' one, so edge 2 = 315 and edge 10 = 220 + 9*95 = 1075.
        For i = 2 To 10
            ReportColsWidth(i) = ReportColsWidth(i - 1) + 95
        Next
        ' The upper header has two spans: "Pracownik" over 0–220 and "Dni zasiłkowe" over
        ' 220–1075.
        ReportHeadersWidth = New Integer() {0, ReportColsWidth(1), ReportColsWidth(10)}

        ReportFmt = New Print.enFmt() {Print.enFmt.enString, Print.enFmt.enNumber, Print.enFmt.enNumber, Print.enFmt.enNumber, Print.enFmt.enNumber, Print.enFmt.enNumber, Print.enFmt.enNumber, Print.enFmt.enNumber, Print.enFmt.enNumber, Print.enFmt.enNumber}


        Dim Rok As Integer
        Dim GroupId As Long
        Dim Gruop As String

        Rok = Parameters("rok")
        GroupId = Parameters("groupid")
        Gruop = Parameters("groupidname")
        ReportTitles = New String() {"Dni zasiłkowe", "W roku: " & Rok & ", dla: " & Gruop}


        ReportData = LogicCzasPracy.DniZasilkoweLista(Rok, GroupId)

    End Sub

End Class
