' Prints a payroll list in one of five layouts chosen by the constructor's nRodzaj: the full list
' with totals, per-employee slips, large one-per-page slips, or totals only. Init loads the rows
' and the list header, then by list type sets orientation, the grid shape (DetailRows lines by
' Columns columns), ColumnsZawartosc mapping each grid position to a valN field, and the section
' heights. PageInit turns Columns into column boundaries; headers, details and totals are all
' drawn by DrawDetailHeader or DrawDetail through GetValH and GetVal. Init must therefore run
' before PageInit and every print call.
Imports Lanlerix.Common
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Kadry.Logic.Kadry

Public Class prPlaceListaPlac
    Inherits prReportBase

    Private PlaceLogic As New Logic.Place

    Private _ListaID As Long

    Private _Rodzaj As enRodzaj
    Private ReadOnly Property Rodzaj() As enRodzaj
        Get
            Return _Rodzaj
        End Get
    End Property
    Public Sub New(ByVal nRodzaj As Integer)
        ' nRodzaj is converted implicitly to enRodzaj, so it is expected to be 0–4; the section
        ' heights it selects are set later, in Init.
        _Rodzaj = nRodzaj
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)
        Reportww = 18
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"currentid"}
    End Function

    Protected Overrides ReadOnly Property WydrukBezRamek() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Sub Init()
        Dim firma As New Logic.Firma(False)
        DocumentName = firma.NazwaSkrocona_File & "_lista_plac"
        _ListaID = Parameters("currentid", "")
        Me.ReportData = PlaceLogic.ListaPlacGetDetail(_ListaID)

        Me.Lista = PlaceLogic.ListaPlacGet(_ListaID)

        ' Orientation: UmowaZlecenie lists are always landscape, type 1000 takes it from the
        ' list's Orient (0 means portrait), and every other type takes it from the
        ' "orientacja.pionowa" parameter.
        Select Case Me.Lista.DefListaTyp()
            Case Logic.Place.enListaPlacTyp.UmowaZlecenie
                Me.OrientacjaPionowa = False

                Me.priv_Print.DefaultPageSettings.Landscape = True
            Case 1000
                Me.OrientacjaPionowa = IIf(Me.Lista.Orient = 0, True, False)
                Me.priv_Print.DefaultPageSettings.Landscape = Not Me.OrientacjaPionowa
            Case Else
                Me.OrientacjaPionowa = Parameters("orientacja.pionowa", "")
                Me.priv_Print.DefaultPageSettings.Landscape = Not Me.OrientacjaPionowa
        End Select


        Select Case Me.Lista.DefListaTyp()
            Case Logic.Place.enListaPlacTyp.ListaPlac
                DetailRows = 3
                Columns = 10
                ' Values are laid out column by column: with DetailRows 3, printed column k holds
                ' positions 3k+1 to 3k+3, so these 30 entries fill 10 columns.
                Me.ColumnsZawartosc = New Integer() {1, 2, 3, 4, _
                                                     5, 6, 7, 8, _
                                                     9, 10, 11, 12, _
                                                     13, 14, 15, 16, _
                                                     17, 18, 19, 20, _
                                                     21, 22, 23, 24, _
                                                     25, 26, 27, 28, _
                                                     29, 30}
            Case Logic.Place.enListaPlacTyp.Premia
                DetailRows = 2
                Columns = 10
                ' With two lines per column, the swapped 4 and 3 make the second column show val4
                ' above val3.
                Me.ColumnsZawartosc = New Integer() {1, 2, 4, 3, _
                                                     5, 6, 7, 8, _
                                                     9, 10, 11, 12, _
                                                     13, 14, 15, 16, _
                                                     17, 18, 19, 20}
            Case Logic.Place.enListaPlacTyp.Rachunek
                DetailRows = 4
                Columns = 10
                Me.ColumnsZawartosc = New Integer() {1, 2, 3, 4, _
                                                     5, 6, 7, 8, _
                                                     9, 10, 11, 12, _
                                                     13, 14, 15, 16, _
                                                     17, 18, 19, 20, _
                                                     21, 22, 23, 24, _
                                                     25, 26, 27, 28, _
                                                     29, 30, 31, 32, _
                                                     33, 34, 35, 36, _
                                                     37, 38, 39, 40}
            Case Logic.Place.enListaPlacTyp.UmowaZlecenie
                DetailRows = 4
                Columns = 14
                ' The trailing zeros leave positions 55 and 56 empty; with 4 lines and 14 columns
                ' those are the last column's bottom two lines, which DrawDetailHeader labels
                ' "Data" and "Podpis".
                Me.ColumnsZawartosc = New Integer() {1, 2, 3, 4, _
                                                     5, 6, 7, 8, _
                                                     9, 10, 11, 12, _
                                                     13, 14, 15, 16, _
                                                     17, 18, 19, 20, _
                                                     21, 22, 23, 24, _
                                                     25, 26, 27, 28, _
                                                     29, 30, 31, 32, _
                                                     33, 34, 35, 36, _
                                                     37, 38, 39, 40, _
                                                     41, 42, 43, 44, _
                                                     45, 46, 47, 48, _
                                                     49, 50, 51, 52, _
                                                     53, 54, 0, 0}
                Me.priv_Print.DefaultPageSettings.Landscape = Not Me.OrientacjaPionowa
            Case Logic.Place.enListaPlacTyp.Zasilek
                DetailRows = 1
                Columns = 12
                ' One line of twelve columns; val4 and val5 are not shown.
                Me.ColumnsZawartosc = New Integer() {1, 2, 3, 6, _
                                                     7, 8, 9, 10, _
                                                     11, 12, 13, 14}
            Case 1000
                DetailRows = Me.Lista.Rows
                ' Columns ends up as the ceiling of Cols / Rows. For Cols 10 and Rows 3, 10 / 3
                ' rounds to 3, and 3 × 3 < 10 adds one, giving 4. For Cols 11, 11 / 3 rounds to 4
                ' and nothing is added.
                Columns = Me.Lista.Cols / Me.Lista.Rows
                If Columns * Me.Lista.Rows < Me.Lista.Cols Then
                    Columns += 1
                End If
                ' ReDim gives Cols + 1 entries; positions 1..Cols map to val1..valCols and the
                ' extra last entry stays 0.
                ReDim Me.ColumnsZawartosc(Me.Lista.Cols)
                Dim i As Integer
                For i = 1 To Me.Lista.Cols
                    Me.ColumnsZawartosc(i - 1) = i
                Next

        End Select

        ' PrintTitle draws its closing line at Title - 5 (StartPage - 5 in OdcinkiDuze), so the title height also places that
        ' line.
        Me(Print.enSections.Header) = 35
        Me(Print.enSections.Title) = 60

        Select Case _Rodzaj
            Case enRodzaj.ListaPlac 'lista płac
                ' One grid per row, and StartPage holds one header grid. Summary holds the totals
                ' grid plus 60 units for the signatures drawn 50 below it.
                Me(Print.enSections.StartPage) = DetailRows * Reportww
                Me(Print.enSections.Detail) = DetailRows * Reportww
                Me(Print.enSections.Summary) = DetailRows * Reportww + 60
            Case enRodzaj.Odcinki 'odcinki 
                Me(Print.enSections.StartPage) = 0
                ' Slips need twice the grid height, because PrintDetail draws a header grid above
                ' each row.
                Me(Print.enSections.Detail) = DetailRows * Reportww * 2
                Me(Print.enSections.Summary) = 0
            Case enRodzaj.OdcinkiOsobne
                Me(Print.enSections.StartPage) = 0
                Me(Print.enSections.Detail) = Me.Scale(210) / 2
                Me(Print.enSections.Summary) = 0
            Case enRodzaj.OdcinkiDuze
                ' The Title section collapses to 0 and PrintStartPage draws the title in the
                ' 60-unit StartPage section instead. The page count is fixed to the number of
                ' rows, and PrintDetail advances CurrentDetail itself.
                Me(Print.enSections.Title) = 0
                Me(Print.enSections.StartPage) = 60
                Me(Print.enSections.Detail) = DetailRows * Reportww * 2
                Me(Print.enSections.Summary) = 0
                Me.CalculatePagesMode = enCalculatePagesMode.Fixed
                Me.MaxPage = Me.ReportData.Rows.Count
            Case enRodzaj.Podsumowania
                Me(Print.enSections.StartPage) = DetailRows * Reportww
                ' Detail height 1 and a single fixed page: PrintDetail returns at once in this
                ' layout, so only PrintSummary's totals and signatures appear.
                Me(Print.enSections.Detail) = 1
                Me(Print.enSections.Summary) = DetailRows * Reportww + 60
                Me.CalculatePagesMode = enCalculatePagesMode.Fixed
                Me.MaxPage = 1
        End Select

    End Sub

    ''' <summary>
    ''' Set in Init from the list type and read by PageInit and both Draw methods; Columns also
    ''' sizes the per-line string arrays.
    ''' </summary>
    Private DetailRows As Integer
    Private Columns As Integer
    Private OrientacjaPionowa As Boolean

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        Dim rwc As Integer
        ' cw holds Columns + 1 boundaries. The last boundary is forced to PageWidth, so rounding
        ' in the even split ends up in the final column.
        Dim cw(Columns) As Integer
        Dim fmt(Columns - 1) As Print.enFmt
        Dim align(Columns - 1) As ContentAlignment
        cw(0) = 0

        Select Case Me.Lista.DefListaTyp()
            Case Logic.Place.enListaPlacTyp.Zasilek
                ' Three fixed text columns end at 205, and the rest share PageWidth − 205 evenly.
                ' With 12 columns and a PageWidth of 1105, each of the 9 shared columns is (1105 −
                ' 205) / 9 = 100 wide.
                cw(1) = 25
                fmt(0) = Print.enFmt.enString
                align(0) = ContentAlignment.MiddleLeft

                cw(2) = 125
                fmt(1) = Print.enFmt.enString
                align(1) = ContentAlignment.MiddleLeft

                cw(3) = 205
                fmt(2) = Print.enFmt.enString
                align(2) = ContentAlignment.MiddleLeft

                For rwc = 4 To Columns - 1
                    cw(rwc) = cw(rwc - 1) + (PageWidth - cw(3)) / (Columns - 3)
                    fmt(rwc - 1) = Print.enFmt.enNumber
                    align(rwc - 1) = ContentAlignment.MiddleRight
                Next
            Case Else
                If Me.OrientacjaPionowa Then
                    ' The name column is 90 wide in portrait and 180 in landscape; the remaining
                    ' Columns − 1 columns split the rest of the width evenly.
                    cw(1) = 90
                Else
                    cw(1) = 180
                End If
                fmt(0) = Print.enFmt.enString
                align(0) = ContentAlignment.MiddleLeft
                For rwc = 2 To Columns - 1
                    cw(rwc) = cw(rwc - 1) + (PageWidth - cw(1)) / (Columns - 1)
                    fmt(rwc - 1) = Print.enFmt.enNumber
                    align(rwc - 1) = ContentAlignment.MiddleRight
                Next
        End Select

        cw(Columns) = PageWidth
        fmt(Columns - 1) = Print.enFmt.enNumber
        align(Columns - 1) = ContentAlignment.MiddleRight

        Me.ReportColsWidth = cw
        Me.ReportFmt = fmt
        Me.ReportAlignment = align

    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintMiastoData(g, Me.Lista.Data, True)
        Dim level As Integer = 0
        KadryFirmaAdresShort(g, level)
    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim rwc As Integer

        ' rwc is never assigned, so the top rule and the titles start at 0.
        g.DrawLine(Pens.DarkBlue, 0, rwc, Me.PageWidth, rwc)

        Dim okr As Logic.Place.structOkres
        okr = Me.PlaceLogic.OkresGetStruct(Me.Lista.OkresID)
        ' The titles are rebuilt on every call from the list header and its period: name and
        ' number, then month/year, payout month/year and the DlaPrac text.
        Me.ReportTitles = New String() {Me.Lista.Nazwa & " nr " & Me.Lista.Numer, "Za " & CStr(okr.Miesiac) & "/" & CStr(okr.Rok) & ", wypłacana w " & CStr(okr.WyplataMiesiac) & "/" & CStr(okr.WyplataRok) & ", dla: " & Me.Lista.DlaPrac}

        Title(g, Me.ReportTitles, rwc)
        Dim bottom As Integer = Me(Print.enSections.Title)
        If Rodzaj = enRodzaj.OdcinkiDuze Then
            bottom = Me(Print.enSections.StartPage)
        End If
        g.DrawLine(Pens.DarkBlue, 0, bottom - 5, Me.PageWidth, bottom - 5)
    End Sub
    Protected Overrides Sub PrintStartPage(ByVal g As System.Drawing.Graphics)
        ' In OdcinkiDuze the Title section has height 0, so the title goes into the StartPage
        ' section on each page. Other layouts draw the header grid here; for Odcinki and
        ' OdcinkiOsobne that section is 0 high.
        If Rodzaj = enRodzaj.OdcinkiDuze Then
            PrintTitle(g)
        Else
            PrintDetailHeaders(g)
        End If
    End Sub

    Private Sub PrintDetailHeaders(ByVal g As System.Drawing.Graphics)
        Dim dane As DataRow
        ' Header labels are fetched again on every call, which in slip layouts means once per
        ' printed row.
        dane = Me.PlaceLogic.ListaPlacGetHeaders(Me._ListaID)

        DrawDetailHeader(g, dane)

    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        If _Rodzaj = enRodzaj.Podsumowania Then
            Exit Sub
        End If

        Dim dane As DataRow
        Dim Y As Integer = 0
        Select Case _Rodzaj
            ' Slip layouts repeat the header grid above each row and move the values down by one
            ' grid height, Reportww × DetailRows.
            Case enRodzaj.Odcinki, enRodzaj.OdcinkiOsobne, enRodzaj.OdcinkiDuze
                PrintDetailHeaders(g)
                Y += Reportww * DetailRows
        End Select

        dane = Me.ReportData.Rows(Me.CurrentDetail)

        DrawTableRow(g, Me.ReportPen, Me.ReportColsWidth, Y, Reportww * DetailRows, True, True)

        DrawDetail(g, dane, Y)

        ' In OdcinkiDuze this method moves CurrentDetail to the next row itself after each slip.
        If Rodzaj = enRodzaj.OdcinkiDuze Then
            Me.CurrentDetail += 1
        End If
    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        Dim dane As DataRow

        ' Totals for the list use the same grid mapping as a detail row and are drawn over a
        ' filled background.
        dane = Me.PlaceLogic.ListaPlacGetSum(Me._ListaID, -1, -1)

        FillTableRow(g, ReportFillBrushes, ReportPen, Me.ReportColsWidth, 0, Reportww * DetailRows, True, True)
        DrawDetail(g, dane, 0)

        ' The signatures sit 50 units below the totals grid, within the extra 60 units Init adds
        ' to the Summary height.
        Dim level As Integer = Reportww * DetailRows + 50
        Me.Podpisy(g, "Sporządził", level + 0, 100, 30)
        Me.Podpisy(g, "Sprawdził", level + 0, 350, 30)
        Me.Podpisy(g, "Zatwierdził", level + 0, 600, 30)
    End Sub

    Private Sub DrawDetailHeader(ByVal g As System.Drawing.Graphics, ByVal _data As DataRow)
        Dim i As Integer
        Dim c As Integer = 1
        ' Positions run down each column first: line r, column i reads position r + 1 + i ×
        ' DetailRows.
        For row As Integer = 0 To DetailRows - 1
            c = row + 1
            FillTableRow(g, ReportFillBrushes, ReportPen, Me.ReportColsWidth, Reportww * row, Reportww, False, True)
            Dim s(Columns - 1) As String
            For i = 0 To Columns - 1
                s(i) = GetValH(_data, c)
                c += DetailRows
            Next
            ' The last column's labels are overwritten: UmowaZlecenie lists put "Data" and
            ' "Podpis" on the two bottom lines, and other types put "Data i podpis" on the bottom
            ' line.
            If Lista.DefListaTyp() = Logic.Place.enListaPlacTyp.UmowaZlecenie Then
                If row = DetailRows - 2 Then
                    s(Columns - 1) = "Data"
                End If
                If row = DetailRows - 1 Then
                    s(Columns - 1) = "Podpis"
                End If
            Else
                If row = DetailRows - 1 Then
                    s(Columns - 1) = "Data i podpis"
                End If
            End If
            DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, s, Me.ReportColsWidth, ReportHeaders2Alignment, Reportww * row, Reportww)
        Next
    End Sub

    Private Sub DrawDetail(ByVal g As System.Drawing.Graphics, ByVal _data As DataRow, ByVal Y As Integer)
        Dim i As Integer
        Dim c As Integer = 1
        ' Uses the same column-major walk as DrawDetailHeader, shifted down by Y, but takes its
        ' text from GetVal and aligns each column by ReportAlignment.
        For row As Integer = 0 To DetailRows - 1
            c = row + 1
            Dim s(Columns - 1) As String
            For i = 0 To Columns - 1
                s(i) = GetVal(_data, c)
                c += DetailRows
            Next
            DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, s, Me.ReportColsWidth, ReportAlignment, Y + Reportww * row, Reportww)
        Next
    End Sub

    ''' <summary>
    ''' Entry k − 1 gives the number N of the field valN shown at grid position k; an entry of 0
    ''' leaves that cell empty.
    ''' </summary>
    Private ColumnsZawartosc() As Integer
    Private Lista As Logic.Place.structListaPlac

    Private Function GetValH(ByVal _data As DataRow, ByVal Index As Integer) As String
        ' A position equal to or beyond the array length gives empty text, and so does a mapping
        ' entry of 0.
        If Me.ColumnsZawartosc.Length <= Index Then
            Return ""
        End If

        If Me.ColumnsZawartosc(Index - 1) = 0 Then
            Return ""
        End If
        Return CorrectNull(_data("val" & Me.ColumnsZawartosc(Index - 1)), "")
    End Function

    Private Function GetVal(ByVal _data As DataRow, ByVal Index As Integer) As String
        If Me.ColumnsZawartosc.Length <= Index Then
            Return ""
        End If
        If Me.ColumnsZawartosc(Index - 1) = 0 Then
            Return ""
        End If
        ' Positions below indexed show the stored text; from indexed on, the field is read as
        ' Decimal and printed with FormatToDecimal, blank when zero. Zasilek keeps positions 1–3
        ' as text, matching its three string columns. For UmowaZlecenie, positions 6–10 also take
        ' the decimal path, so only 1–5 stay text there as well.
        Dim indexed As Integer = 0
        Select Case Lista.DefListaTyp()
            Case Logic.Place.enListaPlacTyp.Zasilek
                indexed = 4
            Case Logic.Place.enListaPlacTyp.UmowaZlecenie
                indexed = 11
            Case Else
                indexed = 6
        End Select

        If Index < indexed Then
            If Lista.DefListaTyp = Logic.Place.enListaPlacTyp.UmowaZlecenie And Index > 5 Then
                Dim value As Decimal
                value = CorrectNull(_data("val" & Me.ColumnsZawartosc(Index - 1)), 0)
                If value <> 0 Then
                    Return Formating.FormatToDecimal(value)
                Else
                    Return ""
                End If
            Else
                Return CorrectNull(_data("val" & Me.ColumnsZawartosc(Index - 1)), "")
            End If
        Else
            Dim value As Decimal
            value = CorrectNull(_data("val" & Me.ColumnsZawartosc(Index - 1)), 0)
            If value <> 0 Then
                Return Formating.FormatToDecimal(value)
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The values match the integer nRodzaj passed to the constructor.
    ''' </summary>
    Private Enum enRodzaj
        ListaPlac = 0
        Odcinki = 1
        OdcinkiOsobne = 2
        Podsumowania = 3
        OdcinkiDuze = 4
    End Enum

End Class
