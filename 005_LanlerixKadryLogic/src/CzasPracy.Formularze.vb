Imports System.Data.SqlClient
Imports Lanlerix.Common
Imports Lanlerix.Controls

' The working-time screens' data (absences, benefit days, calendars and their exceptions) and the
' wizards' steps (leave, calendars, holidays).
Partial Public Class CzasPracy

#Region " Nieobecności (ekran) "
    ' An employee's absences of the year, or of month Mies (Mies 0: the whole year).
    Public Function NieobecnosciListShort(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        ' An absence is listed when it overlaps the period: it starts on or before its last day
        ' and ends on or after its first. An absence from 28 Dec to 3 Jan therefore appears under
        ' January. The name is the two dates in style 104 (dd.mm.yyyy) joined by " - ".
        Dim Sql As String = "SELECT id,CONVERT(varchar(10),data_od,104) + ' - ' + CONVERT(varchar(10),data_do,104) AS name FROM nieobecnosci WHERE prac_id=@prac_id and data_od<=@koniec and data_do>=@poczatek"
        Sql &= " ORDER BY data_od"
        ' Mies 0 gives 1 Jan to 31 Dec of Rok; otherwise the period is the first to the last day
        ' of the month, e.g. Rok 2024, Mies 2 gives 1 to 29 Feb. If evaluates only the chosen
        ' branch, and a Mies outside 0..12 makes Date.DaysInMonth throw.
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@poczatek", If(Mies = 0, DateSerial(Rok, 1, 1), DateSerial(Rok, Mies, 1))), LogicSql.P("@koniec", If(Mies = 0, DateSerial(Rok, 12, 31), DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies)))))
    End Function
    ''' <summary>
    ''' The period rule is the same as NieobecnosciListShort. After id, the seven columns feed the
    ''' seven headers of NieobecnosciInitGrid in the same order, so any change must be made in both
    ''' places.
    ''' </summary>
    Public Function NieobecnosciDataForGrid(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        Dim Sql As String = "SELECT id,typ,data_od,data_do,dninb,dninbr,godzinnbr,platna_mies FROM nieobecnosci WHERE prac_id=@prac_id and data_od<=@koniec and data_do>=@poczatek"
        Sql &= " ORDER BY data_od"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", PracID), LogicSql.P("@poczatek", If(Mies = 0, DateSerial(Rok, 1, 1), DateSerial(Rok, Mies, 1))), LogicSql.P("@koniec", If(Mies = 0, DateSerial(Rok, 12, 31), DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies)))))
    End Function
    ''' <summary>
    ''' There is one header per data column after id: typ, data_od, data_do, dninb, dninbr,
    ''' godzinnbr, platna_mies. The headers are added between NoRefresh True and False.
    ''' </summary>
    Public Sub NieobecnosciInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Rodzaj", 250, HorizontalAlignment.Left, "Nieobecność"))
            .Columns.Add(New dsGrid.ColumnHeader("Od", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Do", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dni", 50, HorizontalAlignment.Right, "Kalendarzowe"))
            .Columns.Add(New dsGrid.ColumnHeader("Dni", 50, HorizontalAlignment.Right, "Robocze"))
            .Columns.Add(New dsGrid.ColumnHeader("Godziny", 60, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Płatna w mies.", 80, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub NieobecnosciFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "nieobecnosci"
            .SqlSelect = "SELECT * FROM nieobecnosci WHERE id=@id "
            .SqlUpdate = "UPDATE nieobecnosci SET typ=@typ ,data_od=@data_od ,data_do=@data_do ,dninb=@dninb ,dninbr=@dninbr ,godzinnbr=@godzinnbr ,kodnieobecnosci=@kodnieobecnosci ,kodchoroby=@kodchoroby ,platna_rok=@platna_rok ,platna_mies=@platna_mies ,rok_id=@rok_id ,mies_id=@mies_id WHERE id=@id "
            .SqlInsert = "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do,dninb,dninbr,godzinnbr,kodnieobecnosci,kodchoroby,platna_rok,platna_mies,rok_id,mies_id) VALUES (@prac_id ,@typ ,@data_od ,@data_do ,@dninb ,@dninbr ,@godzinnbr ,@kodnieobecnosci ,@kodchoroby ,@platna_rok ,@platna_mies ,@rok_id ,@mies_id )"
            .SqlDelete = "DELETE FROM nieobecnosci WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
        End With
    End Sub
#End Region

#Region " Dni zasiłkowe (ekran) "
    ' Benefit days used in a year, one row per employee and year (dnizasilkowe).
    Public Function DniZasilkoweDataForGrid(ByVal Rok As Integer, ByVal GroupID As Long) As DataTable
        ' Kadry is used only for GetSqlPracownicyIDFromGroup. Its result is pasted into the IN
        ' list as SQL text, while the year goes in as a parameter.
        Dim Kd As New Kadry
        ' Because of the INNER JOIN, only employees of the group who already have a dnizasilkowe
        ' row for Rok are returned. After id and the unaliased name, the ten counts follow the
        ' order of the DniZasilkoweInitGrid headers: chorobowew as Wynagr., chorobowez as Zasiłek,
        ' opiekuncze as Dziecko, opiekunczerodz as Rodzina.
        Return LogicSql.Query(ConnectionString, "SELECT dnizasilkowe.id,pracownicy.nazwisko + ' ' + pracownicy.imie1,chorobowew,chorobowez,macierzynskie,macierzynskiedod,macierzynskieojcowskie,rodzicielski,opiekuncze,opiekunczerodz,rehabilitacyjne,wychowawcze FROM dnizasilkowe INNER JOIN pracownicy ON dnizasilkowe.prac_id=pracownicy.id WHERE dnizasilkowe.rok=@rok and dnizasilkowe.prac_id IN (" & Kd.GetSqlPracownicyIDFromGroup(GroupID) & ") ORDER BY pracownicy.nazwisko,pracownicy.imie1", LogicSql.P("@rok", Rok))
    End Function
    ''' <summary>
    ''' There are eleven headers, one for the name and one for each of the ten counts, in the order
    ''' of the DniZasilkoweDataForGrid columns.
    ''' </summary>
    Public Sub DniZasilkoweInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwisko i imię", 180, HorizontalAlignment.Left, "Pracownik"))
            .Columns.Add(New dsGrid.ColumnHeader("Wynagr.", 55, HorizontalAlignment.Right, "Chorobowe"))
            .Columns.Add(New dsGrid.ColumnHeader("Zasiłek", 55, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Macierz.", 55, HorizontalAlignment.Right, "Macierzyńskie"))
            .Columns.Add(New dsGrid.ColumnHeader("Dodatk.", 55, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ojcowskie", 60, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Rodziciel.", 60, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dziecko", 55, HorizontalAlignment.Right, "Opiekuńcze"))
            .Columns.Add(New dsGrid.ColumnHeader("Rodzina", 55, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Rehabil.", 55, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Wychow.", 55, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    ''' <summary>
    ''' Unlike the other managers, rows are keyed by prac_id and rok, not id. This matches the one
    ''' row per employee and year that the grid lists.
    ''' </summary>
    Public Sub DniZasilkoweFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "dnizasilkowe"
            ' Both key parameters start at 0. The WHERE of the select, update and delete all use
            ' the same pair, so the update cannot move a row to another employee or year.
            .SqlSelect = "SELECT * FROM dnizasilkowe WHERE prac_id=@prac_id and rok=@rok "
            .SqlUpdate = "UPDATE dnizasilkowe SET chorobowew=@chorobowew ,chorobowez=@chorobowez ,macierzynskie=@macierzynskie ,opiekuncze=@opiekuncze ,rehabilitacyjne=@rehabilitacyjne ,wychowawcze=@wychowawcze ,macierzynskiedod=@macierzynskiedod ,macierzynskieojcowskie=@macierzynskieojcowskie ,opiekunczerodz=@opiekunczerodz ,rodzicielski=@rodzicielski WHERE prac_id=@prac_id and rok=@rok "
            .SqlInsert = "INSERT INTO dnizasilkowe (prac_id,rok,chorobowew,chorobowez,macierzynskie,opiekuncze,rehabilitacyjne,wychowawcze,macierzynskiedod,macierzynskieojcowskie,opiekunczerodz,rodzicielski) VALUES (@prac_id ,@rok ,@chorobowew ,@chorobowez ,@macierzynskie ,@opiekuncze ,@rehabilitacyjne ,@wychowawcze ,@macierzynskiedod ,@macierzynskieojcowskie ,@opiekunczerodz ,@rodzicielski )"
            .SqlDelete = "DELETE FROM dnizasilkowe WHERE prac_id=@prac_id and rok=@rok "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@prac_id", 0))
            .ParameterCollection.Add(New SqlClient.SqlParameter("@rok", 0))
        End With
    End Sub

    ''' <summary>The row of the year, filled with the days counted from the absences of the year.</summary>
    Public Sub DniZasilkoweAdd(ByVal PracID As Long, ByVal Rok As Integer)
        ' DniZasilkowe returns the counts for the employee and year; each of its ten fields goes
        ' to the column of the same meaning below.
        Dim D As structDniZasilkowe = DniZasilkowe(PracID, Rok)
        ' The short parameter names pair positionally with the column list: @md is
        ' macierzynskiedod, @mo is macierzynskieojcowskie, @or is opiekunczerodz and @ro is
        ' rodzicielski.
        LogicSql.Execute(ConnectionString, "INSERT INTO dnizasilkowe (prac_id,rok,chorobowew,chorobowez,macierzynskie,opiekuncze,rehabilitacyjne,wychowawcze,macierzynskiedod,macierzynskieojcowskie,opiekunczerodz,rodzicielski) VALUES (@p,@r,@cw,@cz,@m,@o,@re,@w,@md,@mo,@or,@ro)", _
            LogicSql.P("@p", PracID), LogicSql.P("@r", Rok), LogicSql.P("@cw", D.ChoroboweW), LogicSql.P("@cz", D.ChoroboweZ), LogicSql.P("@m", D.Macierzynskie), LogicSql.P("@o", D.Opiekuncze), _
            LogicSql.P("@re", D.Rehabilitacyjne), LogicSql.P("@w", D.Wychowawcze), LogicSql.P("@md", D.MacierzynskieDod), LogicSql.P("@mo", D.MacierzynskieOjcowskie), LogicSql.P("@or", D.OpiekunczeRodz), LogicSql.P("@ro", D.Rodzicielski))
    End Sub
#End Region

#Region " Kalendarze (ekran) "
    ''' <summary>
    ''' Returns every calendar whatever Filtr is, with nazwa aliased as name and in name order.
    ''' </summary>
    Public Function KalendarzListShort(ByVal Filtr As Integer) As DataTable
        Dim Sql As String = "SELECT id,nazwa AS name FROM kalendarz ORDER BY nazwa"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    ''' <summary>
    ''' g1 to g7 are the hours of Monday to Sunday, the order in which KalendarzSchematTygodnia
    ''' builds a week.
    ''' </summary>
    Public Function KalendarzDataForGrid(ByVal Filtr As Integer) As DataTable
        Dim Sql As String = "SELECT id,nazwa,g1,g2,g3,g4,g5,g6,g7 FROM kalendarz ORDER BY nazwa"
        Return LogicSql.Query(ConnectionString, Sql)
    End Function
    ''' <summary>
    ''' Pn to Nd show g1 to g7 in turn, after the calendar's name.
    ''' </summary>
    Public Sub KalendarzInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 200, HorizontalAlignment.Left, "Kalendarz"))
            .Columns.Add(New dsGrid.ColumnHeader("Pn", 45, HorizontalAlignment.Right, "Godziny pracy"))
            .Columns.Add(New dsGrid.ColumnHeader("Wt", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Śr", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Cz", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Pt", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("So", 45, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Nd", 45, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Sub KalendarzFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "kalendarz"
            .SqlSelect = "SELECT * FROM kalendarz WHERE id=@id "
            .SqlUpdate = "UPDATE kalendarz SET NAZWA=@NAZWA ,G1=@G1 ,G2=@G2 ,G3=@G3 ,G4=@G4 ,G5=@G5 ,G6=@G6 ,G7=@G7 WHERE id=@id "
            .SqlInsert = "INSERT INTO kalendarz (NAZWA,G1,G2,G3,G4,G5,G6,G7) VALUES (@NAZWA ,@G1 ,@G2 ,@G3 ,@G4 ,@G5 ,@G6 ,@G7 )"
            .SqlDelete = "DELETE FROM kalendarz WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
    ''' <summary>The calendars with "Wszystkie kalendarze" (0) first: an exception of calendar 0 holds for every calendar.</summary>
    Public Function KalendarzListWszystkie() As DataTable
        ' The new row is filled by position, so this relies on the first two columns of
        ' KalendarzList being the id and the name.
        Dim DT As DataTable = KalendarzList()
        Dim R As DataRow = DT.NewRow
        ' Id 0 is the same value WolneWKalendarzuSet and isSwietaStandardowe use for the common
        ' exceptions, which they match with isnull(kal_id,0).
        R(0) = 0 : R(1) = "Wszystkie kalendarze"
        ' Inserting at index 0 keeps this row first whatever order KalendarzList returns.
        DT.Rows.InsertAt(R, 0)
        Return DT
    End Function
#End Region

#Region " Wyjątki kalendarzy (ekran) "
    ' Days that differ from the week (holidays, shifted days): Filtr 0 the year of Data, 1 its month.
    Public Function KalendarzWyjatkiListShort(ByVal Data As Date, ByVal Filtr As Integer) As DataTable
        ' Any Filtr other than 1 selects the year. With Data 15 Mar 2024, Filtr 1 gives 1 to 31
        ' Mar, and Filtr 0 gives 1 Jan to 31 Dec 2024. The isnull keeps a missing nazwa from
        ' turning the whole name into NULL.
        Dim Sql As String = "SELECT id,CONVERT(varchar(10),data,104) + ' ' + isnull(nazwa,'') AS name FROM kalendarzwyjatki WHERE data>=@od and data<=@do ORDER BY data"
        ' IIf evaluates both branches, so the month's last day is always computed; this is
        ' harmless because Data always has a valid month.
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@od", IIf(Filtr = 1, DateSerial(Data.Year, Data.Month, 1), DateSerial(Data.Year, 1, 1))), LogicSql.P("@do", IIf(Filtr = 1, DateSerial(Data.Year, Data.Month, Date.DaysInMonth(Data.Year, Data.Month)), DateSerial(Data.Year, 12, 31))))
    End Function
    Public Function KalendarzWyjatkiDataForGrid(ByVal Data As Date, ByVal Filtr As Integer) As DataTable
        ' The period is the same as in the short list. After id, data, nazwa, kal_id and g feed
        ' the Data, Nazwa, Kalendarz and Godziny headers in order; kal_id is returned as stored,
        ' NULL or 0 for the common exceptions.
        Dim Sql As String = "SELECT id,data,nazwa,kal_id,g FROM kalendarzwyjatki WHERE data>=@od and data<=@do ORDER BY data"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@od", IIf(Filtr = 1, DateSerial(Data.Year, Data.Month, 1), DateSerial(Data.Year, 1, 1))), LogicSql.P("@do", IIf(Filtr = 1, DateSerial(Data.Year, Data.Month, Date.DaysInMonth(Data.Year, Data.Month)), DateSerial(Data.Year, 12, 31))))
    End Function
    ''' <summary>
    ''' The four headers follow data, nazwa, kal_id and g of KalendarzWyjatkiDataForGrid.
    ''' </summary>
    Public Sub KalendarzWyjatkiInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Data", 90, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 200, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Kalendarz", 150, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Godziny", 60, HorizontalAlignment.Right, ""))
            .NoRefresh = False
        End With
    End Sub
    ''' <summary>
    ''' Exceptions are keyed by id. The same date may appear once for the common calendar and again
    ''' for a single calendar.
    ''' </summary>
    Public Sub KalendarzWyjatkiFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "kalendarzwyjatki"
            .SqlSelect = "SELECT * FROM kalendarzwyjatki WHERE id=@id "
            ' KAL_ID can be set to 0 to make the exception common to every calendar, as the
            ' "Wszystkie kalendarze" row offers. G is the hours worked that day, with 0 for a free
            ' day as WolneWKalendarzuSet writes.
            .SqlUpdate = "UPDATE kalendarzwyjatki SET NAZWA=@NAZWA ,DATA=@DATA ,G=@G ,KAL_ID=@KAL_ID WHERE id=@id "
            .SqlInsert = "INSERT INTO kalendarzwyjatki (NAZWA,DATA,G,KAL_ID) VALUES (@NAZWA ,@DATA ,@G ,@KAL_ID )"
            .SqlDelete = "DELETE FROM kalendarzwyjatki WHERE id=@id "
            .ParameterCollection.Add(New SqlClient.SqlParameter("@id", 0))
        End With
    End Sub
#End Region


End Class
