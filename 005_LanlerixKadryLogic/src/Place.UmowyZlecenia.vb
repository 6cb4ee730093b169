Imports System.Data.SqlClient
Imports Lanlerix.Common
Imports Lanlerix.Controls

' Civil contracts (umowyzlecenia): the screen's list, grid and record manager, a contract read
' into its structure and the next number of the year.
Partial Public Class Place

    ' Filter: 0 all, 10 in force on Data, 1-5 of the kind (enUmowaZleceiaTyp).
    Public Function UmowyZleceniaListShort(ByVal PracID As Long, ByVal Data As Date, ByVal Filtr As Object) As DataTable
        ' The name column joins number and subject with a space, and isnull turns a missing part
        ' into an empty string, so a contract with neither still gets a non-NULL name.
        Dim Sql As String = "SELECT id,isnull(numer,'') + ' ' + isnull(temat,'') AS name FROM umowyzlecenia WHERE prac_id=@prac_id"
        ' Val reads the leading number of Filtr's text, so non-numeric text gives 0, which adds no
        ' condition; any value other than 1 to 5 and 10 also lists every contract of the employee.
        Select Case CInt(Val(Filtr))
            ' A NULL start or end date counts as open-ended, so a contract with neither date is in
            ' force on every day; both bounds are inclusive.
            Case 10 : Sql &= " and (datarozpoczecia IS NULL OR datarozpoczecia<=@data) and (datazakonczenia IS NULL OR datazakonczenia>=@data)"
            ' The kind is put into the SQL text only after CInt, so only a whole number from 1 to
            ' 5 can reach it here.
            Case 1 To 5 : Sql &= " and rodzaj=" & CInt(Val(Filtr))
        End Select
        Sql &= " ORDER BY datazawarcia DESC"
        ' @data is passed even when the filter does not use it; Data.Date drops the time, so a
        ' contract ending on that very day still matches.
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    ''' <summary>
    ''' Same filter rules as UmowyZleceniaListShort; after id come six data columns in the order of
    ''' the six headers that UmowyZleceniaInitGrid adds.
    ''' </summary>
    Public Function UmowyZleceniaDataForGrid(ByVal PracID As Long, ByVal Data As Date, ByVal Filtr As Object) As DataTable
        Dim Sql As String = "SELECT id,numer,temat,rodzaj,datazawarcia,datarozpoczecia,datazakonczenia FROM umowyzlecenia WHERE prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            Case 10 : Sql &= " and (datarozpoczecia IS NULL OR datarozpoczecia<=@data) and (datazakonczenia IS NULL OR datazakonczenia>=@data)"
            Case 1 To 5 : Sql &= " and rodzaj=" & CInt(Val(Filtr))
        End Select
        Sql &= " ORDER BY datazawarcia DESC"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    Public Sub UmowyZleceniaInitGrid(ByVal Grid As dsGrid)
        With Grid
            ' NoRefresh is set before the headers are added and cleared after them, so the two
            ' assignments must stay paired.
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Numer", 100, HorizontalAlignment.Left, "Umowa"))
            .Columns.Add(New dsGrid.ColumnHeader("Temat", 250, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Rodzaj", 180, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Zawarta", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Od", 80, HorizontalAlignment.Left, "Okres"))
            .Columns.Add(New dsGrid.ColumnHeader("Do", 80, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub UmowyZleceniaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            ' SqlUpdate never sets prac_id, so a saved contract keeps its employee, while
            ' SqlInsert takes it from @prac_id.
            .ConnectionString = ConnectionString
            .TableName = "umowyzlecenia"
            .SqlSelect = "SELECT * FROM umowyzlecenia WHERE id=@id "
            .SqlUpdate = "UPDATE umowyzlecenia SET RODZAJ=@RODZAJ ,TEMAT=@TEMAT ,DATAZawarcia=@DATAZawarcia ,DATARozpoczecia=@DATARozpoczecia ,DATAZakonczenia=@DATAZakonczenia ,ubezpspol_FGSP=@ubezpspol_FGSP ,WynagrodzenieOpis=@WynagrodzenieOpis ,ZUS=@ZUS ,UbezpSpol_EMER=@UbezpSpol_EMER ,UbezpSpol_RENT=@UbezpSpol_RENT ,UbezpSpol_CHOR=@UbezpSpol_CHOR ,UbezpSpol_WYPAD=@UbezpSpol_WYPAD ,UbezpSpol_ZDROW=@UbezpSpol_ZDROW ,ubezpspol_FP=@ubezpspol_FP ,NR=@NR ,NUMER=@NUMER WHERE id=@id "
            .SqlInsert = "INSERT INTO umowyzlecenia (prac_id,RODZAJ,TEMAT,DATAZawarcia,DATARozpoczecia,DATAZakonczenia,ubezpspol_FGSP,WynagrodzenieOpis,ZUS,UbezpSpol_EMER,UbezpSpol_RENT,UbezpSpol_CHOR,UbezpSpol_WYPAD,UbezpSpol_ZDROW,ubezpspol_FP,NR,NUMER) VALUES (@prac_id ,@RODZAJ ,@TEMAT ,@DATAZawarcia ,@DATARozpoczecia ,@DATAZakonczenia ,@ubezpspol_FGSP ,@WynagrodzenieOpis ,@ZUS ,@UbezpSpol_EMER ,@UbezpSpol_RENT ,@UbezpSpol_CHOR ,@UbezpSpol_WYPAD ,@UbezpSpol_ZDROW ,@ubezpspol_FP ,@NR ,@NUMER )"
            .SqlDelete = "DELETE FROM umowyzlecenia WHERE id=@id "
            ' Only @id and @prac_id are added here, both starting at 0; the other @-names in the
            ' SQL are not in this collection.
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub

    ''' <summary>A contract read into its structure (ID 0 when there is none).</summary>
    Public Function UmowyZleceniaGet(ByVal UmowaID As Long) As structUmowaZlecenie
        ' A new structure has ID 0 and empty fields, and the caller gets it back unchanged when no
        ' row matches.
        Dim U As New structUmowaZlecenie
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT * FROM umowyzlecenia WHERE id=@id", LogicSql.P("@id", UmowaID))
        If DT.Rows.Count = 0 Then Return U
        With DT.Rows(0)
            U.ID = CLng(.Item("id"))
            ' Each column goes through ADONET.CorrectNull with a default of the field's kind (0,
            ' "" or False) before conversion.
            U.PracID = CLng(ADONET.CorrectNull(.Item("prac_id"), 0))
            U.NR = CLng(ADONET.CorrectNull(.Item("nr"), 0))
            U.Numer = ADONET.CorrectNull(.Item("numer"), "")
            U.Temat = ADONET.CorrectNull(.Item("temat"), "")
            U.Rodzaj = CInt(ADONET.CorrectNull(.Item("rodzaj"), 0))
            U.WynagrodzenieOpis = ADONET.CorrectNull(.Item("wynagrodzenieopis"), "")
            ' The three dates are kept as text in the structure, with "" as the default for a NULL
            ' column.
            U.DATAZawarcia = ADONET.CorrectNull(.Item("datazawarcia"), "")
            U.DataOD = ADONET.CorrectNull(.Item("datarozpoczecia"), "")
            U.DataDo = ADONET.CorrectNull(.Item("datazakonczenia"), "")
            U.UbezpSpol_EMER = CBool(ADONET.CorrectNull(.Item("ubezpspol_emer"), False))
            U.UbezpSpol_RENT = CBool(ADONET.CorrectNull(.Item("ubezpspol_rent"), False))
            U.UbezpSpol_CHOR = CBool(ADONET.CorrectNull(.Item("ubezpspol_chor"), False))
            U.UbezpSpol_WYPAD = CBool(ADONET.CorrectNull(.Item("ubezpspol_wypad"), False))
            U.UbezpSpol_ZDROW = CBool(ADONET.CorrectNull(.Item("ubezpspol_zdrow"), False))
            U.ubezpspol_FP = CBool(ADONET.CorrectNull(.Item("ubezpspol_fp"), False))
            U.ubezpspol_FGSP = CBool(ADONET.CorrectNull(.Item("ubezpspol_fgsp"), False))
        End With
        Return U
    End Function

    ''' <summary>The next contract number of the employee in the year of the contract's date (1 for the first).</summary>
    Public Function UmowyZleceniaGetNextNumber(ByVal PracID As Long, ByVal Rok As Integer) As Integer
        ' Max starts at 0, so a year with no numbered contracts gives 1.
        Dim Max As Integer = 0
        ' Rows are picked by the year of datazawarcia; a row with NULL datazawarcia has a NULL
        ' year and never matches.
        For Each R As DataRow In LogicSql.Query(ConnectionString, "SELECT nr FROM umowyzlecenia WHERE prac_id=@id and year(datazawarcia)=@rok", LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok)).Rows
            ' nr is read as trimmed text and values that are not numeric are skipped; e.g. stored
            ' 3, 7 and 5 give 8.
            Dim s As String = CStr(ADONET.CorrectNull(R(0), "")).Trim
            If IsNumeric(s) AndAlso CInt(Val(s)) > Max Then Max = CInt(Val(s))
        Next
        Return Max + 1
    End Function

    ''' <summary>
    ''' The employee's civil contracts of the kind (0: all) in force at some time in the IleMies
    ''' months up to Data, for choosing one (id, name).
    ''' </summary>
    Public Function UmowyZleceniaList(ByVal PracID As Long, ByVal Data As Date, ByVal Rodzaj As enUmowaZleceiaTyp, ByVal IleMies As Integer) As DataTable
        ' Od is the first day of the month IleMies-1 months back: Data 15 March with IleMies 3
        ' gives 1 January, and IleMies 0 or 1 gives 1 March.
        Dim Od As Date = DateSerial(Data.Year, Data.Month, 1).AddMonths(-Math.Max(0, IleMies - 1))
        ' A contract matches when it started by Data and had not ended before Od, so it overlaps
        ' the window; @r 0 turns off the kind test, and the order is oldest first, unlike the two
        ' filtered lists above.
        Return LogicSql.Query(ConnectionString, "SELECT id,isnull(numer,'') + ' ' + isnull(temat,'') AS name FROM umowyzlecenia WHERE prac_id=@p and (@r=0 OR rodzaj=@r) and (datarozpoczecia IS NULL OR datarozpoczecia<=@do) and (datazakonczenia IS NULL OR datazakonczenia>=@od) ORDER BY datazawarcia", _
            LogicSql.P("@p", PracID), LogicSql.P("@r", CInt(Rodzaj)), LogicSql.P("@od", Od), LogicSql.P("@do", Data.Date))
    End Function

End Class
