' Data access for payroll lists: list headers in pl_listaplac, their per-employee detail rows in
' pl_listaplac_d, and definitions in PL_LISTAPLAC_DEF, all reached through SQL strings built here
' and run through ADONET. A header row stores both list metadata and its column captions
' (val1..valN); detail rows store per-employee values in the same val columns, so header and
' detail rows are read side by side by column index. ListaPlacGenerateForPrac writes both kinds of
' row, the Get methods read them back, and the Podsumowania methods and the wage-card builder
' aggregate across lists filtered by list type and pay period. Type ids from 100 to 999 mark
' contract lists and switch the column layout throughout.
Imports Lanlerix.Common
Imports System.Data.SqlClient

Partial Public Class Place
    Inherits BaseLogic

#Region "Listy Płac"
    ''' <summary>
    ''' Configures the text-box manager for single header records; editing is insert-only because no
    ''' update statement is set.
    ''' </summary>
    Public Sub ListyPlacFillManager(ByVal Manager As Controls.dsTextBoxManager)
        With Manager
            Dim TmpParameter As SqlClient.SqlParameter
            .ConnectionString = ConnectionString
            .TableName = "pl_listaplac"
            .SqlSelect = "SELECT * FROM pl_listaplac WHERE id=@id "
            'Brak update
            .SqlUpdate = ""
            .SqlInsert = "INSERT INTO pl_listaplac (DATA,NR,numer,NAZWA,dla_prac,DEFLISTA_ID,rok,mies,okres_id) VALUES (@DATA ,@NR ,@NUMER ,@NAZWA ,@DLA_PRAC ,@DEFLISTA_ID ,@rok ,@mies ,@OKRES_ID )"
            ' Deleting a list removes the header and every detail row that points to it, both
            ' keyed by the same @id.
            .SqlDelete = "DELETE FROM pl_listaplac WHERE id=@id " & vbCrLf & "DELETE FROM pl_listaplac_d WHERE LISTA_ID=@id "
            ' Only these four parameters are registered here, each starting at 0.
            TmpParameter = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(TmpParameter)
            TmpParameter = New SqlClient.SqlParameter("@ROK", 0)
            .ParameterCollection.Add(TmpParameter)
            TmpParameter = New SqlClient.SqlParameter("@MIES", 0)
            .ParameterCollection.Add(TmpParameter)
            TmpParameter = New SqlClient.SqlParameter("@OKRES_ID", 0)
            .ParameterCollection.Add(TmpParameter)

        End With
    End Sub

    Public Sub ListyPlacInitGrid(ByVal Grid As Controls.dsGrid)
        With Grid
            ' Column adds are wrapped in NoRefresh so the grid is not redrawn once per column.
            .NoRefresh = True
            ' The five captions follow the order of numer, data, nazwa, Za and dla_prac in the
            ' ListyPlacDataForGrid result, which also carries a leading id column.
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Numer", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Data", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Nazwa", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Za", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New Controls.dsGrid.ColumnHeader("Dla", 200, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub

    Public Function ListyPlacDataForGrid(ByVal Typ As Integer, ByVal Rok As Integer, ByVal Mies As Integer) As DataTable

        Dim Sql As String
        Sql = "SELECT id,numer,data,nazwa,mies + ' - '+ rok as Za,dla_prac FROM pl_listaplac"
        ' Typ 0 returns all lists of the month, 1 only non-contract lists (definition id below 100
        ' or from 1000), 2 only contract lists (100 to 999); any other Typ adds no WHERE clause
        ' and returns lists of every period.
        Select Case Typ
            Case 0
                Sql &= " WHERE rok=" & Rok & " and mies=" & Mies
            Case 1
                'Wszystkie nie UMOWY
                Sql &= " WHERE (deflista_id<100 or deflista_id>=1000)"
                Sql &= " and rok=" & Rok & " and mies=" & Mies
            Case 2
                Sql &= " WHERE deflista_id>=100 and deflista_id<1000"
                Sql &= " and rok=" & Rok & " and mies=" & Mies
        End Select

        Sql &= " ORDER BY nr"

        Return ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
    End Function

    Public Function ListyPlacGetNextNumber(ByVal Year As Integer) As Integer
        Dim Tresc As String
        Dim Liczba As Integer
        Dim tabela As DataTable
        ' Numbering restarts each year: if the highest nr in the year is 7 the next is 8, and a
        ' year with no lists gets a NULL maximum, which the 0 fallback turns into 1.
        Tresc = "SELECT Max(nr) as maksimum FROM pl_listaplac WHERE rok=" & Year
        tabela = ADONET.GetQuery(ConnectionString, Tresc, False, "ADO.NET")
        Liczba = ADONET.CorrectNull(tabela.Rows(0).Item(0), 0) + 1
        Return Liczba
    End Function

    Public Function ListaPlacGet(ByVal ListaID As Long) As structListaPlac
        Dim Tresc As String
        Dim tabela As DataTable
        Dim row As DataRow
        Dim Wynik As New structListaPlac
        ' The list must exist, because Rows(0) on an empty result throws.
        Tresc = "SELECT * FROM pl_listaplac WHERE id=" & ListaID
        tabela = ADONET.GetQuery(ConnectionString, Tresc, False, "ADO.NET")
        row = tabela.Rows(0)
        Wynik.ID = row("id")
        ' Data and Numer are read without a null fallback, unlike the optional fields below.
        Wynik.Data = row("data")
        Wynik.Numer = row("numer")
        Wynik.Nazwa = ADONET.CorrectNull(row("Nazwa"), "")
        Wynik.DlaPrac = ADONET.CorrectNull(row("dla_prac"), "")
        Wynik.DefListaID = ADONET.CorrectNull(row("DEFLISTA_ID"), 0)
        Wynik.OkresID = ADONET.CorrectNull(row("OKRES_ID"), 0)
        'Fromat Strony
        Wynik.Cols = ADONET.CorrectNull(row("cols"), 0)
        Wynik.Rows = ADONET.CorrectNull(row("rows"), 0)
        Wynik.Orient = ADONET.CorrectNull(row("orient"), 0)
        Wynik.Format = ADONET.CorrectNull(row("format"), 0)
        Wynik.Typ = ADONET.CorrectNull(row("typ"), 0)

        Return Wynik
    End Function

    Public Function ListaPlacDefGet(ByVal ListaID As Long) As structListaPlac
        Dim Tresc As String
        Dim tabela As DataTable
        Dim row As DataRow
        Dim Wynik As New structListaPlac
        ' Reads a list definition rather than an issued list, so only the id, name and page-format
        ' fields of the structure are filled and the rest keep their defaults.
        Tresc = "SELECT * FROM PL_LISTAPLAC_DEF WHERE id=" & ListaID
        tabela = ADONET.GetQuery(ConnectionString, Tresc, False, "ADO.NET")
        row = tabela.Rows(0)
        Wynik.ID = row("id")
        Wynik.Nazwa = ADONET.CorrectNull(row("Nazwa"), "")
        'Fromat Strony
        Wynik.Cols = ADONET.CorrectNull(row("cols"), 0)
        Wynik.Rows = ADONET.CorrectNull(row("rows"), 0)
        Wynik.Orient = ADONET.CorrectNull(row("orient"), 0)
        Wynik.Format = ADONET.CorrectNull(row("format"), 0)
        Wynik.Typ = ADONET.CorrectNull(row("typ"), 0)

        Return Wynik
    End Function

    ''' <summary>
    ''' Finds the list on which an employee appears for the computation periods of the given month
    ''' and also returns the employee's row number on it.
    ''' </summary>
    Public Function ListaPlacGet(ByVal PracID As Long, ByVal ROk As Integer, ByVal Miesiac As Integer) As structListaPlac
        Dim Sql As String
        Dim Tabela As DataTable
        'Która lista i w którym wierszu 
        Sql = "SELECT pl_listaplac.id,pl_listaplac_d.row FROM pl_listaplac "
        Sql &= "INNER JOIN pl_listaplac_d ON pl_listaplac.id=pl_listaplac_d.lista_id "
        Sql &= "WHERE okres_id IN " & OkresyRozliczWMiesiacuGetSql(ROk, Miesiac, Miesiac, enSkladnikiWedlugTypu.Obliczenia, True)
        Sql &= " and pl_listaplac_d.prac_id=" & PracID
        Dim Wynik As New structListaPlac
        Tabela = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        ' With no match, the structure is returned with its default values; with several matches,
        ' the first row returned is used, and no ORDER BY fixes which one that is.
        If Tabela.Rows.Count > 0 Then
            Wynik = ListaPlacGet(Tabela.Rows(0).Item(0))
            Wynik.PracRow = Tabela.Rows(0).Item(1)
        End If

        Return Wynik
    End Function


    Public Function WzoryList() As DataTable
        ' Built-in templates get fixed ids 0 to 3 for payroll variants and 100 for the contract
        ' list, matching the 100 to 999 range used elsewhere for contract lists.
        Dim ret As New DataTable("listy")
        ret.Columns.Add("id", GetType(Integer))
        ret.Columns.Add("name", GetType(String))
        Dim Row As DataRow
        Row = ret.NewRow
        Row(0) = "0"
        Row(1) = "Lista płac"
        ret.Rows.Add(Row)
        Row = ret.NewRow
        Row(0) = "1"
        Row(1) = "Lista płac skrócona"
        ret.Rows.Add(Row)
        Row = ret.NewRow
        Row(0) = "2"
        Row(1) = "Lista płac rozszerzona"
        ret.Rows.Add(Row)
        Row = ret.NewRow
        Row(0) = "3"
        Row(1) = "Lista płac pełna"
        ret.Rows.Add(Row)
        'To są umowy zlecen
        Row = ret.NewRow
        Row(0) = "100"
        Row(1) = "Lista umów zleceń"
        ret.Rows.Add(Row)

        'Wczytaj inne

        Dim Tab As DataTable = ListyPlacDef()
        ' User-defined definitions are appended after the built-ins, taking their first two
        ' columns as id and name.
        For Each Row3 As DataRow In Tab.Rows
            Row = ret.NewRow
            Row(0) = Row3(0)
            Row(1) = Row3(1)
            ret.Rows.Add(Row)
        Next

        Return ret
    End Function

    ''' <summary>
    ''' Dodaje pracownika w tle lub dodaje  nagłowek listy płac na podstawie zmiennych
    ''' </summary>
    Public Sub ListaPlacGenerateForPrac(ByVal ListaID As Long, ByVal RowNumber As Integer, ByVal PracID As Long, ByVal Values As ArrayList, Optional ByVal DefListaID As Long = 0)
        Dim Tresc As String
        ' A PracID of 0 means the call writes the header captions onto the list row; any other
        ' value inserts one employee detail row.
        If PracID = 0 Then
            Tresc = "UPDATE pl_listaplac SET val1='" & SqlTekst(Values(0)) & "'"
            ' Values(0) goes to val1 and each later item i-1 to val i, so three values set
            ' val1..val3 and leave higher captions unchanged.
            For i As Integer = 2 To Values.Count
                Tresc &= ",val" & i & "='" & SqlTekst(Values(i - 1)) & "'"
            Next
            ' Without a definition the page format gets fixed values; with one, typ, format,
            ' orient, rows and cols are copied from the definition row.
            If DefListaID = 0 Then
                Tresc &= ",typ=1,format=1,orient=1,rows=0,cols=0"
            Else
                Dim Row As DataRow = ListyPlacDef(DefListaID)
                Tresc &= ",typ=" & Row("typ")
                Tresc &= ",format=" & Row("format")
                Tresc &= ",orient=" & Row("orient")
                Tresc &= ",rows=" & Row("rows")
                Tresc &= ",cols=" & Row("cols")
            End If
            Tresc &= " WHERE id=" & ListaID
            ADONET.ExecuteQuery(ConnectionString, Tresc, False)
        Else
            ' RowNumber is stored in the row column, which ListaPlacGetDetail orders by and
            ' ListaPlacGetSum can filter on.
            Dim TrescCol As String = "INSERT INTO pl_listaplac_d (lista_id,row,prac_id"
            Dim TrescValues As String = "VALUES (" & ListaID & "," & RowNumber & "," & PracID
            ' The first five values are always text and Values must hold at least five items; from
            ' the sixth on, numeric values go through ToDBNumeric and anything non-numeric is
            ' stored as 0.
            For i As Integer = 1 To 5
                TrescCol &= ",val" & i
                TrescValues &= ",'" & SqlTekst(Values(i - 1)) & "'"
            Next
            For i As Integer = 6 To Values.Count
                TrescCol &= ",val" & i
                If IsNumeric(Values(i - 1)) Then
                    TrescValues &= "," & Formating.ToDBNumeric(CDec(Values(i - 1)))
                Else
                    TrescValues &= ",0"
                End If
            Next
            TrescCol &= ")"
            TrescValues &= ")"
            ADONET.ExecuteQuery(ConnectionString, TrescCol & TrescValues, False)
        End If
    End Sub

    ''' <summary>
    ''' Turns Nothing or DBNull into an empty string and doubles apostrophes so the text fits inside
    ''' a single-quoted SQL literal, for example a'b becomes a''b.
    ''' </summary>
    Private Shared Function SqlTekst(ByVal Wartosc As Object) As String
        If Wartosc Is Nothing OrElse IsDBNull(Wartosc) Then Return ""
        Return CStr(Wartosc).Replace("'", "''")
    End Function

    Public Function ListaPlacGetHeadersFromType(ByVal ListaTypID As Long) As DataRow
        Dim Tresc As String

        ' Takes captions from the newest list of this type (highest id), so at least one such list
        ' must exist; a NULL maximum cannot be assigned to a Long.
        Tresc = "SELECT max(id) FROM pl_listaplac WHERE deflista_id=" & ListaTypID
        Dim Tabela As DataTable = ADONET.GetQuery(ConnectionString, Tresc, False, "ADO.NET")
        Dim ID As Long = Tabela.Rows(0).Item(0)

        Dim Wynik As DataRow = ListaPlacGetHeaders(ID)
        ' The leading captions are replaced so they match the val1..val5 layout of
        ' ListaPlacPodsumowaniaGet: number, name, for, date and period for ordinary lists, and
        ' empty, number and date for contract lists. Changes stay on the in-memory row only.
        If ListaTypID < 100 Or ListaTypID >= 1000 Then
            Wynik.Item(0) = "Numer"
            Wynik.Item(1) = "Nazwa"
            Wynik.Item(2) = "Dla"
            Wynik.Item(3) = "Data"
            Wynik.Item(4) = "Okres"
        Else
            Wynik.Item(0) = ""
            Wynik.Item(1) = "Numer"
            Wynik.Item(2) = "Data"
            Wynik.Item(13) = ""
        End If
        Return Wynik

    End Function

    Public Function ListaPlacGetHeaders(ByVal ListaID As Long) As DataRow
        Dim Tresc As String

        Tresc = "SELECT val1"
        ' MaxKolumnListyPlac sets how many val columns are read, from val1 up to that count.
        For i As Integer = 2 To MaxKolumnListyPlac
            Tresc &= ",val" & i
        Next
        Tresc &= " FROM pl_listaplac WHERE id=" & ListaID
        Dim Tabela As DataTable = ADONET.GetQuery(ConnectionString, Tresc, False, "ADO.NET")
        Dim Wynik As DataRow = Tabela.Rows(0)

        Return Wynik

    End Function

    Public Function ListaPlacGetDetail(ByVal ListaID As Long) As DataTable
        Dim Tresc As String
        Tresc = "SELECT * FROM pl_listaplac_d WHERE lista_id=" & ListaID & " ORDER BY row"
        Dim Tabela As DataTable = ADONET.GetQuery(ConnectionString, Tresc, False, "ADO.NET")

        Return Tabela
    End Function

    Public Function ListaPlacGetSum(ByVal ListaID As Long, Optional ByVal FromRow As Integer = -1, Optional ByVal ToRow As Integer = -1) As DataRow
        Dim Tresc As String

        ' Builds a totals row in the detail layout: the five text columns hold only the Razem
        ' label in val2, and every numeric column from val6 up is summed.
        Tresc = "SELECT '' as val1,'Razem' as val2,'' as val3,'' as val4,'' as val5"
        For i As Integer = 6 To MaxKolumnListyPlac
            Tresc &= ",SUM(val" & i & ") AS val" & i
        Next
        Tresc &= " FROM pl_listaplac_d WHERE lista_id=" & ListaID
        ' The row range applies only when both bounds are given, for example 1 and 20 sums rows 1
        ' to 20; a single bound alone is ignored.
        If FromRow <> -1 And ToRow <> -1 Then
            Tresc &= " and row>=" & FromRow & " and row <=" & ToRow
        End If
        ' An aggregate query without GROUP BY always returns exactly one row, with NULL sums when
        ' nothing matches, so Rows(0) is available.
        Dim Tabela As DataTable = ADONET.GetQuery(ConnectionString, Tresc, False, "ADO.NET")
        Dim Wynik As DataRow = Tabela.Rows(0)

        Return Wynik

    End Function
#End Region

    ''' <summary>
    ''' Returns one summary row per list of the given type, with val6..val55 summed over that list's
    ''' detail rows.
    ''' </summary>
    Public Function ListaPlacPodsumowaniaGet(ByVal TypListy As Integer, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal OkresID As Long, ByVal ObliczaneTakWyplacaneNie As Boolean) As DataTable
        Dim Sql As String
        Dim tabela As DataTable


        Sql = ""
        ' Ordinary lists show number, name, for, date and year/month in val1..val5; contract lists
        ' show only number in val2 and date in val3.
        If TypListy < 100 Or TypListy >= 1000 Then
            Sql &= "SELECT LP.numer AS val1,LP.nazwa AS val2, LP.dla_prac AS val3,LP.data AS val4, "
            Sql &= "CAST(LP.rok AS char(4)) + '/' + CAST(LP.mies AS char(2)) AS val5"
        Else
            'Na poczatki lusty zleczen
            Sql &= "SELECT '' as Val1,LP.numer AS val2,LP.data AS val3,'' as Val4,'' as Val5"
        End If
        For i As Integer = 6 To 55
            Sql &= ",SUM(LD.VAL" & +i & ") AS val" & i
        Next
        Sql &= " FROM pl_listaplac_d AS LD INNER JOIN pl_listaplac AS LP ON LD.lista_id=LP.id "
        Sql &= "WHERE deflista_id=" & TypListy
        ' A negative Miesiac selects the single period OkresID; otherwise periods come from
        ' placeokresy by computation year and month or by payout year and month, and a Miesiac of
        ' 0 takes the whole year.
        If Miesiac < 0 Then
            Sql &= " and okres_id = " & OkresID
        Else
            Dim TmpSQL As String = "SELECT ID FROM placeokresy WHERE "
            If ObliczaneTakWyplacaneNie Then
                TmpSQL &= "rok_id=" & Rok
            Else
                TmpSQL &= "wyp_rok=" & Rok
            End If
            If Miesiac <> 0 Then
                If ObliczaneTakWyplacaneNie Then
                    TmpSQL &= " and mies_id=" & Miesiac
                Else
                    TmpSQL &= " and wyp_miesiac=" & Miesiac
                End If
            End If
            Sql &= " and okres_id IN (" & TmpSQL & ")"
        End If
        ' The GROUP BY lists every non-aggregated selected column for each layout, so each list
        ' gives one row.
        If TypListy < 100 Or TypListy >= 1000 Then
            Sql &= " GROUP BY LP.numer,LP.nazwa,LP.dla_prac,LP.data,LP.OKRES_ID,LP.rok,LP.mies "
            Sql &= "ORDER BY LP.rok,LP.mies,LP.numer"
        Else
            Sql &= " GROUP BY LP.numer,LP.data "
            Sql &= "ORDER BY LP.data"
        End If
        tabela = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        Return tabela
    End Function

    Public Function ListaPlacPodsumowaniaGetSUM(ByVal TypListy As Integer, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal OkresID As Long, ByVal ObliczaneTakWyplacaneNie As Boolean) As DataRow
        Dim Sql As String

        ' Applies the same period filter as ListaPlacPodsumowaniaGet but without grouping, giving
        ' one grand-total row across all matching lists.
        Sql = "SELECT '' as val1,'Razem' as val2,'' as val3,'' as val4,'' as val5"
        For i As Integer = 6 To 55
            Sql &= ",SUM(LD.VAL" & +i & ") AS val" & i

        Next
        Sql &= " FROM pl_listaplac_d AS LD INNER JOIN pl_listaplac AS LP ON LD.lista_id=LP.id "
        Sql &= "WHERE deflista_id=" & TypListy
        Dim TmpSQL As String = "SELECT ID FROM placeokresy WHERE "
        If Miesiac < 0 Then
            Sql &= " and okres_id = " & OkresID
        Else
            If ObliczaneTakWyplacaneNie Then
                TmpSQL &= "rok_id=" & Rok
            Else
                TmpSQL &= "wyp_rok=" & Rok
            End If
            If Miesiac <> 0 Then
                If ObliczaneTakWyplacaneNie Then
                    TmpSQL &= " and mies_id=" & Miesiac
                Else
                    TmpSQL &= " and wyp_miesiac=" & Miesiac
                End If
            End If
            Sql &= " and okres_id IN (" & TmpSQL & ")"

        End If
        Dim dt As DataTable = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        Return dt.Rows(0)
    End Function

    ''' <summary>
    ''' Returns SQL text, not data, for embedding as a subquery: ids of employees on lists whose
    ''' period has the computation year and month of Data, so any date in March gives mies_id=3.
    ''' </summary>
    Public Function ListyPlacSQlPrac(ByVal Data As Date) As String
        Dim Sql As String
        Sql = "SELECT pl_listaplac_d.Prac_id "
        Sql &= "FROM pl_listaplac INNER JOIN pl_listaplac_d ON pl_listaplac.id=pl_listaplac_d.lista_id "
        Sql &= "WHERE pl_listaplac.okres_id IN "
        Sql &= "(SELECT ID FROM placeokresy WHERE rok_id=" & Data.Year & " and mies_id=" & Data.Month & ")"
        Return Sql
    End Function

    Public Function KartaWynagrodzenDefiniowanaGet(ByVal PracID As Long, ByVal TypListy As Integer, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal OkresID As Long, ByVal ObliczaneTakWyplacaneNie As Boolean, ByVal listatypdanych As Integer, ByVal kolumny() As Collection, ByVal SystemGodzinowy As Boolean) As DataTable
        Dim dt As New DataTable
        Dim i As Integer

        ' The table gets one column per kolumny element, named val1, val2 and so on.
        For i = 1 To kolumny.Length
            dt.Columns.Add(New DataColumn("val" + i.ToString()))
        Next

        ' Miesiac 0 builds rows for months 1 to 12, a positive value for that month only, and a
        ' negative value for the single period OkresID.
        If Miesiac = 0 Then 'Obliczeni za cały rok
            For i = 1 To 12
                KartaWynagrodzenDefiniowanaFillRow(dt, PracID, TypListy, Rok, i, -1, ObliczaneTakWyplacaneNie, listatypdanych, kolumny, SystemGodzinowy)
            Next
        ElseIf Miesiac > 0 Then ' za jakis miesiac
            KartaWynagrodzenDefiniowanaFillRow(dt, PracID, TypListy, Rok, Miesiac, -1, ObliczaneTakWyplacaneNie, listatypdanych, kolumny, SystemGodzinowy)
        ElseIf Miesiac < 0 Then ' za jakis okres
            KartaWynagrodzenDefiniowanaFillRow(dt, PracID, TypListy, Rok, Miesiac, OkresID, ObliczaneTakWyplacaneNie, listatypdanych, kolumny, SystemGodzinowy)
        End If
        Return dt
    End Function

    'wypelnia obiekt datatble na podstawie przekazanej kolejki elementow
    Private Sub KartaWynagrodzenDefiniowanaFillRow(ByRef ret As DataTable, _
                                                   ByVal PracID As Long, _
                                                   ByVal TypListy As Integer, _
                                                   ByVal Rok As Integer, _
                                                   ByVal Miesiac As Integer, _
                                                   ByVal OkresID As Long, ByVal ObliczaneTakWyplacaneNie As Boolean, _
                                                   ByVal listatypdanych As Integer, _
                                                   ByVal kolumny() As Collection, _
                                                   ByVal SystemGodzinowy As Boolean)

        Dim NewRow As DataRow
        Dim i As Integer
        Dim tab As DataTable
        Dim rowokres As DataRow

        ' In single-period mode one row labelled okres is filled with column index 0 and is added
        ' unless newrowIsPusty reports it.
        If OkresID <> -1 Then
            NewRow = ret.NewRow
            NewRow(0) = "okres"
            KartaWynagrodzenDefiniowanaFillRowOkres(NewRow, PracID, TypListy, Rok, Miesiac, OkresID, listatypdanych, kolumny, SystemGodzinowy, 0)
            If Not newrowIsPusty(NewRow) Then ret.Rows.Add(NewRow)
        Else
            ' Periods of the month are taken either by computation or by payout, depending on the
            ' flag.
            If ObliczaneTakWyplacaneNie Then
                tab = OkresyRozliczWMiesiacuGet(Rok, Miesiac, Miesiac, enSkladnikiWedlugTypu.Obliczenia, False)
            Else
                tab = OkresyRozliczWMiesiacuGet(Rok, Miesiac, Miesiac, enSkladnikiWedlugTypu.Wyplaty, False)
            End If

            i = 1
            For Each rowokres In tab.Rows
                ' With listatypdanych 0, every period of the month feeds one shared row, which is
                ' created on the first period and added after the last; a month with no periods
                ' adds nothing.
                If listatypdanych = 0 Then
                    If i = 1 Then
                        NewRow = ret.NewRow
                        NewRow(0) = Miesiac
                    End If
                    KartaWynagrodzenDefiniowanaFillRowOkres(NewRow, PracID, TypListy, Rok, Miesiac, rowokres.Item("id"), listatypdanych, kolumny, SystemGodzinowy, i)
                    If i = tab.Rows.Count AndAlso Not newrowIsPusty(NewRow) Then ret.Rows.Add(NewRow)
                Else
                    NewRow = ret.NewRow
                    ' Otherwise each period gets its own row labelled month-index, for example 3-2
                    ' for the second period of March.
                    NewRow(0) = Miesiac & "-" & i
                    KartaWynagrodzenDefiniowanaFillRowOkres(NewRow, PracID, TypListy, Rok, Miesiac, rowokres.Item("id"), listatypdanych, kolumny, SystemGodzinowy, i)
                    If Not newrowIsPusty(NewRow) Then ret.Rows.Add(NewRow)
                End If
                i += 1
            Next
        End If


    End Sub


End Class
