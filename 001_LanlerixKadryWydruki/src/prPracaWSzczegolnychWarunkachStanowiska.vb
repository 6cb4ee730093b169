''' <summary>
''' Configures a landscape report of job positions where special-condition work is done, with code,
''' description and count columns. Init picks a single-day or a whole-year query through the public
''' Rodzaj field, which callers must set before Init runs.
''' </summary>
Public Class prPracaWSzczegolnychWarunkachStanowiska : Inherits prReportBase
    Private LogicKadry As New Logic.Kadry

    Public Enum enROdzaj
        NaDzien
        NaRok
    End Enum
    Public Rodzaj As enROdzaj = enROdzaj.NaDzien

    Public Sub New()
        MyBase.New()
        OrientationPortrait = False
        DocumentName = "Praca w szczególnych warunkach/charakterze"
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = {"Wykaz stanowisk"}
        ReportHeaders2 = {"Kod", "Opis", "Liczba"}
        ReportAlignment = {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight}
        ReportHeadersWidth = {0, 1050}
        ' Code takes 0-50, description 50-975 and the right-aligned count 975-1050.
        ReportColsWidth = {0, 50, 975, 1050}
        ReportFmt = {enFmt.enString, enFmt.enString, _
                     enFmt.enNumber}

        ' rok is parsed in both modes, so it must hold a valid integer even when Rodzaj is
        ' NaDzien.
        Dim r As Integer = CInt(Parameters("rok", ""))
        Dim gid As Long = CLng(Parameters("groupid", ""))
        Dim gname As String = Parameters("groupidname", "")

        Select Case Rodzaj
            Case enROdzaj.NaDzien
                ' The title shows the raw parameter text, while the query receives the same text
                ' parsed with CDate.
                ReportTitles = {"Wykaz stanowisk na których są wykonywane prace", " w szczególnych warunkach lub o szczególnym charakterze, na dzień: " & Parameters("data", "") & ", dla: " & gname}
                ReportData = LogicKadry.ZusSzczegolneWarunkiStanowiska(CDate(Parameters("data", "")), gid)

            Case enROdzaj.NaRok
                ReportTitles = {"Wykaz stanowisk na których są wykonywane prace", " w szczególnych warunkach lub o szczególnym charakterze, na rok: " & r & ", dla: " & gname}
                ReportData = LogicKadry.ZusSzczegolneWarunkiStanowiska(r, gid)

        End Select

    End Sub
End Class
