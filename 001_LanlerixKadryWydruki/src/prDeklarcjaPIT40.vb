''' <summary>
''' Prints the three-page PIT-40 annual tax calculation, picking layout, wording and position
''' numbers by the edition held in DeklaracjaWersja. Init builds the output file name from form
''' fields, PageInit computes the table column edges and the value-box start X1ramek, and DekPage1
''' to DekPage3 draw each page by calling the private section painters from top to bottom. Every
''' painter takes Y by reference, draws from that height and leaves Y just below its own block, so a
''' page method only adds small gaps between calls. Each painter also gets StartNumer, the first
''' form position it prints, and reads or labels its fields as "P" plus a position number. The page
''' methods hard-code these start numbers per edition, and many printed hints and footnotes repeat
''' the same numbers as literals.
''' </summary>
Public Class prDeklarcjaPIT40
	Inherits prDeklaracje

	''' <summary>
	''' Only the page count is set here; every choice that depends on the edition is made later, in
	''' Init and in the page methods.
	''' </summary>
	Sub New()
		' Must match the three page methods DekPage1–DekPage3.
		MaxPage = 3
	End Sub

	''' <summary>
	''' Fixes DocumentName once per print from four form fields joined by underscores with the
	''' suffix "_dpit40"; which fields it uses depends on the edition.
	''' </summary>
	Public Overrides Sub Init()
		' The base Init runs before DeklaracjaWersja and Parameters are read below.
		MyBase.Init()

		' Edition 21 uses different field positions, so its file name reads P14, P15 and P10 where
		' the other editions read P11, P12 and P9. P4 is the same in all editions.
		Select Case DeklaracjaWersja
			Case 21
				' With P14, P15, P10 and P4 holding a, b, c and d, the name becomes
				' "a_b_c_d_dpit40".
				DocumentName = Parameters("P14", "") & _
						 "_" & Parameters("P15", "") & _
						 "_" & Parameters("P10", "") & _
						 "_" & Parameters("P4", "") & "_dpit40"
				' Called only for edition 21.
				CorrectKrajZagraniczny(13)

			' Reached by editions 16, 17, 19 and 20, and by any other edition number, so the
			' P11/P12/P9 naming is the default.
			Case Else
				DocumentName = Parameters("P11", "") & _
						 "_" & Parameters("P12", "") & _
						 "_" & Parameters("P9", "") & _
						 "_" & Parameters("P4", "") & "_dpit40"

		End Select
	End Sub

	'Szerokości kolumn (w x)
	Dim cols(5) As Integer
	''' <summary>
	''' Left edge of the value boxes in the framed rows, set only in PageInit. Dek_Ramka, the Dek_G
	''' and Dek_H painters and their divider lines all read it, so PageInit must run before any page
	''' method.
	''' </summary>
	Dim X1ramek As Integer

	''' <summary>
	''' Recomputes the per-page geometry. MyBase.PageInit runs first, and the column maths that
	''' follows reads PageWidth and Scale.
	''' </summary>
	Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
		MyBase.PageInit(g)

		' Column edges for the five table columns a–e: a 70-wide label column, three 28-wide
		' amount columns, then the last column runs to the page edge. With Scale(n)=n this gives
		' 0, 70, 98, 126, 154, PageWidth. These are recomputed on every PageInit, and Dek_F and
		' X1ramek rely on them.
		cols(0) = 0
		cols(1) = cols(0) + Scale(70)
		cols(2) = cols(1) + Scale(28)
		cols(3) = cols(2) + Scale(28)
		cols(4) = cols(3) + Scale(28)
		cols(5) = PageWidth

		' Midpoint of the fourth column, where the value boxes of the framed rows start. `/` gives
		' a Double that is rounded back to Integer, so an odd width rounds to even; e.g.
		' cols(3)=126 and cols(4)=154 give 140.
		X1ramek = cols(3) + ((cols(4) - cols(3)) / 2)
	End Sub

	''' <summary>
	''' Section D as used by edition 16: a shaded two-row block. The second row, inset from
	''' DekRamkaLeft, carries two tick boxes for positions StartNumer and StartNumer+1. Dek_D itself
	''' adds exactly two rows to Y.
	''' </summary>
	Private Sub Dek_D(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		' Skipping the fills only removes shading. The frames below are drawn in either case, so a
		' print without fills keeps its grid.
		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 2 * DekRamkaHeight)

			DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 1 * DekRamkaHeight)
		End If
		G.DrawRectangle(DekPen, 0, Y, PageWidth, 2 * DekRamkaHeight)
		G.DrawRectangle(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 1 * DekRamkaHeight)

		' Only editions 15 and 16 get a heading. For any other edition the title row is framed but
		' left without text.
		Select Case DeklaracjaWersja
			Case 15
				DekDrawString(G, Litera & ". INFORMACJA O ZAŁĄCZONYCH FORMULARZACH", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
			Case 16
				DekDrawString(G, Litera & ". INFORMACJE O ZAŁĄCZNIKACH", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
		End Select
		DekDrawString(G, "Do niniejszego formularza dołączono", DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
		' The boxes sit at fixed offsets Scale(60) and Scale(120), not derived from cols, and both
		' sit 15 below the top of the second row.
		Dim Kolumny() As Integer = {Scale(60), Scale(120)}
		Dim Wiersze() As Integer = {Y + DekRamkaHeight + 15, Y + DekRamkaHeight + 15}
		' For StartNumer 34 this prints "34. Zgłoszenie NIP-3  2)". The 2) points at footnote 2 of
		' edition 16's list on page 3.
		DekKwadrat(G, Kolumny(0), Wiersze(0), StartNumer & ". Zgłoszenie NIP-3  2)")
		DekKwadrat(G, Kolumny(1), Wiersze(1), (StartNumer + 1).ToString & ". PIT-R")

		Dim bKwadrat As Boolean
		' The box is ticked only when the field equals 1. A missing field falls back to 0 and
		' stays unticked.
		bKwadrat = CBool(IIf(Parameters("P" & StartNumer, 0) = 1, True, False))
		If bKwadrat Then DekDrawValueKwadrat(G, Kolumny(0), Wiersze(0))

		' `+` binds tighter than `&`, so this builds "P" & (StartNumer + 1), e.g. "P35" for
		' StartNumer 34, not "P34" followed by "1".
		bKwadrat = CBool(IIf(Parameters("P" & StartNumer + 1, 0) = 1, True, False))
		If bKwadrat Then DekDrawValueKwadrat(G, Kolumny(1), Wiersze(1))

		' Y moves past both rows, so the caller's next section starts directly under the frame.
		Y = Y + 2 * DekRamkaHeight
	End Sub

	''' <summary>
	''' Single-attachment form of section D, used by editions 17, 19, 20 and 21 with StartNumer 33,
	''' 23, 23 and 27. It takes one position only, so section E starts at StartNumer+1.
	''' </summary>
	Private Sub Dek_D2(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 2 * DekRamkaHeight)

			DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 1 * DekRamkaHeight)
		End If
		G.DrawRectangle(DekPen, 0, Y, PageWidth, 2 * DekRamkaHeight)
		G.DrawRectangle(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 1 * DekRamkaHeight)

		' The heading is the same for every edition, unlike Dek_D.
		DekDrawString(G, Litera & ". INFORMACJA O ZAŁĄCZNIKU", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
		' The position number is glued straight onto "poz.", giving e.g. "poz.23" for StartNumer
		' 23.
		DekDrawString(G, "Jeżeli do niniejszego formularza dołączono informację PIT-R, należy zaznaczyć kwadrat z poz." & StartNumer, DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
		Dim Kolumny() As Integer = {Scale(60), Scale(120)}
		Dim Wiersze() As Integer = {Y + DekRamkaHeight + 15, Y + DekRamkaHeight + 15}
		' The single box uses the right-hand column position Scale(120) and row offset, the same
		' place as Dek_D's PIT-R box.
		DekKwadrat(G, Kolumny(1), Wiersze(1), (StartNumer).ToString & ". PIT-R")

		Dim bKwadrat As Boolean
		' Same tick rule as in Dek_D: only a field equal to 1 draws the tick.
		bKwadrat = CBool(IIf(Parameters("P" & StartNumer, 0) = 1, True, False))
		If bKwadrat Then DekDrawValueKwadrat(G, Kolumny(1), Wiersze(1))

		Y = Y + 2 * DekRamkaHeight
	End Sub

	''' <summary>
	''' Section F, the income table. It prints a title band, a three-line column header, a letter
	''' row a–e and eight data rows, and numbers its positions from StartNumer upwards. Rows 1 and 6
	''' carry sub-rows across columns b and c. Y ends below the last row, and the section is framed
	''' from its start to that height.
	''' </summary>
	Private Sub Dek_F(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		' MaxY keeps the section top so that the final frame can be drawn after the height is
		' known.
		Dim MaxY As Integer = Y
		' The shaded band height dy+35+10 = 70 covers exactly the title band, the 35-high header
		' and the 10-high letter row. The data rows are not shaded.
		Dim dy As Integer = 25
		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, MaxY, PageWidth, dy + 35 + 10)
		End If

		DekDrawString(G, Litera & ". DOCHODY PODATNIKA I ZALICZKA POBRANA PRZEZ PŁATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
		Y += dy

		Dim ColW As Integer = 35
		' The 35-high header holds three text lines spaced 10 apart at Y, Y+10 and Y+20.
		DekTabLine(G, Y, ColW, cols, False)
		DekTabHeader(G, Y, cols, _
					 New String() {"Źródła przychodów", "Przychód", "Koszty uzyskania)", "Dochód", "Zaliczka pobrana"}, DekFont)
		DekTabHeader(G, Y + 10, cols, _
					New String() {"", "", "przychodów", "b-c", "przez"}, DekFont)
		' Only the last header line changes by edition. Its footnote mark is 3) for edition 16 and
		' 5) for edition 21, and Case Else gives 2) for editions 17, 19 and 20.
		Select Case DeklaracjaWersja
			Case 16
				DekTabHeader(G, Y + 20, cols, _
					New String() {"", "", "", "", "płatnika 3)"}, DekFont)
			Case 18
				DekTabHeader(G, Y + 20, cols, _
					New String() {"", "", "przychodów", "b-c", "przez"}, DekFont)
			Case 21
				DekTabHeader(G, Y + 20, cols, _
												New String() {"", "", "", "", "płatnika 5)"}, DekFont)
			Case Else
				DekTabHeader(G, Y + 20, cols, _
											New String() {"", "", "", "", "płatnika 2)"}, DekFont)
		End Select
		Y = Y + ColW
		' The letter row reuses ColW as its height, 10, before ColW is set per data row below.
		ColW = 10
		DekTabLine(G, Y, ColW, cols, False)
		DekTabHeader(G, Y, cols, _
							New String() {"a", "b", "c", "d", "e"}, Fonts(enStandardFont.Tekst6))
		Y = Y + ColW

		' Numer walks through the position numbers of the table. Each row advances it by exactly
		' the number of fields it prints, so the next section's StartNumer must equal the final
		' Numer.
		Dim Numer As Integer = StartNumer
		'1.
		ColW = 100
		' Row 1 is 100 high. Its label array holds the row text and then the position numbers for
		' columns b–e, which VB turns into strings.
		DekTabLine(G, Y, ColW, cols, True)
		DekTabText(G, Y, ColW, cols, _
				New String() {"1. Wynagrodzenia ze stosunku: pracy, służbowego, spółdzielczego i z pracy nakładczej, a także zasiłki pieniężne z ubezpieczenia społecznego wypłacone przez zakład pracy", _
							  Numer, Numer + 1, Numer + 2, Numer + 3}, DekFont)

		' The value list carries the same position numbers in the same column order as the label
		' array, starting at column b.
		DekTabValue(G, Y, ColW, cols, _
										New Integer() {Numer, Numer + 1, Numer + 2, Numer + 3}, Nothing)
		' The 50 offset puts the sub-row in the lower half of the 100-high row 1.
		Dim rowY As Integer = 50
		' Splits off a sub-row across columns b and c only; columns d and e stay whole for the
		' full 100 height.
		G.DrawLine(DekPen, cols(1), Y + rowY, cols(3), Y + rowY)
		' Editions 20 and 21 differ from the rest only in the sub-row wording. Every branch binds
		' the same two positions, Numer+4 and Numer+5.
		Select Case DeklaracjaWersja
			Case 20, 21
				DekTabText(G, Y + rowY, 50, cols, _
							New String() {"W poz." & Numer + 4 & " należy wykazać przychody, doktórych zastosowano 50% koszty uzyskania przychodów na podstawie art. 22 ust. 9 pkt 3 ustawy", Numer + 4, Numer + 5, "", ""}, DekFont)
				DekTabValue(G, Y + rowY, 50, cols, _
												New Integer() {Numer + 4, Numer + 5}, Nothing)
			Case Else
				DekTabText(G, Y + rowY, 50, cols, _
													New String() {"W poz." & Numer + 4 & " należy wykazać przychody, do których zastosowano odliczenie kosztów uzyskania przychodów na podstawie art.22 ust.9 pkt 3 ustawy", Numer + 4, Numer + 5, "", ""}, DekFont)
				DekTabValue(G, Y + rowY, 50, cols, _
												New Integer() {Numer + 4, Numer + 5}, Nothing)
		End Select
		' Row 1 uses six positions: four columns plus two in the sub-row. For example, StartNumer
		' 25 gives 25–28 and 29–30, and row 2 starts at 31.
		Numer = Numer + 6
		' Y moves by the full 100; the 50-high sub-row lies inside row 1, not below it.
		Y = Y + ColW

		'2.
		ColW = 60
		' Row 2 is 60 high to fit its long label. In edition 19, Numer 31 gives 31 in b, 32 in d
		' and 33 in e.
		DekTabLine(G, Y, ColW, cols, True)
		DekTabText(G, Y, ColW, cols, _
								New String() {"2.Należności z tytułu członkostwa w rolniczej spółdzielni produkcyjnej lub innej spółdzielni zajmującej się produkcją rolną oraz zasiłki z ubezpieczenia społecznego, o których mowa w art.33 ustawy", _
											  Numer, "", Numer + 1, Numer + 2}, DekFont)

		' Column c has no position in rows 2–4. Its label is "" and 0 fills its slot, so the d and
		' e entries stay aligned with their columns.
		DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, 0, Numer + 1, Numer + 2}, Nothing)
		Y = Y + ColW
		Numer = Numer + 3

		'3.
		ColW = 30
		' In edition 19 row 3 takes 34, 35 and 36.
		DekTabLine(G, Y, ColW, cols, True)
		DekTabText(G, Y, ColW, cols, _
								New String() {"3.Emerytury - renty zagraniczne", _
											  Numer, "", Numer + 1, Numer + 2}, DekFont)

		DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, 0, Numer + 1, Numer + 2}, Nothing)
		Y = Y + ColW
		Numer = Numer + 3

		'4.
		ColW = 30
		' In edition 19 row 4 takes 37, 38 and 39.
		DekTabLine(G, Y, ColW, cols, True)
		DekTabText(G, Y, ColW, cols, _
						 New String() {"4.Należności za pracę przypadające tymczasowo aresztowanym lub skazanym", _
									   Numer, "", Numer + 1, Numer + 2}, DekFont)

		DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, 0, Numer + 1, Numer + 2}, Nothing)
		Y = Y + ColW
		Numer = Numer + 3

		'5.
		ColW = 30
		' Row 5 fills all four columns again, e.g. 40 to 43 in edition 19, hence the step of four.
		DekTabLine(G, Y, ColW, cols, True)
		DekTabText(G, Y, ColW, cols, _
				 New String() {"5. Działalność wykonywana osobiście, o których mowa w art.13 ustawy (w tym umowy o dzieło i zlecenie)", _
							   Numer, Numer + 1, Numer + 2, Numer + 3}, DekFont)

		DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, Numer + 1, Numer + 2, Numer + 3}, Nothing)
		Y = Y + ColW
		Numer = Numer + 4

		'6.
		ColW = 30
		' Row 6 takes five positions in editions 19–21 and four in the rest. For edition 19, Numer
		' 44 gives 44, 45 and 46 in the main row and 47 and 48 in the sub-row, leaving Numer at
		' 49.
		Select Case DeklaracjaWersja
			Case 20, 21
				' In editions 19–21 the grid for row 6 is drawn 65 high, covering both the 30 main
				' row and the 35 sub-row. Y is advanced in two steps below.
				DekTabLine(G, Y, ColW + 35, cols, True)
				DekTabText(G, Y, ColW, cols, _
							  New String() {"6. Prawa autorskie i inne prawa, o których mowa w art.18 ustawy", _
											Numer, "", Numer + 1, Numer + 2}, DekFont)

				DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, 0, Numer + 1, Numer + 2}, Nothing)
				Y = Y + ColW
				' Row 6 here takes three positions plus two in the sub-row, five in all, against
				' four in the Case Else branch. That is why Dek_F consumes one more position in
				' these editions.
				Numer = Numer + 3
				ColW = 35

				' The sub-row divider spans columns b and c only. Columns d and e stay one cell
				' across the whole 65 height that the grid line above drew.
				G.DrawLine(DekPen, cols(1), Y, cols(3), Y)

				DekTabText(G, Y, ColW, cols, _
					 New String() {" W poz." & Numer & " należy wykazać przychody, do których zastosowano 50% koszty uzyskania przychodów na podstawie art. 22 ust. 9 pkt 1-3 ustawy.", _
								   Numer, Numer + 1, "", "", ""}, DekFont)

				' Only the first two entries are positions. As in rows 2–4, the zeros stand in for
				' columns that have nothing to print.
				DekTabValue(G, Y, ColW, cols, _
							  New Integer() {Numer, Numer + 1, 0, 0, 0}, Nothing)
				Y = Y + ColW
				Numer = Numer + 2
			' Edition 19 draws the same shape and positions as the 20/21 branch; only its sub-row
			' text differs.
			Case 19
				DekTabLine(G, Y, ColW + 35, cols, True)
				DekTabText(G, Y, ColW, cols, _
							New String() {"6. Prawa autorskie i inne prawa, o których mowa w art.18 ustawy", _
											Numer, "", Numer + 1, Numer + 2}, DekFont)

				DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, 0, Numer + 1, Numer + 2}, Nothing)

				Y = Y + ColW
				Numer = Numer + 3
				ColW = 35

				G.DrawLine(DekPen, cols(1), Y, cols(3), Y)

				' The literal 47 equals Numer only for StartNumer 25, which DekPage2 passes for
				' edition 19: 25 + 6 + 3 + 3 + 3 + 4 + 3 = 47.
				DekTabText(G, Y, ColW, cols, _
					 New String() {" W poz.47 nalezy wykazac przychody, do ktorych zastosowano koszty uzyskania przychodow na podst. art.22 ust.9 pkt.1-3 ustawy", _
								   Numer, Numer + 1, "", "", ""}, DekFont)

				DekTabValue(G, Y, ColW, cols, _
							  New Integer() {Numer, Numer + 1, 0, 0, 0}, Nothing)
				Y = Y + ColW
				Numer = Numer + 2
			' Editions 16 and 17, and any other edition not named above, print row 6 as a plain
			' 30-high row with four positions and no sub-row.
			Case Else
				DekTabLine(G, Y, ColW, cols, True)
				DekTabText(G, Y, ColW, cols, _
							  New String() {"6. Prawa autorskie i inne prawa, o których mowa w art.18 ustawy", _
											Numer, Numer + 1, Numer + 2, Numer + 3}, DekFont)

				DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, Numer + 1, Numer + 2, Numer + 3}, Nothing)

				Y = Y + ColW
				Numer = Numer + 4

		End Select
		'7.
		ColW = 30
		' In edition 19 row 7 takes 49 to 52.
		DekTabLine(G, Y, ColW, cols, True)
		DekTabText(G, Y, ColW, cols, _
						New String() {"7. Inne źródła, niewymienione w wierszach od 1 do 6", _
									  Numer, Numer + 1, Numer + 2, Numer + 3}, DekFont)

		DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, Numer + 1, Numer + 2, Numer + 3}, Nothing)
		Y = Y + ColW
		Numer = Numer + 4

		'8.
		ColW = 30
		' The RAZEM row takes the last four positions, e.g. 53 to 56 in edition 19. Its column d
		' value, 55, is the limit the G section's hint refers back to.
		DekTabLine(G, Y, ColW, cols, True)
		DekTabText(G, Y, ColW, cols, _
				  New String() {"8. RAZEM - suma kwota z wierszy od 1 do 7", _
								Numer, Numer + 1, Numer + 2, Numer + 3}, DekFont)

		DekTabValue(G, Y, ColW, cols, _
								New Integer() {Numer, Numer + 1, Numer + 2, Numer + 3}, Nothing)
		Y = Y + ColW
		' The final Numer is StartNumer+31 or StartNumer+32 but is not returned. The page method
		' has to know it and pass it as the next section's start.
		Numer = Numer + 4

		' The outer frame is drawn last from the section start to the final Y, so its height
		' follows the rows actually drawn.
		G.DrawRectangle(DekPen, 0, MaxY, PageWidth, Y - MaxY)
	End Sub

	''' <summary>
	''' Draws a shaded block with an optional title row and one framed value row per text. Row i
	''' gets position StartNumer + i, and Y is advanced past the block.
	''' </summary>
	Private Sub Dek_Ramka(ByVal G As Graphics, ByRef Y As Integer, ByVal X1 As Integer, _
						  ByVal StartNumer As Integer, ByVal Title As String, ByVal Teksty() As String)
		' An empty Title means no title row, and the first text row starts at Y itself.
		Dim bTytul As Boolean = CBool(IIf(Title = "", False, True))
		' For example, three texts with a title make four rows. An empty Teksty array leaves only
		' the title row, or nothing.
		Dim WysokoscRekordow As Integer = Teksty.Length + CInt(IIf(bTytul, 1, 0))
		' The whole block is shaded first. The white area is then painted only to the right of
		' DekRamkaLeft and only over the text rows, so the title row stays shaded.
		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)

			DekWypelnij(G, Color.White, DekRamkaLeft, Y + IIf(bTytul, DekRamkaHeight, 0), PageWidth - DekRamkaLeft, DekRamkaHeight * (WysokoscRekordow - IIf(bTytul, 1, 0)))
		End If

		If bTytul Then DekDrawString(G, Title, DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)

		' Row i sits one row lower when a title is present. For H.1 at 62 with four texts, the
		' rows get positions 62, 63, 64 and 65 in rows 1 to 4.
		For i As Integer = 0 To Teksty.Length - 1
			DekRamka2(G, Y + DekRamkaHeight * (i + CInt(IIf(bTytul, 1, 0))), X1, Teksty(i), StartNumer + i, -1, 2)
		Next
		' The frame height uses the same row count as the fill, so title-only and empty blocks are
		' framed consistently.
		G.DrawRectangle(DekPen, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)

		' Y moves past all rows. The caller adds no height for the title itself.
		Y = Y + (WysokoscRekordow * DekRamkaHeight)
	End Sub

	''' <summary>
	''' Deductions section with four positions, StartNumer to StartNumer+3, over five rows: a title,
	''' two framed rows, and a two-row block for other deductions. The block's label cites poz. 67
	''' and 68 literally, which match StartNumer and StartNumer+1 only when StartNumer is 67.
	''' </summary>
	Private Sub Dek_G_ver3(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		Dim WysokoscRekordow As Integer = 5, w As Integer
		' X1podpunkt splits the bottom block into three parts: a Scale(30)-wide label cell from
		' DekRamkaLeft, a cell for the kind of deduction from X1podpunkt to X1ramek, and the
		' amount from X1ramek to the page edge.
		Dim X1podpunkt As Integer = DekRamkaLeft + Scale(30)

		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)

			DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * (WysokoscRekordow - 3))
			DekWypelnij(G, Color.White, X1podpunkt, Y + DekRamkaHeight * 3, PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
		End If

		DekDrawString(G, Litera & ". ODLICZENIA OD DOCHODU", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)

		w = DekRamkaLeft
		' The limit hint cites StartNumer-2, the income of F's RAZEM row when G follows F
		' directly.
		DrawString(G, "Suma kwot z poz." & StartNumer & "," & StartNumer + 1 & "," & StartNumer + 3 & " nie może przekroczyć kwoty z pozycji " & StartNumer - 2, Fonts(enStandardFont.Tekst6), w, Y + 20, HorizontalAlignment.Left)

		DekRamka2(G, Y + DekRamkaHeight * 1, X1ramek, "Składki na ubezpieczenia społeczne, o których mowa w art.26 ust.1 pkt 2 lit.b ustawy", StartNumer, -1, 2)
		DekRamka2(G, Y + DekRamkaHeight * 2, X1ramek, "Zwrot nienależnie pobranych świadczeń, o których mowa w art.26 ust.1 pkt 5 ustawy", StartNumer + 1, -1, 2)

		G.DrawRectangle(DekPen, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)
		' No DekRamka2 call covers rows 3 and 4, so their top edge and three vertical dividers are
		' drawn by hand here.
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, DekRamkaLeft, Y + DekRamkaHeight * 5)
		G.DrawLine(DekPen, X1podpunkt, Y + DekRamkaHeight * 3, X1podpunkt, Y + DekRamkaHeight * 5)
		G.DrawLine(DekPen, X1ramek, Y + DekRamkaHeight * 3, X1ramek, Y + DekRamkaHeight * 5)
		DrawStringWrap(G, "Inne odliczenia od dochodu nie wymienione w poz. 67 i 68.  3)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 3, Scale(30), DekRamkaHeight * 2), 1, -1)
		DekDrawString(G, (StartNumer + 2).ToString & ". Podać rodzaj", X1podpunkt, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
		DekDrawString(G, (StartNumer + 3).ToString & ".", X1ramek, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
		Dim s As String

		' StartNumer+2 is printed as stored text, while StartNumer+3 below is formatted to 2
		' decimals and right-aligned at PageWidth.
		s = Parameters("P" & StartNumer + 2, "")
		DekDrawValue(G, s, X1podpunkt, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
		s = fmtNumber(Parameters("P" & StartNumer + 3, ""), 2)
		DekDrawValue(G, s, PageWidth, Y + DekRamkaHeight * 3, ContentAlignment.TopRight)
		Y = Y + WysokoscRekordow * DekRamkaHeight
	End Sub

	''' <summary>
	''' Deductions from income, five positions: StartNumer to StartNumer+4.
	''' </summary>
	Private Sub Dek_G_ver4(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		' Six rows: the title, three framed rows for StartNumer to StartNumer+2, and the two-row
		' block holding StartNumer+3 and StartNumer+4.
		Dim WysokoscRekordow As Integer = 6, w As Integer
		Dim X1podpunkt As Integer = DekRamkaLeft + Scale(30)

		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)

			' Unlike Dek_G_ver3, the white area starts at X1podpunkt instead of DekRamkaLeft.
			DekWypelnij(G, Color.White, X1podpunkt, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * (WysokoscRekordow - 3))
			DekWypelnij(G, Color.White, X1podpunkt, Y + DekRamkaHeight * 4, PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
		End If

		DekDrawString(G, Litera & ". ODLICZENIA OD DOCHODU - ZGODNIE Z ART.37 UST.1a USTAWY", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)

		w = DekRamkaLeft
		' StartNumer+1 is left out of the sum because it is the "w tym" part of StartNumer.
		' StartNumer-2 is the income (column d) of the RAZEM row in Dek_F; for example, G at 57
		' refers back to 55.
		DrawString(G, "Suma kwot z poz." & StartNumer & "," & StartNumer + 2 & "," & StartNumer + 4 & " nie może przekroczyć kwoty z pozycji " & StartNumer - 2, Fonts(enStandardFont.Tekst6), w, Y + 20, HorizontalAlignment.Left)

		DekRamka2(G, Y + DekRamkaHeight * 1, X1ramek, "Składki na ubezpieczenia społeczne", StartNumer, -1, 2)
		' The "w tym" row is indented by 20 to mark it as a part of the row above. The next line
		' closes the top of that indent.
		DekRamka2(G, Y + DekRamkaHeight * 2, X1ramek, "w tym zagraniczne, o których mowa w art.26 ust.1 pkt.2a ustawy", StartNumer + 1, DekRamkaLeft + 20, 2)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft + 20, Y + DekRamkaHeight * 2)
		DekRamka2(G, Y + DekRamkaHeight * 3, X1ramek, "Zwrot nienależnie pobranych świadczeń", StartNumer + 2, -1, 2)

		' Rows 4 and 5 get their top edge and dividers by hand, as in Dek_G_ver3 but one row
		' lower.
		G.DrawRectangle(DekPen, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 4, PageWidth, Y + DekRamkaHeight * 4)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 4, DekRamkaLeft, Y + DekRamkaHeight * 6)
		G.DrawLine(DekPen, X1podpunkt, Y + DekRamkaHeight * 4, X1podpunkt, Y + DekRamkaHeight * 6)
		G.DrawLine(DekPen, X1ramek, Y + DekRamkaHeight * 4, X1ramek, Y + DekRamkaHeight * 6)
		' The position numbers in these footnote labels are literal. They must stay in step with
		' the StartNumer that DekPage2 passes for each edition, e.g. 57 and 59 for G at 57.
		Select Case DeklaracjaWersja
			' The footnote marks are 4) for edition 16, 3) for 17, 19 and 20, and 6) for 21. Each
			' must match the page 3 footnote that names StartNumer+3 and StartNumer+4, e.g. poz.60
			' and 61 for editions 19 and 20.
			Case 16
				DrawStringWrap(G, "Inne odliczenia od dochodu nie wymienione w poz. 68 i 70.  4)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
			Case 17
				DrawStringWrap(G, "Inne odliczenia od dochodu nie wymienione w poz. 66 i 68.  3)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
			Case 19, 20
				DrawStringWrap(G, "Inne odliczenia od dochodu nie wymienione w poz. 57 i 59.  3)", DekFont, DekBrush, _
					   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
			Case 21
				DrawStringWrap(G, "Inne odliczenia od dochodu nie wymienione w poz. 61 i 63.  6)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
		End Select
		' StartNumer+3 is free text printed as stored. StartNumer+4 is an amount formatted to 2
		' decimals and right-aligned at the page edge.
		DekDrawString(G, (StartNumer + 3).ToString & ". Podać rodzaj", X1podpunkt, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
		DekDrawString(G, (StartNumer + 4).ToString & ".", X1ramek, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
		Dim s As String

		s = Parameters("P" & StartNumer + 3, "")
		DekDrawValue(G, s, X1podpunkt, Y + DekRamkaHeight * 4, ContentAlignment.TopLeft)
		s = fmtNumber(Parameters("P" & StartNumer + 4, ""), 2)
		DekDrawValue(G, s, PageWidth, Y + DekRamkaHeight * 4, ContentAlignment.TopRight)
		' Y ends six rows below the start. DekPage2 then adds 5 before calling Dek_H_ver3.
		Y = Y + WysokoscRekordow * DekRamkaHeight
	End Sub

	''' <summary>
	''' One-row section heading, then the H.1 block with four positions: StartNumer to StartNumer+3.
	''' </summary>
	Private Sub Dek_H_ver3(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		'Kolor paska
		If Not WydrukBezWypelnien Then
			' Only the heading row is shaded here. The H.1 block below does its own shading
			' through Dek_Ramka.
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, DekRamkaHeight)
		End If
		G.DrawRectangle(DekPen, 0, Y, PageWidth, DekRamkaHeight)
		DekDrawString(G, Litera & ". OBLICZENIE NALEŻNEGO PODATKU", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
		Y = Y + DekRamkaHeight
		' This rule runs from DekRamkaLeft along the bottom edge of the heading row, where the H.1
		' block begins.
		G.DrawLine(DekPen, DekRamkaLeft, Y, PageWidth, Y)
		Dim Sl() As String = {"Podstawa obliczenia podatku (po zaokrągleniu do pełnych złotych)", _
					   "Obliczony podatek - zgodnie z art.27 ustawy", _
					   "Doliczenie do podatku", "Podatek"}
		' Dek_Ramka advances Y by five rows, the H.1 title plus four texts. In edition 19 the four
		' positions are 62 to 65, and page 3 continues with H.2 at 66.
		Dek_Ramka(G, Y, X1ramek, StartNumer, Litera & ".1. OBLICZENIE PODATKU", Sl)

	End Sub

	''' <summary>
	''' Tax deductions over six rows with five positions, StartNumer to StartNumer+4. The bottom
	''' block's label cites poz. 76 and 78 as literals whatever StartNumer is.
	''' </summary>
	Private Sub Dek_H_2_ver2(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		Dim WysokoscRekordow As Integer = 6, w As Integer
		Dim X1podpunkt As Integer = DekRamkaLeft + Scale(30)

		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)

			DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * (WysokoscRekordow - 3))
			DekWypelnij(G, Color.White, X1podpunkt, Y + DekRamkaHeight * 4, PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
		End If

		DekDrawString(G, Litera & ".2. ODLICZENIA OD PODATKU", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)

		w = DekRamkaLeft
		' StartNumer-1 is the position just before this block, the last H.1 row whenever H.2
		' directly follows H.1.
		DrawString(G, "Suma odliczeń z poz." & StartNumer + 1 & " i " & StartNumer + 2 & " nie może przekroczyć kwoty podatku wyykazanej w pozycji " & StartNumer - 1, Fonts(enStandardFont.Tekst6), w, Y + 20, HorizontalAlignment.Left)

		' The three framed rows take StartNumer, StartNumer+1 and StartNumer+2 in rows 1 to 3. The
		' two-row block below takes StartNumer+3 and StartNumer+4.
		DekRamka2(G, Y + DekRamkaHeight * 1, X1ramek, "Składka na ubezpieczenie zdrowotne, o której mowa w art.27b ust.1 pkt 2 ustawy, z zastrzeżeniem art.27b ust.2", StartNumer, -1, 2)
		DekRamka2(G, Y + DekRamkaHeight * 2, X1ramek, "Kwota składki na ubezpieczenie zdrowotne, możliwa do odliczenia w roku podatkowym", StartNumer + 1, -1, 2)
		DekRamka2(G, Y + DekRamkaHeight * 3, X1ramek, "Ulga z tytulu wychowania dzieci", StartNumer + 2, -1, 2)
		G.DrawRectangle(DekPen, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 4, PageWidth, Y + DekRamkaHeight * 4)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 4, DekRamkaLeft, Y + DekRamkaHeight * 6)
		G.DrawLine(DekPen, X1podpunkt, Y + DekRamkaHeight * 4, X1podpunkt, Y + DekRamkaHeight * 6)
		G.DrawLine(DekPen, X1ramek, Y + DekRamkaHeight * 4, X1ramek, Y + DekRamkaHeight * 6)
		DrawStringWrap(G, "Inne odliczenia od podatku nie wymienione w poz. 76i78.  3)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
		DekDrawString(G, (StartNumer + 3).ToString & ". Podać rodzaj", X1podpunkt, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
		DekDrawString(G, (StartNumer + 4).ToString & ".", X1ramek, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
		Dim s As String

		s = Parameters("P" & StartNumer + 3, "")
		DekDrawValue(G, s, X1podpunkt, Y + DekRamkaHeight * 4, ContentAlignment.TopLeft)
		s = fmtNumber(Parameters("P" & StartNumer + 4, ""), 2)
		DekDrawValue(G, s, PageWidth, Y + DekRamkaHeight * 4, ContentAlignment.TopRight)
		Y = Y + WysokoscRekordow * DekRamkaHeight
	End Sub

	''' <summary>
	''' Tax deductions, five positions: StartNumer to StartNumer+4.
	''' </summary>
	Private Sub Dek_H_2_ver3(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		Dim WysokoscRekordow As Integer = 6, w As Integer
		Dim X1podpunkt As Integer = DekRamkaLeft + Scale(30)

		If Not WydrukBezWypelnien Then
			'Poleczka
			DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)

			DekWypelnij(G, Color.White, X1podpunkt, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * (WysokoscRekordow - 3))
			DekWypelnij(G, Color.White, X1podpunkt, Y + DekRamkaHeight * 4, PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
		End If

		DekDrawString(G, Litera & ".2. ODLICZENIA OD PODATKU - ZGODNIE Z ART.37 UST.1a USTAWY", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)

		w = DekRamkaLeft
		' StartNumer-1 is the last H.1 row ("Podatek"). StartNumer+1 is the "w tym" part of
		' StartNumer and is not summed.
		DrawString(G, "Suma odliczeń z poz." & StartNumer + 2 & " i " & StartNumer + 4 & " nie może przekroczyć kwoty podatku z pozycji " & StartNumer - 1, Fonts(enStandardFont.Tekst6), w, Y + 20, HorizontalAlignment.Left)

		' As in Dek_G_ver4, the second row is the "w tym" part of the first, indented 20 from
		' DekRamkaLeft.
		DekRamka2(G, Y + DekRamkaHeight * 1, X1ramek, "Składka na ubezpieczenie zdrowotne", StartNumer, -1, 2)
		DekRamka2(G, Y + DekRamkaHeight * 2, X1ramek, "w tym zagraniczne, o których mowa w art.27b ust.1 pkt.2 ustawy", StartNumer + 1, DekRamkaLeft + 20, 2)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft + 20, Y + DekRamkaHeight * 2)

		DekRamka2(G, Y + DekRamkaHeight * 3, X1ramek, "Kwota składki na ubezpieczenie zdrowotne, możliwa do odliczenia w roku podatkowym", StartNumer + 2, -1, 2)
		' A second small hint is drawn inside row 3, 10 below its top, citing StartNumer and
		' StartNumer-1. For edition 19 these are 66 and 65.
		DrawString(G, "Kwota z poz." & StartNumer & ", nie więcej jednak niż kwota podatku z poz." & StartNumer - 1, Fonts(enStandardFont.Tekst6), DekRamkaLeft + 4, Y + DekRamkaHeight * 3 + 10, HorizontalAlignment.Left)

		G.DrawRectangle(DekPen, 0, Y, PageWidth, WysokoscRekordow * DekRamkaHeight)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 4, PageWidth, Y + DekRamkaHeight * 4)
		G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 4, DekRamkaLeft, Y + DekRamkaHeight * 6)
		G.DrawLine(DekPen, X1podpunkt, Y + DekRamkaHeight * 4, X1podpunkt, Y + DekRamkaHeight * 6)
		G.DrawLine(DekPen, X1ramek, Y + DekRamkaHeight * 4, X1ramek, Y + DekRamkaHeight * 6)
		' Editions 16 and 17 print 77 and 75 literally, which equal the StartNumer DekPage3 passes
		' them. The marks 4), 3), 3) and 6) follow the same footnote lists as in Dek_G_ver4.
		Select Case DeklaracjaWersja
			Case 16
				DrawStringWrap(G, "Inne odliczenia od podatku nie wymienione w poz. 77.  4)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
			Case 17
				DrawStringWrap(G, "Inne odliczenia od podatku nie wymienione w poz. 75.  3)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
			Case 19, 20
				' Editions 19–21 build this position from StartNumer, while editions 16/17 use
				' literals that must match their own StartNumer.
				DrawStringWrap(G, "Inne odliczenia od podatku nie wymienione w poz. " & StartNumer & "  3)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
			Case 21
				DrawStringWrap(G, "Inne odliczenia od podatku nie wymienione w poz. " & StartNumer & "  6)", DekFont, DekBrush, _
				   New Rectangle(DekRamkaLeft, Y + DekRamkaHeight * 4, Scale(30), DekRamkaHeight * 2), 1, -1)
		End Select

		DekDrawString(G, (StartNumer + 3).ToString & ". Podać rodzaj", X1podpunkt, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
		DekDrawString(G, (StartNumer + 4).ToString & ".", X1ramek, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
		Dim s As String

		s = Parameters("P" & StartNumer + 3, "")
		DekDrawValue(G, s, X1podpunkt, Y + DekRamkaHeight * 4, ContentAlignment.TopLeft)
		s = fmtNumber(Parameters("P" & StartNumer + 4, ""), 2)
		DekDrawValue(G, s, PageWidth, Y + DekRamkaHeight * 4, ContentAlignment.TopRight)
		Y = Y + WysokoscRekordow * DekRamkaHeight
	End Sub

	''' <summary>
	''' Section H.3 with fixed footnote marks 3), 4) and 5), taking positions StartNumer to
	''' StartNumer+2 through Dek_Ramka.
	''' </summary>
	Private Sub Dek_H_3(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
		Dim Sl() As String = {"Podatek należny (po zaokrągleniu do pełnego złotego) 3)", _
				"Różnica pomiędzy podatkiem należnym a sumą zaliczek pobranych przez płatnika - DO ZAPŁATY 4)", _
				"Różnica pomiędzy sumą zaliczek pobranych przez płatnika a podatkiem należnym - NADPŁATA 5)"}
		Dek_Ramka(G, Y, X1ramek, StartNumer, Litera & ".3. PODATEK NALEŻNY", Sl)
	End Sub


	''' <summary>
	''' odnosniknumer numbers the footnote marks on the two difference rows: n and n+1. For example,
	''' editions 19/20 pass 4, giving 4) and 5), which must match the footnote list on page 3.
	''' </summary>
	Private Sub Dek_H_3_wer2(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer, ByVal odnosniknumer As Integer)
		' Positions StartNumer+1 (amount to pay) and StartNumer+2 (overpayment) are the ones the
		' page 3 footnotes cite. For edition 19 at 71 these are 72 and 73.
		Dim Sl() As String = {"Podatek należny (po zaokrągleniu do pełnych złotych)", _
				"Różnica pomiędzy podatkiem należnym a sumą zaliczek pobranych przez płatnika - DO ZAPŁATY " & odnosniknumer & ")", _
				"Różnica pomiędzy sumą zaliczek pobranych przez płatnika a podatkiem należnym - NADPŁATA " & odnosniknumer + 1 & ")"}
		Dek_Ramka(G, Y, X1ramek, StartNumer, Litera & ".3. PODATEK NALEŻNY", Sl)
	End Sub
	''' <summary>
	''' First page: header, tax year, legal description, place of filing, payer and taxpayer data,
	''' and the attachment section D. Editions 19–21 also place section E here; editions 16/17 put
	''' it on page 2.
	''' </summary>
	Protected Overrides Sub DekPage1(ByVal G As System.Drawing.Graphics)
		' Y starts at 0 and is passed on by reference through every block, so each block starts
		' where the previous one ended plus the explicit gaps.
		Dim Y As Integer = 0
		Dek_Header(G, Y, "PIT-40")

		' The title is centred on Scale(80). The next line then moves down only 10, so the year
		' box below can share the "W ROKU PODATKOWYM" line.
		DrawString(G, "ROCZNE OBLICZENIE PODATKU OD DOCHODU UZYSKANEGO PRZEZ PODATNIKA", DekFontNaglowekB, Scale(80), Y, HorizontalAlignment.Center)
		Y = Y + 10
		DrawString(G, "W ROKU PODATKOWYM", DekFontNaglowekB, Scale(20), Y + 0, HorizontalAlignment.Left)

		Dim Col As Integer = Scale(80)
		' Lifts the year box up to the "W ROKU PODATKOWYM" line; the +8 below cancels this.
		Y -= 8
		' The year box is Scale(40) wide and one row high, starting at the same Scale(80) as the
		' centred title.
		G.DrawRectangle(DekPen, Col, Y, Scale(40), DekRamkaHeight)
		DekDrawString(G, "4. rok", Col, Y + 0, HorizontalAlignment.Left)
		' The value font is shared state. The year prints large, and the normal font must be
		' restored before any later value is drawn.
		DekFontValue = DekFontValueLarge
		' The 4 matches the "4." label and the P4 field that Init puts into DocumentName.
		DekDrawValue(G, 4, Col, Y + 0, ContentAlignment.TopLeft)
		DekFontValue = DekFontValueNormal

		' The -8 above and the +8 here cancel, so Y ends one row below the year line.
		Y += DekRamkaHeight + 8

		Dim Descriptions As String()
		Dim DescriptionLines As Integer()

		' Only editions 16, 17, 19, 20 and 21 are listed. 19 differs from 20/21 only in the
		' delivery-term text, and 16/17 only in the journal citation.
		Select Case DeklaracjaWersja
			Case 19
				Descriptions = New String() { _
					"Podstawa prawna", _
					"Składający:", _
					"Termin doręczenia:", _
					"Otrzymuje:", _
					"Art.37 ust.1 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych (Dz.U.z 2012 r. poz.361, z późn.zm.), zwanej dalej 'ustawą'.", _
					"Płatnik podatku dochodowego od osób fizycznych.", _
					"Do końca lutego roku następującego po roku podatkowym.", _
					"Podatnik oraz urząd, o którym mowa w art.37 ust.3 ustawy, zwany dalej 'urzędem'."}
				' One line count per entry, in the same order as Descriptions: the four labels
				' first, then their texts.
				DescriptionLines = New Integer() {2, 1, 1, 1}
			Case 20, 21
				Descriptions = New String() { _
					 "Podstawa prawna", _
					 "Składający:", _
					 "Termin doręczenia:", _
					 "Otrzymuje:", _
					"Art.37 ust.1 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych (Dz.U.z 2012 r. poz.361, z późn.zm.), zwanej dalej 'ustawą'.", _
					 "Płatnik podatku dochodowego od osób fizycznych.", _
					 "Do końca lutego roku następującego po roku podatkowym – wyłącznie dla PIT-40 składanego urzędowi skarbowemu za pomocą środków komunikacji elektronicznej oraz podatnikowi; do końca stycznia roku następującego po roku podatkowym w przypadku PIT-40 składanego urzędowi skarbowemu w formie dokumentu pisemnego, zgodnie z art. 45ba ust. 2 ustawy.", _
					 "Podatnik oraz urząd, o którym mowa w art.37 ust.3 ustawy, zwany dalej 'urzędem'."}
				' The longer delivery-term text in editions 20/21 needs 3 lines.
				DescriptionLines = New Integer() {2, 1, 3, 1}
			Case 16, 17
				Descriptions = New String() { _
					"Podstawa prawna", _
					"Składający:", _
					"Termin doręczenia:", _
					"Otrzymuje:", _
					"Art.37 ust.1 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych (Dz.U.z 2000 r. Nr 14, poz.176, z późn.zm.), zwanej dalej 'ustawą'.", _
					"Płatnik podatku dochodowego od osób fizycznych.", _
					"Do końca lutego roku następującego po roku podatkowym.", _
					"Podatnik oraz urząd, o którym mowa w art.37 ust.3 ustawy, zwany dalej 'urzędem'."}
				DescriptionLines = New Integer() {2, 1, 1, 1}
		End Select
		' Each label is paired with its text by index, and DescriptionLines gives the line count
		' used for each pair.
		Dek_Description(G, Y, Descriptions, DescriptionLines)

		Y += 5

		' The place of filing starts at position 5. Its "1)" mark points at footnote 1, which
		' every edition's footnote list on page 3 has.
		Dek_MiejsceCelSkladania(G, Y, 5, "FORMULARZA", ". Urząd, do którego adresowany jest formularz", "formularza", "1)")

		Y += 5

		' Editions 19–21 use a different payer block.
		Select Case DeklaracjaWersja
			' The payer block starts at position 7 in every edition; only its variant changes.
			Case 19, 20, 21
				Dek_Daneplatnika3(G, Y, 7, enDeklaracja.PIT40, "")
			Case Else
				Dek_Daneplatnika(G, Y, 7, enDeklaracja.PIT40, "")
		End Select

		Y += 5

		' Taxpayer data starts at 19 in editions 16/17 and at 9 in 19–21. The D section's position
		' follows on from it.
		Select Case DeklaracjaWersja
			Case 16
				Dek_Danepodatnika3(G, Y, 19, enDeklaracja.PIT40)
				Y += 5

				Dek_D(G, Y, "D", 34)
			Case 17
				Dek_Danepodatnika4(G, Y, 19, enDeklaracja.PIT40)
				Y += 5

				Dek_D2(G, Y, "D", 33)
			Case 19, 20
				Dek_Danepodatnika4(G, Y, 9, enDeklaracja.PIT40)
				Y += 5

				Dek_D2(G, Y, "D", 23)
				Y += 5
				' Section E receives 24 and 26. F on page 2 starts at 25 in these editions, one
				' above E's first number, the same pattern as in the other editions.
				Dek_InformacjaKoszty(G, Y, "E", 24, 26, enDeklaracja.PIT40)
			Case 21
				Dek_Danepodatnika7(G, Y, 9, 3, enDeklaracja.PIT40)
				Y += 5

				Dek_D2(G, Y, "D", 27)
				Y += 5
				' Edition 21 shifts everything by four: D at 27, E with 28 and 30, and F at 29 on
				' page 2.
				Dek_InformacjaKoszty(G, Y, "E", 28, 30, enDeklaracja.PIT40)
		End Select
		' Each page method ends with Dek_Numer using the form code "40" and the edition.
		Dek_Numer(G, "40", DeklaracjaWersja)
	End Sub

	Protected Overrides Sub DekPage2(ByVal G As System.Drawing.Graphics)
		' Editions 16 and 17 start page 2 with section E, because their page 1 ends at section D.
		' Editions 19–21 start directly with F.
		Dim Y As Integer = 0

		' Each section's StartNumer is the previous one's plus the positions it consumes. Dek_F
		' takes 31 in editions 16/17 and 32 in 19–21, Dek_G_ver4 takes 5 and Dek_H_ver3 takes 4.
		' For example, edition 19 goes F 25 → G 57 → H 62, and page 3 carries on at 66. Changing
		' one start number means shifting every later one and the footnote texts too.
		Select Case DeklaracjaWersja
			Case 16
				' In edition 16, D used 34 and 35, E gets 36 and 38, and F starts at 37.
				Dek_InformacjaKoszty(G, Y, "E", 36, 38, enDeklaracja.PIT40)
				Y += 5

				Dek_F(G, Y, "F", 37)
				Y += 5

				Dek_G_ver4(G, Y, "G", 68)
				Y += 5

				' H.1 takes 73 to 76 here, and DekPage3 starts H.2 at 77.
				Dek_H_ver3(G, Y, "H", 73)
			Case 17
				Dek_InformacjaKoszty(G, Y, "E", 34, 36, enDeklaracja.PIT40)
				Y += 5

				Dek_F(G, Y, "F", 35)
				Y += 5

				Dek_G_ver4(G, Y, "G", 66)
				Y += 5

				' H.1 takes 71 to 74 here, and page 3 starts H.2 at 75.
				Dek_H_ver3(G, Y, "H", 71)
			Case 19, 20
				Dek_F(G, Y, "F", 25)
				Y += 5

				Dek_G_ver4(G, Y, "G", 57)
				Y += 5

				' H.1 takes 62 to 65 here, and page 3 starts H.2 at 66.
				Dek_H_ver3(G, Y, "H", 62)
			Case 21
				' 29 plus F's 32 positions gives G at 61, and G's five give H at 66.
				Dek_F(G, Y, "F", 29)
				Y += 5

				Dek_G_ver4(G, Y, "G", 61)
				Y += 5

				Dek_H_ver3(G, Y, "H", 66)
		End Select
		Dek_Numer(G, "40", DeklaracjaWersja)

	End Sub

	''' <summary>
	''' Page 3 finishes section H with H.2 and H.3, then adds the payer statement I, the office
	''' annotations J and the footnote list for the edition.
	''' </summary>
	Protected Overrides Sub DekPage3(ByVal G As System.Drawing.Graphics)
		Dim Y As Integer = 0

		Select Case DeklaracjaWersja
			Case 16

				' No Y gap is added between H.2 and H.3, so the two parts print as one continuous
				' block under the H.1 heading from page 2.
				Dek_H_2_ver3(G, Y, "H", 77)
				' H.2 at 77 takes 77 to 81, so H.3 begins at 82. The mark 5 gives 5) and 6),
				' matching footnotes 5 and 6 in edition 16's list.
				Dek_H_3_wer2(G, Y, "H", 82, 5)
				Y += 5

				' In every edition J starts three positions after I: 85→88, 83→86, 74→77 and
				' 78→81.
				Dek_OswiadczeniePlatnika(G, Y, "I", 85, enDeklaracja.PIT40)
				Y += 5

				Dek_AdnotacjeUS(G, Y, 0, "J", 88, enDeklaracja.PIT40)
			Case 17
				Dek_H_2_ver3(G, Y, "H", 75)
				' Edition 17 passes 4, so its difference rows carry 4) and 5), matching its
				' footnotes 4 and 5.
				Dek_H_3_wer2(G, Y, "H", 80, 4)
				Y += 5

				Dek_OswiadczeniePlatnika(G, Y, "I", 83, enDeklaracja.PIT40)
				Y += 5

				Dek_AdnotacjeUS(G, Y, 0, "J", 86, enDeklaracja.PIT40)
			Case 19, 20
				Dek_H_2_ver3(G, Y, "H", 66)
				' H.3 at 71 places the amount to pay at 72 and the overpayment at 73. Footnote 2
				' below cites these two numbers.
				Dek_H_3_wer2(G, Y, "H", 71, 4)
				Y += 5

				Dek_OswiadczeniePlatnika(G, Y, "I", 74, enDeklaracja.PIT40)
				Y += 5

				Dek_AdnotacjeUS(G, Y, 0, "J", 77, enDeklaracja.PIT40)
			Case 21
				Dek_H_2_ver3(G, Y, "H", 70)
				' Edition 21 has three extra taxpayer footnotes, 2) to 4), which pushes the H.3
				' marks to 7) and 8).
				Dek_H_3_wer2(G, Y, "H", 75, 7)
				Y += 5

				Dek_OswiadczeniePlatnika(G, Y, "I", 78, enDeklaracja.PIT40)
				Y += 5

				Dek_AdnotacjeUS(G, Y, 0, "J", 81, enDeklaracja.PIT40)
		End Select

		Dek_Numer(G, "40", DeklaracjaWersja)

		' The footnotes start 15 below the J section, after the page number has been drawn.
		Y = Y + 15

		Dim Font As Font = Fonts(enStandardFont.Tekst6)
		' Each list is numbered to match the marks printed earlier on the same form, so adding or
		' removing a footnote means renumbering those marks. Only editions 19–21 end with the
		' "Pouczenie" note.
		Select Case DeklaracjaWersja
			Case 16
				' The footnote texts cite literal position numbers that must match the numbering
				' chain. For example, in editions 19/20 poz.72 and 73 are the H.3 rows 71+1 and
				' 71+2.
				DrawString(G, "1) Zgodnie z art.81 ustawy z dnia 29 sierpnia 1997r - Ordynacja podatkowa (Dz.U. z 2005 r nr 8, poz.60, z poźń. zm.) płatnik może skorygować", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   złożoną deklarację poprzez złożenie deklaracji korygującej wraz z dołożonym pisemnym uzasadnieniem przyczyn korekty.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "2) Na podstawie art.8 ustawy z dnia 13 października 1995 r. o zasadach ewidencji i identyfikacji podatników i płatników (Dz.U.Nr 142, poz.702,", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   z póź. zm.) płatnik jest obowiązany do pośrednictwa w przekazywaniu urzędowi skarbowemu zgłoszenia podatnika zgodnie z zasadami", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   określonymi w tej ustawie.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "3) W sytuacji gdy podatnik pomimo złożonego oświadczenia PIT-12 złoży w urzędzie skarbowym zeznanie podatkowe PIT-37 albo PIT-36, do", DekFont, 0, Y, HorizontalAlignment.Left)
				' poz.84 and poz.83 are the overpayment and amount-to-pay rows of edition 16's H.3
				' at 82.
				DrawString(G, "   zeznania tego przenosi kwotę zaliczki odpowiednio pomniejszoną o kwotę z poz.84, jeśli z rocznego rozliczenia podatku PIT-40 wynika", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   nadpłata, albo powiększoną o kwotę z poz.83 jeśli z rocznego obliczenia podatku PIT-40 wynika kwota do zapłaty", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "4) Poz.71 i 72 należy wypełnićw sytuacji, gdy obowiązujące przpisy przewidują pomniejszenie przez płatnika dochodu do opodatkowania o kwoty", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   inne niż wymienione w poz.68 i 70, odpowiednio poz. 80 i 81 - jeżeli obowiązujące przepisy przewidują pomniejszenie przez płatnika podatku", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   o kwoty inne niż wymienione w poz.77 (np. w rozliczeniu rocznym za 2008r. pomniejszoną o kwotę ulgi na dzieci wykazanej przez podatnika w", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   złożonym podatnikowi oświadczeniu", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "5) Różnicę pomiędzy podatkiem należnym a sumą zaliczek pobranych przez płatnika pobiera się z dochodu za marzec roku następnego. Różnicę tę, na wniosek podatnika, ", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   pobiera się z dochodu za kwiecień roku następnego. W razie gdy stosunek uzasadniający pobór zaliczek ustał w styczniu lub lutym, różnicę pobiera się z dochodu", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   za miesiąc, za który pobrana została ostatnia zaliczka.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "6) Różnicę pomiędzy sumą zaliczek pobranych przez płatnika a podatkiem należnym zalicza się na poczet zaliczki należnej za marzec, a jeśli po pobraniu tej ", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   zaliczki pozostanie nadpłata, zwraca się ją podatnikowi w gotówce.", DekFont, 0, Y, HorizontalAlignment.Left)
			Case 17
				DrawString(G, "1) Zgodnie z art.81 ustawy z dnia 29 sierpnia 1997r - Ordynacja podatkowa (Dz.U. z 2005 r nr 8, poz.60, z poźń. zm.) płatnik może skorygować", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   złożoną deklarację poprzez złożenie deklaracji korygującej wraz z dołożonym pisemnym uzasadnieniem przyczyn korekty.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "2) W sytuacji gdy podatnik pomimo złożonego oświadczenia PIT-12 złoży w urzędzie skarbowym zeznanie podatkowe PIT-37 albo PIT-36, do", DekFont, 0, Y, HorizontalAlignment.Left)
				' poz.82 and poz.81 are the H.3 difference rows of edition 17, which starts H.3 at
				' 80.
				DrawString(G, "   zeznania tego przenosi kwotę zaliczki odpowiednio pomniejszoną o kwotę z poz.82, jeśli z rocznego rozliczenia podatku PIT-40 wynika", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   nadpłata, albo powiększoną o kwotę z poz.81 jeśli z rocznego obliczenia podatku PIT-40 wynika kwota do zapłaty", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "3) Poz.69 i 70 należy wypełnić w sytuacji, gdy obowiązujące przpisy przewidują pomniejszenie przez płatnika dochodu do opodatkowania o kwoty", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   inne niż wymienione w poz.66 i 68, odpowiednio poz. 78 i 79 - jeżeli obowiązujące przepisy przewidują pomniejszenie przez płatnika podatku", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   o kwotę inną niż wymieniona w poz.75", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "4) Różnicę pomiędzy podatkiem należnym a sumą zaliczek pobranych przez płatnika pobiera się z dochodu za marzec roku następującego po roku podatkowym.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   Różnicę tę, na wniosek podatnika, pobiera się z dochodu za kwiecień roku następującego po roku podatkowym. W razie gdy stosunek uzasadniający pobór", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   zaliczek ustał w styczniu lub lutym, różnicę pobiera się z dochodu za miesiąc, za który pobrana została ostatnia zaliczka.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "5) Różnicę pomiędzy sumą zaliczek pobranych przez płatnika a podatkiem należnym zalicza się na poczet zaliczki należnej za marzec roku ", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   następującego po roku podatkowym, a jeżeli po pobraniu tej zaliczki pozostanie nadpłata, zwraca się ją podatnikowi w gotówce.", DekFont, 0, Y, HorizontalAlignment.Left)
			Case 19, 20
				DrawString(G, "1) Zgodnie z art.81 ustawy z dnia 29 sierpnia 1997r - Ordynacja podatkowa (Dz.U. z 2012 r poz.749, z poźń. zm.) płatnik może skorygować", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   złożoną deklarację poprzez złożenie deklaracji korygującej wraz z dołączonym pisemnym uzasadnieniem przyczyn korekty.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "2) W sytuacji gdy podatnik pomimo złożonego oświadczenia PIT-12 złoży w urzędzie skarbowym zeznanie podatkowe PIT-37 albo PIT-36, do", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   zeznania tego przenosi kwotę zaliczki odpowiednio pomniejszoną o kwotę z poz.73, jeśli z rocznego rozliczenia podatku PIT-40 wynika", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   nadpłata, albo powiększoną o kwotę z poz.72 jeśli z rocznego obliczenia podatku PIT-40 wynika kwota do zapłaty", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "3) Poz.60 i 61 należy wypełnić w sytuacji, gdy obowiązujące przpisy przewidują pomniejszenie przez płatnika dochodu do opodatkowania o kwoty", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   inne niż wymienione w poz.57 i 59, odpowiednio poz. 69 i 70 - jeżeli obowiązujące przepisy przewidują pomniejszenie przez płatnika podatku", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   o kwotę inną niż wymieniona w poz.66", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "4) Różnicę pomiędzy podatkiem należnym a sumą zaliczek pobranych przez płatnika pobiera się z dochodu za marzec roku następującego po roku podatkowym.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   Różnicę tę, na wniosek podatnika, pobiera się z dochodu za kwiecień roku następującego po roku podatkowym. W razie gdy stosunek uzasadniający pobór", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   zaliczek ustał w styczniu lub lutym, różnicę pobiera się z dochodu za miesiąc, za który pobrana została ostatnia zaliczka.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "5) Różnicę pomiędzy sumą zaliczek pobranych przez płatnika a podatkiem należnym zalicza się na poczet zaliczki należnej za marzec roku ", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   następującego po roku podatkowym, a jeżeli po pobraniu tej zaliczki pozostanie nadpłata, zwraca się ją podatnikowi w gotówce.", DekFont, 0, Y, HorizontalAlignment.Left)
				' A 5 gap separates the numbered footnotes from the "Pouczenie" note.
				Y = Y + 5
				' PageWidth / 2 is the centre point for the centred heading. The line after it
				' goes back to the left margin.
				DrawString(G, "Pouczenie", DekFont, PageWidth / 2, Y, HorizontalAlignment.Center)
				DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym", DekFont, 0, Y, HorizontalAlignment.Left)
			Case 21
				DrawString(G, "1) Zgodnie z art.81 ustawy z dnia 29 sierpnia 1997r - Ordynacja podatkowa (Dz.U. z 2012 r poz.749, z poźń. zm.) płatnik może skorygować", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   złożoną deklarację poprzez złożenie deklaracji korygującej wraz z dołączonym pisemnym uzasadnieniem przyczyn korekty.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "2) W przypadku zaznaczenia kwadratu nr 2, w poz. 17-26 należy podać kraj inny niż Polska oraz adres zamieszkania za granicą; dodatkowo kod", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   kraju wydania dokumentu powinien być zgodny z krajem adresu zamieszkania.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "3) W poz. 11 należy podać numer służący identyfikacji dla celów podatkowych lub ubezpieczeń społecznych uzyskany w państwie, w którym podatnik ma miejsce zamieszkania.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "    W przypadku braku takiego numeru w poz. 12 należy podać numer dokumentu stwierdzającego tożsamość podatnika, uzyskanego w tym państwie.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "4) Poz. 12 i 13 wypełnia płatnik, który w poz. 11 podał zagraniczny numer identyfikacyjny podatnika.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "5) W sytuacji gdy podatnik pomimo złożonego oświadczenia PIT-12 złoży w urzędzie skarbowym zeznanie podatkowe PIT-37 albo PIT-36, do", DekFont, 0, Y, HorizontalAlignment.Left)
				' poz.77 and poz.76 are the H.3 difference rows for edition 21, whose H.3 starts
				' at 75.
				DrawString(G, "   zeznania tego przenosi kwotę zaliczki odpowiednio pomniejszoną o kwotę z poz.77, jeśli z rocznego rozliczenia podatku PIT-40 wynika", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   nadpłata, albo powiększoną o kwotę z poz.76 jeśli z rocznego obliczenia podatku PIT-40 wynika kwota do zapłaty", DekFont, 0, Y, HorizontalAlignment.Left)
				' poz.64 and 65 are G's StartNumer+3 and +4 at 61, and poz.73 and 74 are H.2's at
				' 70.
				DrawString(G, "6) Poz.64 i 65 należy wypełnić w sytuacji, gdy obowiązujące przpisy przewidują pomniejszenie przez płatnika dochodu do opodatkowania o kwoty", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   inne niż wymienione w poz.61 i 63, odpowiednio poz. 73 i 74 - jeżeli obowiązujące przepisy przewidują pomniejszenie przez płatnika podatku", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   o kwotę inną niż wymieniona w poz.70", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "7) Różnicę pomiędzy podatkiem należnym a sumą zaliczek pobranych przez płatnika pobiera się z dochodu za marzec roku następującego po roku podatkowym.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   Różnicę tę, na wniosek podatnika, pobiera się z dochodu za kwiecień roku następującego po roku podatkowym. W razie gdy stosunek uzasadniający pobór", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   zaliczek ustał w styczniu lub lutym, różnicę pobiera się z dochodu za miesiąc, za który pobrana została ostatnia zaliczka.", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "8) Różnicę pomiędzy sumą zaliczek pobranych przez płatnika a podatkiem należnym zalicza się na poczet zaliczki należnej za marzec roku ", DekFont, 0, Y, HorizontalAlignment.Left)
				DrawString(G, "   następującego po roku podatkowym, a jeżeli po pobraniu tej zaliczki pozostanie nadpłata, zwraca się ją podatnikowi w gotówce.", DekFont, 0, Y, HorizontalAlignment.Left)
				' As in editions 19 and 20, the "Pouczenie" note follows a 5 gap after the last
				' footnote.
				Y = Y + 5
				DrawString(G, "Pouczenie", DekFont, PageWidth / 2, Y, HorizontalAlignment.Center)
				DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym", DekFont, 0, Y, HorizontalAlignment.Left)

		End Select
	End Sub

End Class
