''' <summary>
''' Prints an employee's yearly earnings card on landscape paper. Init reads the "pracid" and "rok"
''' parameters, sets the file name and titles, and loads the table from KartaWynagrodzen using the
''' three public Uwzglednij fields, so those fields must be set before Init runs. PageInit lays out
''' thirteen columns (month, eleven amounts, a date) to match ReportHeaders2. The print overrides
''' put firm data, titles and employee data in the title section and three signature boxes in the
''' summary.
''' </summary>
Public Class prPlaceKartaWynagrdzen
    Inherits prReportBase

    Private PlaceLogic As New Logic.Place

    Dim _PracID As Long
    Dim _rok As Integer

    Public Sub New()
        Me.priv_Print.DefaultPageSettings.Landscape = True
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 9, FontStyle.Regular)
        Reportww = 18

        ' Section heights follow from the 18-unit row height: Title 280 + 18 = 298, StartPage two
        ' rows (36), Detail one row, and Summary 70 for the signature boxes drawn at level 60.
        Me(Print.enSections.Title) = 280 + Reportww
        Me(Print.enSections.StartPage) = Reportww * 2
        Me(Print.enSections.Detail) = Reportww
        Me(Print.enSections.Summary) = 70
    End Sub

    Public Enum enPodatekZryczaltowany
        Nie
        Tak
        Nierezydent
    End Enum

    Public UwzglednijPlace As Boolean = True
    Public UwzglednijUmowy As Boolean = True
    Public UwzglednijUmowyPodatekZryczaltowany As enPodatekZryczaltowany = enPodatekZryczaltowany.Nie

    Public Overrides Sub Init()
        MyBase.Init()

        Me.ReportHeaders1 = New String() {"", "Kwoty"}
        Me.ReportHeaders2 = New String() {"Miesiąc", "Przychód", "Koszty uzysk.", "Składki ZUS", "Dochód", "Dochód narast.", "Podst.nalicz.pod.", "Podatek nalicz.", "Ulga podatk.", "Skł. zdrowotne", "Skł.zdrow.odlicz.", "Zal. na Podatek", "Data przek."}

        _PracID = Parameters("pracid", "")
        _rok = Parameters("rok", "")

        Dim pra As New Logic.Kadry.cPracownik(_PracID)
        Dim firma As New Logic.Firma(False)
        DocumentName = pra.Name_File & "_" & firma.NazwaSkrocona_File & "_karta_wynagrodzen"

        Dim st As String = ""
        ' When both flags are set, the combined subtitle is used; otherwise a True UwzglednijPlace
        ' wins. When UwzglednijPlace is False, the text is picked by
        ' UwzglednijUmowyPodatekZryczaltowany alone, whatever UwzglednijUmowy holds.
        If UwzglednijPlace And UwzglednijUmowy Then
            st = "Dla płac i umów"
        Else
            If UwzglednijPlace Then
                st = "Dla płac"
            Else
                If UwzglednijUmowyPodatekZryczaltowany = enPodatekZryczaltowany.Tak Then
                    st = "Dla umów - podatek zryczałtowany"
                Else
                    If UwzglednijUmowyPodatekZryczaltowany = enPodatekZryczaltowany.Nierezydent Then
                        st = "Dla umów - nierezydent"
                    Else
                        st = "Dla umów"
                    End If
                End If
            End If
        End If

        Me.ReportTitles = New String() {"KARTA WYNAGRODZEŃ PRACOWNIKA ZA " & CStr(_rok), st}

        Dim dt As DataTable
        dt = Me.PlaceLogic.KartaWynagrodzen(_PracID, _rok, UwzglednijPlace, UwzglednijUmowy, UwzglednijUmowyPodatekZryczaltowany)
        If dt.Rows.Count > 0 Then
            ' Only the second column of the last row is tested, and zero there is read as no
            ' earnings for the year. Answering No leaves ReportData as Nothing. A table with no
            ' rows skips the question entirely.
            If dt.Rows(dt.Rows.Count - 1)(1) = 0 Then
                If MsgBox("Nie ma wynagrodzeń w danym roku." + vbCrLf + "Drukować pustą kartę wynagrodzeń", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pytanie") = MsgBoxResult.No Then
                    Me.ReportData = Nothing
                    Exit Sub
                End If
            End If
        End If
        Me.ReportData = dt
    End Sub

    ''' <summary>
    ''' Empty body; the empty-year case is handled by the question asked in Init.
    ''' </summary>
    Protected Overrides Sub MessageBrakDanych()
    End Sub

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        Dim cw(13) As Integer
        Dim fmt(12) As Print.enFmt
        Dim align(12) As ContentAlignment
        cw(0) = 0
        cw(1) = 50

        fmt(0) = Print.enFmt.enString
        align(0) = ContentAlignment.MiddleCenter
        ' cw holds 14 boundaries for 13 columns: month from 0 to 50, then eleven 85-wide amount
        ' columns ending at 50 + 11 × 85 = 985, and the date column from 985 to PageWidth.
        For i As Integer = 2 To 12
            cw(i) = cw(i - 1) + 85
            fmt(i - 1) = Print.enFmt.enDecimal
            align(i - 1) = ContentAlignment.MiddleRight
        Next
        cw(13) = PageWidth
        fmt(12) = Print.enFmt.enDate
        align(12) = ContentAlignment.MiddleCenter

        Me.ReportColsWidth = cw
        Me.ReportFmt = fmt
        Me.ReportAlignment = align

        ' Upper header row: the blank header spans the month column and "Kwoty" spans everything
        ' from 50 to PageWidth.
        Me.ReportHeadersWidth = New Integer() {0, cw(1), cw(13)}
    End Sub
    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintMiastoData(g)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim level As Integer = 0
        KadryFirma2(g, level, 0, "DANE FIRMY")
        level += 10
        g.DrawLine(Pens.DarkBlue, 0, level, Me.PageWidth, level)
        level += 10
        Title(g, Me.ReportTitles, level)
        level += 10
        g.DrawLine(Pens.DarkBlue, 0, level, Me.PageWidth, level)
        level += 10
        KadryPracownikLong(g, _PracID, level, 0, "Dane pracownika", 980)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"pracid", "rok"}
    End Function

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        Dim level As Integer = 60
        Me.Podpisy(g, "Sporządził", level + 0, 150, 50)
        Me.Podpisy(g, "Sprawdził", level + 0, 500, 50)
        Me.Podpisy(g, "Zatwierdził", level + 0, 900, 50)

    End Sub

End Class
