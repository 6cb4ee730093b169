' Prints the detailed employment conditions of one employee from a text template. ReplaceZMienne
' fills the template's asterisk-delimited placeholders from the record selected by currentid. Init
' names the output after the employee and the firm. The title section stacks firm data, the
' heading and employee data, and each detail pass prints the text entry at CurrentDetail. The
' header shows the firm's city and _DataDokumentu, which only ReplaceZMienne sets, so that date is
' correct only once a replacement has run.
Imports Lanlerix.Common.Xml.Dictionary
Imports Lanlerix.Common.ADONET

Public Class prPracownicySWZ
    Inherits prFromFileReplace

    ''' <summary>
    ''' Holds the Date default until ReplaceZMienne copies the record's DATA column into it.
    ''' </summary>
    Private _DataDokumentu As Date

    Public Sub New()
        ' 290 units fit the firm block, the heading between two rules, and the employee block
        ' below it.
        Section(Print.enSections.Title) = 290
        Section(Print.enSections.Summary) = 35
    End Sub

    Public Overrides Sub Init()

        MyBase.Init()


        Dim pracownik As New Logic.Kadry.cPracownik(prt_PracID)
        Dim f As New Logic.Firma(False)

        ' Yields a name of the form employee_firm_SWZ, built from the two Name_File and
        ' NazwaSkrocona_File properties.
        DocumentName = pracownik.Name_File & "_" & f.NazwaSkrocona_File & "_SWZ"

    End Sub


    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)

        Dim f As New Logic.Firma(False)

        ' The Date is joined to the city by string conversion, so its format follows the current
        ' culture.
        Dim s As String = f.Miasto & ", " & _DataDokumentu
        ' An x of PageWidth with right alignment puts the text flush against the right edge of the
        ' page.
        Me.DrawString(g, s, Fonts(Print.enStandardFont.Tekst10), Brushes.Black, PageWidth, 0, Windows.Forms.HorizontalAlignment.Right)

    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim yy As Integer
        KadryFirma(g, yy, 0, "Dane firmy")
        yy += 15

        g.DrawLine(Pens.DarkBlue, 0, yy, PageWidth, yy)
        yy += 10

        Title(g, "SZCZEGÓŁOWE  WARUNKI ZATRUDNIENIA", yy)
        yy += 10

        g.DrawLine(Pens.DarkBlue, 0, yy, PageWidth, yy)
        yy += 10

        KadryPracownik(g, prt_PracID, yy, 0, "Dane pracownika")

    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        ' Each detail pass prints only the text entry at CurrentDetail, starting from the origin
        ' of the section.
        DrawString(g, Me.Text(CurrentDetail), Fonts(Print.enStandardFont.Tekst8), 0, 0, Windows.Forms.HorizontalAlignment.Left)
    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        Dim yy As Integer = 15
        ' The employee and employer labels are placed at one quarter and three quarters of the
        ' page width.
        Podpisy(g, "(data i podpis pracownika)", "(podpis pracodawcy)", yy, PageWidth / 4, PageWidth / 4 * 3, 50)
    End Sub

    Protected Overrides Function ReplaceZMienne(ByVal val As String) As String

        ' Every call reloads the record and the dictionary, so each template string is filled from
        ' current data. An id with no matching row makes Rows(0) throw.
        Dim currentid As Long = Parameters("currentid", "")

        Dim swz As New Logic.Kadry
        Dim dr As DataRow = swz.SWZGet(currentid).Rows(0)

        ' Maps stored codes for the working-time system and the shift system to printable names.
        Dim dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")

        _DataDokumentu = dr("DATA")

        ' Seven flags, at indexes 0 to 6, read from the columns czaspracy_tydzien_1 through
        ' czaspracy_tydzien_7.
        Dim tydzien(6) As Boolean
        Dim liczba As Integer = 0
        Dim pierwszy As Integer = -1
        Dim ostatni As Integer = -1

        ' pierwszy is the first working day. ostatni is the day before the first non-working
        ' day after pierwszy, so only the first run of working days forms the range, while liczba counts
        ' every working day. Example: Monday–Friday set gives pierwszy 0, ostatni 4, liczba 5.
        For i As Integer = 0 To 6
            tydzien(i) = dr("czaspracy_tydzien_" & (i + 1))
            If tydzien(i) = True Then
                liczba += 1
                If pierwszy = -1 Then
                    pierwszy = i
                End If
            Else
                If ostatni = -1 AndAlso pierwszy <> -1 Then
                    ostatni = i - 1
                End If
            End If
        Next

        ' No day is off after the first working day, so the range ends on the seventh day.
        ' Days off before the first working day leave ostatni at -1, so it also ends up here as 6.
        If ostatni = -1 Then
            ostatni = 6
        End If

        ' Shifts the 0-based range to 1-based day numbers, so 0 to 4 becomes
        ' DzienTygodniaNazwa(1)-DzienTygodniaNazwa(5). With no working days, pierwszy stays -1 and
        ' the first call receives 0.
        Dim tydzien2 As String = Common.Utility.DzienTygodniaNazwa(pierwszy + 1) & "-" & Common.Utility.DzienTygodniaNazwa(ostatni + 1)

        Dim RegulaminPracy As String
        If dr("regulaminpracy") = False Then
            RegulaminPracy = "w związku z faktem, że pracodawca nie ma obowiązku ustalenia regulaminu pracy"
        Else
            RegulaminPracy = "zgodnie z regulaminem pracy obowiązującym u pracodawcy"
        End If
        ' Each placeholder has an asterisk on both sides. So *system* cannot match inside
        ' *systemzmian*, and *czaspracy_tydzien* cannot match inside *czaspracy_tydzien1*, which
        ' makes the order of replacements irrelevant.
        val = val.Replace("*system*", dic.GetName("swz.system.czasu.pracy", dr("czaspracy_typ")))

        ' The pattern ##0.00 keeps two decimals and at least one integer digit, so 8 becomes 8.00,
        ' with the culture's decimal separator.
        val = val.Replace("*czaspracy_dzien*", Format(CDec(dr("czaspracy_dzien")), "##0.00"))
        val = val.Replace("*czaspracy_tydzien*", Format(CDec(dr("czaspracy_tydzien")), "##0.00"))
        val = val.Replace("*czaspracy_tydzien1*", liczba)
        val = val.Replace("*czaspracy_tydzien2*", tydzien2)
        val = val.Replace("*czaspracy_miesiac*", dr("czaspracy_miesiac"))
        val = val.Replace("*wynagrodzenie_ileraz*", dr("wynagrodzenie_ileraz"))

        ' The pattern ### rounds to a whole number, so 26.4 becomes 26, and a zero formats as an
        ' empty string.
        val = val.Replace("*Urlop*", Format(CDec(dr("Urlop")), "###"))

        val = val.Replace("*okreswypowiedzenia*", dr("okreswypowiedzenia"))

        val = val.Replace("*regulaminpracy*", RegulaminPracy)

        val = val.Replace("*poranocna_GodzOd*", dr("poranocna_GodzOd"))
        val = val.Replace("*poranocna_GodzDo*", dr("poranocna_GodzDo"))

        val = val.Replace("*wynagrodzenie_dzien*", dr("wynagrodzenie_dzien"))
        val = val.Replace("*wynagrodzenie_godzina*", dr("wynagrodzenie_godzina"))

        val = val.Replace("*systemzmian*", dic.GetName("swz.czas.pracy.zmiany", dr("czaspracy_system")))

        Dim sk As String = ""

        ' Code 0 prints one time range, 1 prints two shifts and 2 prints three shifts, each
        ' further shift on a new line indented by three spaces. Any other code replaces the
        ' placeholder with an empty string.
        Select Case CInt(dr("czaspracy_system"))
            Case 0
                sk = "Od godz: " & dr("czaspracy_GodzOd") & " do " & dr("czaspracy_GodzDo")
            Case 1
                sk = "I zmiana : od godz: " & dr("czaspracy_GodzOd") & " do " & dr("czaspracy_GodzDo") & vbCrLf
                sk = sk & "   II zmiana: od godz: " & dr("czaspracy_GodzOd2") & " do " & dr("czaspracy_GodzDo2")
            Case 2
                sk = "I zmiana : " & " od godz: " & dr("czaspracy_GodzOd") & " do " & dr("czaspracy_GodzDo") & vbCrLf
                sk = sk & "   II zmiana: " & " od godz: " & dr("czaspracy_GodzOd2") & " do " & dr("czaspracy_GodzDo2") & vbCrLf
                sk = sk & "   III zmiana:" & " od godz: " & dr("czaspracy_GodzOd3") & " do " & dr("czaspracy_GodzDo3")
        End Select

        val = val.Replace("*systemzmiangodz*", sk)

        ' The flag picks between the two phrases, and a null marking column is printed as blank.
        val = val.Replace("*UkladZbiorowyJest*", IIf(dr("ukladzbiorowy"), "jest", "nie jest"))
        val = val.Replace("*UkladZbiorowyOznaczenie*", CorrectNull(dr("ukladzbiorowyoznaczenie"), ""))


        Return val
    End Function
    Public Overrides Function RequiredParameters() As String()
        ' Only currentid is required. The employee shown in the title and file name comes from
        ' prt_PracID instead.
        Return {"currentid"}
    End Function
End Class
