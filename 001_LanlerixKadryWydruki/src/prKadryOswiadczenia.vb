''' <summary>
''' Lays out the title and summary sections of an employee statement. The title stacks the employee
''' block, a dark-blue rule, the heading and a second rule, each offset from the running yy. The
''' summary puts the employee signature label at two-thirds of the page width.
''' </summary>
Public Class prKadryOswiadczenia
    Inherits prFromFileReplace

    Public Sub New()
        DocumentName = "Oświadczenia pracownika"
        Section(Print.enSections.Title) = 190
        Section(Print.enSections.Summary) = 35
        StandardFont = New Font("Times New Roman CE", 10, FontStyle.Regular)
    End Sub


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim yy As Integer
        KadryPracownikPodpis(g, prt_PracID, yy)
        yy += 15

        g.DrawLine(Pens.DarkBlue, 0, yy, PageWidth, yy)
        yy += 10

        Title(g, "OŚWIADCZENIE", yy)
        yy += 10

        g.DrawLine(Pens.DarkBlue, 0, yy, PageWidth, yy)
    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        Dim yy As Integer = 25
        Podpisy(g, "(podpis pracownika)", yy, PageWidth / 3 * 2, 50)
    End Sub

End Class
