''' <summary>
''' Configures a landscape tabular report of employees doing work under special conditions or of a
''' special nature in one year for a selected group. The base report draws it from the header,
''' width, alignment and format arrays and from the ReportData filled in Init.
''' </summary>
Public Class prPracaWSzczegolnychWarunkachLista : Inherits prReportBase
    Private LogicKadry As New Logic.Kadry

    Public Sub New()
        MyBase.New()
        OrientationPortrait = False
        DocumentName = "Praca w szczególnych warunkach/charakterze"
    End Sub


    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = {"Pracownik", "Praca"}
        ReportHeaders2 = {"Nazwisko i imię", "Urodzony", "PESEL", "NIP", "Dokument", "Okres od", "Okres do", "Kod"}
        ReportAlignment = {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, _
                           ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
                           ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
                           ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
                           ContentAlignment.MiddleCenter}

        ' The two top headers group the columns: Pracownik spans 0-750 over the first five
        ' columns, Praca spans 750-1050 over the two period columns and the code.
        ReportHeadersWidth = {0, 750, 1050}
        ReportColsWidth = {0, 300, 400, 500, 650, 750, 850, 950, 1050}
        ReportFmt = {enFmt.enString, enFmt.enDate, _
                     enFmt.enString, enFmt.enString, _
                     enFmt.enString, enFmt.enDate, _
                     enFmt.enDate, enFmt.enString}

        ' rok and groupid are required, since CInt and CLng throw on the empty default.
        Dim r As Integer = CInt(Parameters("rok", ""))
        Dim gid As Long = CLng(Parameters("groupid", ""))
        Dim gname As String = Parameters("groupidname", "")

        ReportTitles = {"Praca w szczególnych warunkach/charakterze", "W roku: " & r & ", dla: " & gname}

        ReportData = LogicKadry.ZusSzczegolneWarunkiLista(r, gid)
    End Sub

End Class
