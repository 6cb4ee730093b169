' Builds monthly attendance views and summaries, and per-year vacation records, for employees.
' ObecnoscDetaleGet pivots daily rows from ObecnosciDetail into one column per day with a row
' total. ObecnoscDetalePracGet builds a per-day string array for one employee, falling back to
' absence symbols or calendar free days when no hours are recorded. ObecnoscSetImport rolls the
' daily rows into one monthly row in obecnosci, and its group overload resolves employees and
' calls the single-employee overload for each; UrlopyObliczGrupowo dispatches UrlopOblicz the same
' way. The SystemGodzinowy flag switches every sum between plain decimal addition and
' DodajGodziny.
Imports Lanlerix.Common
Imports Lanlerix.Controls
Imports System.Windows.Forms


Partial Public Class CzasPracy
    Inherits BaseLogic

#Region " Obecnosc "

    Function ObecnoscDetaleGet(ByVal PracGroupID As Long, ByVal ROk As Integer, ByVal Mies As Integer, ByVal Typ As Integer, ByVal SystemGodzinowy As Boolean) As DataTable
        Dim Table As DataTable
        Dim i As Integer
        Dim RO As Kadry
        Dim Fieldname As String

        ' Typ 0 or 2 pivots total hours; any other Typ value pivots night hours instead.
        Fieldname = IIf(Typ = 0 Or Typ = 2, "GodzinyRazem", "godzinynocne")

        ' The result columns are prac_id at index 0, name at 1, one column per day at indexes 2 to
        ' N+1, then suma; a 30-day month gives day columns 2..31 and suma at 32.
        Dim SQL As String = "SELECT prac_id,nazwisko + ' ' + imie1 as name,"
        For i = 1 To Date.DaysInMonth(ROk, Mies)
            ' The CASE has no ELSE, so a day without a detail row sums to NULL rather than 0; the
            ' totalling loop below reads such NULLs as 0.
            SQL = SQL & "SUM(CASE WHEN data=" & Formating.ToDBDate(DateSerial(ROk, Mies, i), True) & " THEN " & Fieldname & " END),"
        Next
        ' suma is selected as a constant so the column exists in the DataTable; its real value is
        ' computed in code after the query.
        SQL = SQL & "0.00 as suma "
        SQL = SQL & " FROM ObecnosciDetail INNER JOIN pracownicy ON ObecnosciDetail.prac_id=pracownicy.id"
        RO = New Kadry
        SQL = SQL & " WHERE year(data)=" & ROk & " and month(data)=" & Mies
        SQL = SQL & " and prac_id IN (" & RO.GetSqlPracownicyIDFromGroup(PracGroupID, "id", False, False) & ")"
        ' Grouping also by nazwisko and imie1 lets the name expression be selected while still
        ' giving one row per employee.
        SQL = SQL & " GROUP BY prac_id,nazwisko,imie1"
        SQL = SQL & " ORDER BY nazwisko,imie1"

        Table = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")

        Dim Dr As DataRow
        Dim Wynik As Decimal
        Dim Wartosc As Decimal

        For Each Dr In Table.Rows
            Wynik = 0
            For i = 1 To Date.DaysInMonth(ROk, Mies)
                ' Day i sits at column 1 + i because columns 0 and 1 hold prac_id and name.
                Wartosc = ADONET.CorrectNull(Dr(1 + i), 0)

                ' The hour system delegates each addition to DodajGodziny instead of adding
                ' decimals directly.
                If SystemGodzinowy Then

                    Wynik = DodajGodziny(Wynik, Wartosc)
                Else
                    Wynik = Wynik + Wartosc
                End If

            Next
            Dr("suma") = Wynik
        Next

        Return Table

    End Function

    ''' <summary>
    ''' Element 0 holds a header (employee name for Type 1, month number for Type 2, Nothing
    ''' otherwise) and elements 1..days hold the days; for Type 1 the upper bound is one larger, so
    ''' in a 30-day month indexes 0..31 exist and index 31 is not filled here.
    ''' </summary>
    Function ObecnoscDetalePracGet(ByVal PracID As Long, ByVal ROk As Integer, ByVal Mies As Integer, Optional ByVal Type As Integer = 1) As String()
        Dim wynik(Date.DaysInMonth(ROk, Mies) + IIf(Type = 1, 1, 0)) As String
        Dim i As Integer
        Select Case Type
            Case 1
                Dim Pr As New Kadry.cPracownik(PracID)
                wynik(0) = Pr.Name
            Case 2
                wynik(0) = CStr(Mies)
        End Select


        Dim Sg As Decimal


        Dim KalID As Long
        ' The work calendar ID is looked up once and reused for every day of the month.
        KalID = GetPracKalId(PracID)
        Dim Nieob As structNieobecnosc
        Dim dat As Date
        For i = 1 To Date.DaysInMonth(ROk, Mies)
            dat = DateSerial(ROk, Mies, i)
            ' Each day costs its own query, plus an absence lookup when no hours are recorded.
            Sg = ObecnoscDetalePracData(PracID, dat)
            ' Precedence per day: recorded hours, else an absence symbol, else "X" for a free
            ' calendar day, else "0".
            If Sg = 0 Then
                wynik(i) = "0"
                Nieob = NieobecnosciwDniu(PracID, dat)
                If Nieob.ID > 0 Then
                    wynik(i) = Nieob.Symbol
                Else
                    ' Without a calendar (KalID of 0 or less) a day with no hours and no absence
                    ' stays "0" and is never marked "X".
                    If KalID > 0 Then
                        If IsDayFree(KalID, dat) Then wynik(i) = "X"
                    End If
                End If
            Else
                ' "#0.00" always shows two decimals and at least one integer digit, so 7.5 becomes
                ' "7.50"; the decimal separator follows the current culture.
                wynik(i) = Format(Sg, "#0.00").Trim
            End If
        Next


        Return wynik
    End Function

    ''' <summary>
    ''' Only the first matching row is read; no row or a NULL GodzinyRazem gives 0, which the caller
    ''' treats as "no hours".
    ''' </summary>
    Private Function ObecnoscDetalePracData(ByVal PracID As Long, ByVal Data As Date) As Decimal


        Dim SQL As String = "SELECT GodzinyRazem FROM ObecnosciDetail WHERE prac_id=" & PracID & " and data=" & Formating.ToDBDate(Data, True)
        Dim Table As DataTable
        Table = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Dim Wartosc As Decimal

        If Table.Rows.Count > 0 Then
            Wartosc = ADONET.CorrectNull(Table.Rows(0).Item(0), 0)
        Else
            Wartosc = 0
        End If

        Return Wartosc

    End Function

    Sub ObecnoscSetImport(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal SystemGodzinowy As Boolean)
        Dim PracID As Long
        Dim RO As Kadry
        ' For Jeden the GroupPracID argument is an employee ID and goes straight to the
        ' single-employee overload.
        Select Case OsobaTyp
            Case enTypWyboruOsoby.Jeden
                ObecnoscSetImport(GroupPracID, Rok, Miesiac, SystemGodzinowy)
            Case Else
                Dim Dr As DataRow
                ' Grupa passes the value as a group ID and Wszyscy passes -1; any other enum value
                ' leaves PracID at its default 0.
                If OsobaTyp = enTypWyboruOsoby.Grupa Then
                    PracID = GroupPracID
                ElseIf OsobaTyp = enTypWyboruOsoby.Wszyscy Then
                    PracID = -1
                End If
                RO = New Kadry
                Dim T As DataTable = RO.PracownicyIDFromGroup(PracID, False)
                For Each Dr In T.Rows
                    ' The first column of each returned row is taken as the employee ID.
                    ObecnoscSetImport(CLng(Dr(0)), Rok, Miesiac, SystemGodzinowy)
                Next
        End Select
    End Sub

    Sub ObecnoscSetImport(ByVal PracID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal SystemGodzinowy As Boolean)
        Dim SQL As String
        ' Deleting first makes a rerun replace the month's summary instead of adding a second row.
        SQL = "DELETE FROM obecnosci WHERE prac_id=" & PracID & " and rok=" & Rok & " and miesiac=" & Miesiac
        ADONET.ExecuteQuery(Me.ConnectionString, SQL, False)

        If SystemGodzinowy = False Then

            ' Days worked is the count of detail rows and NadgodzinyOkres is fixed at 0; if the
            ' month has no detail rows the grouped SELECT returns nothing, so after the delete no
            ' summary row exists.
            SQL = "INSERT INTO obecnosci (GodzinyNormalne,Nadgodziny0,Nadgodziny1,Nadgodziny2,Nadgodziny3,GodzinyNocne,GodzinyRazem,NadgodzinyOkres,DniPrzepracowane,odpracowane,prac_id,rok,miesiac) "
            SQL = SQL & "SELECT sum(GodzinyNormalne),sum(Nadgodziny0),sum(Nadgodziny1),sum(Nadgodziny2),sum(Nadgodziny3),sum(godzinynocne),sum(GodzinyRazem),0,count(prac_id),sum(odpracowane),"
            SQL = SQL & PracID & "," & Rok & "," & Miesiac & " FROM ObecnosciDetail "
            SQL = SQL & "WHERE prac_id = " & PracID & " And year(data)=" & Rok & " And month(data)= " & Miesiac
            SQL = SQL & " GROUP BY prac_id"
            ADONET.ExecuteQuery(Me.ConnectionString, SQL, False)
        Else


            ' The column order here must match both the SumaG indexes 0..7 and the column order of
            ' the INSERT below, where odpracowane is eighth.
            SQL = "SELECT GodzinyNormalne,Nadgodziny0,Nadgodziny1,Nadgodziny2,Nadgodziny3,godzinynocne,GodzinyRazem,odpracowane FROM ObecnosciDetail "
            SQL = SQL & "WHERE prac_id = " & PracID & " And year(data)=" & Rok & " And month(data)= " & Miesiac
            Dim Tabela As DataTable = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
            Dim SumaG(7) As Decimal
            Dim Dr As DataRow
            Dim i As Integer

            ' W counts detail rows and plays the role of count(prac_id) in the other branch.
            Dim W As Integer
            For Each Dr In Tabela.Rows
                For i = 0 To 7
                    ' A NULL in any of these columns counts as 0.
                    SumaG(i) = DodajGodziny(SumaG(i), CDec(ADONET.CorrectNull(Dr(i), 0)))

                Next

                W = W + 1
            Next

            ' Unlike the SQL branch, this always inserts a row, with all sums and W at 0 when the
            ' month has no detail rows.
            SQL = "INSERT INTO obecnosci (GodzinyNormalne,Nadgodziny0,Nadgodziny1,Nadgodziny2,Nadgodziny3,GodzinyNocne,GodzinyRazem,odpracowane,NadgodzinyOkres,DniPrzepracowane,prac_id,rok,miesiac) VALUES("
            For i = 0 To 7
                SQL = SQL & Formating.ToDBNumeric(SumaG(i)) & ","
            Next
            SQL = SQL & "0,"
            SQL = SQL & W & ","
            SQL = SQL & PracID & ","
            SQL = SQL & Rok & "," & Miesiac
            SQL = SQL & ")"
            ADONET.ExecuteQuery(Me.ConnectionString, SQL, False)
        End If
    End Sub

#End Region

#Region " Urlop "

    ''' <summary>
    ''' The statements use @-parameters; prac_id and rok_id are registered here with 0 as their
    ''' starting values.
    ''' </summary>
    Sub UrlopFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = Me.ConnectionString
            .TableName = "urlopy"
            .SqlSelect = "SELECT * FROM urlopy WHERE prac_id=@prac_id and rok_id=@rok_id "
            .SqlUpdate = "UPDATE urlopy SET PRZYSLUGUJEOD=@PRZYSLUGUJEOD ,NALEZNY=@NALEZNY ,Z_ZESZLEGO=@Z_ZESZLEGO ,urlopuzupelniajacyod=@urlopuzupelniajacyod ,urlopuzupelniajacy=@urlopuzupelniajacy ,RAZEM_NALEZNY=@RAZEM_NALEZNY ,WYKORZYSTANE=@WYKORZYSTANE ,POZOSTALO=@POZOSTALO ,DzienDlaDziecka=@DzienDlaDziecka ,UrlopNaNiedyspozcyje=@UrlopNaNiedyspozcyje ,DzienDlaDziecka_nalezny=@DzienDlaDziecka_nalezny ,UrlopNaNiedyspozcyje_nalezny=@UrlopNaNiedyspozcyje_nalezny ,urloprehabilitacyjny=@urloprehabilitacyjny ,urloprehabilitacyjny_nalezny=@urloprehabilitacyjny_nalezny ,urlopszkoleniowy=@urlopszkoleniowy ,urlopszkoleniowy_nalezny=@urlopszkoleniowy_nalezny WHERE prac_id=@prac_id and rok_id=@rok_id "
            ' The insert batch deletes any row for the same prac_id and rok_id first, so saving a
            ' record that already exists replaces it instead of duplicating it.
            .SqlInsert = "DELETE FROM urlopy WHERE prac_id=@prac_id and rok_id=@rok_id  INSERT INTO urlopy (prac_id,rok_id,PRZYSLUGUJEOD,NALEZNY,Z_ZESZLEGO,urlopuzupelniajacyod,urlopuzupelniajacy,RAZEM_NALEZNY,WYKORZYSTANE,POZOSTALO,DzienDlaDziecka,UrlopNaNiedyspozcyje,DzienDlaDziecka_nalezny,UrlopNaNiedyspozcyje_nalezny,urloprehabilitacyjny,urloprehabilitacyjny_nalezny,urlopszkoleniowy,urlopszkoleniowy_nalezny) VALUES (@prac_id ,@rok_id ,@PRZYSLUGUJEOD ,@NALEZNY ,@Z_ZESZLEGO ,@urlopuzupelniajacyod ,@urlopuzupelniajacy ,@RAZEM_NALEZNY ,@WYKORZYSTANE ,@POZOSTALO ,@DzienDlaDziecka ,@UrlopNaNiedyspozcyje ,@DzienDlaDziecka_nalezny ,@UrlopNaNiedyspozcyje_nalezny ,@urloprehabilitacyjny ,@urloprehabilitacyjny_nalezny ,@urlopszkoleniowy ,@urlopszkoleniowy_nalezny ) "
            Dim p As SqlClient.SqlParameter
            p = New SqlClient.SqlParameter("@prac_id", 0)
            .ParameterCollection.Add(p)
            p = New SqlClient.SqlParameter("@rok_id", 0)
            .ParameterCollection.Add(p)
        End With
    End Sub

    ''' <summary>
    ''' NoRefresh is held True while the nine columns are added and reset at the end.
    ''' </summary>
    Sub UrlopInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 150, HorizontalAlignment.Left, "Pracownik", GetType(String)))
            .Columns.Add(New dsGrid.ColumnHeader("Z ub.r.", 70, HorizontalAlignment.Right, "Przysługuje urlopu", GetType(Decimal)))
            .Columns.Add(New dsGrid.ColumnHeader("Dodatkowego", 80, HorizontalAlignment.Right, "", GetType(Decimal)))
            .Columns.Add(New dsGrid.ColumnHeader("Z br.", 70, HorizontalAlignment.Right, "", GetType(Decimal)))
            .Columns.Add(New dsGrid.ColumnHeader("Razem", 70, HorizontalAlignment.Right, "", GetType(Decimal)))
            .Columns.Add(New dsGrid.ColumnHeader("Wykorzystane", 80, HorizontalAlignment.Right, "Wykorzystanie", GetType(Decimal)))
            .Columns.Add(New dsGrid.ColumnHeader("Pozostało", 80, HorizontalAlignment.Right, "", GetType(Decimal)))
            .Columns.Add(New dsGrid.ColumnHeader("Opieki", 70, HorizontalAlignment.Right, "Inne", GetType(Integer)))
            .Columns.Add(New dsGrid.ColumnHeader("Niedyspozycje", 90, HorizontalAlignment.Right, "", GetType(Integer)))

            .NoRefresh = False
        End With
    End Sub

    Function UrlopDataForGrid(ByVal Rok As Integer, ByVal GroupID As Long) As DataTable
        Dim rp As Kadry
        rp = New Kadry
        Dim SQL As String
        ' After the leading id, the selected columns follow the grid's column order: name,
        ' carried-over, supplementary, current-year, total, used, remaining, then the two Integer
        ' columns.
        SQL = "SELECT pracownicy.id,pracownicy.nazwisko + ' ' + pracownicy.imie1 as name,Z_ZESZLEGO,urlopuzupelniajacy,NALEZNY,RAZEM_NALEZNY,WYKORZYSTANE,POZOSTALO,DzienDlaDziecka,UrlopNaNiedyspozcyje "
        SQL = SQL & "FROM urlopy INNER JOIN pracownicy ON urlopy.prac_id=pracownicy.id "
        ' The INNER JOIN leaves out employees who have no urlopy row for that year.
        SQL = SQL & "WHERE rok_id=" & Rok & " and prac_id IN (" & rp.GetSqlPracownicyIDFromGroup(GroupID, "id", False, False) & ")"
        Dim DT As DataTable
        DT = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")
        Return DT
    End Function

    Function UrlopyGetDni(ByVal PracID As Long, ByVal Rok As Integer) As structUrlop

        Dim SQL As String = "SELECT * FROM urlopy WHERE rok_id=" & Rok & " and prac_id=" & PracID
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        Dim Urlop As structUrlop

        ' Only exactly one row counts as calculated; zero or several rows set just IsObliczony to
        ' False and fill no other field.
        If DT.Rows.Count = 1 Then
            Urlop.Nalezny = ADONET.CorrectNull(DT.Rows(0).Item("NALEZNY"), 0)
            Urlop.Z_zeszlego = ADONET.CorrectNull(DT.Rows(0).Item("Z_ZESZLEGO"), 0)
            Urlop.UrlopUzupelniajacy = ADONET.CorrectNull(DT.Rows(0).Item("urlopuzupelniajacy"), 0)
            Urlop.RazemNalezny = ADONET.CorrectNull(DT.Rows(0).Item("RAZEM_NALEZNY"), 0)
            Urlop.Wykorzystane = ADONET.CorrectNull(DT.Rows(0).Item("WYKORZYSTANE"), 0)
            Urlop.Pozostalo = ADONET.CorrectNull(DT.Rows(0).Item("POZOSTALO"), 0)
            Urlop.DzienDlaDziecka = ADONET.CorrectNull(DT.Rows(0).Item("DzienDlaDziecka"), 0)
            Urlop.UrlopNaniedyspozycje = ADONET.CorrectNull(DT.Rows(0).Item("UrlopNaNiedyspozcyje"), 0)

            Urlop.DzienDlaDziecka_nalezny = ADONET.CorrectNull(DT.Rows(0).Item("DzienDlaDziecka_nalezny"), 0)
            Urlop.UrlopNaniedyspozycje_nalezny = ADONET.CorrectNull(DT.Rows(0).Item("UrlopNaNiedyspozcyje_nalezny"), 0)

            Urlop.DziennaNormaCzasuPracy = ADONET.CorrectNull(DT.Rows(0).Item("DziennaNormaCzasuPracy"), 0)
            Urlop.UrlopRehabilitacyjny = ADONET.CorrectNull(DT.Rows(0).Item("UrlopRehabilitacyjny"), 0)
            Urlop.UrlopRehabilitacyjnyNalezny = ADONET.CorrectNull(DT.Rows(0).Item("UrlopRehabilitacyjny_Nalezny"), 0)
            Urlop.UrlopSzkoleniowy = ADONET.CorrectNull(DT.Rows(0).Item("UrlopSzkoleniowy"), 0)
            Urlop.UrlopSzkoleniowyNalezny = ADONET.CorrectNull(DT.Rows(0).Item("UrlopSzkoleniowy_Nalezny"), 0)
            Urlop.IsObliczony = True
        Else
            Urlop.IsObliczony = False
        End If

        Return Urlop

    End Function

    ''' <summary>
    ''' Selection works as in ObecnoscSetImport; every UrlopOblicz call gets False and Date.MinValue
    ''' as its last two arguments, and the function returns True in every case.
    ''' </summary>
    Function UrlopyObliczGrupowo(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal NaDzien As Date, ByVal SystemGodzinowy As Boolean) As Boolean
        Dim RO As Kadry
        RO = New Kadry
        Dim PracID As Long
        Select Case OsobaTyp
            Case enTypWyboruOsoby.Jeden
                UrlopOblicz(GroupPracID, NaDzien, SystemGodzinowy, False, Date.MinValue)
            Case Else
                Dim Dr As DataRow
                If OsobaTyp = enTypWyboruOsoby.Grupa Then
                    PracID = GroupPracID
                ElseIf OsobaTyp = enTypWyboruOsoby.Wszyscy Then
                    PracID = -1
                End If
                ' The first column of each row from PracownicyNameFromGrup is taken as the
                ' employee ID.
                Dim T As DataTable = RO.PracownicyNameFromGrup(PracID)
                For Each Dr In T.Rows
                    UrlopOblicz(CLng(Dr(0)), NaDzien, SystemGodzinowy, False, Date.MinValue)
                Next
        End Select
        Return True
    End Function

#End Region

End Class
