' Prints a one-page employment notice to a district labour office for the employee given in the
' required pracid parameter. Init names the document after the employee and the company, and
' PrintTitle puts the addressee line at the right edge. PrintDetail lays out firm data and
' employee data, then the current employment contract and the last listed mandate and
' specific-task contracts, then a signature block. Vertical position is tracked by hand in y, so
' offsets must be kept in step when lines are added.
Imports Lanlerix.Kadry.Logic

Public Class prZaswiadczenieoZatrudnieniu : Inherits prHF_firma_Base
    Private Empty As Boolean = False
    Protected LogicKadry As New Logic.Kadry

    Public Sub New()
        MyBase.New()
        _sHeights(enSections.Title) = 40
        ' Fixed page mode with MaxPage 1 keeps the whole notice on a single page.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        MaxPage = 1
        StandardFont = Fonts(enStandardFont.Tekst10)
    End Sub


    ''' <summary>
    ''' Declares pracid as the only parameter this printout requires.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Return {"pracid"}
    End Function

    Public Overrides Sub Init()
        MyBase.Init()

        Dim pracid As Long = CLng(Parameters("pracid", ""))
        Dim prac As New Logic.Kadry.cPracownik(pracid)
        Dim Firma As New Logic.Firma(False)

        DocumentName = prac.Name_File & "_" & Firma.NazwaSkrocona_File & "_zaswiadczenie_o_zatrudnieniu"

    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        ' Right-aligned at PageWidth; unlike the other reports here, MyBase.PrintTitle is not
        ' called.
        DrawString(g, "Powiatowy Urząd Pracy w .........................................", PageWidth, 0, HorizontalAlignment.Right)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)

        Dim pracid As Long = CLng(Parameters("pracid", ""))
        Dim y As Integer = 0

        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
        y += 20

        Title(g, "ZAWIADOMIENIE O ZATRUDNIENIU", y)
        y += 20

        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
        y += 20
        KadryFirma(g, y, 0, "DANE FIRMY")
        y += 20

        DrawString(g, "Zgodnie z art. 36 ust. 7 ustawy z dnia 20.04.2004 o promocji zatrudnienia i", 0, y, HorizontalAlignment.Left)
        DrawString(g, "instytucjach rynku pracy uprzejmnie informuję, że zatrudniłem:", 0, y, HorizontalAlignment.Left)
        y += 10

        KadryPracownik(g, pracid, y, 0, "Pana(-ią):")
        y += 10
        DrawString(g, "na podstawie:", 0, y, HorizontalAlignment.Left)
        y += 2

        Dim Umowa As Logic.Kadry.structUmowaoPrace = New Logic.Kadry().UmowaAktualna(pracid)
        ' An ID above zero counts as an existing current contract; otherwise the contract lines
        ' are left out.
        If Umowa.ID > 0 Then
            DrawString(g, "umowy o pracę w wymiarze: " & Umowa.WymiarEtatu & ", z dniem: " & Umowa.DataZatrudnienia, 10, y, HorizontalAlignment.Left)
            DrawString(g, "zawartej na czas : " & Umowa.RodzajString, 10, y, HorizontalAlignment.Left)
            y += 2
        End If

        Dim Places As New Logic.Place
        Dim dt As DataTable = Places.UmowyZleceniaList(pracid, Logic.Place.enUmowaZleceiaTyp.Zlecenie)
        If dt.Rows.Count > 0 Then
            ' Only the last row of the list is printed: its first column is passed as the id to
            ' UmowyZleceniaGet.
            Dim uz As Logic.Place.structUmowaZlecenie = Places.UmowyZleceniaGet(CLng(dt.Rows(dt.Rows.Count - 1).Item(0)))
            DrawString(g, "umowy zlecenia, z dniem: " & uz.DataOD, 10, y, HorizontalAlignment.Left)
            y += 2
        End If

        dt = Places.UmowyZleceniaList(pracid, Logic.Place.enUmowaZleceiaTyp.Dzielo)
        If dt.Rows.Count > 0 Then
            Dim uz As Logic.Place.structUmowaZlecenie = Places.UmowyZleceniaGet(CLng(dt.Rows(dt.Rows.Count - 1).Item(0)))
            DrawString(g, "umowy o dzieło, z dniem: " & uz.DataOD, 10, y, HorizontalAlignment.Left)
            y += 2
        End If

        y += 10
        DrawString(g, "Ww. Pan(i) oświadczył(a), że pozostaje w rejestrze bezrobotnych prowadzonym", 0, y, HorizontalAlignment.Left)
        DrawString(g, "przez Wasz urząd pracy.", 0, y, HorizontalAlignment.Left)
        y += 75
        ' The signature block starts at two thirds of the page width, e.g. 600 for a page 900
        ' wide.
        Podpisy(g, "(pieczątka i podpis )", y, CInt(PageWidth / 3 * 2), 50)

    End Sub


End Class
