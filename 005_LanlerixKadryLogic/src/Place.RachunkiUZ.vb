' Builds and runs SQL for rows of the UmowyZleceniaRachunki table, plus one listing of
' pl_listaplac entries, all through Lanlerix.Common.ADONET.GetQuery on the inherited
' ConnectionString. UZObliczoneGetPop sums a worker's amount columns over a window of periods
' taken from placeokresy. It runs three aggregate queries and hands their first rows to
' UZRachunekGetShort, which copies them into one structure. Other functions check whether a worker
' has rows touching a month, return rows for grids and lists, and propose the next document number
' for a year. UmowyZleceniaRachunkiFillManager configures a dsTextBoxManager with parameterized
' select, insert, update and delete text; beyond the connection string no state is shared between
' calls.
Partial Public Class Place
    Inherits BaseLogic


    ''' <summary>
    ''' Returns the worker's totals over the periods chosen by OkresSum. The window is measured
    ''' against the year, month and day derived from Okres and WedlugTypu. WedlugTypu also picks,
    ''' through RokMiesFIeldNameForType, which placeokresy columns hold the year and month being
    ''' compared.
    ''' </summary>
    Public Function UZObliczoneGetPop(ByVal PracID As Long, ByVal Okres As structOkres, ByVal WedlugTypu As enSkladnikiWedlugTypu, Optional ByVal OkresSum As enSkladnikOkresySum = enSkladnikOkresySum.AktualnyMies) As structUmowaZlecenieWynagrodzenie

        Dim sql As String
        Dim SqlSkladnikiPoprzedMies As String
        Dim SqlSkladnikiPoprzedMiesPodatkuZryczaltowanego As String
        Dim SqlSkladnikiPoprzedMiesPodatkuZryczaltowanegoNieRezydenta As String
        Dim Miesiac, Dzien, RokDzienMiesiac As Integer
        Dim NameRok, NameMiesiac As String
        Dim result As structUmowaZlecenieWynagrodzenie

        ' SUM without GROUP BY always yields exactly one row, holding nulls when nothing matches.
        ' That is why Rows(0) is later read without a count check.
        sql = "SELECT SUM(KWOTA_bruttozvat) as KWOTA_bruttozvat,SUM(KWOTA_vat) as KWOTA_vat,SUM(KWOTA_brutto) as KWOTA_brutto,SUM(KWOTA_koszty) as KWOTA_koszty,SUM(KWOTA_podstopodatkowania) as KWOTA_podstopodatkowania,SUM(KWOTA_podatek) as KWOTA_podatek,SUM(KWOTA_netto) as KWOTA_netto,SUM(KWOTA_potracen) as KWOTA_potracen,SUM(KWOTA_zussklubezp) as KWOTA_zussklubezp"
        sql &= ",sum(KWOTA_zuszdrowotne) as KWOTA_zuszdrowotne,sum(ZUSSKL_zdrowodlicz) as ZUSSKL_zdrowodlicz,sum(ZUSSKL_zdrownalicz) as ZUSSKL_zdrownalicz,sum(ZUSSKL_emer) as ZUSSKL_emer,sum(ZUSSKL_rent) as ZUSSKL_rent,sum(ZUSSKL_rent2) as ZUSSKL_rent2,sum(ZUSSKL_chor) as ZUSSKL_chor,sum(ZUSSKL_wyp) as ZUSSKL_wyp,sum(ZUSSKL_fp) as ZUSSKL_fp,sum(ZUSSKL_fgsp) as ZUSSKL_fgsp"
        sql &= " FROM UmowyZleceniaRachunki WHERE prac_id=" & PracID

        ' Only the tax column is summed here, split by podatek_zryczaltowany_typ 1 and 2. Rows
        ' with any other type value count only toward the main totals.
        SqlSkladnikiPoprzedMiesPodatkuZryczaltowanego = "SELECT SUM(KWOTA_podatek) as KWOTA_podatek FROM UmowyZleceniaRachunki WHERE podatek_zryczaltowany_typ=1 and prac_id=" & PracID
        SqlSkladnikiPoprzedMiesPodatkuZryczaltowanegoNieRezydenta = "SELECT SUM(KWOTA_podatek) as KWOTA_podatek FROM UmowyZleceniaRachunki WHERE podatek_zryczaltowany_typ=2 and prac_id=" & PracID


        ' The three integers declared above get their values from this call; the subquery below
        ' pastes them in as plain numbers.
        ROkMiesDzienFillFromOkres(RokDzienMiesiac, Miesiac, Dzien, Okres, WedlugTypu)
        NameRok = ""
        NameMiesiac = ""
        ' NameRok and NameMiesiac are set to empty strings first, and this call supplies the
        ' column names placed verbatim into the subquery.
        RokMiesFIeldNameForType(WedlugTypu, NameRok, NameMiesiac)

        ' Example with year Y, month 5, day 10. AktualnyMies keeps month-5 periods paid before day
        ' 10, PoprzednieMies keeps months 1 to 4, and PoprzednieMiesAktualnyMies keeps both.
        ' Periods of other years are never included, and a period paid on day 10 itself is left
        ' out by the strict less-than.
        SqlSkladnikiPoprzedMies = " and okres_id IN "
        Select Case OkresSum
            Case enSkladnikOkresySum.AktualnyMies
                SqlSkladnikiPoprzedMies &= "(SELECT ID FROM placeokresy WHERE " & NameRok & "=" & RokDzienMiesiac & " and " & NameMiesiac & "=" & Miesiac & " and wyp_dzien<" & Dzien & ")"
            Case enSkladnikOkresySum.PoprzednieMies
                SqlSkladnikiPoprzedMies &= "(SELECT ID FROM placeokresy WHERE " & NameRok & "=" & RokDzienMiesiac & " and " & NameMiesiac & "<" & Miesiac & ")"
            Case enSkladnikOkresySum.PoprzednieMiesAktualnyMies
                SqlSkladnikiPoprzedMies &= "(SELECT ID FROM placeokresy WHERE " & NameRok & "=" & RokDzienMiesiac & " and ((" & NameMiesiac & "<" & Miesiac & ") OR (" & NameMiesiac & "=" & Miesiac & " and wyp_dzien<" & Dzien & ")))"
            ' For any other OkresSum value a critical message box is shown and execution
            ' continues, with no period list appended after IN.
            Case Else
                MsgBox("Skontaktuj się z autorem - nie uwzględniono: " & OkresSum & " w UZObliczoneGetPop", MsgBoxStyle.Critical)
        End Select

        ' The same period filter goes onto all three statements, so the totals and both tax sums
        ' cover one identical set of periods.
        sql &= SqlSkladnikiPoprzedMies
        SqlSkladnikiPoprzedMiesPodatkuZryczaltowanego &= SqlSkladnikiPoprzedMies
        SqlSkladnikiPoprzedMiesPodatkuZryczaltowanegoNieRezydenta &= SqlSkladnikiPoprzedMies

        ' Three separate queries run here, and only row 0 of each is passed on. row3 and row4 are
        ' left as Nothing, so the two payment fields keep their cleared values.
        result = UZRachunekGetShort(Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, sql, False, "ADO.NET").Rows(0), Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SqlSkladnikiPoprzedMiesPodatkuZryczaltowanego, False, "ADO.NET").Rows(0), Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, SqlSkladnikiPoprzedMiesPodatkuZryczaltowanegoNieRezydenta, False, "ADO.NET").Rows(0))
        Return result


    End Function
    ''' <summary>
    ''' row is required and must carry every KWOTA_ and ZUSSKL_ column read below, while row2,
    ''' row22, row3 and row4 may be Nothing. Every read goes through CorrectNull with a default of
    ''' 0, so a SUM over no rows ends up as 0 instead of a database null.
    ''' </summary>
    Private Function UZRachunekGetShort(ByVal row As System.Data.DataRow, ByVal row2 As DataRow, ByVal row22 As DataRow, Optional ByVal row3 As DataRow = Nothing, Optional ByVal row4 As DataRow = Nothing) As structUmowaZlecenieWynagrodzenie

        Dim v As New structUmowaZlecenieWynagrodzenie

        ' Clear runs first so that any field not filled from a row keeps the value Clear gives it.
        v.Clear()
        v.BruttoZVat = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_bruttozvat"), 0)
        v.Vat = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_vat"), 0)
        v.Brutto = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_brutto"), 0)
        v.Koszty = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_koszty"), 0)
        v.PodstawaOpodatkowania = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_podstopodatkowania"), 0)
        v.Podatek = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_podatek"), 0)

        If row2 IsNot Nothing Then
            v.PodatekZryczaltowany = Lanlerix.Common.ADONET.CorrectNull(row2.Item("KWOTA_podatek"), 0)
        End If

        If row22 IsNot Nothing Then
            v.PodatekZryczaltowanyNieRezydent = Lanlerix.Common.ADONET.CorrectNull(row22.Item("KWOTA_podatek"), 0)
        End If

        If row3 IsNot Nothing Then
            v.DoWyplatyGotowka = Lanlerix.Common.ADONET.CorrectNull(row3.Item("KWOTA_wyplata"), 0)
        End If

        If row4 IsNot Nothing Then
            v.DoWyplatyPrzelew = Lanlerix.Common.ADONET.CorrectNull(row4.Item("KWOTA_wyplata"), 0)
        End If

        v.Netto = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_netto"), 0)
        v.ZusSklUbezp = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_zussklubezp"), 0)
        v.Potracenia = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_potracen"), 0)
        v.Zuszdrowotne = Lanlerix.Common.ADONET.CorrectNull(row.Item("KWOTA_zuszdrowotne"), 0)
        v.ZUSSKL_zdrowodlicz = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_zdrowodlicz"), 0)
        v.ZUSSKL_zdrownalicz = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_zdrownalicz"), 0)
        v.ZUSSKL_emer = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_emer"), 0)
        v.ZUSSKL_rent = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_rent"), 0)
        v.ZUSSKL_rent2 = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_rent2"), 0)
        v.ZUSSKL_chor = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_chor"), 0)
        v.ZUSSKL_wyp = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_wyp"), 0)
        v.ZUSSKL_fp = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_fp"), 0)
        v.ZUSSKL_fgsp = Lanlerix.Common.ADONET.CorrectNull(row.Item("ZUSSKL_fgsp"), 0)

        ' The aggregate queries in UZObliczoneGetPop do not select ile_wystapien, and DataRow.Item
        ' throws on an unknown column. The empty Catch then leaves IleWystapien as Clear set it.
        Try
            v.IleWystapien = Lanlerix.Common.ADONET.CorrectNull(row.Item("ile_wystapien"), 0)
        Catch
        End Try

        Return v
    End Function

    ''' <summary>
    ''' Returns True when any of the worker's rows starts or ends in the given calendar month. A row
    ''' that starts before the month and ends after it is not counted here, unlike
    ''' UmowyZleceniaRachunkiSaWmiesiacu, which tests overlap.
    ''' </summary>
    Public Function UZsawmiesiacu(ByVal PracID As Long, ByVal ROk As Integer, ByVal Mies As Integer) As Boolean
        Dim v As System.Data.DataTable
        Dim Sql As String

        Sql = "SELECT id FROM UmowyZleceniaRachunki WHERE prac_id=" & PracID

        Sql &= " and ("

        Sql &= "(year(DATARozpoczecia)=" & ROk & " and month(DATARozpoczecia)=" & Mies & ")"
        Sql &= " or "
        Sql &= "(year(DATAZakonczenia)=" & ROk & " and month(DATAZakonczenia)=" & Mies & ")"

        Sql &= ")"

        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        If v.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns one worker's rows for one contract, newest document first, with literal '-' columns
    ''' between id, date, gross amount and TEMAT. An OkresID of zero or less drops the period
    ''' filter, so rows from all periods come back.
    ''' </summary>
    Public Function UmowyZleceniaRachunkiListShort(ByVal PracID As Long, ByVal UmowaID As Long, ByVal OkresID As Long) As DataTable
        Dim v As DataTable
        Dim Sql As String

        Sql = "SELECT id,DATADokumentu,'-',KWOTA_brutto,'-',TEMAT FROM UmowyZleceniaRachunki WHERE prac_id=" & PracID & " and umowa_id=" & UmowaID
        If OkresID > 0 Then
            Sql &= " and okres_id=" & OkresID
        End If
        Sql &= " ORDER BY DATADokumentu DESC"

        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        Return v
    End Function

    ''' <summary>
    ''' Only the parameters added below get explicit SQL types. The other @ names used in the
    ''' statement texts are not created here.
    ''' </summary>
    Public Sub UmowyZleceniaRachunkiFillManager(ByVal Manager As Lanlerix.Controls.dsTextBoxManager)
        With Manager
            .ConnectionString = Me.ConnectionString
            .TableName = "UmowyZleceniaRachunki"
            .SqlSelect = "SELECT * FROM UmowyZleceniaRachunki WHERE id=@id "
            .SqlUpdate = "UPDATE UmowyZleceniaRachunki SET RODZAJ=@RODZAJ ,NR=@NR ,NUMER=@NUMER ,TEMAT=@TEMAT ,DATADokumentu=@DATADokumentu ,DATARozpoczecia=@DATARozpoczecia ,DATAZakonczenia=@DATAZakonczenia ,DATAWykonania=@DATAWykonania ,DATAWyplacenia=@DATAWyplacenia ,KWOTA_bruttozvat=@KWOTA_bruttozvat ,KWOTA_stawkavat=@KWOTA_stawkavat ,KWOTA_vat=@KWOTA_vat ,KWOTA_brutto=@KWOTA_brutto ,KWOTA_zussklubezp=@KWOTA_zussklubezp ,KWOTA_kosztyproc=@KWOTA_kosztyproc ,KWOTA_koszty=@KWOTA_koszty ,KWOTA_podstopodatkowania=@KWOTA_podstopodatkowania ,KWOTA_zuszdrowotne=@KWOTA_zuszdrowotne ,KWOTA_Podatekproc=@KWOTA_Podatekproc ,KWOTA_podatek=@KWOTA_podatek ,KWOTA_netto=@KWOTA_netto ,OKRES_ID=@OKRES_ID ,ZUSSKL_zdrowodlicz=@ZUSSKL_zdrowodlicz ,ZUSSKL_zdrownalicz=@ZUSSKL_zdrownalicz ,ZUSSKL_emer=@ZUSSKL_emer ,ZUSSKL_rent=@ZUSSKL_rent ,ZUSSKL_rent2=@ZUSSKL_rent2 ,ZUSSKL_chor=@ZUSSKL_chor ,ZUSSKL_wyp=@ZUSSKL_wyp ,ZUSSKL_fp=@ZUSSKL_fp ,ZUSSKL_fgsp=@ZUSSKL_fgsp ,KWOTA_potracen=@KWOTA_potracen ,formaplatnosci=@formaplatnosci ,podatek_zryczaltowany_typ=@podatek_zryczaltowany_typ WHERE id=@id "
            .SqlInsert = "INSERT INTO UmowyZleceniaRachunki (prac_id,umowa_id,RODZAJ,NR,NUMER,TEMAT,DATADokumentu,DATARozpoczecia,DATAZakonczenia,DATAWykonania,DATAWyplacenia,KWOTA_bruttozvat,KWOTA_stawkavat,KWOTA_vat,KWOTA_brutto,KWOTA_zussklubezp,KWOTA_kosztyproc,KWOTA_koszty,KWOTA_podstopodatkowania,KWOTA_zuszdrowotne,KWOTA_Podatekproc,KWOTA_podatek,KWOTA_netto,OKRES_ID,ZUSSKL_zdrowodlicz,ZUSSKL_zdrownalicz,ZUSSKL_emer,ZUSSKL_rent,ZUSSKL_rent2,ZUSSKL_chor,ZUSSKL_wyp,ZUSSKL_fp,ZUSSKL_fgsp,KWOTA_potracen,formaplatnosci,podatek_zryczaltowany_typ) VALUES (@prac_id ,@umowa_id ,@RODZAJ ,@NR ,@NUMER ,@TEMAT ,@DATADokumentu ,@DATARozpoczecia ,@DATAZakonczenia ,@DATAWykonania ,@DATAWyplacenia ,@KWOTA_bruttozvat ,@KWOTA_stawkavat ,@KWOTA_vat ,@KWOTA_brutto ,@KWOTA_zussklubezp ,@KWOTA_kosztyproc ,@KWOTA_koszty ,@KWOTA_podstopodatkowania ,@KWOTA_zuszdrowotne ,@KWOTA_Podatekproc ,@KWOTA_podatek ,@KWOTA_netto ,@OKRES_ID ,@ZUSSKL_zdrowodlicz ,@ZUSSKL_zdrownalicz ,@ZUSSKL_emer ,@ZUSSKL_rent ,@ZUSSKL_rent2 ,@ZUSSKL_chor ,@ZUSSKL_wyp ,@ZUSSKL_fp ,@ZUSSKL_fgsp ,@KWOTA_potracen ,@formaplatnosci ,@podatek_zryczaltowany_typ )"
            .SqlDelete = "DELETE FROM UmowyZleceniaRachunki WHERE id=@id "
            Dim cmdParameter As System.Data.SqlClient.SqlParameter

            ' @id and the three key columns are typed BigInt, @rodzaj is Int, and the ZUSSKL_
            ' amounts are Money.
            cmdParameter = New System.Data.SqlClient.SqlParameter("@id", SqlDbType.BigInt)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@prac_id", SqlDbType.BigInt)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@umowa_id", SqlDbType.BigInt)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@rodzaj", SqlDbType.Int)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@OKRES_ID", SqlDbType.BigInt)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_zdrowodlicz", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_zdrownalicz", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_emer", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_rent", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_rent2", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_chor", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_wyp", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_fp", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            cmdParameter = New System.Data.SqlClient.SqlParameter("@ZUSSKL_fgsp", SqlDbType.Money)
            .ParameterCollection.Add(cmdParameter)
            ' Every parameter is put into each statement's text, so the amounts start at zero.
            For Each p As System.Data.SqlClient.SqlParameter In .ParameterCollection
                If p.SqlDbType = SqlDbType.Money Then p.Value = 0D
            Next
        End With
    End Sub

    ''' <summary>
    ''' Filters like UmowyZleceniaRachunkiListShort, but after the leading id it returns date,
    ''' number, subject, gross and net. That order matches the five columns set up by
    ''' UmowyZleceniaRachunkiInitGrid.
    ''' </summary>
    Public Function UmowyZleceniaRachunkiDataForGrid(ByVal PracID As Long, ByVal UmowaID As Long, ByVal OkresID As Long) As DataTable
        Dim v As DataTable
        Dim Sql As String

        Sql = "SELECT id,DATADokumentu,NUMER,TEMAT,KWOTA_brutto,KWOTA_netto"
        Sql &= " FROM UmowyZleceniaRachunki WHERE prac_id=" & PracID & " and umowa_id=" & UmowaID
        If OkresID > 0 Then
            Sql &= " and okres_id=" & OkresID
        End If
        Sql &= " ORDER BY DATADokumentu DESC"

        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        Return v
    End Function

    ''' <summary>
    ''' NoRefresh is switched on while the five headers are added and switched off afterwards; only
    ''' the first column carries the "Rachunki" tag.
    ''' </summary>
    Public Sub UmowyZleceniaRachunkiInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Data", 80, HorizontalAlignment.Left, "Rachunki"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Numer", 120, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Temat", 300, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Brutto", 120, HorizontalAlignment.Right, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Netto", 120, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub

    ''' <summary>
    ''' Takes the highest nr among the worker's rows whose period has ROK_ID equal to Year, then
    ''' adds one. With no such rows MAX gives null, CorrectNull turns it into 0, and numbering
    ''' starts at 1. For example, existing numbers 1, 2 and 5 give 6.
    ''' </summary>
    Public Function UmowyZleceniaRachunkiGetNextNumber(ByVal PracID As Long, ByVal Year As Integer) As Integer
        Dim v As DataTable
        Dim Sql As String

        Sql = "SELECT Max(UmowyZleceniaRachunki.nr) as maksimum FROM UmowyZleceniaRachunki INNER JOIN PlaceOkresy ON UmowyZleceniaRachunki.okres_id=PlaceOkresy.id"
        Sql &= " WHERE prac_id=" & PracID
        Sql &= " and ROK_ID=" & Year

        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        Return Lanlerix.Common.ADONET.CorrectNull(v.Rows(0).Item(0), 0) + 1
    End Function


    ''' <summary>
    ''' Returns True when any of the worker's rows overlaps the month: it ends on or after the first
    ''' day and starts on or before the last day. For example, a row running from the 25th of the
    ''' previous month to the 3rd counts.
    ''' </summary>
    Public Function UmowyZleceniaRachunkiSaWmiesiacu(ByVal PracID As Long, ByVal Year As Integer, ByVal Month As Integer) As Boolean
        Dim v As DataTable
        Dim Sql As String
        Dim OkresOd, OkresDo As Date

        Sql = "SELECT COUNT(id) FROM UmowyZleceniaRachunki "
        Sql &= "WHERE prac_id = " & PracID & " And "
        OkresOd = DateSerial(Year, Month, 1)
        ' Date.DaysInMonth gives the last day, for instance 29 for February of a leap year, and it
        ' throws for a Month outside 1 to 12.
        OkresDo = DateSerial(Year, Month, Date.DaysInMonth(Year, Month))

        Sql &= "(DATAZakonczenia>=" & Lanlerix.Common.Formating.ToDBDate(OkresOd, True) & " and DATARozpoczecia<=" & Lanlerix.Common.Formating.ToDBDate(OkresDo, True) & ")"

        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        ' COUNT always returns one row, so the decision rests on the second test; a count of 0
        ' gives False.
        If v.Rows.Count = 0 Then
            Return False
        ElseIf Lanlerix.Common.ADONET.CorrectNull(v.Rows(0).Item(0), 0) = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Applies the same overlap test as UmowyZleceniaRachunkiSaWmiesiacu across every worker and
    ''' returns only the ids of matching rows.
    ''' </summary>
    Public Function UmowyZleceniaRachunkiWmiesiacu(ByVal Year As Integer, ByVal Month As Integer) As DataTable
        Dim Sql As String
        Dim OkresOd, OkresDo As Date
        Dim v As DataTable

        Sql = "SELECT id FROM UmowyZleceniaRachunki "
        Sql &= "WHERE "
        OkresOd = DateSerial(Year, Month, 1)
        OkresDo = DateSerial(Year, Month, Date.DaysInMonth(Year, Month))
        Sql &= "(DATAZakonczenia>=" & Lanlerix.Common.Formating.ToDBDate(OkresOd, True) & " and DATARozpoczecia<=" & Lanlerix.Common.Formating.ToDBDate(OkresDo, True) & ")"

        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        Return v
    End Function

    ''' <summary>
    ''' Returns the ids of rows in the given period whose worker belongs to group GrupaID. The
    ''' worker filter is SQL text from Kadry.GetSqlPracownicyIDFromGroup, pasted inside IN (...), so
    ''' that text must produce a single id column.
    ''' </summary>
    Public Function UmowyZleceniaRachunkiDlaGrupyWOkresie(ByVal GrupaID As Long, ByVal OkresID As Long) As DataTable
        Dim v As DataTable
        Dim Sql As String

        Dim kadryLogika As New Kadry

        Sql = "SELECT id FROM UmowyZleceniaRachunki "
        Sql &= "WHERE okres_id=" & OkresID & " and prac_id IN (" & kadryLogika.GetSqlPracownicyIDFromGroup(GrupaID, "id", False, True) & ")"
        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        Return v
    End Function

    ''' <summary>
    ''' Lists pl_listaplac entries for one year and month. Typ 1 keeps deflista_id below 100 or from
    ''' 1000 up, Typ 2 keeps 100 to 999, and Typ 0 keeps all. For example, deflista_id 150 is listed
    ''' under Typ 0 and 2 but not 1. Any other Typ adds no WHERE, so entries from every year and
    ''' month are returned.
    ''' </summary>
    Public Function ListyPlacListShort(ByVal Typ As Integer, ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        Dim Sql As String
        Dim v As DataTable

        Sql = "SELECT id,numer,'-',nazwa AS name FROM pl_listaplac"

        Select Case Typ
            Case 0
                Sql &= " WHERE rok=" & Rok & " and mies=" & Mies
            Case 1
                Sql &= " WHERE (deflista_id<100 or deflista_id>=1000)"
                Sql &= " and rok=" & Rok & " and mies=" & Mies
            Case 2
                Sql &= " WHERE deflista_id>=100 and deflista_id<1000"
                Sql &= " and rok=" & Rok & " and mies=" & Mies
        End Select

        ' Name refers to the alias given to nazwa in the select list.
        Sql &= " ORDER BY Name"

        v = Lanlerix.Common.ADONET.GetQuery(Me.ConnectionString, Sql, False, "ADO.NET")

        Return v

    End Function

End Class
