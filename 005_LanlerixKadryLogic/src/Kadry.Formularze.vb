Imports System.Data.SqlClient
Imports Lanlerix.Common
Imports Lanlerix.Controls

' The screens' data: for each screen the short list (id, name), the grid rows (id and the columns
' of its InitGrid, in order), the grid columns and the record manager (SQL with @FIELD marks that
' dsTextBoxManager fills from the screen's fields, DbFieldName).
Partial Public Class Kadry

#Region " Rodzina "
    ' Family members (pracownicyrodzina). Filter: 1 same address, 2 another address, 3 insured with ZUS, 4 to be notified.
    Public Function RodzinaListShort(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' The short list gives each family member's id and "nazwisko imie1" under the alias name.
        ' The base query keeps only this employee's rows, and each filter case below appends one
        ' more "and" condition before ORDER BY closes the statement. With SQL Server's default
        ' null concatenation, a member with a NULL imie1 gets a NULL name.
        Dim Sql As String = "SELECT pracownicyrodzina.id,nazwisko + ' ' + imie1 AS name FROM pracownicyrodzina WHERE pracownicyrodzina.prac_id=@prac_id"
        ' Val reads the leading number of the filter's value and CInt turns it into a whole
        ' number, so "3" and "3 uprawnieni" both give 3. An empty or non-numeric value gives 0,
        ' which matches no Case, so no condition is added and all of the employee's family is
        ' listed.
        Select Case CInt(Val(Filtr))
            ' isnull turns a NULL innyadres into 0, so a member with no value stored counts as
            ' living at the same address. Filter 2 needs innyadres exactly 1, so a NULL never
            ' falls into it.
            Case 1 : Sql &= " and isnull(innyadres,0)=0"
            Case 2 : Sql &= " and innyadres=1"
            ' Filters 3 and 4 test other flags, so a member can match filter 1 and filter 3 at
            ' once. The Select applies only one case per call, so two filters are never combined.
            Case 3 : Sql &= " and uprawniona_ubezp=1"
            Case 4 : Sql &= " and dopowiadomienia=1"
        End Select
        ' The ORDER BY is appended only after the filter, because a WHERE condition cannot follow
        ' it.
        Sql &= " ORDER BY nazwisko,imie1"
        ' Only @prac_id is bound. The filter chooses between fixed pieces of text, so the caller's
        ' value never becomes part of the SQL string.
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    ''' <summary>
    ''' The same filters as RodzinaListShort, but the query returns the id and then nine columns
    ''' that match, in order, the nine headers RodzinaInitGrid adds. A column added here needs a
    ''' header there, and the reverse, or the values shift under the wrong captions.
    ''' </summary>
    Public Function RodzinaDataForGrid(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        Dim Sql As String = "SELECT pracownicyrodzina.id,nazwisko,imie1,pesel,dataurodz,dokrodz,doknumer,pokrewienstwo,uprawniona_ubezp,dopowiadomienia FROM pracownicyrodzina WHERE pracownicyrodzina.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and isnull(innyadres,0)=0"
            Case 2 : Sql &= " and innyadres=1"
            Case 3 : Sql &= " and uprawniona_ubezp=1"
            Case 4 : Sql &= " and dopowiadomienia=1"
        End Select
        Sql &= " ORDER BY nazwisko,imie1"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    ''' <summary>
    ''' The headers follow the column order of RodzinaDataForGrid after its id. Only the first
    ''' header passes a fourth argument ("Członek rodziny"); the others pass an empty string.
    ''' </summary>
    Public Sub RodzinaInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko", 120, HorizontalAlignment.Left, "Członek rodziny"))
            .Columns.Add(New dsGrid.ColumnHeader("Imię", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("PESEL", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Data urodzenia", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dokument", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Numer dok.", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Pokrewieństwo", 120, HorizontalAlignment.Left, ""))
            ' The two flag columns, uprawniona_ubezp and dopowiadomienia, are centred, while the
            ' text and date columns are left-aligned.
            .Columns.Add(New dsGrid.ColumnHeader("Uprawniony do ZUS", 80, HorizontalAlignment.Center, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Do powiadomienia", 80, HorizontalAlignment.Center, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub RodzinaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicyrodzina"
            .SqlSelect = "SELECT * FROM pracownicyrodzina WHERE id=@id "
            ' The update never writes prac_id, so editing a member cannot move it to another
            ' employee. The same twenty-four fields are listed in the insert, so a new field must
            ' be added to both statements.
            .SqlUpdate = "UPDATE pracownicyrodzina SET NAZWISKO=@NAZWISKO ,IMIE1=@IMIE1 ,PESEL=@PESEL ,NIP=@NIP ,DATAURODZ=@DATAURODZ ,DokRodz=@DokRodz ,DokNumer=@DokNumer ,POKREWIENSTWO=@POKREWIENSTWO ,UPRAWNIONA_UBEZP=@UPRAWNIONA_UBEZP ,UPR_Datauzysk=@UPR_Datauzysk ,UPR_DataUtraty=@UPR_DataUtraty ,WspolGosp=@WspolGosp ,Niepelnosprawnosc_KOD=@Niepelnosprawnosc_KOD ,InnyAdres=@InnyAdres ,KOD=@KOD ,MIASTO=@MIASTO ,GMINADZIELNICA=@GMINADZIELNICA ,ULICA=@ULICA ,NRDOMU=@NRDOMU ,NRMIESZKANIA=@NRMIESZKANIA ,TELEFON1=@TELEFON1 ,TELEFON2=@TELEFON2 ,UPR_RODZAJ=@UPR_RODZAJ ,dopowiadomienia=@dopowiadomienia WHERE id=@id "
            ' prac_id comes from the @prac_id parameter, not from a screen field. It is the only
            ' column of the insert that the update leaves out.
            .SqlInsert = "INSERT INTO pracownicyrodzina (prac_id,NAZWISKO,IMIE1,PESEL,NIP,DATAURODZ,DokRodz,DokNumer,POKREWIENSTWO,UPRAWNIONA_UBEZP,UPR_Datauzysk,UPR_DataUtraty,WspolGosp,Niepelnosprawnosc_KOD,InnyAdres,KOD,MIASTO,GMINADZIELNICA,ULICA,NRDOMU,NRMIESZKANIA,TELEFON1,TELEFON2,UPR_RODZAJ,dopowiadomienia) VALUES (@prac_id ,@NAZWISKO ,@IMIE1 ,@PESEL ,@NIP ,@DATAURODZ ,@DokRodz ,@DokNumer ,@POKREWIENSTWO ,@UPRAWNIONA_UBEZP ,@UPR_Datauzysk ,@UPR_DataUtraty ,@WspolGosp ,@Niepelnosprawnosc_KOD ,@InnyAdres ,@KOD ,@MIASTO ,@GMINADZIELNICA ,@ULICA ,@NRDOMU ,@NRMIESZKANIA ,@TELEFON1 ,@TELEFON2 ,@UPR_RODZAJ ,@dopowiadomienia )"
            .SqlDelete = "DELETE FROM pracownicyrodzina WHERE id=@id "
            ' @id and @prac_id are not fields of the screen. They are registered here starting at
            ' 0, and they carry the keys that the four statements refer to.
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " HistoriaZatrudnienia "
    ' Earlier employment. Filter: 1 in this firm, 2 in other firms, 3 counted to the branch service.
    Public Function HistoriaZatrudnieniaListShort(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' The short list names each earlier job by its workplace (zakladnazwa). It is ordered by
        ' start date, not by name, so the jobs appear in the order they began.
        Dim Sql As String = "SELECT HistoriaZatrudnienia.id,zakladnazwa AS name FROM HistoriaZatrudnienia WHERE HistoriaZatrudnienia.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            ' Filter 1 needs staz_tafirma exactly 1. Filter 2 reads NULL as 0, so a job with the
            ' flag never set counts as one in another firm.
            Case 1 : Sql &= " and staz_tafirma=1"
            Case 2 : Sql &= " and isnull(staz_tafirma,0)=0"
            ' Filter 3 tests a separate flag, so a job in this firm can also be counted to the
            ' branch service and show under filters 1 and 3.
            Case 3 : Sql &= " and staz_branzowy=1"
        End Select
        Sql &= " ORDER BY data_od"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Function HistoriaZatrudnieniaDataForGrid(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' The grid returns the id, then the dates, workplace, post, etat and the years, months and
        ' days of service (staz_fl, staz_fm, staz_fd). These eight values fill, in order, the
        ' eight headers of HistoriaZatrudnieniaInitGrid.
        Dim Sql As String = "SELECT HistoriaZatrudnienia.id,data_od,data_do,zakladnazwa,stanowisko,etat,staz_fl,staz_fm,staz_fd FROM HistoriaZatrudnienia WHERE HistoriaZatrudnienia.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and staz_tafirma=1"
            Case 2 : Sql &= " and isnull(staz_tafirma,0)=0"
            Case 3 : Sql &= " and staz_branzowy=1"
        End Select
        Sql &= " ORDER BY data_od"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Sub HistoriaZatrudnieniaInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            ' "Okres" is passed only with Od and "Staż" only with Lat, each on the first column of
            ' its run. The other columns pass an empty string.
            .Columns.Add(New dsGrid.ColumnHeader("Od", 80, HorizontalAlignment.Left, "Okres"))
            .Columns.Add(New dsGrid.ColumnHeader("Do", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Zakład pracy", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Stanowisko", 150, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Etat", 50, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Lat", 40, HorizontalAlignment.Right, "Staż"))
            .Columns.Add(New dsGrid.ColumnHeader("Mies.", 40, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dni", 40, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub HistoriaZatrudnieniaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "HistoriaZatrudnienia"
            .SqlSelect = "SELECT * FROM HistoriaZatrudnienia WHERE id=@id "
            ' The update and the insert name the same thirteen fields. The years, months and days
            ' of service are written as entered on the screen; nothing here computes them from
            ' DATA_OD and DATA_DO.
            .SqlUpdate = "UPDATE HistoriaZatrudnienia SET DATA_OD=@DATA_OD ,DATA_DO=@DATA_DO ,ZAKLADNAZWA=@ZAKLADNAZWA ,ZAKLADADRES=@ZAKLADADRES ,STANOWISKO=@STANOWISKO ,WARUNKIZWOL=@WARUNKIZWOL ,STAZ_fL=@STAZ_fL ,STAZ_fM=@STAZ_fM ,STAZ_fD=@STAZ_fD ,staz_tafirma=@staz_tafirma ,ETAT=@ETAT ,staz_branzowy=@staz_branzowy ,szczegolnewarunki=@szczegolnewarunki WHERE id=@id "
            .SqlInsert = "INSERT INTO HistoriaZatrudnienia (prac_id,DATA_OD,DATA_DO,ZAKLADNAZWA,ZAKLADADRES,STANOWISKO,WARUNKIZWOL,STAZ_fL,STAZ_fM,STAZ_fD,staz_tafirma,ETAT,staz_branzowy,szczegolnewarunki) VALUES (@prac_id ,@DATA_OD ,@DATA_DO ,@ZAKLADNAZWA ,@ZAKLADADRES ,@STANOWISKO ,@WARUNKIZWOL ,@STAZ_fL ,@STAZ_fM ,@STAZ_fD ,@staz_tafirma ,@ETAT ,@staz_branzowy ,@szczegolnewarunki )"
            .SqlDelete = "DELETE FROM HistoriaZatrudnienia WHERE id=@id "
            ' As in the other employee-bound screens, @id keys select, update and delete, and
            ' @prac_id ties an inserted row to the employee.
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " PracBadania "
    ' The validity filter of an employee's examinations or trainings on the day @data: 1 valid, 2 out of
    ' date, 3 not yet done, anything else all.
    Private Shared Function WaznoscFiltr(ByVal Tabela As String, ByVal Filtr As Object) As String
        ' The function is shared by the examination and training queries. Tabela is put in front
        ' of each column so the condition stays unambiguous next to the joined dictionary table,
        ' and the callers pass fixed table names. For example, filter 1 with "szkoleniapracownicy"
        ' gives " and szkoleniapracownicy.datawaznosci>=@data".
        Select Case CInt(Val(Filtr))
            ' With >=, a record that expires on the chosen day still counts as valid. It moves to
            ' filter 2 only from the next day.
            Case 1 : Return " and " & Tabela & ".datawaznosci>=@data"
            ' A NULL datawaznosci fails both comparisons, so a record without an expiry date
            ' appears under neither filter 1 nor filter 2.
            Case 2 : Return " and " & Tabela & ".datawaznosci<@data"
            ' Filter 3 tests the execution date, not the expiry date, so a record with no
            ' datawykonania but a datawaznosci set can appear under filter 3 and under 1 or 2 as
            ' well.
            Case 3 : Return " and " & Tabela & ".datawykonania IS NULL"
        End Select
        ' Any other value, 0 included, returns an empty string, and the caller's query keeps all
        ' of the employee's records. @data is still bound by the caller but then never used.
        Return ""
    End Function

    ' An employee's medical examinations. Filter on the day Data: 1 valid, 2 out of date, 3 not yet done.
    Public Function PracBadaniaListShort(ByVal PracID As Long, ByVal Filtr As Object, ByVal Data As Date) As DataTable
        ' The LEFT JOIN keeps an examination whose badanie_id has no row in badania; its name
        ' comes back NULL. SQL Server sorts NULLs first in an ascending ORDER BY, so such rows
        ' lead the list.
        Dim Sql As String = "SELECT pracownicybadania.id,badania.nazwa AS name FROM pracownicybadania LEFT JOIN badania ON pracownicybadania.badanie_id=badania.id WHERE pracownicybadania.prac_id=@prac_id"
        Sql &= WaznoscFiltr("pracownicybadania", Filtr)
        Sql &= " ORDER BY badania.nazwa,pracownicybadania.datawykonania"
        ' Data.Date drops the time of day, so @data is midnight of the chosen day. Expiry dates
        ' stored without a time then compare day by day, and the same day counts as equal.
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    Public Function PracBadaniaDataForGrid(ByVal PracID As Long, ByVal Filtr As Object, ByVal Data As Date) As DataTable
        ' The grid returns the id, then the examination's name, the dates done and valid to, and
        ' the onreport flag. These match the four headers of PracBadaniaInitGrid in order.
        Dim Sql As String = "SELECT pracownicybadania.id,badania.nazwa,pracownicybadania.datawykonania,pracownicybadania.datawaznosci,pracownicybadania.onreport FROM pracownicybadania LEFT JOIN badania ON pracownicybadania.badanie_id=badania.id WHERE pracownicybadania.prac_id=@prac_id"
        Sql &= WaznoscFiltr("pracownicybadania", Filtr)
        Sql &= " ORDER BY badania.nazwa,pracownicybadania.datawykonania"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    Public Sub PracBadaniaInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Badanie", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wykonane", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ważne do", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Na wydruku", 70, HorizontalAlignment.Center, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub PracBadaniaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicybadania"
            .SqlSelect = "SELECT * FROM pracownicybadania WHERE id=@id "
            ' Update and insert write badanie_id, both dates and onreport as given on the screen.
            ' Nothing here derives DataWaznosci from the validity months stored for the kind of
            ' examination.
            .SqlUpdate = "UPDATE pracownicybadania SET BADANIE_ID=@BADANIE_ID ,DataWykonania=@DataWykonania ,DataWaznosci=@DataWaznosci ,onreport=@onreport WHERE id=@id "
            .SqlInsert = "INSERT INTO pracownicybadania (prac_id,BADANIE_ID,DataWykonania,DataWaznosci,onreport) VALUES (@prac_id ,@BADANIE_ID ,@DataWykonania ,@DataWaznosci ,@onreport )"
            .SqlDelete = "DELETE FROM pracownicybadania WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " SzkoleniaPrac "
    ' An employee's trainings. Filter on the day Data: 1 valid, 2 out of date, 3 not yet done.
    Public Function SzkoleniaPracListShort(ByVal PracID As Long, ByVal Filtr As Object, ByVal Data As Date) As DataTable
        ' The same pattern as the examinations: the LEFT JOIN keeps a training whose szkolenie_id
        ' has no dictionary row, and its name comes back NULL. WaznoscFiltr supplies the validity
        ' condition on the chosen day.
        Dim Sql As String = "SELECT szkoleniapracownicy.id,szkolenia.nazwa AS name FROM szkoleniapracownicy LEFT JOIN szkolenia ON szkoleniapracownicy.szkolenie_id=szkolenia.id WHERE szkoleniapracownicy.prac_id=@prac_id"
        Sql &= WaznoscFiltr("szkoleniapracownicy", Filtr)
        Sql &= " ORDER BY szkolenia.nazwa,szkoleniapracownicy.datawykonania"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    Public Function SzkoleniaPracDataForGrid(ByVal PracID As Long, ByVal Filtr As Object, ByVal Data As Date) As DataTable
        ' After the id come six values: name, dates done and valid to, ocena, the certificate
        ' number and onreport. They fill the six headers of SzkoleniaPracInitGrid in order.
        Dim Sql As String = "SELECT szkoleniapracownicy.id,szkolenia.nazwa,szkoleniapracownicy.datawykonania,szkoleniapracownicy.datawaznosci,szkoleniapracownicy.ocena,szkoleniapracownicy.nrzaswiadczenia,szkoleniapracownicy.onreport FROM szkoleniapracownicy LEFT JOIN szkolenia ON szkoleniapracownicy.szkolenie_id=szkolenia.id WHERE szkoleniapracownicy.prac_id=@prac_id"
        Sql &= WaznoscFiltr("szkoleniapracownicy", Filtr)
        Sql &= " ORDER BY szkolenia.nazwa,szkoleniapracownicy.datawykonania"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    Public Sub SzkoleniaPracInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Szkolenie", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wykonane", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ważne do", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ocena", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Nr zaświadczenia", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Na wydruku", 70, HorizontalAlignment.Center, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub SzkoleniaPracFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "szkoleniapracownicy"
            .SqlSelect = "SELECT * FROM szkoleniapracownicy WHERE id=@id "
            ' Update and insert write the same six fields. The insert also takes prac_id from the
            ' parameter registered below, which is not a screen field.
            .SqlUpdate = "UPDATE szkoleniapracownicy SET SZKOLENIE_ID=@SZKOLENIE_ID ,datawykonania=@datawykonania ,datawaznosci=@datawaznosci ,OCENA=@OCENA ,nrzaswiadczenia=@nrzaswiadczenia ,onreport=@onreport WHERE id=@id "
            .SqlInsert = "INSERT INTO szkoleniapracownicy (prac_id,SZKOLENIE_ID,datawykonania,datawaznosci,OCENA,nrzaswiadczenia,onreport) VALUES (@prac_id ,@SZKOLENIE_ID ,@datawykonania ,@datawaznosci ,@OCENA ,@nrzaswiadczenia ,@onreport )"
            .SqlDelete = "DELETE FROM szkoleniapracownicy WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " WyposazeniePrac "
    ' Equipment lent to an employee. Filter 1: the return date has passed on the day Data.
    Public Function WyposazeniePracListShort(ByVal PracID As Long, ByVal Filtr As Object, ByVal Data As Date) As DataTable
        ' The equipment's name comes from wyposazenie.name through a LEFT JOIN. A loan whose
        ' wyp_id no longer matches a row keeps a NULL name and sorts first.
        Dim Sql As String = "SELECT pracownicywyposazenie.id,wyposazenie.name AS name FROM pracownicywyposazenie LEFT JOIN wyposazenie ON pracownicywyposazenie.wyp_id=wyposazenie.id WHERE pracownicywyposazenie.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            ' The comparison is strict, so equipment due back on the chosen day itself is not yet
            ' listed. A NULL datazwrotu never matches, so a loan without a return date never shows
            ' under filter 1.
            Case 1 : Sql &= " and pracownicywyposazenie.datazwrotu<@data"
        End Select
        Sql &= " ORDER BY wyposazenie.name"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    Public Function WyposazeniePracDataForGrid(ByVal PracID As Long, ByVal Filtr As Object, ByVal Data As Date) As DataTable
        ' After the id come name, ilosc and the loan and return dates, which fill the four headers
        ' of WyposazeniePracInitGrid in order.
        Dim Sql As String = "SELECT pracownicywyposazenie.id,wyposazenie.name,pracownicywyposazenie.ilosc,pracownicywyposazenie.datawypozyczenia,pracownicywyposazenie.datazwrotu FROM pracownicywyposazenie LEFT JOIN wyposazenie ON pracownicywyposazenie.wyp_id=wyposazenie.id WHERE pracownicywyposazenie.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and pracownicywyposazenie.datazwrotu<@data"
        End Select
        Sql &= " ORDER BY wyposazenie.name"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@data", Data.Date))
    End Function
    Public Sub WyposazeniePracInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Wyposażenie", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ilość", 60, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wydane", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Zwrot", 90, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub WyposazeniePracFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicywyposazenie"
            .SqlSelect = "SELECT * FROM pracownicywyposazenie WHERE id=@id "
            ' The statements write only pracownicywyposazenie. The quantity lent is stored per
            ' loan, and nothing here changes the stock kept in wyposazenie.ilosc.
            .SqlUpdate = "UPDATE pracownicywyposazenie SET WYP_ID=@WYP_ID ,ILOSC=@ILOSC ,Datawypozyczenia=@Datawypozyczenia ,DataZwrotu=@DataZwrotu WHERE id=@id "
            .SqlInsert = "INSERT INTO pracownicywyposazenie (prac_id,WYP_ID,ILOSC,Datawypozyczenia,DataZwrotu) VALUES (@prac_id ,@WYP_ID ,@ILOSC ,@Datawypozyczenia ,@DataZwrotu )"
            .SqlDelete = "DELETE FROM pracownicywyposazenie WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " MDPrac "
    ' Documents of the personal file. Filter: 1-4 state 0 (in the file), 1 (with the employee to sign), 2 (with the employer to sign), 3 (missing); 5 no part of the file, 6-8 part A, B, C.
    Public Function MDPracListShort(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' Filters 1 to 4 each test one stan value. A row with NULL stan matches none of them and
        ' appears only with no filter. Filter 5 reads NULL and an empty akta alike through isnull.
        Dim Sql As String = "SELECT md_dokumentypracownika.id,md_dokumenty.name AS name FROM md_dokumentypracownika LEFT JOIN md_dokumenty ON md_dokumentypracownika.dok_id=md_dokumenty.id WHERE md_dokumentypracownika.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and md_dokumentypracownika.stan=0"
            Case 2 : Sql &= " and md_dokumentypracownika.stan=1"
            Case 3 : Sql &= " and md_dokumentypracownika.stan=2"
            Case 4 : Sql &= " and md_dokumentypracownika.stan=3"
            Case 5 : Sql &= " and isnull(md_dokumentypracownika.akta,'')=''"
            Case 6 : Sql &= " and md_dokumentypracownika.akta='A'"
            Case 7 : Sql &= " and md_dokumentypracownika.akta='B'"
            Case 8 : Sql &= " and md_dokumentypracownika.akta='C'"
        End Select
        Sql &= " ORDER BY md_dokumenty.name"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Function MDPracDataForGrid(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' The grid returns stan as its stored number, under the "Stan" header. The six values
        ' after the id follow MDPracInitGrid's headers in order.
        Dim Sql As String = "SELECT md_dokumentypracownika.id,md_dokumenty.name,md_dokumentypracownika.stan,md_dokumentypracownika.data_wystawienia,md_dokumentypracownika.data_waznosci,md_dokumentypracownika.akta,md_dokumentypracownika.akta_numer FROM md_dokumentypracownika LEFT JOIN md_dokumenty ON md_dokumentypracownika.dok_id=md_dokumenty.id WHERE md_dokumentypracownika.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and md_dokumentypracownika.stan=0"
            Case 2 : Sql &= " and md_dokumentypracownika.stan=1"
            Case 3 : Sql &= " and md_dokumentypracownika.stan=2"
            Case 4 : Sql &= " and md_dokumentypracownika.stan=3"
            Case 5 : Sql &= " and isnull(md_dokumentypracownika.akta,'')=''"
            Case 6 : Sql &= " and md_dokumentypracownika.akta='A'"
            Case 7 : Sql &= " and md_dokumentypracownika.akta='B'"
            Case 8 : Sql &= " and md_dokumentypracownika.akta='C'"
        End Select
        Sql &= " ORDER BY md_dokumenty.name"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Sub MDPracInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Dokument", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Stan", 150, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wystawiony", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ważny do", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Część akt", 70, HorizontalAlignment.Center, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Numer w aktach", 90, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub MDPracFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "md_dokumentypracownika"
            .SqlSelect = "SELECT * FROM md_dokumentypracownika WHERE id=@id "
            ' Update and insert write the same six fields. The insert also takes prac_id from the
            ' parameter, so the document lands in the employee's file.
            .SqlUpdate = "UPDATE md_dokumentypracownika SET dok_id=@dok_id ,data_wystawienia=@data_wystawienia ,data_waznosci=@data_waznosci ,stan=@stan ,akta=@akta ,akta_numer=@akta_numer WHERE id=@id "
            .SqlInsert = "INSERT INTO md_dokumentypracownika (prac_id,dok_id,data_wystawienia,data_waznosci,stan,akta,akta_numer) VALUES (@prac_id ,@dok_id ,@data_wystawienia ,@data_waznosci ,@stan ,@akta ,@akta_numer )"
            .SqlDelete = "DELETE FROM md_dokumentypracownika WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " ZajeciaKomornicze "
    ' Seizures of pay by a bailiff. Filter: 1 open, 2 closed.
    Public Function ZajeciaKomorniczeListShort(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' The short list names each seizure by its sygnatura and orders them by datazajecia.
        Dim Sql As String = "SELECT Zajecia_komornicze.id,sygnatura AS name FROM Zajecia_komornicze WHERE Zajecia_komornicze.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            ' A case counts as open while zamkniecie_sprawy is NULL. Entering a closing date
            ' through the manager moves it from filter 1 to filter 2.
            Case 1 : Sql &= " and zamkniecie_sprawy IS NULL"
            Case 2 : Sql &= " and zamkniecie_sprawy IS NOT NULL"
        End Select
        Sql &= " ORDER BY datazajecia"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Function ZajeciaKomorniczeDataForGrid(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' After the id come datazajecia, sygnatura, wartosc, the creditor's name and the closing
        ' date. These fill the five headers of ZajeciaKomorniczeInitGrid in order.
        Dim Sql As String = "SELECT Zajecia_komornicze.id,datazajecia,sygnatura,wartosc,wierzyciel_nazwa,zamkniecie_sprawy FROM Zajecia_komornicze WHERE Zajecia_komornicze.prac_id=@prac_id"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and zamkniecie_sprawy IS NULL"
            Case 2 : Sql &= " and zamkniecie_sprawy IS NOT NULL"
        End Select
        Sql &= " ORDER BY datazajecia"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Sub ZajeciaKomorniczeInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Data zajęcia", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Sygnatura", 120, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Kwota", 90, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wierzyciel", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Zamknięcie sprawy", 100, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub ZajeciaKomorniczeFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "Zajecia_komornicze"
            .SqlSelect = "SELECT * FROM Zajecia_komornicze WHERE id=@id "
            ' The bailiff id, the creditor's address and the enforcement title fields (tytwyk_)
            ' are written here but are not shown in the grid.
            .SqlUpdate = "UPDATE Zajecia_komornicze SET Komornik_ID=@Komornik_ID ,DataZajecia=@DataZajecia ,wartosc=@wartosc ,SYGNATURA=@SYGNATURA ,wierzyciel_nazwa=@wierzyciel_nazwa ,wierzyciel_adres=@wierzyciel_adres ,tytwyk_data=@tytwyk_data ,tytwyk_sygnatura=@tytwyk_sygnatura ,tytwyk_tresc=@tytwyk_tresc ,zamkniecie_sprawy=@zamkniecie_sprawy WHERE id=@id "
            .SqlInsert = "INSERT INTO Zajecia_komornicze (prac_id,Komornik_ID,DataZajecia,wartosc,SYGNATURA,wierzyciel_nazwa,wierzyciel_adres,tytwyk_data,tytwyk_sygnatura,tytwyk_tresc,zamkniecie_sprawy) VALUES (@prac_id ,@Komornik_ID ,@DataZajecia ,@wartosc ,@SYGNATURA ,@wierzyciel_nazwa ,@wierzyciel_adres ,@tytwyk_data ,@tytwyk_sygnatura ,@tytwyk_tresc ,@zamkniecie_sprawy )"
            .SqlDelete = "DELETE FROM Zajecia_komornicze WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " Umowy "
    ' Contracts of employment (pracownicyumowy rodzaj 1; 2 notices, 3 annexes). Filter: 1 in force, 2 ended.
    Public Function UmowyListShort(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' isnull(rodzaj,1)=1 counts a row with NULL rodzaj as a contract and leaves out rodzaj 2
        ' and 3. The name is built with CONVERT style 104, which gives dd.mm.yyyy; a NULL
        ' dataumowy makes the whole name NULL.
        Dim Sql As String = "SELECT pracownicyumowy.id,'Umowa z ' + CONVERT(varchar(10),dataumowy,104) AS name FROM pracownicyumowy WHERE pracownicyumowy.prac_id=@prac_id and isnull(pracownicyumowy.rodzaj,1)=1"
        Select Case CInt(Val(Filtr))
            ' A NULL rozwiazana reads as 0, so a contract with the flag never set counts as in
            ' force.
            Case 1 : Sql &= " and isnull(rozwiazana,0)=0"
            Case 2 : Sql &= " and rozwiazana=1"
        End Select
        Sql &= " ORDER BY dataumowy"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Function UmowyDataForGrid(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' After the id come eight values, with rodzajpracy shown under "Stanowisko". They fill
        ' UmowyInitGrid's eight headers in order.
        Dim Sql As String = "SELECT pracownicyumowy.id,dataumowy,datazatrudnienia,okres_od,okres_do,rodzajpracy,wymiaretatu,wynagrodzenie,rozwiazana FROM pracownicyumowy WHERE pracownicyumowy.prac_id=@prac_id and isnull(pracownicyumowy.rodzaj,1)=1"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and isnull(rozwiazana,0)=0"
            Case 2 : Sql &= " and rozwiazana=1"
        End Select
        Sql &= " ORDER BY dataumowy"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Sub UmowyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Data umowy", 90, HorizontalAlignment.Left, "Umowa o pracę"))
            .Columns.Add(New dsGrid.ColumnHeader("Zatrudniony od", 90, HorizontalAlignment.Left, ""))
            ' "Umowa o pracę" is passed on the first header and "Okres" on Od. Each caption is
            ' given only on the first column of its run.
            .Columns.Add(New dsGrid.ColumnHeader("Od", 80, HorizontalAlignment.Left, "Okres"))
            .Columns.Add(New dsGrid.ColumnHeader("Do", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Stanowisko", 150, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Etat", 60, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wynagrodzenie", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Rozwiązana", 70, HorizontalAlignment.Center, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub UmowyFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicyumowy"
            .SqlSelect = "SELECT * FROM pracownicyumowy WHERE id=@id "
            ' The update leaves rodzaj, umowa_id and the kopia_ columns as they were, so an edited
            ' contract keeps what its insert stored there.
            .SqlUpdate = "UPDATE pracownicyumowy SET DATAUMOWY=@DATAUMOWY ,DATAZATRUDnienia=@DATAZATRUDnienia ,OKRES_PRACY_typ=@OKRES_PRACY_typ ,OKRES_OD=@OKRES_OD ,OKRES_DO=@OKRES_DO ,rodzajpracy=@rodzajpracy ,miejscepracy=@miejscepracy ,wymiaretatu=@wymiaretatu ,Wynagrodzenie=@Wynagrodzenie ,innewarunki=@innewarunki ,godzindododatku=@godzindododatku ,postanowienia=@postanowienia ,rozwiazana=@rozwiazana ,rozw_typ=@rozw_typ ,rozw_data=@rozw_data ,rozw_okres=@rozw_okres ,rozw_przyczyny=@rozw_przyczyny WHERE id=@id "
            ' rodzaj 1 and umowa_id 0 are written as literals, so a row added here always passes
            ' the isnull(rodzaj,1)=1 test of the lists above. The kopia_ values come from the
            ' parameters registered below.
            .SqlInsert = "INSERT INTO pracownicyumowy (prac_id,rodzaj,umowa_id,kopia_firma,kopia_firmaadres,kopia_pracownik,kopia_pracownikadres,DATAUMOWY,DATAZATRUDnienia,OKRES_PRACY_typ,OKRES_OD,OKRES_DO,rodzajpracy,miejscepracy,wymiaretatu,Wynagrodzenie,innewarunki,godzindododatku,postanowienia,rozwiazana,rozw_typ,rozw_data,rozw_okres,rozw_przyczyny) VALUES (@prac_id ,1,0,@kopia_firma ,@kopia_firmaadres ,@kopia_pracownik ,@kopia_pracownikadres ,@DATAUMOWY ,@DATAZATRUDnienia ,@OKRES_PRACY_typ ,@OKRES_OD ,@OKRES_DO ,@rodzajpracy ,@miejscepracy ,@wymiaretatu ,@Wynagrodzenie ,@innewarunki ,@godzindododatku ,@postanowienia ,@rozwiazana ,@rozw_typ ,@rozw_data ,@rozw_okres ,@rozw_przyczyny )"
            .SqlDelete = "DELETE FROM pracownicyumowy WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
            ' The four kopia_ parameters are not screen fields. They start at 0 and are used only
            ' by the insert.
            .ParameterCollection.Add(New SqlClient.SqlParameter("@kopia_firma", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@kopia_firmaadres", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@kopia_pracownik", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@kopia_pracownikadres", 0))
        End With
    End Sub
#End Region

#Region " UmowyRozwiazania "
    ' The ending of contracts of employment (the rozw_ columns of the contract). Filter: 1 not ended, 2 ended.
    Public Function UmowyRozwiazaniaListShort(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' The list is the same as UmowyListShort: contracts only (rodzaj NULL or 1), with filter 1
        ' for those without rozwiazana and filter 2 for those with rozwiazana=1.
        Dim Sql As String = "SELECT pracownicyumowy.id,'Umowa z ' + CONVERT(varchar(10),dataumowy,104) AS name FROM pracownicyumowy WHERE pracownicyumowy.prac_id=@prac_id and isnull(pracownicyumowy.rodzaj,1)=1"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and isnull(rozwiazana,0)=0"
            Case 2 : Sql &= " and rozwiazana=1"
        End Select
        Sql &= " ORDER BY dataumowy"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Function UmowyRozwiazaniaDataForGrid(ByVal PracID As Long, ByVal Filtr As Object) As DataTable
        ' After the id come the contract date, the flag and the termination columns rozw_data,
        ' rozw_typ, rozw_okres and rozw_przyczyny. They fill the six headers of
        ' UmowyRozwiazaniaInitGrid in order.
        Dim Sql As String = "SELECT pracownicyumowy.id,dataumowy,rozwiazana,rozw_data,rozw_typ,rozw_okres,rozw_przyczyny FROM pracownicyumowy WHERE pracownicyumowy.prac_id=@prac_id and isnull(pracownicyumowy.rodzaj,1)=1"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and isnull(rozwiazana,0)=0"
            Case 2 : Sql &= " and rozwiazana=1"
        End Select
        Sql &= " ORDER BY dataumowy"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID))
    End Function
    Public Sub UmowyRozwiazaniaInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Umowa z dnia", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Rozwiązana", 70, HorizontalAlignment.Center, "Rozwiązanie"))
            .Columns.Add(New dsGrid.ColumnHeader("Data", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Tryb", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Okres wypowiedzenia", 120, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Przyczyny", 200, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub UmowyRozwiazaniaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicyumowy"
            .SqlSelect = "SELECT * FROM pracownicyumowy WHERE id=@id "
            ' Only the termination columns and rozwiazana are written. Editing here leaves the
            ' terms of the contract untouched, and setting rozwiazana to 1 moves the contract to
            ' filter 2 on both contract screens. rozw_data_opis is written but not shown in the
            ' grid.
            .SqlUpdate = "UPDATE pracownicyumowy SET rozw_typ=@rozw_typ ,rozw_okres=@rozw_okres ,rozw_data=@rozw_data ,rozw_data_opis=@rozw_data_opis ,rozwiazana=@rozwiazana ,rozw_przyczyny=@rozw_przyczyny WHERE id=@id "
            ' The insert does not set rodzaj, so the new row keeps NULL, which the lists'
            ' isnull(rodzaj,1)=1 reads as a contract.
            .SqlInsert = "INSERT INTO pracownicyumowy (prac_id,rozw_typ,rozw_okres,rozw_data,rozw_data_opis,rozwiazana,rozw_przyczyny) VALUES (@prac_id ,@rozw_typ ,@rozw_okres ,@rozw_data ,@rozw_data_opis ,@rozwiazana ,@rozw_przyczyny )"
            .SqlDelete = "DELETE FROM pracownicyumowy WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " Badania "
    ' Kinds of medical examination. Filter 1: begun in the year.
    Public Function BadaniaListShort(ByVal Filtr As Object, ByVal Rok As Integer) As DataTable
        ' WHERE 1=1 lets every filter append " and ..." without checking whether a condition came
        ' first. @rok is bound on every call but used only by filter 1.
        Dim Sql As String = "SELECT id,nazwa AS name FROM badania WHERE 1=1"
        Select Case CInt(Val(Filtr))
            ' year() of a NULL date is NULL, so kinds of examination without a start date drop out
            ' of filter 1.
            Case 1 : Sql &= " and year(datarozpoczecia)=@rok"
        End Select
        Sql &= " ORDER BY nazwa"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@rok", Rok))
    End Function
    Public Function BadaniaDataForGrid(ByVal Filtr As Object, ByVal Rok As Integer) As DataTable
        ' After the id come the name, the validity in months, the start date and opis, which fill
        ' BadaniaInitGrid's four headers in order.
        Dim Sql As String = "SELECT id,nazwa,okreswaznoscimies,datarozpoczecia,opis FROM badania WHERE 1=1"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and year(datarozpoczecia)=@rok"
        End Select
        Sql &= " ORDER BY nazwa"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@rok", Rok))
    End Function
    Public Sub BadaniaInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 250, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ważność (mies.)", 90, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Od", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Opis", 250, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub BadaniaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "badania"
            .SqlSelect = "SELECT * FROM badania WHERE id=@id "
            ' Kinds of examination are not tied to an employee, so no prac_id is written and only
            ' @id is registered.
            .SqlUpdate = "UPDATE badania SET NAZWA=@NAZWA ,OkresWaznosciMies=@OkresWaznosciMies ,DataRozpoczecia=@DataRozpoczecia ,OPIS=@OPIS WHERE id=@id "
            .SqlInsert = "INSERT INTO badania (NAZWA,OkresWaznosciMies,DataRozpoczecia,OPIS) VALUES (@NAZWA ,@OkresWaznosciMies ,@DataRozpoczecia ,@OPIS )"
            .SqlDelete = "DELETE FROM badania WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Szkolenia "
    ' Trainings. Filter: 1 without a term of validity, 2 periodic.
    Public Function SzkoleniaListShort(ByVal Filtr As Object, ByVal Rok As Integer) As DataTable
        Dim Sql As String = "SELECT id,nazwa AS name FROM szkolenia WHERE 1=1"
        Select Case CInt(Val(Filtr))
            ' isnull treats a NULL validity as none. Filter 2 needs a positive number, so a
            ' negative value matches neither filter.
            Case 1 : Sql &= " and isnull(okreswaznoscimies,0)=0"
            Case 2 : Sql &= " and okreswaznoscimies>0"
        End Select
        Sql &= " ORDER BY nazwa"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@rok", Rok))
    End Function
    Public Function SzkoleniaDataForGrid(ByVal Filtr As Object, ByVal Rok As Integer) As DataTable
        ' After the id come five values, with prowadzacy placed second; they follow
        ' SzkoleniaInitGrid's headers in order.
        Dim Sql As String = "SELECT id,nazwa,prowadzacy,okreswaznoscimies,datarozpoczecia,opis FROM szkolenia WHERE 1=1"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and isnull(okreswaznoscimies,0)=0"
            Case 2 : Sql &= " and okreswaznoscimies>0"
        End Select
        Sql &= " ORDER BY nazwa"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@rok", Rok))
    End Function
    Public Sub SzkoleniaInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 250, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Prowadzący", 150, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ważność (mies.)", 90, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Od", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Opis", 250, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub SzkoleniaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "szkolenia"
            .SqlSelect = "SELECT * FROM szkolenia WHERE id=@id "
            ' As with the examinations, training kinds are shared by all employees, so only @id is
            ' registered.
            .SqlUpdate = "UPDATE szkolenia SET Nazwa=@Nazwa ,Prowadzacy=@Prowadzacy ,OkresWaznosciMies=@OkresWaznosciMies ,OPIS=@OPIS ,DataRozpoczecia=@DataRozpoczecia WHERE id=@id "
            .SqlInsert = "INSERT INTO szkolenia (Nazwa,Prowadzacy,OkresWaznosciMies,OPIS,DataRozpoczecia) VALUES (@Nazwa ,@Prowadzacy ,@OkresWaznosciMies ,@OPIS ,@DataRozpoczecia )"
            .SqlDelete = "DELETE FROM szkolenia WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Wypadki "
    ' Accidents at work. The screen shows the short list in its grid too: id, date, description. Filter 1: in the year.
    Public Function WypadkiListShort(ByVal Filtr As Object, ByVal Rok As Integer) As DataTable
        ' There is no separate grid query. The short list itself returns data and opis after the
        ' id, with no name alias, and these two columns must stay in step with WypadkiInitGrid's
        ' headers.
        Dim Sql As String = "SELECT id,data,opis FROM wypadki WHERE 1=1"
        Select Case CInt(Val(Filtr))
            ' year(data)=@rok keeps the accidents of the chosen year; an accident with a NULL date
            ' drops out.
            Case 1 : Sql &= " and year(data)=@rok"
        End Select
        Sql &= " ORDER BY data"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@rok", Rok))
    End Function
    Public Sub WypadkiInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Data", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Opis", 400, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub WypadkiFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "wypadki"
            .SqlSelect = "SELECT * FROM wypadki WHERE id=@id "
            .SqlUpdate = "UPDATE wypadki SET DATA=@DATA ,OPIS=@OPIS WHERE id=@id "
            ' An accident row carries only its date and description. Nothing here links it to an
            ' employee.
            .SqlInsert = "INSERT INTO wypadki (DATA,OPIS) VALUES (@DATA ,@OPIS )"
            .SqlDelete = "DELETE FROM wypadki WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Wyposazenie "
    ' Equipment. Filter: 1 without zero stock, 2 zero stock only.
    Public Function WyposazenieListShort(ByVal Filtr As Object) As DataTable
        Dim Sql As String = "SELECT id,name AS name FROM wyposazenie WHERE 1=1"
        Select Case CInt(Val(Filtr))
            ' The <>0 test also keeps items with a negative quantity, and a NULL quantity counts
            ' as 0, so such an item shows under filter 2.
            Case 1 : Sql &= " and isnull(ilosc,0)<>0"
            Case 2 : Sql &= " and isnull(ilosc,0)=0"
        End Select
        Sql &= " ORDER BY name"
        ' No parameter is bound, since the filter conditions compare with fixed numbers.
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Function WyposazenieDataForGrid(ByVal Filtr As Object) As DataTable
        Dim Sql As String = "SELECT id,name,ilosc FROM wyposazenie WHERE 1=1"
        Select Case CInt(Val(Filtr))
            Case 1 : Sql &= " and isnull(ilosc,0)<>0"
            Case 2 : Sql &= " and isnull(ilosc,0)=0"
        End Select
        Sql &= " ORDER BY name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Sub WyposazenieInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 300, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ilość", 80, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub WyposazenieFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "wyposazenie"
            .SqlSelect = "SELECT * FROM wyposazenie WHERE id=@id "
            ' The stock in wyposazenie.ilosc is edited only here. Loans on the employee screen are
            ' stored in pracownicywyposazenie and do not change it.
            .SqlUpdate = "UPDATE wyposazenie SET name=@name ,ilosc=@ilosc WHERE id=@id "
            .SqlInsert = "INSERT INTO wyposazenie (name,ilosc) VALUES (@name ,@ilosc )"
            .SqlDelete = "DELETE FROM wyposazenie WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " MD_dokumenty "
    ' Kinds of document of the personal file.
    Public Function MD_dokumentyListShort(ByVal Filtr As Object) As DataTable
        ' All kinds of document are listed, ordered by name, for the short list and the grid
        ' alike.
        Dim Sql As String = "SELECT id,name AS name FROM md_dokumenty WHERE 1=1"
        Sql &= " ORDER BY name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Function MD_dokumentyDataForGrid(ByVal Filtr As Object) As DataTable
        Dim Sql As String = "SELECT id,name FROM md_dokumenty WHERE 1=1"
        Sql &= " ORDER BY name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Sub MD_dokumentyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Dokument", 400, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub MD_dokumentyFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "md_dokumenty"
            .SqlSelect = "SELECT * FROM md_dokumenty WHERE id=@id "
            ' The dictionary has a single editable column, name, so update and insert carry only
            ' @name besides the key.
            .SqlUpdate = "UPDATE md_dokumenty SET name=@name WHERE id=@id "
            .SqlInsert = "INSERT INTO md_dokumenty (name) VALUES (@name )"
            .SqlDelete = "DELETE FROM md_dokumenty WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " MD_zestawy "
    ' Sets of documents.
    Public Function MD_zestawyListShort(ByVal Filtr As Object) As DataTable
        ' Sets are listed by name only. Their contents are kept in md_zestawydokumenty and edited
        ' on the screen below.
        Dim Sql As String = "SELECT id,name AS name FROM md_zestawy WHERE 1=1"
        Sql &= " ORDER BY name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Function MD_zestawyDataForGrid(ByVal Filtr As Object) As DataTable
        Dim Sql As String = "SELECT id,name FROM md_zestawy WHERE 1=1"
        Sql &= " ORDER BY name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Sub MD_zestawyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Zestaw", 400, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub MD_zestawyFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "md_zestawy"
            .SqlSelect = "SELECT * FROM md_zestawy WHERE id=@id "
            .SqlUpdate = "UPDATE md_zestawy SET name=@name WHERE id=@id "
            .SqlInsert = "INSERT INTO md_zestawy (name) VALUES (@name )"
            .SqlDelete = "DELETE FROM md_zestawy WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " GrupyPrac "
    ' Groups of employees (departments, dzialy).
    Public Function GrupyPracListShort(ByVal Filtr As Object) As DataTable
        ' The groups of employees live in the dzialy table and are listed by name.
        Dim Sql As String = "SELECT id,name AS name FROM dzialy WHERE 1=1"
        Sql &= " ORDER BY name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Function GrupyPracDataForGrid(ByVal Filtr As Object) As DataTable
        Dim Sql As String = "SELECT id,name FROM dzialy WHERE 1=1"
        Sql &= " ORDER BY name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Sub GrupyPracInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Grupa", 400, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub GrupyPracFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "dzialy"
            .SqlSelect = "SELECT * FROM dzialy WHERE id=@id "
            ' As with the other dictionaries, only name is written and only @id is registered.
            .SqlUpdate = "UPDATE dzialy SET name=@name WHERE id=@id "
            .SqlInsert = "INSERT INTO dzialy (name) VALUES (@name )"
            .SqlDelete = "DELETE FROM dzialy WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " MD_Zestawydokumenty "
    ' Documents of each set.
    Public Function MD_ZestawydokumentyListShort(ByVal Filtr As Object) As DataTable
        ' The name joins the set and the document with ' - '. The LEFT JOINs keep a link whose set
        ' or document row is gone, and under SQL Server's default null concatenation such a name
        ' becomes NULL. There is no WHERE, so every link is listed, grouped by set name.
        Dim Sql As String = "SELECT md_zestawydokumenty.id,md_zestawy.name + ' - ' + md_dokumenty.name AS name FROM md_zestawydokumenty LEFT JOIN md_zestawy ON md_zestawydokumenty.id_zestawu=md_zestawy.id LEFT JOIN md_dokumenty ON md_zestawydokumenty.id_dokumentu=md_dokumenty.id ORDER BY md_zestawy.name,md_dokumenty.name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Function MD_ZestawydokumentyDataForGrid(ByVal Filtr As Object) As DataTable
        ' The set name and the document name come back as two separate columns for the grid's two
        ' headers.
        Dim Sql As String = "SELECT md_zestawydokumenty.id,md_zestawy.name,md_dokumenty.name FROM md_zestawydokumenty LEFT JOIN md_zestawy ON md_zestawydokumenty.id_zestawu=md_zestawy.id LEFT JOIN md_dokumenty ON md_zestawydokumenty.id_dokumentu=md_dokumenty.id ORDER BY md_zestawy.name,md_dokumenty.name"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    Public Sub MD_ZestawydokumentyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Zestaw", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dokument", 300, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub MD_ZestawydokumentyFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "md_zestawydokumenty"
            .SqlSelect = "SELECT * FROM md_zestawydokumenty WHERE id=@id "
            ' Each row links one set to one document by id. Update and insert write only the two
            ' ids.
            .SqlUpdate = "UPDATE md_zestawydokumenty SET ID_zestawu=@ID_zestawu ,ID_dokumentu=@ID_dokumentu WHERE id=@id "
            .SqlInsert = "INSERT INTO md_zestawydokumenty (ID_zestawu,ID_dokumentu) VALUES (@ID_zestawu ,@ID_dokumentu )"
            .SqlDelete = "DELETE FROM md_zestawydokumenty WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Pracownik "
    ' The employee's data (pracownicy). Grid filter: 0 basic, 1 address, 2 identity.
    Public Function PracownikDataForGrid(ByVal GroupID As Long, Optional ByVal Filtr As Object = 0) As DataTable
        ' Each case assigns Kolumny, so no path leaves it unset before it is built into the query.
        Dim Kolumny As String
        Select Case CInt(Val(Filtr))
            ' Filter 0 gives the six basic columns, filter 1 the address and telephone, and filter
            ' 2 the identity document.
            Case 0 : Kolumny = "numerkartoteki,pesel,dataurodz,stanowisko,dataprzyjecia,datazwolnienia"
            Case 1 : Kolumny = "kod,miasto,ulica,nrdomu,nrmieszkania,telefon1"
            Case 2 : Kolumny = "pesel,nip,doknumer,dowodwydany,datawyddok"
            ' Case Else repeats the basic set, so any other value, for example 5, returns the
            ' filter 0 columns.
            Case Else : Kolumny = "numerkartoteki,pesel,dataurodz,stanowisko,dataprzyjecia,datazwolnienia"
        End Select
        ' The result of GetSqlPracownicyIDFromGroupDet is placed straight after WHERE, so it has
        ' to be a whole condition. The name is selected unaliased as the column after the id,
        ' followed by the six, six or five columns of Kolumny.
        Return ADONET.GetQuery(ConnectionString, "SELECT id,nazwisko + ' ' + imie1," & Kolumny & " FROM pracownicy WHERE " & GetSqlPracownicyIDFromGroupDet(GroupID) & " ORDER BY nazwisko,imie1", False, "ADO.NET")
    End Function
    Public Sub PracownikInitGrid(ByVal Grid As dsGrid, Optional ByVal Filtr As Object = 0)
        With Grid
            .NoRefresh = True
            ' Columns.Clear comes first because the filter changes the set of columns, so the grid
            ' can be rebuilt each time the filter changes. The other InitGrid methods only add
            ' columns.
            .Columns.Clear()
            ' The name column is added for every filter and matches the column after the id in
            ' PracownikDataForGrid.
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 180, HorizontalAlignment.Left, "Pracownik"))
            Select Case CInt(Val(Filtr))
                Case 0
                    .Columns.Add(New dsGrid.ColumnHeader("Nr kartoteki", 80, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("PESEL", 100, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Data urodzenia", 90, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Stanowisko", 150, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Przyjęty", 90, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Zwolniony", 90, HorizontalAlignment.Left, ""))
                Case 1
                    .Columns.Add(New dsGrid.ColumnHeader("Kod", 60, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Miasto", 120, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Ulica", 150, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Nr", 50, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Lokal", 50, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Telefon", 100, HorizontalAlignment.Left, ""))
                ' The five headers follow pesel, nip, doknumer, dowodwydany and datawyddok, so
                ' "Dokument" shows the document number and "Wydany przez" shows dowodwydany.
                Case 2
                    .Columns.Add(New dsGrid.ColumnHeader("PESEL", 100, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("NIP", 100, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Dokument", 100, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Wydany przez", 150, HorizontalAlignment.Left, ""))
                    .Columns.Add(New dsGrid.ColumnHeader("Data wydania", 90, HorizontalAlignment.Left, ""))
            End Select
            .NoRefresh = False
        End With
    End Sub
    Public Sub PracownikFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicy"
            .SqlSelect = "SELECT * FROM pracownicy WHERE id=@id "
            ' This update writes the personal, address, job and Ochr_ columns. The ZUS, bank and
            ' tax, service, military and school columns are not in it; the managers below write
            ' them to the same row.
            .SqlUpdate = "UPDATE pracownicy SET NUMERKARTOTEKI=@NUMERKARTOTEKI ,NAZWISKO=@NAZWISKO ,IMIE1=@IMIE1 ,PLEC=@PLEC ,dataurodz=@dataurodz ,MIEJSCEURODZ=@MIEJSCEURODZ ,PESEL=@PESEL ,NIP=@NIP ,NAZWPANMATKI=@NAZWPANMATKI ,IMIE2=@IMIE2 ,IMIEOJCA=@IMIEOJCA ,IMIEMATKI=@IMIEMATKI ,DOWODWYDANY=@DOWODWYDANY ,NAZWISKOPAN=@NAZWISKOPAN ,DOKRODZ=@DOKRODZ ,DokNumer=@DokNumer ,STANCYWILNY=@STANCYWILNY ,dataslubu=@dataslubu ,NARODOWOSC=@NARODOWOSC ,OBYWATELSTWO=@OBYWATELSTWO ,KOD=@KOD ,MIASTO=@MIASTO ,GMINADZIELNICA=@GMINADZIELNICA ,POWIAT=@POWIAT ,ULICA=@ULICA ,NRDOMU=@NRDOMU ,NRMIESZKANIA=@NRMIESZKANIA ,TELEFON1=@TELEFON1 ,TELEFON2=@TELEFON2 ,WOJEWODZTWO=@WOJEWODZTWO ,POCZTA=@POCZTA ,AM_ULICA=@AM_ULICA ,AM_NRDOMU=@AM_NRDOMU ,AM_NRMIESZKANIA=@AM_NRMIESZKANIA ,AM_GMINADZIELNICA=@AM_GMINADZIELNICA ,AM_POWIAT=@AM_POWIAT ,AM_MIASTO=@AM_MIASTO ,AM_KOD=@AM_KOD ,AM_POCZTA=@AM_POCZTA ,AM_WOJEWODZTWO=@AM_WOJEWODZTWO ,AM_TELEFON1=@AM_TELEFON1 ,AM_TELEFON2=@AM_TELEFON2 ,do_termin=@do_termin ,datawyddok=@datawyddok ,typzawodowy=@typzawodowy ,Pracodawca_typ=@Pracodawca_typ ,STANOWISKO=@STANOWISKO ,Prac_typ=@Prac_typ ,datazwolnienia=@datazwolnienia ,ETAT1=@ETAT1 ,Pracodawca_typ_dla=@Pracodawca_typ_dla ,grupa_id=@grupa_id ,dataprzyjecia=@dataprzyjecia ,ETAT=@ETAT ,sad_pracy_ind=@sad_pracy_ind ,glownemiejscepracy=@glownemiejscepracy ,szczegolnewarunki=@szczegolnewarunki ,stanowisko_robotnicze=@stanowisko_robotnicze ,pierwsza_praca=@pierwsza_praca ,legitymacja_datawaznosci=@legitymacja_datawaznosci ,legitymacja_numer=@legitymacja_numer ,legitymacja_datawydania=@legitymacja_datawydania ,numerprawozawodu=@numerprawozawodu ,dataprawozawodu=@dataprawozawodu ,dziennanormaczp=@dziennanormaczp ,CUDZ_KARTASTALA=@CUDZ_KARTASTALA ,CUDZ_KARTACZAS=@CUDZ_KARTACZAS ,miastowies=@miastowies ,KRAJ=@KRAJ ,GMINA_KOD=@GMINA_KOD ,AM_KRAJ=@AM_KRAJ ,AK_KRAJ=@AK_KRAJ ,AK_MIASTO=@AK_MIASTO ,AK_KOD=@AK_KOD ,AK_NRDOMU=@AK_NRDOMU ,AK_ULICA=@AK_ULICA ,AK_WOJEWODZTWO=@AK_WOJEWODZTWO ,AK_NRMIESZKANIA=@AK_NRMIESZKANIA ,AK_GMINADZIELNICA=@AK_GMINADZIELNICA ,AK_TELEFON1=@AK_TELEFON1 ,AK_POCZTA=@AK_POCZTA ,AK_POWIAT=@AK_POWIAT ,AK_TELEFON2=@AK_TELEFON2 ,AK_EMAIL=@AK_EMAIL ,Ochr_Add_user=@Ochr_Add_user ,Ochr_Edit_user=@Ochr_Edit_user ,Ochr_Add_date=@Ochr_Add_date ,Ochr_edit_date=@Ochr_edit_date ,Ochr_zrodlo_danych=@Ochr_zrodlo_danych ,Ochr_sprzeciw=@Ochr_sprzeciw ,Ochr_udostepniono=@Ochr_udostepniono ,KRAJ_KOD=@KRAJ_KOD ,AM_KRAJ_KOD=@AM_KRAJ_KOD ,AK_KRAJ_KOD=@AK_KRAJ_KOD WHERE id=@id "
            ' The insert lists the same fields as the update, in the same order, and takes no id,
            ' so a new column must be added to both statements.
            .SqlInsert = "INSERT INTO pracownicy (NUMERKARTOTEKI,NAZWISKO,IMIE1,PLEC,dataurodz,MIEJSCEURODZ,PESEL,NIP,NAZWPANMATKI,IMIE2,IMIEOJCA,IMIEMATKI,DOWODWYDANY,NAZWISKOPAN,DOKRODZ,DokNumer,STANCYWILNY,dataslubu,NARODOWOSC,OBYWATELSTWO,KOD,MIASTO,GMINADZIELNICA,POWIAT,ULICA,NRDOMU,NRMIESZKANIA,TELEFON1,TELEFON2,WOJEWODZTWO,POCZTA,AM_ULICA,AM_NRDOMU,AM_NRMIESZKANIA,AM_GMINADZIELNICA,AM_POWIAT,AM_MIASTO,AM_KOD,AM_POCZTA,AM_WOJEWODZTWO,AM_TELEFON1,AM_TELEFON2,do_termin,datawyddok,typzawodowy,Pracodawca_typ,STANOWISKO,Prac_typ,datazwolnienia,ETAT1,Pracodawca_typ_dla,grupa_id,dataprzyjecia,ETAT,sad_pracy_ind,glownemiejscepracy,szczegolnewarunki,stanowisko_robotnicze,pierwsza_praca,legitymacja_datawaznosci,legitymacja_numer,legitymacja_datawydania,numerprawozawodu,dataprawozawodu,dziennanormaczp,CUDZ_KARTASTALA,CUDZ_KARTACZAS,miastowies,KRAJ,GMINA_KOD,AM_KRAJ,AK_KRAJ,AK_MIASTO,AK_KOD,AK_NRDOMU,AK_ULICA,AK_WOJEWODZTWO,AK_NRMIESZKANIA,AK_GMINADZIELNICA,AK_TELEFON1,AK_POCZTA,AK_POWIAT,AK_TELEFON2,AK_EMAIL,Ochr_Add_user,Ochr_Edit_user,Ochr_Add_date,Ochr_edit_date,Ochr_zrodlo_danych,Ochr_sprzeciw,Ochr_udostepniono,KRAJ_KOD,AM_KRAJ_KOD,AK_KRAJ_KOD) VALUES (@NUMERKARTOTEKI ,@NAZWISKO ,@IMIE1 ,@PLEC ,@dataurodz ,@MIEJSCEURODZ ,@PESEL ,@NIP ,@NAZWPANMATKI ,@IMIE2 ,@IMIEOJCA ,@IMIEMATKI ,@DOWODWYDANY ,@NAZWISKOPAN ,@DOKRODZ ,@DokNumer ,@STANCYWILNY ,@dataslubu ,@NARODOWOSC ,@OBYWATELSTWO ,@KOD ,@MIASTO ,@GMINADZIELNICA ,@POWIAT ,@ULICA ,@NRDOMU ,@NRMIESZKANIA ,@TELEFON1 ,@TELEFON2 ,@WOJEWODZTWO ,@POCZTA ,@AM_ULICA ,@AM_NRDOMU ,@AM_NRMIESZKANIA ,@AM_GMINADZIELNICA ,@AM_POWIAT ,@AM_MIASTO ,@AM_KOD ,@AM_POCZTA ,@AM_WOJEWODZTWO ,@AM_TELEFON1 ,@AM_TELEFON2 ,@do_termin ,@datawyddok ,@typzawodowy ,@Pracodawca_typ ,@STANOWISKO ,@Prac_typ ,@datazwolnienia ,@ETAT1 ,@Pracodawca_typ_dla ,@grupa_id ,@dataprzyjecia ,@ETAT ,@sad_pracy_ind ,@glownemiejscepracy ,@szczegolnewarunki ,@stanowisko_robotnicze ,@pierwsza_praca ,@legitymacja_datawaznosci ,@legitymacja_numer ,@legitymacja_datawydania ,@numerprawozawodu ,@dataprawozawodu ,@dziennanormaczp ,@CUDZ_KARTASTALA ,@CUDZ_KARTACZAS ,@miastowies ,@KRAJ ,@GMINA_KOD ,@AM_KRAJ ,@AK_KRAJ ,@AK_MIASTO ,@AK_KOD ,@AK_NRDOMU ,@AK_ULICA ,@AK_WOJEWODZTWO ,@AK_NRMIESZKANIA ,@AK_GMINADZIELNICA ,@AK_TELEFON1 ,@AK_POCZTA ,@AK_POWIAT ,@AK_TELEFON2 ,@AK_EMAIL ,@Ochr_Add_user ,@Ochr_Edit_user ,@Ochr_Add_date ,@Ochr_edit_date ,@Ochr_zrodlo_danych ,@Ochr_sprzeciw ,@Ochr_udostepniono ,@KRAJ_KOD ,@AM_KRAJ_KOD ,@AK_KRAJ_KOD )"
            .SqlDelete = "DELETE FROM pracownicy WHERE id=@id "
            ' Only @id is registered, with no @prac_id, because this screen edits the employee row
            ' itself.
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " PracownikZUS "
    ' Social insurance data of the employees.
    Public Function PracownikZUSDataForGrid(ByVal GroupID As Long) As DataTable
        ' After the id come the name and seven ZUS columns: insurance code, the date the
        ' compulsory cover starts, the four insurance flags and kasach_kod. They fill the eight
        ' headers of PracownikZUSInitGrid in order.
        Return ADONET.GetQuery(ConnectionString, "SELECT id,nazwisko + ' ' + imie1,kod_ubezpieczenia,ubezpspol_dataobow,ubezpspol_emer,ubezpspol_rent,ubezpspol_chor,ubezpspol_wypad,kasach_kod FROM pracownicy WHERE " & GetSqlPracownicyIDFromGroupDet(GroupID) & " ORDER BY nazwisko,imie1", False, "ADO.NET")
    End Function
    Public Sub PracownikZUSInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 180, HorizontalAlignment.Left, "Pracownik"))
            ' "ZUS" is passed on the code column and "Ubezpieczenia" on Emerytalne, each only on
            ' the first column of its run.
            .Columns.Add(New dsGrid.ColumnHeader("Kod ubezp.", 80, HorizontalAlignment.Left, "ZUS"))
            .Columns.Add(New dsGrid.ColumnHeader("Od", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Emerytalne", 70, HorizontalAlignment.Center, "Ubezpieczenia"))
            .Columns.Add(New dsGrid.ColumnHeader("Rentowe", 70, HorizontalAlignment.Center, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Chorobowe", 70, HorizontalAlignment.Center, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wypadkowe", 70, HorizontalAlignment.Center, ""))
            .Columns.Add(New dsGrid.ColumnHeader("NFZ", 60, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub PracownikZUSFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicy"
            .SqlSelect = "SELECT * FROM pracownicy WHERE id=@id "
            ' This manager sets no SqlInsert or SqlDelete, so it only edits the existing employee
            ' row. Its update writes the insurance, deregistration and related columns, which
            ' PracownikFillManager leaves out.
            .SqlUpdate = "UPDATE pracownicy SET ZUS_PPE=@ZUS_PPE ,KOD_ZAWODU=@KOD_ZAWODU ,ZUS_IDENTYFIKATOR=@ZUS_IDENTYFIKATOR ,ZGLOS_SPOL=@ZGLOS_SPOL ,ZGLOS_ZDROW=@ZGLOS_ZDROW ,UbezpSpol_DATAOBOW=@UbezpSpol_DATAOBOW ,UbezpSpol_EMER=@UbezpSpol_EMER ,UbezpSpol_RENT=@UbezpSpol_RENT ,UbezpSpol_CHOR=@UbezpSpol_CHOR ,UbezpSpol_WYPAD=@UbezpSpol_WYPAD ,UbezpZdrow_DATAOBOW=@UbezpZdrow_DATAOBOW ,UbezpSpol_EMER_F=@UbezpSpol_EMER_F ,UbezpSpol_RENT_F=@UbezpSpol_RENT_F ,UbezpSpol_CHOR_F=@UbezpSpol_CHOR_F ,UbezpSpol_WYPAD_F=@UbezpSpol_WYPAD_F ,UbezpSpolDobr_EMER=@UbezpSpolDobr_EMER ,UbezpSpolDobr_RENT=@UbezpSpolDobr_RENT ,UbezpSpolDobr_CHOR=@UbezpSpolDobr_CHOR ,UbezpSpolDobr_EMERDATA=@UbezpSpolDobr_EMERDATA ,UbezpSpolDobr_RENTDATA=@UbezpSpolDobr_RENTDATA ,UbezpSpolDobr_CHORDATA=@UbezpSpolDobr_CHORDATA ,UbezpZdrowDobr_DATAOBOW=@UbezpZdrowDobr_DATAOBOW ,UbezpZdrowDobr_SKLADKA=@UbezpZdrowDobr_SKLADKA ,GORNICZY_KOD=@GORNICZY_KOD ,GORNICZY_OD=@GORNICZY_OD ,GORNICZY_DO=@GORNICZY_DO ,PracaSpec_KOD=@PracaSpec_KOD ,PracaSpec_OD=@PracaSpec_OD ,PracaSpec_DO=@PracaSpec_DO ,WYREJ_UBSPOL=@WYREJ_UBSPOL ,WYREJ_UBZDROW=@WYREJ_UBZDROW ,WYREJ_EMER=@WYREJ_EMER ,WYREJ_RENT=@WYREJ_RENT ,WYREJ_CHOR=@WYREJ_CHOR ,WYREJ_WYPAD=@WYREJ_WYPAD ,WYREJ_ZDROW=@WYREJ_ZDROW ,WYREJ_EMER_KOD=@WYREJ_EMER_KOD ,WYREJ_RENT_KOD=@WYREJ_RENT_KOD ,WYREJ_CHOR_KOD=@WYREJ_CHOR_KOD ,WYREJ_WYPAD_KOD=@WYREJ_WYPAD_KOD ,WYREJ_ZDROW_KOD=@WYREJ_ZDROW_KOD ,WYREJ_EMER_DATA=@WYREJ_EMER_DATA ,WYREJ_RENT_DATA=@WYREJ_RENT_DATA ,WYREJ_CHOROB_DATA=@WYREJ_CHOROB_DATA ,WYREJ_WYPAD_DATA=@WYREJ_WYPAD_DATA ,WYREJ_ZDROW_DATA=@WYREJ_ZDROW_DATA ,NIEPELNOSPR_OD=@NIEPELNOSPR_OD ,NIEPELNOSPR_DO=@NIEPELNOSPR_DO ,NIEZDOLNOSC_KOD=@NIEZDOLNOSC_KOD ,NIEZDOLNOSC_OD=@NIEZDOLNOSC_OD ,NIEZDOLNOSC_DO=@NIEZDOLNOSC_DO ,KOD_UBEZPIECZENIA=@KOD_UBEZPIECZENIA ,KasaCH_KOD=@KasaCH_KOD ,KasaCH_DATA=@KasaCH_DATA ,funduszEP=@funduszEP ,UbezpSpol_FGSP=@UbezpSpol_FGSP ,UbezpSpol_FP=@UbezpSpol_FP ,numeremerytrent=@numeremerytrent ,PODST_ROCZNA_PRZEKROCZ=@PODST_ROCZNA_PRZEKROCZ ,SPEC_schorzenie=@SPEC_schorzenie ,KOD_POKREW=@KOD_POKREW ,WSPOLNE_GOSPOD=@WSPOLNE_GOSPOD ,Kod_WYKSZTAL=@Kod_WYKSZTAL WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Urzedy "
    ' Bank and tax office of the employees.
    Public Function UrzedyDataForGrid(ByVal GroupID As Long) As DataTable
        ' Nazwisko and imie1 come back separately to fill the two name headers. bank_id and us_id
        ' are returned as stored, under "Bank" and "Urząd skarbowy".
        Return ADONET.GetQuery(ConnectionString, "SELECT id,nazwisko,imie1,bank_id,bank_konto,us_id,identyfikatorpit,obowiazekpodatkowy,zagranicznynip,krajzagrnip,miejscepracy FROM pracownicy WHERE " & GetSqlPracownicyIDFromGroupDet(GroupID) & " ORDER BY nazwisko,imie1", False, "ADO.NET")
    End Function
    Public Sub UrzedyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko", 110, HorizontalAlignment.Left, "Pracownik"))
            .Columns.Add(New dsGrid.ColumnHeader("Imię", 70, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Bank", 150, HorizontalAlignment.Left, "Bank"))
            .Columns.Add(New dsGrid.ColumnHeader("Konto", 180, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Urząd skarbowy", 150, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Identyfikator", 90, HorizontalAlignment.Left, "PIT"))
            .Columns.Add(New dsGrid.ColumnHeader("Obowiązek", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("NIP zagraniczny", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Kraj", 50, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Miejsce pracy", 150, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub UrzedyFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicy"
            .SqlSelect = "SELECT * FROM pracownicy WHERE id=@id "
            ' Only the bank, tax office and PIT columns and miejscepracy are written, and there is
            ' no insert or delete, so this screen edits an existing employee.
            .SqlUpdate = "UPDATE pracownicy SET BANK_ID=@BANK_ID ,BANK_KONTO=@BANK_KONTO ,US_ID=@US_ID ,identyfikatorpit=@identyfikatorpit ,obowiazekpodatkowy=@obowiazekpodatkowy ,zagranicznyNIP=@zagranicznyNIP ,krajZagrNIP=@krajZagrNIP ,miejscepracy=@miejscepracy WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Staz "
    ' Length of service of the employees.
    Public Function StazDataForGrid(ByVal GroupID As Long) As DataTable
        ' staz_l, staz_m and staz_d fill the three columns under "Staż pracy"; staz_fl, staz_fm
        ' and staz_fd fill those under "W firmie", and szk_okres the last column.
        Return ADONET.GetQuery(ConnectionString, "SELECT id,nazwisko + ' ' + imie1,staz_l,staz_m,staz_d,staz_fl,staz_fm,staz_fd,szk_okres FROM pracownicy WHERE " & GetSqlPracownicyIDFromGroupDet(GroupID) & " ORDER BY nazwisko,imie1", False, "ADO.NET")
    End Function
    Public Sub StazInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 180, HorizontalAlignment.Left, "Pracownik"))
            .Columns.Add(New dsGrid.ColumnHeader("Lat", 45, HorizontalAlignment.Right, "Staż pracy"))
            .Columns.Add(New dsGrid.ColumnHeader("Mies.", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dni", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Lat", 45, HorizontalAlignment.Right, "W firmie"))
            .Columns.Add(New dsGrid.ColumnHeader("Mies.", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dni", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Szkoła (lat)", 70, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub StazFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicy"
            .SqlSelect = "SELECT * FROM pracownicy WHERE id=@id "
            ' The update also writes the STAZ_HZ, STAZ_b and STAZ_br sets, which the grid does not
            ' show. SZK_OKRES is written here and by SzkolaFillManager, so the two screens share
            ' it.
            .SqlUpdate = "UPDATE pracownicy SET STAZ_FL=@STAZ_FL ,STAZ_FM=@STAZ_FM ,SZK_OKRES=@SZK_OKRES ,STAZ_D=@STAZ_D ,STAZ_L=@STAZ_L ,STAZ_M=@STAZ_M ,STAZ_FD=@STAZ_FD ,STAZ_HZL=@STAZ_HZL ,STAZ_HZM=@STAZ_HZM ,STAZ_HZD=@STAZ_HZD ,STAZ_bL=@STAZ_bL ,STAZ_bM=@STAZ_bM ,STAZ_bD=@STAZ_bD ,STAZ_brL=@STAZ_brL ,STAZ_brM=@STAZ_brM ,STAZ_brD=@STAZ_brD WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Wojsko "
    ' Military records.
    Public Sub WojskoFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicy"
            .SqlSelect = "SELECT * FROM pracownicy WHERE id=@id "
            ' Only the six WOJ_ columns of the employee row are written, and there is no insert or
            ' delete.
            .SqlUpdate = "UPDATE pracownicy SET WOJ_STOSUNEK=@WOJ_STOSUNEK ,WOJ_STOPIEN=@WOJ_STOPIEN ,WOJ_NRSPEC=@WOJ_NRSPEC ,WOJ_PRZYNALEZN=@WOJ_PRZYNALEZN ,WOJ_NRKSIAZ=@WOJ_NRKSIAZ ,WOJ_PRZYDZIAL=@WOJ_PRZYDZIAL WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

#Region " Szkola "
    ' Education.
    Public Sub SzkolaFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "pracownicy"
            .SqlSelect = "SELECT * FROM pracownicy WHERE id=@id "
            ' Only the SZK_ columns are written. Its SZK_OKRES is the same column the service
            ' screen edits.
            .SqlUpdate = "UPDATE pracownicy SET SZK_WYKSZTALCENIE_ID=@SZK_WYKSZTALCENIE_ID ,SZK_NAZWA=@SZK_NAZWA ,SZK_TYP_ID=@SZK_TYP_ID ,SZK_OKRES=@SZK_OKRES ,SZK_TYTUL=@SZK_TYTUL ,SZK_ZAWODWYUCZ=@SZK_ZAWODWYUCZ ,SZK_ZAWODWYK=@SZK_ZAWODWYK ,SZK_SPECWYUCZ=@SZK_SPECWYUCZ ,SZK_SPECWYK=@SZK_SPECWYK ,SZK_UPRAWNIENIA=@SZK_UPRAWNIENIA ,SZK_KURSY=@SZK_KURSY WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region

    ''' <summary>The settings of the firm: the single row of the settings table.</summary>
    Public Sub SettingsFillManager(ByVal Manager As dsTextBoxManager)
        ' If settings has no row, one is inserted with systemgodzinowy and notatnikautomat at 0,
        ' so the select below finds a row to show. The other columns take whatever the table gives
        ' a new row.
        If ADONET.GetQuery(ConnectionString, "SELECT id FROM settings", False, "ADO.NET").Rows.Count = 0 Then
            ADONET.ExecuteQuery(ConnectionString, "INSERT INTO settings (systemgodzinowy,notatnikautomat) VALUES (0,0)", False)
        End If
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "settings"
            ' TOP 1 with ORDER BY id reads the row with the lowest id, if more than one row
            ' exists.
            .SqlSelect = "SELECT TOP 1 * FROM settings ORDER BY id "
            ' The update has no WHERE and no @id is registered, so the screen's values go to every
            ' row of settings. There is no SqlInsert or SqlDelete; rows are added only by the
            ' check above.
            .SqlUpdate = "UPDATE settings SET EXPORTDIR=@EXPORTDIR ,systemgodzinowy=@systemgodzinowy ,pathdoctemplate=@pathdoctemplate ,DEF_KAL_ID=@DEF_KAL_ID ,pathlog=@pathlog ,notatnikplik=@notatnikplik ,notatnikautomat=@notatnikautomat "
        End With
    End Sub

End Class
