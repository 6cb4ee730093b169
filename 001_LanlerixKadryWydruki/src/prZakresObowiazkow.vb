''' <summary>
''' Lays out an employee duties document. Its 210-unit title section holds the employee block, a
''' dark-blue rule, two heading lines and a closing rule. Its 90-unit summary places the
''' place-and-date and employee signature labels at one and three quarters of the page width.
''' </summary>
Public Class prZakresObowiazkow
    Inherits prFromFile

    Public Sub New()
        DocumentName = "Zakres obowiązków pracownika"
        Section(Print.enSections.Title) = 210
        Section(Print.enSections.Summary) = 90
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim yy As Integer
        KadryPracownikPodpis(g, prt_PracID, yy)
        yy += 15

        g.DrawLine(Pens.DarkBlue, 0, yy, PageWidth, yy)
        yy += 10

        Title(g, "ZAKRES OBOWIĄZKÓW SŁUŻBOWYCH", yy)
        Title(g, "UPRAWNIEŃ I ODPOWIEDZIALNOŚCI PRACOWNIKA", yy)
        yy += 10

        g.DrawLine(Pens.DarkBlue, 0, yy, PageWidth, yy)
    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        Dim yy As Integer = 75
        Podpisy(g, "(miejscowośc i data)", "(podpis pracownika)", yy, PageWidth / 4, PageWidth / 4 * 3, 50)
    End Sub

End Class
