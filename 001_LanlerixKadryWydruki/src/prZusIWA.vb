' Builds a per-year employment report for a group, with one count column of accident-insured
' people. Init loads the year and the rows, and PageInit reuses the stored year in the title, so
' Init must run first.
Imports System.Drawing
Imports Lanlerix.Kadry.Logic
Public Class prZusIWA
    Inherits prReportBase
    Private _rok As Integer=Nothing
    Public Sub New()
        DocumentName = "Raport ZUS IWA"
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()
        ' A missing "za.rok" falls back to an empty string, which CInt rejects with an exception.
        _rok = CInt(Parameters("za.rok", ""))
        Dim DB As New Place
        ReportData = DB.ZUSIWA(_rok, CLng(Parameters("groupid", "")))
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As Graphics)
        MyBase.PrintHeader(g)
        Dim y As Integer = 0
        KadryFirmaShort(g, y, True)
    End Sub

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        ReportHeaders1 = {"Raport"}
        ReportHeaders2 = {"Miesiac", "Liczba osob ubezpieczonych wypadkowo"}
        ReportAlignment = {ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight}
        ReportHeadersWidth = {0, 400}
        ReportColsWidth = {0, 100, 400}
        ReportFmt = {Print.enFmt.enString, Print.enFmt.enDecimal}
        ReportTitles = {"Raport o stanach zatrudnienia do ZUS IWA", "dla: " & Parameters("groupidname", "") & ",za: " & _rok}
    End Sub
    Public Overrides Function RequiredParameters() As String()
        ' These keys match those Init reads; "groupidname", used in the title, is not required.
        Return {"za.rok", "groupid"}
    End Function
End Class
