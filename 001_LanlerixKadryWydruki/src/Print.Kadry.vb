Imports Lanlerix.Kadry.Logic

''' <summary>Blocks of the firm's and an employee's data that the printouts share.</summary>
Partial Public Class Print

    Private Function Tekst(ByVal v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return CStr(v).Trim
    End Function

    Private Function AdresPracownika(ByVal p As Logic.Kadry.cPracownik) As String
        Dim s As String = Tekst(p.Field("ulica", "")) & " " & Tekst(p.Field("nrdomu", ""))
        If Tekst(p.Field("nrmieszkania", "")) <> "" Then s &= "/" & Tekst(p.Field("nrmieszkania", ""))
        Return (s.Trim & ", " & Tekst(p.Field("kod", "")) & " " & Tekst(p.Field("miasto", ""))).Trim(" "c, ","c)
    End Function

    Private Function AdresFirmy(ByVal f As Firma) As String
        Return (f.Kod & " " & f.Miasto & ", " & f.Ulica & " " & f.NrDomu).Trim(" "c, ","c)
    End Function

    ''' <summary>A framed block of label/value rows under a captioned band (number Nr, 0 for none); y moves below it.</summary>
    Private Sub DaneBlok(ByVal g As Graphics, ByRef y As Integer, ByVal Nr As Integer, ByVal Caption As String, ByVal Rows(,) As String, ByVal Width As Integer)
        Dim n As Integer = Rows.GetLength(0)
        RamkiGrupujace2(g, IIf(Nr > 0, CStr(Nr), ""), Caption, y, RamkaWysokosc * n, Width)
        Dim x1 As Integer = Width \ 4
        For i As Integer = 0 To n - 1
            RamkaPojedyncza(g, Rows(i, 0), 0, x1, y, enWypelnienie.Lekkie)
            RamkaPojedyncza(g, enStandardFont.Tekst8B, Rows(i, 1), x1, Width, y)
            RamkaAddWysokosc(y)
        Next
    End Sub

    ''' <summary>The firm's name and address (and NIP, REGON) in small print at the top left.</summary>
    Protected Sub KadryFirmaShort(ByVal g As Graphics, ByVal y As Integer, ByVal NipRegon As Boolean)
        Dim f As New Firma(False)
        DrawString(g, f.Nazwa, Fonts(enStandardFont.Tekst8B), Brushes.Black, 0, y, HorizontalAlignment.Left)
        DrawString(g, AdresFirmy(f), Fonts(enStandardFont.Tekst6), Brushes.Black, 0, y, HorizontalAlignment.Left)
        If NipRegon Then DrawString(g, "NIP: " & f.Nip & "   REGON: " & f.Regon, Fonts(enStandardFont.Tekst6), Brushes.Black, 0, y, HorizontalAlignment.Left)
    End Sub

    ''' <summary>The firm's name and address for a letter head.</summary>
    Protected Sub KadryFirmaAdresShort(ByVal g As Graphics, Optional ByVal y As Integer = 0)
        KadryFirmaShort(g, y, False)
    End Sub

    ''' <summary>The firm's data block; y moves below it.</summary>
    Protected Sub KadryFirma(ByVal g As Graphics, ByRef y As Integer, ByVal Nr As Integer, ByVal Caption As String)
        Dim f As New Firma(False)
        DaneBlok(g, y, Nr, Caption, New String(,) {{"Nazwa", f.Nazwa}, {"Adres", AdresFirmy(f)}, {"NIP / REGON", f.Nip & " / " & f.Regon}}, PageWidth)
    End Sub

    ''' <summary>The firm's data block with its REGON and representative.</summary>
    Protected Sub KadryFirma2(ByVal g As Graphics, ByRef y As Integer, ByVal Nr As Integer, ByVal Caption As String)
        Dim f As New Firma(False)
        DaneBlok(g, y, Nr, Caption, New String(,) {{"Nazwa", f.Nazwa}, {"Adres", AdresFirmy(f)}, {"NIP", f.Nip}, {"REGON", f.Regon}, {"Reprezentant", f.Przedstawiciel}}, PageWidth)
    End Sub

    ''' <summary>The firm's stamp: a framed box with name, address and NIP; y moves below it.</summary>
    Protected Sub FirmaPieczec(ByVal g As Graphics, ByRef y As Integer)
        Dim f As New Firma(False)
        Dim top As Integer = y
        y += 4
        DrawString(g, f.Nazwa, Fonts(enStandardFont.Tekst8B), Brushes.Black, 105, y, HorizontalAlignment.Center)
        DrawString(g, AdresFirmy(f), Fonts(enStandardFont.Tekst8), Brushes.Black, 105, y, HorizontalAlignment.Center)
        DrawString(g, "NIP: " & f.Nip & "  REGON: " & f.Regon, Fonts(enStandardFont.Tekst6), Brushes.Black, 105, y, HorizontalAlignment.Center)
        y += 4
        If Not WydrukBezRamek Then g.DrawRectangle(Pens.Black, 0, top, 210, y - top)
        DrawString(g, "(pieczęć firmy)", Fonts(enStandardFont.Tekst6), Brushes.Gray, 105, y, HorizontalAlignment.Center)
    End Sub

    ''' <summary>The firm's name and address as a short stamp at the left; y moves below it.</summary>
    Protected Sub FirmaPieczecShort(ByVal g As Graphics, ByRef y As Integer)
        Dim f As New Firma(False)
        DrawString(g, f.Nazwa, Fonts(enStandardFont.Tekst8B), Brushes.Black, 0, y, HorizontalAlignment.Left)
        DrawString(g, AdresFirmy(f), Fonts(enStandardFont.Tekst8), Brushes.Black, 0, y, HorizontalAlignment.Left)
    End Sub

    ''' <summary>An employee's data block for a work certificate (names, birth, PESEL).</summary>
    Protected Sub KadryPracownikSP(ByVal g As Graphics, ByVal PracID As Long, ByRef y As Integer, ByVal Nr As Integer, ByVal Caption As String)
        KadryPracownikDO(g, PracID, y, Nr, Caption, True)
    End Sub

    ''' <summary>An employee's data block; y moves below it.</summary>
    Protected Sub KadryPracownik(ByVal g As Graphics, ByVal PracID As Long, ByRef y As Integer, Optional ByVal Nr As Integer = 0, Optional ByVal Caption As String = "DANE OSOBY")
        KadryPracownikLong(g, PracID, y, Nr, Caption, PageWidth)
    End Sub

    Protected Sub KadryPracownikLong(ByVal g As Graphics, ByVal PracID As Long, ByRef y As Integer, ByVal Nr As Integer, ByVal Caption As String, ByVal Width As Integer)
        Dim p As New Logic.Kadry.cPracownik(PracID)
        DaneBlok(g, y, Nr, Caption, New String(,) {{"Imię i nazwisko", p.Imie & " " & p.Nazwisko}, {"PESEL", Tekst(p.Field("pesel", ""))}, {"Adres", AdresPracownika(p)}}, Width)
    End Sub

    ''' <summary>An employee's data block with the date of birth (Urodzenie) where asked.</summary>
    Protected Sub KadryPracownikDO(ByVal g As Graphics, ByVal PracID As Long, ByRef y As Integer, ByVal Nr As Integer, ByVal Caption As String, ByVal Urodzenie As Boolean)
        Dim p As New Logic.Kadry.cPracownik(PracID)
        If Urodzenie Then
            Dim d As Object = p.Field("dataurodz", "")
            DaneBlok(g, y, Nr, Caption, New String(,) {{"Imię i nazwisko", p.Imie & " " & p.Nazwisko}, {"PESEL", Tekst(p.Field("pesel", ""))}, {"Data urodzenia", IIf(IsDate(d), Format(d, "yyyy-MM-dd"), "")}, {"Adres", AdresPracownika(p)}}, PageWidth)
        Else
            KadryPracownikLong(g, PracID, y, Nr, Caption, PageWidth)
        End If
    End Sub

    ''' <summary>Name and address of an employee above a statement, at the top left; y moves below.</summary>
    Protected Sub KadryPracownikPodpis(ByVal g As Graphics, ByVal PracID As Long, ByRef y As Integer)
        Dim p As New Logic.Kadry.cPracownik(PracID)
        DrawString(g, p.Imie & " " & p.Nazwisko, Fonts(enStandardFont.Tekst10B), Brushes.Black, 0, y, HorizontalAlignment.Left)
        DrawString(g, AdresPracownika(p), Fonts(enStandardFont.Tekst8), Brushes.Black, 0, y, HorizontalAlignment.Left)
        DrawString(g, "(imię i nazwisko, adres)", Fonts(enStandardFont.Tekst6), Brushes.Gray, 0, y, HorizontalAlignment.Left)
    End Sub

End Class
