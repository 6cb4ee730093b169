' Prints a leave simulation for one employee. The header shows the company address. The title
' carries the data.symulacji date between two dark-blue rules. The detail section shows the
' employee block for pracid and then the free text passed in the message parameter.
Imports Lanlerix.Kadry.Logic

Public Class prCzasPracySymulacjaUrlopu
    Inherits prHFBase

    Private LogicCzasPracy As New Logic.CzasPracy

    Public Sub New()
        DocumentName = "Symulacja urlopu"
        ' Reserves 35 units of height for the header section, where PrintHeader draws the short
        ' company address.
        Me(enSections.Header) = 35
    End Sub

    ''' <summary>
    ''' Only message is declared required; pracid and data.symulacji are read with an empty-string
    ''' fallback.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"message"}
    End Function

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        KadryFirmaAdresShort(g, 0)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, "Symulacja urlopu na dzień: " & Parameters("data.symulacji", ""), 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim TextDoDrukowania As String = Parameters("message", "")
        Dim CurrentY As Integer = 20
        Dim lines As String()
        Dim i As Integer


        KadryPracownik(g, Parameters("pracid", ""), CurrentY, 0, "DANE OSOBY")

        ' Starts the message text 40 units below the point where the employee block began.
        CurrentY += 40

        lines = TextDoDrukowania.Split(vbCrLf)

        For i = 0 To lines.Length - 1
            If lines(i) <> vbCrLf Then
                DrawString(g, lines(i), Fonts(enStandardFont.Tekst10), 5, CurrentY, System.Windows.Forms.HorizontalAlignment.Left)
            End If
        Next



    End Sub

  
End Class
