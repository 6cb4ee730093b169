' Writes employee attendance to two tables: one row per employee and month in obecnosci, and one
' row per employee and day in ObecnosciDetail. Monthly figures come either from the caller's
' structure or from the employee's working calendar minus absences that reduce attendance. Every
' write first checks that the employee is employed in that month and shows a message box instead
' when not. Daily rows are rebuilt by deleting the day, then inserting it from given hours or from
' the calendar, unless a free day, the contract range or an absence stops it. TestNadgodzin then
' checks the year's overtime, and ObecnoscPoNieobecnosci re-enters days and re-sums months after
' an absence changes.
Partial Public Class CzasPracy
	Inherits Logic.BaseLogic

	''' <summary>
	''' Builds the standard month from the calendar's working hours and days, minus the working
	''' hours and days of absences. For example, 168 h and 21 days less an absence of 16 h and 2
	''' days gives 152 h and 19 days, which are then written through _ObecnoscSetInMonth.
	''' </summary>
	Private Sub _ObecnoscStandardSetInMonth(ByVal PracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal SystemGodzinowy As Boolean)
		Dim sKalendarz As CzasPracy.structKalendarz
		Dim sNieobecnosci As CzasPracy.structNieobecnosciObliczeniowe
		Dim sObecnosc As CzasPracy.StructObecnoscGodziny

		Dim Pracownik As New Kadry.cPracownik(PracID)

		If Not Pracownik.JestZatrudniony(Miesiac, Rok) Then
			MsgBox(Pracownik.JestZatrudnionyMSG, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Czas pracy")
			Exit Sub
		End If

		sKalendarz = Me.KalendarzGet(Me.GetPracKalId(PracID), Miesiac, Rok, SystemGodzinowy)

		' Only normal hours and worked days are set below, so overtime, night hours and
		' odpracowane are written as Clear leaves them.
		sObecnosc.Clear()
		sObecnosc.GodzinyNormalne = sKalendarz.GodzinyRobocze
		sObecnosc.DniPrzepracowane = sKalendarz.DniRobocze
		'odjecie nieobecnosci.......
		Dim bMacierzynskiDod As Boolean = Me.CheckZaznaczMacierzynskiDodatkowy(PracID, Rok, Miesiac)
		sNieobecnosci = Me.NieobecnosciZMniejszajaceObecnoscGet(PracID, Miesiac, Rok, SystemGodzinowy, CzasPracy.enNieobecnosciTypy.NieWybrana, bMacierzynskiDod)
		' In the hour system the subtraction goes through OdejmijGodziny rather than the plain
		' decimal subtraction used otherwise.
		If SystemGodzinowy Then
			sObecnosc.GodzinyNormalne = Me.OdejmijGodziny(sObecnosc.GodzinyNormalne, sNieobecnosci.GodzinyNieobecnosciRobocze)
			sObecnosc.DniPrzepracowane = Me.OdejmijGodziny(sObecnosc.DniPrzepracowane, sNieobecnosci.DniNieobecnosciRobocze)
		Else
			sObecnosc.GodzinyNormalne -= sNieobecnosci.GodzinyNieobecnosciRobocze
			sObecnosc.DniPrzepracowane -= sNieobecnosci.DniNieobecnosciRobocze
		End If
		' Absences larger than the calendar would give negative values, so both are clamped to
		' zero. For example, 8 h minus 16 h is stored as 0.
		If sObecnosc.GodzinyNormalne < 0 Then sObecnosc.GodzinyNormalne = 0
		If sObecnosc.DniPrzepracowane < 0 Then sObecnosc.DniPrzepracowane = 0

		Me._ObecnoscSetInMonth(PracID, Rok, Miesiac, sObecnosc)

	End Sub

	''' <summary>
	''' Applies one structure to one employee, to a group or to everyone. With Jeden, GroupPracID is
	''' the employee id. TylkoNocne writes only night hours. Every employee in a batch gets the same
	''' values.
	''' </summary>
	Public Sub ObecnoscSetInMonth(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal sObecnosc As CzasPracy.StructObecnoscGodziny, Optional ByVal TylkoNocne As Boolean = False)
		Select Case OsobaTyp
			Case enTypWyboruOsoby.Jeden
				If TylkoNocne Then
					Me._ObecnoscSetInMonthNocne(GroupPracID, Rok, Miesiac, sObecnosc)
				Else
					Me._ObecnoscSetInMonth(GroupPracID, Rok, Miesiac, sObecnosc)
				End If

			Case Else
				Dim iPracID As Long
				Select Case OsobaTyp
					Case enTypWyboruOsoby.Wszyscy
						' For Wszyscy, -1 is passed to PracownicyIDFromGroup as the group id. Any
						' OsobaTyp not listed leaves iPracID at 0.
						iPracID = -1
					Case enTypWyboruOsoby.Grupa
						iPracID = GroupPracID
				End Select
				Dim Kadry As New Kadry
				Dim PracIDs As DataTable = Kadry.PracownicyIDFromGroup(iPracID, False)
				' The first column of each row is taken as the employee id and converted
				' implicitly to Long.
				For Each rowPrac As DataRow In PracIDs.Rows
					If TylkoNocne Then
						Me._ObecnoscSetInMonthNocne(rowPrac(0), Rok, Miesiac, sObecnosc)
					Else
						Me._ObecnoscSetInMonth(rowPrac(0), Rok, Miesiac, sObecnosc)
					End If
				Next
		End Select

	End Sub

	''' <summary>
	''' Inserts or updates the month row for the employee, then runs the yearly overtime test. An
	''' employee who is not employed gets a message box, and nothing is written.
	''' </summary>
	Private Sub _ObecnoscSetInMonth(ByVal PracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal sObecnosc As CzasPracy.StructObecnoscGodziny)
		Dim Pracownik As New Kadry.cPracownik(PracID)

		If Not Pracownik.JestZatrudniony(Miesiac, Rok) Then
			MsgBox(Pracownik.JestZatrudnionyMSG, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Czas pracy")
			Exit Sub
		End If

		Dim sSQL As String
		Dim tabObecnosc As DataTable

		sSQL = "SELECT id FROM obecnosci WHERE prac_id=" & PracID & " and rok=" & Rok & " and miesiac=" & Miesiac

		tabObecnosc = Common.ADONET.GetQuery(Me.ConnectionString, sSQL, False, "ADO.NET")
		' An insert happens only when no row exists. The update matches on employee, year and
		' month, so it rewrites every matching row.
		If tabObecnosc.Rows.Count = 0 Then
			sSQL = "INSERT INTO obecnosci (GodzinyNormalne,Nadgodziny0,Nadgodziny1,Nadgodziny2,Nadgodziny3,GodzinyNocne,GodzinyRazem,DniPrzepracowane,odpracowane,prac_id,rok,miesiac) VALUES ("
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.GodzinyNormalne) & ","
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.NadGodziny0) & ","
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.NadGodziny1) & ","
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.NadGodziny2) & ","
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.NadGodziny3) & ","
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.GodzinyNocne) & ","
			' GodzinyRazem is normal hours plus the four overtime bands, and night hours are left
			' out. For example, 160 + 8 + 4 + 0 + 0 gives 172 even with 10 night hours.
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.GodzinyNormalne + sObecnosc.NadGodziny0 + sObecnosc.NadGodziny1 + sObecnosc.NadGodziny2 + sObecnosc.NadGodziny3) & ","
			' Worked days are written as the value's plain text, without ToDBNumeric.
			sSQL &= sObecnosc.DniPrzepracowane & ","

			' The odpracowane column takes GodzinyOdpracowaniaWyjsc.
			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.GodzinyOdpracowaniaWyjsc) & ","
			sSQL &= PracID & "," & Rok & "," & Miesiac & ")"
		Else
			sSQL = "UPDATE obecnosci SET "
			sSQL &= "GodzinyNormalne=" & Common.Formating.ToDBNumeric(sObecnosc.GodzinyNormalne) & ","
			sSQL &= "Nadgodziny0=" & Common.Formating.ToDBNumeric(sObecnosc.NadGodziny0) & ","
			sSQL &= "Nadgodziny1=" & Common.Formating.ToDBNumeric(sObecnosc.NadGodziny1) & ","
			sSQL &= "Nadgodziny2=" & Common.Formating.ToDBNumeric(sObecnosc.NadGodziny2) & ","
			sSQL &= "Nadgodziny3=" & Common.Formating.ToDBNumeric(sObecnosc.NadGodziny3) & ","
			sSQL &= "GodzinyNocne=" & Common.Formating.ToDBNumeric(sObecnosc.GodzinyNocne) & ","
			sSQL &= "GodzinyRazem=" & Common.Formating.ToDBNumeric(sObecnosc.GodzinyNormalne + sObecnosc.NadGodziny0 + sObecnosc.NadGodziny1 + sObecnosc.NadGodziny2 + sObecnosc.NadGodziny3) & ","
			sSQL &= "DniPrzepracowane=" & sObecnosc.DniPrzepracowane & ","

			sSQL &= "odpracowane=" & Common.Formating.ToDBNumeric(sObecnosc.GodzinyOdpracowaniaWyjsc)

			sSQL &= " WHERE prac_id = " & PracID & " and Rok = " & Rok & " and Miesiac = " & Miesiac
		End If

		Common.ADONET.ExecuteQuery(Me.ConnectionString, sSQL, False)

		' Runs for the whole year after each month is written, so a batch runs it once per
		' employee.
		Me.TestNadgodzin(PracID, Rok)

	End Sub

	''' <summary>
	''' Sets only the night hours of the month. A new row gets zeros in every other column,
	''' including GodzinyRazem and worked days. An existing row keeps its other columns. Unlike
	''' _ObecnoscSetInMonth, this method does not call TestNadgodzin.
	''' </summary>
	Private Sub _ObecnoscSetInMonthNocne(ByVal PracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal sObecnosc As CzasPracy.StructObecnoscGodziny)
		Dim Pracownik As New Kadry.cPracownik(PracID)

		If Not Pracownik.JestZatrudniony(Miesiac, Rok) Then
			MsgBox(Pracownik.JestZatrudnionyMSG, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Czas pracy")
			Exit Sub
		End If

		Dim sSQL As String
		Dim tabObecnosc As DataTable

		sSQL = "SELECT id FROM obecnosci WHERE prac_id=" & PracID & " and rok=" & Rok & " and miesiac=" & Miesiac

		tabObecnosc = Common.ADONET.GetQuery(Me.ConnectionString, sSQL, False, "ADO.NET")
		If tabObecnosc.Rows.Count = 0 Then
			sSQL = "INSERT INTO obecnosci (GodzinyNormalne,Nadgodziny0,Nadgodziny1,Nadgodziny2,Nadgodziny3,GodzinyNocne,GodzinyRazem,DniPrzepracowane,odpracowane,prac_id,rok,miesiac) VALUES ("
			sSQL &= Common.Formating.ToDBNumeric(0D) & ","
			sSQL &= Common.Formating.ToDBNumeric(0D) & ","
			sSQL &= Common.Formating.ToDBNumeric(0D) & ","
			sSQL &= Common.Formating.ToDBNumeric(0D) & ","
			sSQL &= Common.Formating.ToDBNumeric(0D) & ","

			sSQL &= Common.Formating.ToDBNumeric(sObecnosc.GodzinyNocne) & ","
			sSQL &= Common.Formating.ToDBNumeric(0D) & ","
			sSQL &= "0,"
			sSQL &= Common.Formating.ToDBNumeric(0D) & ","
			sSQL &= PracID & "," & Rok & "," & Miesiac & ")"
		Else
			sSQL = "UPDATE obecnosci SET "
			sSQL &= "GodzinyNocne=" & Common.Formating.ToDBNumeric(sObecnosc.GodzinyNocne)
			sSQL &= " WHERE prac_id = " & PracID & " and Rok = " & Rok & " and Miesiac = " & Miesiac
		End If

		Common.ADONET.ExecuteQuery(Me.ConnectionString, sSQL, False)
	End Sub

	''' <summary>
	''' Returns SQL text rather than data: the ids of employees who have a month row for Data's year
	''' and month. The day part of Data plays no role.
	''' </summary>
	Public Function WprowadzonaObecnosciSQlPrac(ByVal Data As Date) As String
		Dim result As String
		result = "SELECT prac_id FROM obecnosci WHERE rok=" & Data.Year & " and miesiac = " & Data.Month

		Return result
	End Function

	''' <summary>
	''' Adds GodzinyRazem over months 1 to Mies of Rok for the employees that
	''' GetSqlPracownicyIDFromGroup selects for group -23. In both branches a null value counts as
	''' 0.
	''' </summary>
	Public Function repCzasPrzepracowanyDoMiesiaca(ByVal Rok As Integer, ByVal Mies As Integer, ByVal SystemGodzinowy As Boolean) As Decimal
		Dim k As New Kadry
		Dim sSQLPrac As String = " and prac_id IN (" & k.GetSqlPracownicyIDFromGroup(-23, "id", False, False) & ")"

		If SystemGodzinowy Then
			Dim sSQL As String
			Dim row As DataRow
			sSQL = "SELECT godzinyrazem FROM obecnosci"
			sSQL &= " WHERE rok=" & Rok & " and miesiac<=" & Mies
			sSQL &= sSQLPrac
			Dim tab As DataTable = Common.ADONET.GetQuery(Me.ConnectionString, sSQL, False, "ADO.NET")
			Dim Suma As Decimal = 0
			' In the hour system, rows are added one by one through DodajGodziny instead of by SQL
			' SUM.
			For Each row In tab.Rows
				Suma = Me.DodajGodziny(Suma, CDec(Common.ADONET.CorrectNull(row(0), 0)))
			Next
			Return Suma
		Else
			Dim sSQL As String
			Dim tab As DataTable
			sSQL = "SELECT SUM(godzinyrazem) as suma FROM obecnosci"
			sSQL &= " WHERE rok=" & Rok & " and miesiac<=" & Mies
			sSQL &= sSQLPrac
			tab = Common.ADONET.GetQuery(Me.ConnectionString, sSQL, False, "ADO.NET")
			' SUM over no rows returns null, and CorrectNull turns that into 0.
			Return CDec(Common.ADONET.CorrectNull(tab.Rows(0)(0), 0))
		End If

	End Function

	''' <summary>
	''' Enters daily rows for each day from DataOd through DataDO inclusive. A parameter left at -1
	''' means "take it from the calendar" in ObecnoscDetailSetPrac. Only Grupa and Jeden enter
	''' anything. Employment and the parental-leave prompt are judged by DataOd's month alone, and
	''' their result covers the whole range.
	''' </summary>
	Public Sub ObecnoscDetailSet(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal DataOd As Date, ByVal DataDO As Date, ByVal TestWolne As Boolean, ByVal TestUmow As Boolean, _
	Optional ByVal Godziny As Decimal = -1, Optional ByVal NadGodziny0 As Decimal = -1, Optional ByVal NadGodziny1 As Decimal = -1, Optional ByVal NadGodziny2 As Decimal = -1, Optional ByVal NadGodziny3 As Decimal = -1, Optional ByVal GodzinyRazem As Decimal = -1, Optional ByVal GodzinyNocne As Decimal = -1, Optional ByVal GodzinyOdpracowane As Decimal = -1)
		Dim i As Integer
		Dim iLiczbaDni As Integer
		Dim Data As Date
		Dim frmOutput As frmMessage = Nothing
		' The progress window is shown only for batches. For a single employee, bShowMessage stays
		' False.
		Dim bShowMessage As Boolean = IIf(OsobaTyp = enTypWyboruOsoby.Jeden, False, True)
		Dim Sprawdzeni As New List(Of Long)

		If bShowMessage Then
			frmOutput = New frmMessage
			frmOutput.ShowMessage("Trwa wprowadzanie obecności")
		End If

		Select Case OsobaTyp
			Case enTypWyboruOsoby.Grupa
				Dim Kadry As New Kadry
				Dim PracIDs As DataTable = Kadry.PracownicyIDFromGroup(GroupPracID, True)

				' The count is inclusive: from the 1st to the 31st gives 30 + 1 = 31 days. When
				' DataDO is before DataOd, the loop runs no days, but the employee is still added
				' to Sprawdzeni.
				iLiczbaDni = DateDiff(DateInterval.Day, DataOd, DataDO) + 1

				Dim iPracownikLiczba As Integer = PracIDs.Rows.Count
				Dim iPracownikID As Integer = 0
				Dim rowPrac As DataRow

				For Each rowPrac In PracIDs.Rows
					Dim iPracID As Long = rowPrac(0)
					Dim Pracownik As New Kadry.cPracownik(iPracID)
					' An employee who is not employed gets a message box and is skipped, and the
					' loop goes on. Such employees are not added to Sprawdzeni, so they get no
					' overtime test.
					If Not Pracownik.JestZatrudniony(DataOd.Month, DataOd.Year) Then
						MsgBox(Pracownik.JestZatrudnionyMSG, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Czas pracy")
					Else
						Dim bMacierzynskiDod As Boolean = Me.CheckZaznaczMacierzynskiDodatkowy(rowPrac(0), DataOd.Year, DataOd.Month)

						For i = 0 To iLiczbaDni - 1
							Data = DataOd.AddDays(i)
							Me.ObecnoscDetailSetPrac(iPracID, Data, TestWolne, TestUmow, Godziny, NadGodziny0, NadGodziny1, NadGodziny2, NadGodziny3, GodzinyRazem, GodzinyNocne, bMacierzynskiDod, GodzinyOdpracowane)
						Next
						Sprawdzeni.Add(iPracID)
					End If
					iPracownikID += 1
					If bShowMessage Then
						' Progress is the share of employees processed. For example, 3 of 12 gives
						' 25.
						frmOutput.ShowStatus(iPracownikID / iPracownikLiczba * 100)
					End If
				Next


			Case enTypWyboruOsoby.Jeden
				Dim iPracID As Long = GroupPracID
				Dim Pracownik As New Kadry.cPracownik(iPracID)
				If Not Pracownik.JestZatrudniony(DataOd.Month, DataOd.Year) Then
					MsgBox(Pracownik.JestZatrudnionyMSG, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Czas pracy")
					' For a single employee who is not employed, the method stops before any day
					' is entered and before the overtime test.
					Exit Sub
				End If


				iLiczbaDni = DateDiff(DateInterval.Day, DataOd, DataDO) + 1

				Dim bMacierzynskiDod As Boolean = Me.CheckZaznaczMacierzynskiDodatkowy(GroupPracID, DataOd.Year, DataOd.Month)

				For i = 0 To iLiczbaDni - 1
					Data = DataOd.AddDays(i)
					Me.ObecnoscDetailSetPrac(GroupPracID, Data, TestWolne, TestUmow, Godziny, NadGodziny0, NadGodziny1, NadGodziny2, NadGodziny3, GodzinyRazem, GodzinyNocne, bMacierzynskiDod, GodzinyOdpracowane)
					If bShowMessage Then
						frmOutput.ShowStatus(CInt(i / iLiczbaDni * 100))
					End If
				Next
				Sprawdzeni.Add(GroupPracID)
		End Select


		If bShowMessage Then
			frmOutput.ShowStatus(100)
			frmOutput.Close()
		End If
		' The overtime test covers the whole year: once per person, after the progress window is gone.
		For Each ID As Long In Sprawdzeni
			Me.TestNadgodzin(ID, DataOd.Year)
		Next

	End Sub

	''' <summary>
	''' After an absence Od..DoDnia is saved: its days that hold attendance details are entered
	''' again from the calendar (an absence that reduces attendance clears them) and each such
	''' month of the attendance is added up again from its details (ObecnoscSetImport). After an
	''' edit or a delete (no days: DoDnia before Od) the days of its previous dates PoprzednieOd..
	''' PoprzednieDo that it no longer covers and that hold no details get them back from the
	''' calendar, as the attendance wizard enters them, in the months kept in detail.
	''' </summary>
	Public Sub ObecnoscPoNieobecnosci(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal SystemGodzinowy As Boolean, Optional ByVal PoprzednieOd As Date = Nothing, Optional ByVal PoprzednieDo As Date = Nothing)
		' Only days in Od..DoDnia that already have detail rows are re-entered. Days without rows
		' are left untouched. When DoDnia is before Od, the query returns nothing. Each day is
		' rebuilt with TestWolne on, TestUmow off and calendar hours, so a day under an absence
		' that reduces attendance ends up deleted.
		Dim Dni As DataTable = LogicSql.Query(ConnectionString, "SELECT data FROM ObecnosciDetail WHERE prac_id=@p and data>=@od and data<=@do", LogicSql.P("@p", PracID), LogicSql.P("@od", Od.Date), LogicSql.P("@do", DoDnia.Date))
		Dim Miesiace As New List(Of Date)
		For Each R As DataRow In Dni.Rows
			Dim Dzien As Date = CDate(R(0))
			Me.ObecnoscDetailSetPrac(PracID, Dzien, True, False)
			' Months are collected as the first day of each month, without duplicates, so each is
			' re-summed once.
			Dim Miesiac As Date = DateSerial(Dzien.Year, Dzien.Month, 1)
			If Not Miesiace.Contains(Miesiac) Then Miesiace.Add(Miesiac)
		Next
		' PoprzednieOd defaults to Nothing, which is Date.MinValue, so this pass runs only when
		' previous dates are passed.
		If PoprzednieOd > Date.MinValue Then
			Dim Wpisane As New List(Of Date)
			' Reads every detail date in the whole months spanning the previous range. The upper
			' bound is exclusive. DateSerial rolls month 13 over, so 15 December gives 1 January
			' of the next year.
			For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT data FROM ObecnosciDetail WHERE prac_id=@p and data>=@od and data<@do", LogicSql.P("@p", PracID), LogicSql.P("@od", DateSerial(PoprzednieOd.Year, PoprzednieOd.Month, 1)), LogicSql.P("@do", DateSerial(PoprzednieDo.Year, PoprzednieDo.Month + 1, 1))).Rows
				Wpisane.Add(CDate(R(0)).Date)
			Next
			' Runs over each day of the previous range inclusive. A day is re-entered only when it
			' lies outside the new range, has no row, and its month holds some other row. For
			' example, with a previous range of 10th–14th and a new range of 12th–14th, only the
			' 10th and the 11th qualify.
			For i As Integer = 0 To DateDiff(DateInterval.Day, PoprzednieOd.Date, PoprzednieDo.Date)
				Dim Dzien As Date = PoprzednieOd.Date.AddDays(i)
				If (Dzien < Od.Date OrElse Dzien > DoDnia.Date) AndAlso Not Wpisane.Contains(Dzien) AndAlso Wpisane.Exists(Function(D) D.Year = Dzien.Year AndAlso D.Month = Dzien.Month) Then
					Me.ObecnoscDetailSetPrac(PracID, Dzien, True, False)
					Dim Miesiac As Date = DateSerial(Dzien.Year, Dzien.Month, 1)
					If Not Miesiace.Contains(Miesiac) Then Miesiace.Add(Miesiac)
				End If
			Next
		End If
		For Each M As Date In Miesiace
			Me.ObecnoscSetImport(PracID, M.Year, M.Month, SystemGodzinowy)
		Next
	End Sub

	''' <summary>
	''' Checks four leave types and runs all four queries, since Or does not short-circuit. The
	''' result is True only when one exists in the month and the user answers Yes. Without such
	''' leave, no box is shown.
	''' </summary>
	Public Function CheckZaznaczMacierzynskiDodatkowy(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer) As Boolean
		Dim Nieobecnosci As Boolean = Me.NieobecnosciwMiesiacuIS(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy)
		Nieobecnosci = Nieobecnosci Or Me.NieobecnosciwMiesiacuIS(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80)
		Nieobecnosci = Nieobecnosci Or Me.NieobecnosciwMiesiacuIS(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80)
		Nieobecnosci = Nieobecnosci Or Me.NieobecnosciwMiesiacuIS(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60)
		If Nieobecnosci Then
			Dim Pracownik As New Kadry.cPracownik(PracID)
			' DefaultButton2 makes No the default, so pressing Enter declines.
			Dim bResult As Boolean = MsgBox("Pracownik: " & Pracownik.Name & " ma w okresie urlop macierzyński dodatkowy/rodzicielski" & vbCrLf & "Zaznaczyć obecność w czasie urlopu ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Uwaga") = MsgBoxResult.Yes
			If bResult Then Return True
		End If
		Return False
	End Function

	''' <summary>
	''' Rebuilds one day for one employee. The checks run in a fixed order: free day, contract
	''' range, absence, then hours. Every early exit after the delete leaves the day with no row.
	''' </summary>
	Private Sub ObecnoscDetailSetPrac(ByVal PracID As Long, ByVal Data As Date, ByVal TestWolne As Boolean, ByVal TestUmow As Boolean, _
		Optional ByVal Godziny As Decimal = -1, Optional ByVal NadGodziny0 As Decimal = -1, Optional ByVal NadGodziny1 As Decimal = -1, _
		Optional ByVal NadGodziny2 As Decimal = -1, Optional ByVal NadGodziny3 As Decimal = -1, Optional ByVal GodzinyRazem As Decimal = -1, Optional ByVal GodzinyNocne As Decimal = -1, _
		Optional ByVal ZaznaczMacierzynskiDodatkowy As Boolean = False, Optional ByVal GodzinyOdpracowane As Decimal = -1)

		Dim ProgGodzin As Long = Me.GetPracKalId(PracID)
		' Deleting first makes repeated runs replace the day rather than add a second row. It also
		' leaves the day empty whenever a check below stops the insert.
		Dim sSQL As String = "DELETE FROM ObecnosciDetail WHERE prac_id=" & PracID & " and data=" & Common.Formating.ToDBDate(Data, True)
		Common.ADONET.ExecuteQuery(Me.ConnectionString, sSQL, False)
		' Free days are checked only when the employee has a calendar and TestWolne is set.
		If ProgGodzin > 0 Then
			If TestWolne Then
				If Me.IsDayFree(ProgGodzin, Data) Then Exit Sub
			End If
		End If

		If TestUmow Then
			'Jeżeli sprawdzamy umowe 
			Dim Kadry As New Kadry
			Dim Umowa As Kadry.structUmowaoPrace = Kadry.UmowaAktualna(PracID)
			If Umowa.ID > 0 Then
				If Data < Umowa.DataOd Then Exit Sub
				' A DataDo equal to the default Date value counts as a contract without an end
				' date. In that case only the start date limits the day.
				If Umowa.DataDo <> CDate("#12:00:00 AM#") Then
					If Data > Umowa.DataDo Then Exit Sub
				End If
			End If
		End If

		Dim OdejmijWyjscieprywatne As Boolean = False

		'Sprawdza nieobecnosci !!!!!!
		Dim Nieobecnosc As CzasPracy.structNieobecnosc = Me.NieobecnosciwDniu(PracID, Data)
		' A private exit keeps the day and marks hours for subtraction. The listed delegation,
		' planned-leave and equalisation types keep the day unchanged. The four parental-leave
		' types keep the day only if the user agreed. Any other absence leaves the day empty.
		If Nieobecnosc.ID > 0 Then
			Select Case Nieobecnosc.Typ
				Case enNieobecnosciTypy.WyjsciePrywatne
					OdejmijWyjscieprywatne = True

				Case enNieobecnosciTypy.Delegacja,
				enNieobecnosciTypy.UrlopWypoczynkowyPlanowany,
				CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiego,
				CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuOjcowskiego,
				CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuOpiekunczego,
				CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpChor,
				CzasPracy.enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpWyp,
				CzasPracy.enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpChor,
				CzasPracy.enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpWyp,
				CzasPracy.enNieobecnosciTypy.WyrownanieWynChorSrPrac


				' This flag comes from CheckZaznaczMacierzynskiDodatkowy, asked once per employee
				' by the callers.
				Case enNieobecnosciTypy.UrlopMacierzynskiDodatkowy,
				enNieobecnosciTypy.UrlopMacierzynskiDod80,
				enNieobecnosciTypy.UrlopRodzicielski80,
				enNieobecnosciTypy.UrlopRodzicielski60
					If Not ZaznaczMacierzynskiDodatkowy Then Exit Sub

				Case Else
					Exit Sub
			End Select
		End If

		' Hours given by the caller are inserted as passed, along with every other parameter. Only
		' -1 makes the day use the calendar.
		If Godziny = -1 Then
			If ProgGodzin > 0 Then
				Godziny = Me.GetProgiForDay(ProgGodzin, Data)

				'///////////----------POBRANIE GODZIN Z WYJSCIA PRYWANEGO-------/////////////////
				If OdejmijWyjscieprywatne Then
					' The absence is read again for its working hours, and the user is asked once
					' per day. For example, 8 calendar hours less 2 gives 6, and less 10 is
					' clamped to 0.
					Dim GodzinyRobocze As Decimal = Me.NieobecnosciwDniu(PracID, Data).GodzinyNieobecnosciRobocze
					Dim Pracownik As New Kadry.cPracownik(PracID)
					If MsgBox("W dniu " & Data & " dla pracownika: " & Pracownik.Name & " odnotowano wyjście prywatne w ilości " & GodzinyRobocze & " godzin. Zmniejszyć odpowiednio obecność ?", MsgBoxStyle.YesNo, "Wyjście prywatne") = MsgBoxResult.Yes Then
						Godziny -= GodzinyRobocze
						If Godziny < 0 Then Godziny = 0
					End If
				End If

				' Calendar days get GodzinyRazem equal to normal hours and zero for every other
				' figure, replacing any values the caller passed.
				GodzinyRazem = Godziny
				NadGodziny0 = 0
				NadGodziny1 = 0
				NadGodziny2 = 0
				NadGodziny3 = 0
				GodzinyNocne = 0
				GodzinyOdpracowane = 0
			Else
				' With no calendar and no explicit hours, the day stays deleted.
				Exit Sub
			End If
		End If

		sSQL = "INSERT INTO ObecnosciDetail (prac_id,data,GodzinyNormalne,Nadgodziny0,Nadgodziny1,Nadgodziny2,Nadgodziny3,godzinynocne,GodzinyRazem,odpracowane) VALUES ("
		sSQL &= PracID & ","
		sSQL &= Common.Formating.ToDBDate(Data, True) & ","
		sSQL &= Common.Formating.ToDBNumeric(Godziny) & ","
		sSQL &= Common.Formating.ToDBNumeric(NadGodziny0) & ","
		sSQL &= Common.Formating.ToDBNumeric(NadGodziny1) & ","
		sSQL &= Common.Formating.ToDBNumeric(NadGodziny2) & ","
		sSQL &= Common.Formating.ToDBNumeric(NadGodziny3) & ","
		sSQL &= Common.Formating.ToDBNumeric(GodzinyNocne) & ","
		sSQL &= Common.Formating.ToDBNumeric(GodzinyRazem) & ","
		sSQL &= Common.Formating.ToDBNumeric(GodzinyOdpracowane) & ")"
		Common.ADONET.ExecuteQuery(Me.ConnectionString, sSQL, False)

	End Sub

End Class
