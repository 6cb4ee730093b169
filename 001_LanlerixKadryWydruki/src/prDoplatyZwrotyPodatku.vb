''' <summary>
''' Prints each employee's tax refund and tax surcharge for one month. Init reads the year and month
''' and loads the rows through Logic.Place. PageInit then lays out the columns and builds a title
''' from the same two values.
''' </summary>
Public Class prDoplatyZwrotyPodatku
    Inherits prReportBaseSum
    Dim _rok As Integer
    Dim _mies As Integer

    Sub New()
        MyBase.New()
        DocumentName = "Podatki"
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()
        _rok = Parameters("rok", "")
        _mies = Parameters("miesiac", "")
        Dim PlaceL As New Logic.Place
        ReportData = PlaceL.ZwrotyDoplatyPodatkuList(_rok, _mies)
    End Sub
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        ReportHeaders1 = New String() {"Pracownik", "Kwota podatku"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Zwrot", "Dopłata"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight}
        ' The first header row has two spans. "Kwota podatku" covers both the refund and the
        ' surcharge columns, from 300 to 540.
        ReportHeadersWidth = New Integer() {0, 300, 540}
        ' The columns run from 0 to 300 for the name, 300 to 420 for the refund and 420 to 540 for
        ' the surcharge.
        ReportColsWidth = New Integer() {0, 300, 420, 540}
        ' Refunds and surcharges are totalled separately.
        SumMark = New Boolean() {False, True, True}
        Me.ReportFmt = New Print.enFmt() {Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enDecimal}
        ' The month is shown without zero padding, so month 3 reads as "w 3/" and then the year.
        ReportTitles = New String() {"Zwroty/dopłaty podatku", "w " & _mies & "/" & _rok}
    End Sub
    Public Overrides Function RequiredParameters() As String()
        ' These keys match the ones read in Init.
        Return New String() {"rok", "miesiac"}
    End Function
End Class
