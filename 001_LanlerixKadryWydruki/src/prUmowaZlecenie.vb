' Prints a civil-law contract for one record chosen by the "currentid" parameter. PrintDetail
' loads the record and picks a title, party wording and signature labels by contract type. It then
' reads a text template from disk, lets FillZMienne replace its placeholders, and prints the
' template line by line inside a frame. The vertical position py is passed through every drawing
' call, so each block lands below the offsets added before it.
Imports Lanlerix.Kadry.Logic
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text


Public Class prUmowaZlecenie
    Inherits prHFBase

    Public Sub New()
        MyBase.New()
        Me.DocumentName = "Umowa zlecenie"
        ' Header and title sections are switched off, and PrintHeader is left empty, so the page
        ' starts with the blue rule drawn in PrintDetail.
        Me.Item(Print.enSections.Header) = Print.enSectionBehavior.DoNotPrint
        Me.Item(Print.enSections.Title) = Print.enSectionBehavior.DoNotPrint
    End Sub
    Protected Overrides Sub PrintHeader(g As System.Drawing.Graphics)

    End Sub
    ''' <summary>
    ''' Draws the whole contract from top to bottom on one page, advancing py by fixed steps after
    ''' each block.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As Drawing.Graphics)
        MyBase.PrintDetail(g)
        Dim i As Integer
        Dim PlaceLogic As New Place
        ' RequiredParameters asks for currentid; its value must convert to Long, because CLng
        ' raises an exception on the empty default.
        Dim CurrentID As Long = CLng(Me.Parameters("currentid", ""))
        Dim Umowa As Place.structUmowaZlecenie = PlaceLogic.UmowyZleceniaGet(CurrentID)

        Dim Zleceniobiorca As String
        Dim ZleceniodawcaOpisStrony1, ZleceniodawcaOpisStrona2, ZleceniobiorcaOpisStrona1 As String
        Dim a() As String
        Dim Rodzaj As Place.enUmowaZleceiaTyp = Umowa.Rodzaj


        Dim py As Integer = 0
        g.DrawLine(Pens.DarkBlue, 0, py, Me.PageWidth, py)
        py += 5

        ' There is no Case Else here, so a type not listed draws no title but still gets the rules
        ' above and below.
        Select Case Rodzaj
            Case Place.enUmowaZleceiaTyp.UmowaZlecenie
                Title(g, "U M O W A  -  Z L E C E N I E", py)

            Case Place.enUmowaZleceiaTyp.UmowaODzielo
                Title(g, "U M O W A  O   D Z I E Ł O", py)
            Case Place.enUmowaZleceiaTyp.UmowaODzieloWrazZPrawami
                Title(g, New String() {"UMOWA O DZIEŁO", "WRAZ Z PRZENIESIENIEM PRAW AUTORSKICH"}, py)
            Case Place.enUmowaZleceiaTyp.UmowaUdzialOrganachStanowiacych
                Title(g, New String() {"UMOWA O UDZIAŁ W PRACACH", "ORGANÓW STANOWIĄCYCH OSÓB PRAWNYCH"}, py)
            Case Place.enUmowaZleceiaTyp.KontraktMenadzerski
                Title(g, "KONTRAKT MENADŻERSKI", py)
        End Select
        py += 5
        g.DrawLine(Pens.DarkBlue, 0, py, Me.PageWidth, py)
        py += 10
        DrawString(g, "Zawarta w dniu: " + Umowa.DATAZawarcia + ", pomiędzy:", 0, py, HorizontalAlignment.Left)
        ' Empty defaults mean an unlisted type prints blank description lines instead of failing.
        ZleceniodawcaOpisStrony1 = "" : ZleceniodawcaOpisStrona2 = ""
        ZleceniobiorcaOpisStrona1 = "" : Zleceniobiorca = ""

        Select Case Rodzaj
            Case Place.enUmowaZleceiaTyp.UmowaZlecenie
                ZleceniodawcaOpisStrony1 = "Dane zleceniodawcy"
                ZleceniodawcaOpisStrona2 = "zwanym w treści umowy ZLECENIODAWCĄ, a Panem - Panią :"
                ZleceniobiorcaOpisStrona1 = "Dane zleceniobiorcy"
                Zleceniobiorca = "zwanym dalej ZLECENIOBIORCĄ, o następujacej treści"
            Case Place.enUmowaZleceiaTyp.UmowaODzielo, Place.enUmowaZleceiaTyp.UmowaODzieloWrazZPrawami
                ZleceniodawcaOpisStrony1 = "Dane zamawiającego"
                ZleceniodawcaOpisStrona2 = "zwanym w treści umowy ZAMAWIAJĄCYM, a Panem - Panią :"
                ZleceniobiorcaOpisStrona1 = "Dane wykonawcy"
                Zleceniobiorca = "zwanym dalej WYKONAWCĄ, o następujacej treści"
            Case Place.enUmowaZleceiaTyp.UmowaUdzialOrganachStanowiacych
                ZleceniodawcaOpisStrony1 = "Dane firmy"
                ZleceniodawcaOpisStrona2 = "zwanym w treści umowy FIRMĄ, a Panem - Panią :"
                ZleceniobiorcaOpisStrona1 = "Dane członka organu stanowiącego"
                Zleceniobiorca = "zwanym dalej CZŁONKIEM ORGANU STANOWIĄCEGO, o następujacej treści"
            Case Place.enUmowaZleceiaTyp.KontraktMenadzerski
                ZleceniodawcaOpisStrony1 = "Dane firmy"
                ZleceniodawcaOpisStrona2 = "zwanym w treści umowy FIRMĄ, a Panem - Panią :"
                ZleceniobiorcaOpisStrona1 = "Dane wykonawcy"
                Zleceniobiorca = "zwanym dalej WYKONAWCĄ, o następujacej treści"
        End Select


        py += 5
        Me.KadryFirma(g, py, 0, ZleceniodawcaOpisStrony1)
        py += 5
        DrawString(g, ZleceniodawcaOpisStrona2, 0, py, HorizontalAlignment.Left)
        py += 5

        'ZLECENIOBIORCA
        KadryPracownik(g, Umowa.PracID, py, 0, ZleceniobiorcaOpisStrona1)
        py += 5
        DrawString(g, Zleceniobiorca, 0, py, HorizontalAlignment.Left)
        py += 5

        'tresc umowy
        Me.StandardFont = Me.Fonts(Print.enStandardFont.Tekst10)

        '------------------------------------------
        Dim common As New Logic.Common
        ' The template is chosen by type minus one, e.g. a Rodzaj of 3 reads "umowa2.txt". The
        ' folder string is joined without a separator, so it must already end with one.
        Dim path As String = common.GetDocumentTemplatesPath + "umowa" + CStr(Rodzaj - 1) + ".txt"
        ' Code page windows-1250 is needed to read the Polish characters in the template
        ' correctly.
        Dim r As TextReader = New StreamReader(path, System.Text.Encoding.GetEncoding("windows-1250"))
        Dim str As String
        str = r.ReadToEnd : r.Close()


        'zamiana zmiennych
        FillZMienne(str, Umowa)

        ' Dropping LF and splitting on CR turns each CRLF, including those added by StringDivide,
        ' into one printed line. A template with LF-only line ends would print as a single line.
        str = str.Replace(vbLf, "")
        a = str.Split(ControlChars.Cr)

        ' The frame height of 19 per line matches the 19-unit step of the loop below, so the frame
        ' encloses exactly the printed lines.
        RamkiGrupujace2(g, "", "Treść umowy", py, 19 * a.Length, 680)
        'wypisz tresc umowy
        For i = 0 To a.Length - 1
            Me.DrawString(g, a(i), 26, py + 0, HorizontalAlignment.Left)
            py += 19
        Next


        '------------------------------------------


        'dolne dwa
        py += 60

        ' Only the two listed types get their own signature labels. Every other type, including
        ' both work-contract types, uses the client/contractor wording.
        Select Case Rodzaj
            Case Place.enUmowaZleceiaTyp.UmowaUdzialOrganachStanowiacych
                'spolka/czlonek organu stanowiacego
                Podpisy(g, "spółka", "członek", py, PageWidth / 4, PageWidth / 4 * 3, 50)
            Case Place.enUmowaZleceiaTyp.KontraktMenadzerski
                Podpisy(g, "firma", "wykonawca", py, PageWidth / 4, PageWidth / 4 * 3, 50)
            Case Else
                Podpisy(g, "podpis i pieczęć Zleceniodawcy", "podpis Zleceniobiorcy", py, PageWidth / 4, PageWidth / 4 * 3, 50)
        End Select
    End Sub
    Private Sub FillZMienne(ByRef str As String, ByVal Umowa As Place.structUmowaZlecenie)
        ' The subject is wrapped at 78 characters so that long text becomes several template
        ' lines.
        str = str.Replace("*temat*", StringDivide(Umowa.Temat, 78))
        str = str.Replace("*data0*", Umowa.DataOD)
        str = str.Replace("*data1*", Umowa.DataDo)
        ' Gives an empty string when the contract is subject to ZUS and "nie" otherwise, so the
        ' template sentence reads as its negation.
        str = str.Replace("*zus*", IIf(Umowa.PodlegaZus, "", "nie"))
        str = str.Replace("*wynagrodzenie*", Umowa.WynagrodzenieOpis)

    End Sub
    ''' <summary>
    ''' Greedy word wrap that appends CRLF after every piece, including the last. Example with
    ''' Length 5 and "ab cd efg": the character at 5 is a space, so "ab cd" is emitted. The
    ''' remainder "efg" is shorter than 5 and is emitted whole. An empty value returns "".
    ''' </summary>
    Private Function StringDivide(ByVal value As String, ByVal Length As Integer) As String
        Dim ret As String = ""
        Dim Pos As Integer = 0
        Do While value.Length > 0

            Pos = Length
            If Pos > value.Length - 1 Then ret = ret + value + vbCrLf : value = "" : Exit Do
            ' Scans back from Pos for a space; Pos stops at 0 when none is found.
            Do While (Not value.Substring(Pos, 1) = " ") And Pos > 0
                Pos -= 1
            Loop

            ' With no space in the window, the word is cut hard at Length characters and no
            ' character is skipped.
            If Pos = 0 Then
                ret = ret + value.Substring(0, Length) + vbCrLf
                value = value.Substring(Length)
            Else
                ret = ret + value.Substring(0, Pos) + vbCrLf
                value = value.Substring(Pos + 1)
            End If
        Loop

        Return ret
    End Function
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"currentid"}
    End Function
End Class
