' Prints a summary of pay lists as a grid in which each record fills a block of DetailRows lines
' by Columns cells. Init loads the data, picks the orientation and a layout for each list type,
' and sets the section heights. PageInit turns Columns into cell edges. The print overrides then
' draw a header block, one block per record, and a totals block with signature fields.
' DrawDetailHeader and DrawDetail walk each block column by column and map every cell position
' through ColumnsZawartosc to a "val" field of the row.
Imports System.Drawing
Imports System.Windows.Forms
Imports Lanlerix
Imports Lanlerix.Kadry
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class prPlaceListyPlacZestawienie
	Inherits prReportBase

	Private Enum enRodzaj
		ListaPlac = 0
		Odcinki = 1
		OdcinkiOsobne = 2
		Podsumowania = 3
	End Enum

	Private PlaceLogic As New Logic.Place
	Private _ROk As Integer
	Private _mies As Integer
	Private _ListaTypID As Integer
	Private _ObliczanaTakWyplacanaNie As Boolean
	Private _Rodzaj As enRodzaj = enRodzaj.ListaPlac

	''' <summary>
	''' Collapses every ID from 1000 up to 1000, so all user-defined lists share one branch; for
	''' example 1005 yields 1000, while 3 stays 3.
	''' </summary>
	Private ReadOnly Property _ListaTyp() As Integer
		Get
			If Me._ListaTypID < 1000 Then _ListaTyp = Me._ListaTypID Else _ListaTyp = 1000
		End Get
	End Property
	Private ReadOnly Property Rodzaj() As enRodzaj
		Get
			Rodzaj = Me._Rodzaj
		End Get
	End Property

	''' <summary>
	''' Layout chosen in Init: lines per record, cells per line, and, for each cell position, the
	''' number n of the valn field it shows, where 0 leaves the cell blank.
	''' </summary>
	Private DetailRows As Integer
	Private Columns As Integer
	Private OrientacjaPionowa As Boolean
	Private ColumnsZawartosc() As Integer

#Region " Konstruktor"
	Public Sub New()
		Me.DocumentName = "Listy płac - zestawienie"

		Me.ReportHeaderFont = New System.Drawing.Font("Times New Roman CE", 7, FontStyle.Bold)
		Me.ReportFont = New System.Drawing.Font("Times New Roman CE", 7, FontStyle.Regular)
		Me.Reportww = 18
	End Sub
#End Region

#Region " Włączenie/Wyłączenie ramki"
	Protected Overrides ReadOnly Property WydrukBezRamek() As Boolean
		Get
			Return False
		End Get
	End Property
#End Region

#Region " Printing"
	Public Overrides Sub Init()
		Me._ROk = CType(Me.Parameters("rok", ""), Integer)
		Me._mies = CType(Me.Parameters("lista.miesiac", ""), Integer)
		Me._ListaTypID = CType(Me.Parameters("listatypid", ""), Integer)
		Me._ObliczanaTakWyplacanaNie = CType(Me.Parameters("lista.obliczana", ""), Boolean)
		' The definition is fetched only for IDs of 1000 and above; for other types it keeps its
		' default and is not read.
		Dim listadef As New Logic.Place.structListaPlac
		If (Me._ListaTypID >= 1000) Then
			listadef = PlaceLogic.ListaPlacDefGet(Me._ListaTypID)
		End If

		Me.ReportData = PlaceLogic.ListaPlacPodsumowaniaGet(Me._ListaTypID, Me._ROk, Me._mies, CType(Me.Parameters("okresid", ""), Long), Me._ObliczanaTakWyplacanaNie)
		' On no data or no rows, Init returns before the layout is set, leaving DetailRows and
		' Columns at zero and the section heights unchanged.
		If (Me.ReportData Is Nothing) Then Exit Sub
		If (Me.ReportData.Rows.Count = 0) Then Exit Sub

		Select Case Me._ListaTyp
			Case 3
				Me.OrientacjaPionowa = False
				Me.priv_Print.DefaultPageSettings.Landscape = True
			Case 1000
				' For user-defined lists, Orient 0 means portrait and any other value gives
				' landscape.
				Me.OrientacjaPionowa = CType(IIf(listadef.Orient = 0, True, False), Boolean)
				Me.priv_Print.DefaultPageSettings.Landscape = Not Me.OrientacjaPionowa
			Case Else
				Me.OrientacjaPionowa = CType(Me.Parameters("orientacja.pionowa", ""), Boolean)
				Me.priv_Print.DefaultPageSettings.Landscape = Not Me.OrientacjaPionowa
		End Select


		Select Case Me._ListaTyp
			Case 0 'Lista Plac za miesiąc
				Me.DetailRows = 3
				Me.Columns = 10
				Me.ColumnsZawartosc = New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30}
			Case 1 'Lista Plac Skrócona
				Me.DetailRows = 2
				Me.Columns = 10
				' Positions 3 and 4 are swapped, so with two lines the second column shows val4 on
				' its first line and val3 on its second.
				Me.ColumnsZawartosc = New Integer() {1, 2, 4, 3, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20}
			Case 2 'Lista Plac Rozszerzona
				Me.DetailRows = 4
				Me.Columns = 10
				Me.ColumnsZawartosc = New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, _
				 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40}
			Case 3 'Lista Plac Pełna
				Me.DetailRows = 4
				Me.Columns = 14
				' Fifty-six positions fill the 4 by 14 grid; the last two map to 0 and print
				' blank.
				Me.ColumnsZawartosc = New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, _
				 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 0, 0}
				Me.priv_Print.DefaultPageSettings.Landscape = Not Me.OrientacjaPionowa
			Case 100 'Lista umów zleceń
				Me.DetailRows = 1
				Me.Columns = 12
				Me.ColumnsZawartosc = New Integer() {1, 2, 3, 6, 7, 8, 9, 10, 11, 12, 13, 14}
			Case 1000
				Dim i As Integer
				Me.DetailRows = listadef.Rows
				' Columns must be the ceiling of Cols / Rows, and CType rounds half to even, so
				' the check below adds one whenever rounding went down: Cols 10 and Rows 3 give
				' 3.33, rounded to 3, and 9 < 10 raises it to 4; Cols 9 and Rows 2 give 4.5,
				' rounded to 4, raised to 5.
				Me.Columns = CType(listadef.Cols / listadef.Rows, Integer)
				If (Me.Columns * listadef.Rows < listadef.Cols) Then Me.Columns = Me.Columns + 1
				' ReDim with upper bound Cols makes Cols + 1 slots; the loop fills fields 1 to
				' Cols and the extra slot stays 0, so it prints blank.
				ReDim Me.ColumnsZawartosc(listadef.Cols)
				For i = 1 To listadef.Cols
					Me.ColumnsZawartosc(i - 1) = i
				Next i
		End Select

		Me(Print.enSections.Header) = 35
		Me(Print.enSections.Title) = 60

		Select Case Me._Rodzaj
			Case enRodzaj.ListaPlac
				' StartPage and Detail each hold one full block of DetailRows lines; Summary adds
				' 60 below the totals block, where PrintSummary places the signature fields.
				Me(Print.enSections.StartPage) = Me.DetailRows * Me.Reportww
				Me(Print.enSections.Detail) = Me.DetailRows * Me.Reportww
				Me(Print.enSections.Summary) = Me.DetailRows * Me.Reportww + 60

			Case enRodzaj.Odcinki
				Me(Print.enSections.StartPage) = Me.DetailRows * Me.Reportww + 35
				Me(Print.enSections.Detail) = Me.DetailRows * Me.Reportww
				Me(Print.enSections.Summary) = Me.DetailRows * Me.Reportww + 60

			Case enRodzaj.OdcinkiOsobne
				Me(Print.enSections.StartPage) = Me.DetailRows * Me.Reportww + 35
				Me(Print.enSections.Detail) = Me.DetailRows * Me.Reportww
				Me(Print.enSections.Summary) = Me.DetailRows * Me.Reportww + 60

		End Select

	End Sub

	Protected Overrides Sub PageInit(ByVal g As Graphics)
		Dim n As Integer
		' arWidths holds Columns + 1 cell edges: edge 0 is 0, edge Columns is PageWidth, and cell
		' k lies between edges k and k+1; the format and alignment arrays have one entry per cell.
		Dim arWidths(Me.Columns) As Integer
		Dim arFmt(Me.Columns - 1) As Print.enFmt
		Dim arAligns(Me.Columns - 1) As ContentAlignment

		arWidths(0) = 0

		Select Case Me._ListaTyp
			Case 100 'Lista umów zleceń
				' These values are edges, so the first three cells are 25, 100 and 80 units wide.
				arWidths(1) = 25   'Lp
				arFmt(0) = Print.enFmt.enString
				arAligns(0) = ContentAlignment.MiddleLeft
				arWidths(2) = 125  'Nazwisko Imię
				arFmt(1) = Print.enFmt.enString
				arAligns(1) = ContentAlignment.MiddleLeft
				arWidths(3) = 205  'Adres
				arFmt(2) = Print.enFmt.enString
				arAligns(2) = ContentAlignment.MiddleLeft
				For n = 4 To Me.Columns - 1
					' The page right of edge 205 is shared evenly by the remaining Columns - 3
					' cells; each edge is rounded on its own, and edge Columns is forced to
					' PageWidth below, so any rounding drift lands in the last cell.
					arWidths(n) = CType(arWidths(n - 1) + (Me.PageWidth - arWidths(3)) / (Me.Columns - 3), Integer)
					arFmt(n - 1) = Print.enFmt.enNumber
					arAligns(n - 1) = ContentAlignment.MiddleRight
				Next n
			Case Else
				If Me.OrientacjaPionowa = True Then
					' The first, text cell ends at 90 in portrait and at 180 in landscape.
					arWidths(1) = 90
				Else
					arWidths(1) = 180
				End If
				arFmt(0) = Print.enFmt.enString
				arAligns(0) = ContentAlignment.MiddleLeft
				For n = 2 To Me.Columns - 1
					' Example: with Columns 10, PageWidth 1000 and portrait, the step is (1000 -
					' 90) / 9 ≈ 101.1, so the edges run 90, 191, 292, and so on, and edge 10 is
					' set to 1000.
					arWidths(n) = CType(arWidths(n - 1) + (Me.PageWidth - arWidths(1)) / (Me.Columns - 1), Integer)
					arFmt(n - 1) = Print.enFmt.enNumber
					arAligns(n - 1) = ContentAlignment.MiddleRight
				Next n
		End Select

		arWidths(Me.Columns) = Me.PageWidth
		arFmt(Me.Columns - 1) = Print.enFmt.enNumber
		arAligns(Me.Columns - 1) = ContentAlignment.MiddleRight

		Me.ReportColsWidth = arWidths
		Me.ReportFmt = arFmt
		Me.ReportAlignment = arAligns
	End Sub

	Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
		' _y is never assigned here, so the top rule and the title text both start at 0.
		Dim _y As Integer
		Dim _str As String

		g.DrawLine(Pens.DarkBlue, 0, _y, Me.PageWidth, _y)

		_str = "Dla: "
		Select Case Me._ListaTyp
			Case 0 : _str = _str & "Lista płac"
			Case 1 : _str = _str & "Lista płac skrócona"
			Case 2 : _str = _str & "Lista płac rozszerzona"
			Case 3 : _str = _str & "Lista płac pełna"
			Case 100 : _str += "Lista umów zleceń"
			Case Else : _str += "Lista płac własna"
		End Select

		_str = _str & ", za "
		' A negative month selects a named period, printed as the year, the month with its sign
		' dropped, and then okres.nazwa; 0 prints the whole year, and a positive month prints
		' year/month.
		If Me._mies < 0 Then _str = _str & CInt(Me._ROk) & "/" & CInt(-Me._mies) & "/" & Me.Parameters("okres.nazwa", "")
		If Me._mies = 0 Then _str = _str & CInt(Me._ROk) & " rok"
		If Me._mies > 0 Then _str = _str & CInt(Me._ROk) & "/" & CInt(Me._mies)

		If Me._ObliczanaTakWyplacanaNie = True Then _str = _str & " (obliczana)" Else _str = _str & " (wypłacana)"

		Me.ReportTitles = New String() {"Zestawienie list płac", _str}
		Me.Title(g, Me.ReportTitles, _y)

		' The closing rule sits 5 units above the end of the 60-unit title section.
		g.DrawLine(Pens.DarkBlue, 0, Me(Print.enSections.Title) - 5, Me.PageWidth, Me(Print.enSections.Title) - 5)

	End Sub

	Protected Overrides Sub PrintStartPage(ByVal g As System.Drawing.Graphics)
		' Each page starts with the header block, drawn at offset 0 of the StartPage section.
		Me.PrintDetailHeaders(g)
	End Sub

	Private Sub PrintDetailHeaders(ByVal g As System.Drawing.Graphics)
		' Header labels are looked up by the full list type ID, not the collapsed _ListaTyp, so
		' each user-defined list gets its own labels.
		Dim data As DataRow = Me.PlaceLogic.ListaPlacGetHeadersFromType(Me._ListaTypID)
		Me.DrawDetailHeader(g, data)
	End Sub
	Protected Overrides Sub PrintDetail(ByVal g As Graphics)
		Dim data As DataRow
		Dim y As Integer = 0
		' Podsumowania prints no detail blocks at all.
		If Me._Rodzaj = enRodzaj.Podsumowania Then Return

		'jeśli Odcinki osobno to nagłówek
		Select Case Me._Rodzaj
			' These variants repeat the header block above each record and shift the record down
			' by one block height.
			Case enRodzaj.Odcinki, enRodzaj.OdcinkiOsobne
				PrintDetailHeaders(g)
				y += (Me.Reportww * Me.DetailRows)
		End Select

		' CurrentDetail indexes the ReportData row being printed; the block outline is drawn first
		' and its text is drawn over it.
		data = Me.ReportData.Rows(Me.CurrentDetail)

		Me.DrawTableRow(g, Me.ReportPen, Me.ReportColsWidth, y, Me.Reportww * Me.DetailRows, True, True)
		Me.DrawDetail(g, data, y)

	End Sub

	Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
		Dim _data As DataRow

		' Totals are fetched with the same arguments Init used for ReportData, so both reflect the
		' same list, period and obliczana flag.
		_data = Me.PlaceLogic.ListaPlacPodsumowaniaGetSUM(Me._ListaTypID, Me._ROk, Me._mies, CType(Me.Parameters("okresid", ""), Long), Me._ObliczanaTakWyplacanaNie)
		Me.FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, Me.ReportColsWidth, 0, Me.Reportww * Me.DetailRows, True, True)
		Me.DrawDetail(g, _data, 0)

		' Signature fields sit 50 units below the totals block, at x 100, 350 and 600.
		Dim sum As Integer = Me.Reportww * Me.DetailRows + 50
		Me.Podpisy(g, "Sporządził", sum + 0, 100, 30)
		Me.Podpisy(g, "Sprawdził", sum + 0, 350, 30)
		Me.Podpisy(g, "Zatwierdził", sum + 0, 600, 30)

	End Sub
#End Region

#Region " Drawing order "
	Private Sub DrawDetailHeader(ByVal g As Graphics, ByVal _data As DataRow)
		Dim j, i As Integer
		Dim arHeader As String()
		Dim wiersz As Integer
		wiersz = 1
		For i = 0 To Me.DetailRows - 1
			wiersz = i + 1
			' Each header line gets its own filled background, one row height tall.
			Me.FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, Me.ReportColsWidth, Me.Reportww * i, Me.Reportww, False, True)
			ReDim arHeader(Me.Columns - 1)
			For j = 0 To Me.Columns - 1
				arHeader(j) = Me.GetValH(_data, wiersz)
				wiersz = wiersz + Me.DetailRows
			Next j
			Me.DrawTableRowText(g, Me.ReportDrawBrushes, Me.ReportHeaderFont, arHeader, Me.ReportColsWidth, Me.ReportHeaders2Alignment, Me.Reportww * i, Me.Reportww)
		Next i
	End Sub

	Private Sub DrawDetail(ByVal g As Graphics, ByVal _data As DataRow, ByVal Y As Integer)
		Dim j, i As Integer
		Dim arHeader As String()
		Dim wiersz As Integer
		wiersz = 1
		For i = 0 To Me.DetailRows - 1
			wiersz = i + 1
			ReDim arHeader(Me.Columns - 1)
			For j = 0 To Me.Columns - 1
				' Uses the same column-major numbering as the header; lines are offset from Y so
				' that a record can sit below a repeated header.
				arHeader(j) = Me.GetVal(_data, wiersz)
				wiersz = wiersz + Me.DetailRows
			Next j
			Me.DrawTableRowText(g, Me.ReportDrawBrushes, Me.ReportHeaderFont, arHeader, Me.ReportColsWidth, Me.ReportAlignment, Y + Me.Reportww * i, Me.Reportww)
		Next i
	End Sub

	Private Function GetValH(ByVal _data As DataRow, ByVal Index As Integer) As String
		' Positions past the end of the map, or mapped to 0, print blank; otherwise the cell shows
		' the text of the valn column, with null as an empty string.
		If Me.ColumnsZawartosc.Length < Index Then Return ""
		If Me.ColumnsZawartosc(Index - 1) = 0 Then Return ""

		Return CType(Lanlerix.Common.ADONET.CorrectNull(_data("val" & CType(Me.ColumnsZawartosc(Index - 1), String)), ""), String)
	End Function

	Private Function GetVal(ByVal _data As DataRow, ByVal Index As Integer) As String
		Dim val, valN As Decimal
		Dim cols As Integer = 0
		If Me.ColumnsZawartosc.Length < Index Then Return ""
		If Me.ColumnsZawartosc(Index - 1) = 0 Then Return ""

		' cols marks where text cells end: positions below it print as stored text, and positions
		' from it on print as decimals, with 0 shown blank. For type 0 with three lines, positions
		' 1 to 5 are the first column plus the top two lines of the second.
		Select Case Me._ListaTyp
			Case 100 : cols = 4
			Case 3 : cols = 11
			Case Else : cols = 6
		End Select

		If Index < cols Then
			' In the full list, positions 6 to 10 fall below cols but are still numeric, so only
			' positions 1 to 5 print as text.
			If Me._ListaTyp = 3 And Index > 5 Then
				val = CType(Lanlerix.Common.ADONET.CorrectNull(_data("val" & CType(Me.ColumnsZawartosc(Index - 1), String)), 0), Decimal)
				If val <> 0 Then Return Formating.FormatToDecimal(val)
				Return ""
			End If
			Return CType(Lanlerix.Common.ADONET.CorrectNull(_data("val" & CType(Me.ColumnsZawartosc(Index - 1), String)), ""), String)
		Else
			valN = CType(Lanlerix.Common.ADONET.CorrectNull(_data("val" & CType(Me.ColumnsZawartosc(Index - 1), String)), 0), Decimal)
			If valN <> 0 Then Return Formating.FormatToDecimal(valN)
			Return ""
		End If
	End Function
#End Region

End Class
