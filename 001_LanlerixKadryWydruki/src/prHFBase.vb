''' <summary>
''' Reserves the header, title and footer heights for a printout. It prints the company's city and a
''' date at the right of the header, by default on the first page only. Each page's footer gets
''' "page of pages" numbering and a grey footer text. The date comes from the "data" parameter and
''' the footer text from the "fotter" parameter. Subclasses build on PrintHeader and may change
''' these heights after this constructor runs.
''' </summary>
Public Class prHFBase
    Inherits Print

    Public Sub New()
        ErrorMessageTrack = "prBase.new"
        Try

            Me(enSections.Header) = 25
            Me(enSections.Title) = 3 + 20 + 3 + 20 + 3 + 4
            Me(enSections.Footer) = 3 + 5 + 7


        Catch ex As Exception
            ' A failure while setting section heights is shown to the user rather than thrown, so
            ' the object is still created.
            MsgBox("Błąd wydruku: " & ex.Message & vbNewLine & "In: " & ErrorMessageTrack, MsgBoxStyle.Critical, "Print/prHFBase")
        End Try

    End Sub

    Protected Sub PrintMiastoData(ByVal g As Graphics)
        ' Converts the "data" print parameter to a date and prints it with the default
        ' first-page-only rule.
        PrintMiastoData(g, CDate(Me.Parameters("data", "")))
    End Sub

    Protected Sub PrintMiastoData(ByVal g As Graphics, ByVal Data As Date, Optional ByVal OnEachPage As Boolean = False)
        ' Unless OnEachPage is set, only page 1 gets the city and date, and later pages leave this
        ' header band empty.
        If CurrentPage = 1 Or OnEachPage Then
            Dim firma As New Kadry.Logic.Firma(False)
            Dim miasto As String = firma.Miasto & ", " & Data
            DrawString(g, miasto, Fonts(enStandardFont.Tekst10), Brushes.Black, PageWidth, 0, Windows.Forms.HorizontalAlignment.Right)
        End If
    End Sub


    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        PrintMiastoData(g)

    End Sub


    Protected Overrides Sub PrintFooter(ByVal g As System.Drawing.Graphics)
        Me.DrawString(g, "Strona: " & CurrentPage & " z " & MaxPage, Me.Fonts(Print.enStandardFont.Tekst8), Brushes.Black, PageWidth, 0, HorizontalAlignment.Right)
        ' The footer text goes at the left in small grey type, under the page count that sits at
        ' the right.
        Me.DrawString(g, Parameters("fotter", ""), Me.Fonts(enStandardFont.Tekst6), Brushes.DarkGray, 0, 0, HorizontalAlignment.Left)


    End Sub

End Class
