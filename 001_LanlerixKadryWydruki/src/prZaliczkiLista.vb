''' <summary>
''' Prints the advances paid against wages for one month, for all employees or for a single one.
''' Each row has a name, an amount and an empty signature column, and the report ends with two
''' signature fields. The Typ field picks the data source in Init, so it must be set before Init
''' runs. PageInit builds the title from the month and year stored by Init.
''' </summary>
Public Class prZaliczkiLista
    Inherits prReportBaseSum
    Dim _rok As Integer
    Dim _mies As Integer
    Public Enum enTyp
        Lista
        Pojedynczo
    End Enum
    Public Typ As enTyp = enTyp.Lista
    Sub New()
        MyBase.New()
        DocumentName = "Zaliczki"
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        _rok = Parameters("rok", "")
        _mies = Parameters("miesiac", "")
        Dim PlaceL As New Logic.Place
        Select Case Typ
            Case enTyp.Lista
                ReportData = PlaceL.ZaliczkiNaWyplateList(_rok, _mies)
            Case enTyp.Pojedynczo
                ' Pojedynczo mode also reads pracid, which RequiredParameters does not list, so
                ' the caller has to supply it.
                ReportData = PlaceL.ZaliczkiNaWyplatePracList(_rok, _mies, CLng(Parameters("pracid", "")))
        End Select

        ' Only the amount column is totalled.
        SumMark = New Boolean() {False, True, False}
    End Sub
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        ReportHeaders1 = New String() {"Pracownik", "Kwota", "Podpis"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Zaliczki", ""}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft}
        ReportHeadersWidth = New Integer() {0, 300, 420, 550}
        ' The third column, from 420 to 550, has no data and stays empty for a handwritten
        ' signature.
        ReportColsWidth = New Integer() {0, 300, 420, 550}
        ReportFmt = New Print.enFmt() {Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enString}
        ReportTitles = New String() {"ZALICZKI NA WYPŁATĘ", "w " & _mies & "/" & _rok}
    End Sub
    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        MyBase.PrintSummary(g)
        ' The two signature fields are drawn after the base summary, at horizontal positions 100
        ' and 400.
        Podpisy(g, "Wypłacił", 98, 100, 30)
        Podpisy(g, "Zatwierdził", 98, 400, 30)
    End Sub
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"rok", "miesiac"}
    End Function
End Class
