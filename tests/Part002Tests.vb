Imports Xunit

Public Class KwotySlownieTests
    ' Amounts in words, as bills and transfer orders print them.
    <Fact>
    Public Sub AmountInWords()
        Dim k As New Lanlerix.Common.KwotySlownie()
        Assert.Equal("jeden milion dwieście trzydzieści cztery tysiące pięćset sześćdziesiąt siedem złotych 89/100", k.Slownie(1234567.89D).Trim())
    End Sub
End Class
