' Reads and maintains employee contract records in PracownicyUmowy, work certificates in prac_SP
' and civil contracts in umowyzlecenia, and builds employment lists for a given day. Each record
' kind follows one pattern: a list query and a grid query build SQL text from the numeric ids and
' return a DataTable through GetQuery, an InitGrid routine declares headers matching the grid
' query's columns after id, and a FillManager routine gives a dsTextBoxManager parameterised
' select, update, insert and delete statements. All queries share the ConnectionString inherited
' from BaseLogic. The employment-list function returns a parenthesised id list for SQL IN clauses,
' narrowed by absence data from CzasPracy.
Imports System.Windows.Forms
Imports Lanlerix.Common.Xml
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Common.Formating
Imports Lanlerix.Controls

Partial Public Class Kadry
    Inherits BaseLogic

    ''' <summary>
    ''' True when the employee has a contract row with rozw_typ 0, 1 or 4 whose rozw_data is
    ''' strictly later than Data. A termination dated exactly on Data does not count, and rows with
    ''' a null rozw_data fail the SQL comparison, so they never match.
    ''' </summary>
    Function PracownikWOkresieWypowiedzenia(ByVal PracID As Long, ByVal Data As Date) As Boolean

        Dim dt As DataTable
        Dim SQL As String

        SQL = "SELECT id "
        SQL &= "FROM PracownicyUmowy WHERE rozw_typ IN (0,1,4) and prac_id=" & PracID

        SQL &= " and rozw_data>" & ToDBDate(Data, True)


        dt = GetQuery(ConnectionString, SQL, False, "ADO.NET")
        ' Any matching row gives True, and an empty result gives False.
        If dt.Rows.Count > 0 Then Return True Else Return False
    End Function

#Region " Wypowiedzenie "

    ''' <summary>
    ''' Notice records are rodzaj=2 rows tied to the parent contract UmowaID of employee PracID,
    ''' returned oldest first.
    ''' </summary>
    Function UmowyWypowiedzeniaListShort(ByVal PracID As Long, ByVal UmowaID As Long) As DataTable
        Dim SQL As String
        SQL = "SELECT id,DATAUMOWY FROM PracownicyUmowy WHERE rodzaj=2 and prac_id=" & PracID & " and umowa_id=" & UmowaID
        SQL &= " ORDER BY dataumowy"

        Return GetQuery(ConnectionString, SQL, False, "ADO.NET")
    End Function


    ''' <summary>
    ''' The insert hardcodes rodzaj=2, OKRES_PRACY_typ=0, rozwiazana=0 and rozw_typ=0, so every
    ''' record created through this manager is stored as a notice. The update never writes prac_id,
    ''' rodzaj or the kopia_* columns, so those keep their inserted values.
    ''' </summary>
    Sub UmowyWypowiedzeniaFillManager(ByVal Manager As dsTextBoxManager)
        Dim prm As SqlClient.SqlParameter


        With Manager
            .ConnectionString = ConnectionString
            .TableName = "PracownicyUmowy"
            .SqlSelect = "SELECT * FROM PracownicyUmowy WHERE id=@id "
            .SqlUpdate = "UPDATE PracownicyUmowy SET DATAUMOWY=@DATAUMOWY ,DATAZATRUDnienia=@DATAZATRUDnienia ,OKRES_OD=@OKRES_OD ,OKRES_DO=@OKRES_DO ,rodzajpracy=@rodzajpracy ,miejscepracy=@miejscepracy ,wymiaretatu=@wymiaretatu ,Wynagrodzenie=@Wynagrodzenie ,innewarunki=@innewarunki ,godzindododatku=@godzindododatku ,postanowienia=@postanowienia ,rozw_okres=@rozw_okres ,rozw_data=@rozw_data ,rozw_przyczyny=@rozw_przyczyny ,UMOWA_ID=@UMOWA_ID WHERE id=@id "
            .SqlInsert = "INSERT INTO PracownicyUmowy (prac_id,rodzaj,UMOWA_ID,kopia_firma,kopia_firmaadres,kopia_pracownik,kopia_pracownikadres,DATAUMOWY,DATAZATRUDnienia,OKRES_PRACY_typ,OKRES_OD,OKRES_DO,rodzajpracy,miejscepracy,wymiaretatu,Wynagrodzenie,innewarunki,godzindododatku,postanowienia,rozwiazana,rozw_typ,rozw_okres,rozw_data,rozw_przyczyny) VALUES (@prac_id ,2,@UMOWA_ID ,@kopia_firma ,@kopia_firmaadres ,@kopia_pracownik ,@kopia_pracownikadres ,@DATAUMOWY ,@DATAZATRUDnienia ,0,@OKRES_OD ,@OKRES_DO ,@rodzajpracy ,@miejscepracy ,@wymiaretatu ,@Wynagrodzenie ,@innewarunki ,@godzindododatku ,@postanowienia ,0 ,0 ,@rozw_okres ,@rozw_data ,@rozw_przyczyny )"
            .SqlDelete = "DELETE FROM PracownicyUmowy WHERE id=@id "

            ' Only @id, @prac_id, @umowa_id and the four kopia_* parameters are registered here,
            ' each starting at 0. The other @ names used in SqlUpdate and SqlInsert get no
            ' parameter in this routine.
            prm = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@prac_id", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@umowa_id", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_firma", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_firmaadres", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_pracownik", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_pracownikadres", 0)
            .ParameterCollection.Add(prm)

        End With
    End Sub


    ''' <summary>
    ''' Uses the same filter and order as UmowyWypowiedzeniaListShort. After id it returns three
    ''' columns, which match the three headers in UmowyWypowiedzeniaInitGrid.
    ''' </summary>
    Function UmowyWypowiedzeniaDataForGrid(ByVal PracID As Long, ByVal UmowaID As Long) As DataTable
        Dim SQL As String

        SQL = "SELECT id,DATAUMOWY,DATAZATRUDnienia,rozw_przyczyny "
        SQL &= "FROM PracownicyUmowy WHERE rodzaj=2 and prac_id=" & PracID & " and umowa_id=" & UmowaID
        SQL &= " ORDER BY dataumowy"

        Return GetQuery(ConnectionString, SQL, False, "ADO.NET")
    End Function


    ''' <summary>
    ''' NoRefresh is set to True while the columns are added and reset to False afterwards. The
    ''' headers follow the column order of UmowyWypowiedzeniaDataForGrid after id: date,
    ''' effective-from date, reasons.
    ''' </summary>
    Sub UmowyWypowiedzeniaInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Data", 80, HorizontalAlignment.Left, "Rozwiązanie"))
            .Columns.Add(New dsGrid.ColumnHeader("Obowiązuje od", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Przyczyny", 400, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub

#End Region


#Region " Aneksy "

    ''' <summary>
    ''' Annexes are rodzaj=3 rows. Unlike notices, they are listed newest first.
    ''' </summary>
    Function UmowyAneksyListShort(ByVal PracID As Long, ByVal UmowaID As Long) As DataTable
        Dim SQL As String
        SQL = "SELECT id,DATAUMOWY FROM PracownicyUmowy WHERE rodzaj=3 and prac_id=" & PracID & " and umowa_id=" & UmowaID
        SQL &= " ORDER BY dataumowy DESC"

        Return GetQuery(ConnectionString, SQL, False, "ADO.NET")
    End Function

    ''' <summary>
    ''' The insert hardcodes rodzaj=3, OKRES_PRACY_typ=0 and rozwiazana=0 and writes no OKRES_* or
    ''' rozw_* columns. The update leaves those columns untouched too, so an annex carries only the
    ''' date and working-condition fields.
    ''' </summary>
    Sub UmowyAneksyFillManager(ByVal Manager As dsTextBoxManager)
        Dim prm As SqlClient.SqlParameter


        With Manager
            .ConnectionString = ConnectionString
            .TableName = "PracownicyUmowy"
            .SqlSelect = "SELECT * FROM PracownicyUmowy WHERE id=@id "
            .SqlUpdate = "UPDATE PracownicyUmowy SET DATAUMOWY=@DATAUMOWY ,DATAZATRUDnienia=@DATAZATRUDnienia ,rodzajpracy=@rodzajpracy ,miejscepracy=@miejscepracy ,wymiaretatu=@wymiaretatu ,Wynagrodzenie=@Wynagrodzenie ,innewarunki=@innewarunki ,godzindododatku=@godzindododatku ,postanowienia=@postanowienia ,UMOWA_ID=@UMOWA_ID WHERE id=@id "
            .SqlInsert = "INSERT INTO PracownicyUmowy (prac_id,rodzaj,UMOWA_ID,kopia_firma,kopia_firmaadres,kopia_pracownik,kopia_pracownikadres,DATAUMOWY,DATAZATRUDnienia,OKRES_PRACY_typ,rodzajpracy,miejscepracy,wymiaretatu,Wynagrodzenie,innewarunki,godzindododatku,postanowienia,rozwiazana) VALUES (@prac_id ,3,@UMOWA_ID ,@kopia_firma ,@kopia_firmaadres ,@kopia_pracownik ,@kopia_pracownikadres ,@DATAUMOWY ,@DATAZATRUDnienia ,0,@rodzajpracy ,@miejscepracy ,@wymiaretatu ,@Wynagrodzenie ,@innewarunki ,@godzindododatku ,@postanowienia ,0 )"
            .SqlDelete = "DELETE FROM PracownicyUmowy WHERE id=@id "

            prm = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@prac_id", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@umowa_id", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_firma", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_firmaadres", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_pracownik", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@kopia_pracownikadres", 0)
            .ParameterCollection.Add(prm)

        End With
    End Sub


    ''' <summary>
    ''' Returns two columns after id, in the order of the two headers in UmowyAneksyInitGrid, newest
    ''' first like UmowyAneksyListShort.
    ''' </summary>
    Function UmowyAneksyDataForGrid(ByVal PracID As Long, ByVal UmowaID As Long) As DataTable
        Dim SQL As String

        SQL = "SELECT id,DATAUMOWY,DATAZATRUDnienia "
        SQL &= "FROM PracownicyUmowy WHERE rodzaj=3 and prac_id=" & PracID & " and umowa_id=" & UmowaID
        SQL &= " ORDER BY dataumowy DESC"

        Return GetQuery(ConnectionString, SQL, False, "ADO.NET")
    End Function


    Sub UmowyAneksyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Data", 80, HorizontalAlignment.Left, "Rozwiązanie"))
            .Columns.Add(New dsGrid.ColumnHeader("Obowiązuje od", 100, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub

#End Region

#Region " Şwiadectwa Umów "


    ''' <summary>
    ''' Returns employee name, contract type and end date for civil contracts whose end date lies
    ''' between the first day of Data's month and the last day of the month MiesForward months
    ''' later. With MiesForward 0 or negative, the range is just Data's month.
    ''' </summary>
    Function UmowyCywilneListPrzeterminowane(ByVal Data As Date, ByVal MiesForward As Integer) As DataTable
        'Lista umów cywilnych przeterminowanych w danym miesiącu 

        Dim Dict As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim SQL As String
        Dim dt As DataTable

        ' The contract-type column expression comes from Dict.GetCaseString with the
        ' "umowazlecenie.typ" key applied to column rodzaj.
        SQL = "SELECT TOP 100 PERCENT imie1 + ' ' + nazwisko as pracownik," & Dict.GetCaseString("umowazlecenie.typ", "rodzaj") & ",DATAZakonczenia"
        SQL &= " FROM umowyzlecenia INNER JOIN pracownicy ON umowyzlecenia.prac_id=pracownicy.id"
        ' Because these are plain <> tests, rows with a null pracodawca_typ or prac_typ are
        ' excluded as well.
        SQL &= " WHERE pracodawca_typ<>4 and prac_typ<>3"

        ' The upper bound is the last day of the shifted month. For example, Data in March with
        ' MiesForward 2 moves to May, and the bound becomes the last day of May.
        If MiesForward > 0 Then Data = Data.AddMonths(MiesForward)
        Data = DateSerial(Data.Year, Data.Month, Date.DaysInMonth(Data.Year, Data.Month))
        SQL &= " and DATAZakonczenia<=" & ToDBDate(Data, True)

        ' Stepping back MiesForward months from the month end lands in Data's own month, because
        ' AddMonths clamps the day. DateSerial then gives the first day, so the March example
        ' yields the range from the first of March to the last day of May.
        If MiesForward > 0 Then Data = Data.AddMonths(-MiesForward)
        Data = DateSerial(Data.Year, Data.Month, 1)
        SQL &= " and DATAZakonczenia>=" & ToDBDate(Data, True)

        SQL &= " ORDER BY DATAZakonczenia"

        dt = GetQuery(ConnectionString, SQL, False, "ADO.NET")

        Return dt
    End Function

#End Region

#Region " Şwiadectwa Pracy "

    ''' <summary>
    ''' Returns id, start date, a literal '-' column and end date, so a short list can show each
    ''' certificate as a "from - to" range. Rows are ordered by document date, newest first. Typ
    ''' does not change the query.
    ''' </summary>
    Function SwiadectwaPracyListShort(ByVal PracID As Long, ByVal Typ As Integer) As DataTable
        Dim SQL As String
        SQL = "SELECT id,dataod,'-',datado FROM prac_SP WHERE prac_id=" & PracID
        SQL &= " ORDER BY DATA DESC"

        Select Case Typ
            Case 0
        End Select

        Return GetQuery(ConnectionString, SQL, False, "ADO.NET")
    End Function

    ''' <summary>
    ''' prac_id and RODZAJROZWIAZANIA are set only by the insert. The update can change the type but
    ''' never the owning employee.
    ''' </summary>
    Sub SwiadectwaPracyFillManager(ByVal Manager As dsTextBoxManager)
        Dim prm As SqlClient.SqlParameter


        With Manager
            .ConnectionString = ConnectionString
            .TableName = "prac_SP"
            .SqlSelect = "SELECT * FROM prac_SP WHERE id=@id "
            .SqlUpdate = "UPDATE prac_SP SET DATA=@DATA ,DATAOD=@DATAOD ,DATADO=@DATADO ,DANE0=@DANE0 ,DANE1=@DANE1 ,RODZAJROZWIAZANIA=@RODZAJROZWIAZANIA ,ROZWIAZANIE=@ROZWIAZANIE WHERE id=@id "
            .SqlInsert = "INSERT INTO prac_SP (prac_id,RODZAJROZWIAZANIA,DATA,DATAOD,DATADO,DANE0,DANE1,ROZWIAZANIE) VALUES (@prac_id ,@RODZAJROZWIAZANIA ,@DATA ,@DATAOD ,@DATADO ,@DANE0 ,@DANE1 ,@ROZWIAZANIE )"
            .SqlDelete = "DELETE FROM prac_SP WHERE id=@id "

            prm = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(prm)

            prm = New SqlClient.SqlParameter("@prac_id", 0)
            .ParameterCollection.Add(prm)

        End With
    End Sub


    ''' <summary>
    ''' DATA, DATAOD and DATADO follow the order of the three headers in SwiadectwaPracyInitGrid.
    ''' </summary>
    Function SwiadectwaPracyDataForGrid(ByVal PracID As Long, ByVal Typ As Integer) As DataTable
        Dim SQL As String

        SQL = "SELECT id,DATA,DATAOD,DATADO FROM prac_SP WHERE prac_id=" & PracID
        SQL &= " ORDER BY DATA DESC"

        Select Case Typ
            Case 0
        End Select

        Return GetQuery(ConnectionString, SQL, False, "ADO.NET")
    End Function


    Sub SwiadectwaPracyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Data", 80, HorizontalAlignment.Left, "Dokument"))
            .Columns.Add(New dsGrid.ColumnHeader("Od", 80, HorizontalAlignment.Left, "Za okres"))
            .Columns.Add(New dsGrid.ColumnHeader("Do", 80, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub

    ''' <summary>
    ''' Fills a StructSwiadectwoPracy from one prac_SP row. An ID of 0 returns a new, unfilled
    ''' structure without querying. An ID that matches no row raises an exception at Rows(0).
    ''' </summary>
    Function SwiadectwoPracyGet(ByVal ID As Long) As StructSwiadectwoPracy
        Dim sql As String
        Dim dr As DataRow
        Dim Str As New StructSwiadectwoPracy

        '#7.4.2
        If ID = 0 Then
            Return Str
        End If

        sql = "SELECT * FROM prac_SP WHERE id=" & ID
        dr = GetQuery(ConnectionString, sql, False, "ADO.NET").Rows(0)

        ' prac_id is converted directly with CLng, while the type and text columns go through
        ' CorrectNull with a 0 or empty-string fallback. Each date field is assigned only when its
        ' column is not DBNull, so otherwise it keeps the structure's initial value.
        Str.PracID = CLng(dr("prac_id"))
        Str.RodzajID = CLng(CorrectNull(dr("RODZAJROZWIAZANIA"), 0))

        If Not IsDBNull(dr("data")) Then
            Str.Data = CDate(dr("data"))
        End If
        If Not IsDBNull(dr("datado")) Then
            Str.OkresDO = CDate(dr("datado"))
        End If
        If Not IsDBNull(dr("dataod")) Then
            Str.OkresOD = CDate(dr("dataod"))
        End If

        Str.Rozwiazanie = CStr(CorrectNull(dr("rozwiazanie"), ""))
        Str.Dane0 = CStr(CorrectNull(dr("dane0"), ""))
        Str.Dane1 = CStr(CorrectNull(dr("dane1"), ""))

        Return Str
    End Function

    ''' <summary>
    ''' Picks the certificate with the latest data value for the employee. If the employee has none,
    ''' the call passes 0, which returns the empty structure. In SQL Server a null data sorts last
    ''' under DESC, so an undated certificate is chosen only when no dated one exists.
    ''' </summary>
    Function SwiadectwoPracyAktualneGet(ByVal PracID As Long) As StructSwiadectwoPracy
        Dim sql As String
        Dim dt As DataTable

        sql = "SELECT id FROM prac_SP WHERE prac_id=" & PracID & " ORDER BY data DESC"
        dt = GetQuery(ConnectionString, sql, False, "ADO.NET")

        If dt.Rows.Count > 0 Then
            Return SwiadectwoPracyGet(CLng(dt.Rows(0)(0)))
        Else
            Return SwiadectwoPracyGet(0)
        End If
    End Function


#End Region


    ''' <summary>
    ''' Both bounds are inclusive, so Data equal to the hire date or the dismissal date counts as
    ''' employed. When Field returns the DateSerial value passed to it, the employee is treated as
    ''' having no dismissal and is employed from the hire date on.
    ''' </summary>
    Function ZatrudnionyNaDzien(ByVal PracID As Long, ByVal Data As Date) As Boolean
        Dim pr As New cPracownik(PracID)

        If Data >= pr.DataZatrudnienia Then
            If pr.Field("DATAZWOLNIENIA", DateSerial(2050, 1, 1)) = DateSerial(2050, 1, 1) Then
                Return True
            ElseIf CDate(pr.Field("DATAZWOLNIENIA", "")) >= Data Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the ids of employees working on Data as an SQL list such as "(12,15,40)", or "(0)"
    ''' when none remain. A query selects the candidates first, and each Usun flag then removes
    ''' employees whose absences of the listed types cover Data.
    ''' </summary>
    Function ZatrudnieniNaDzienListID(ByVal Data As Date, ByVal UsunWychowawcze As Boolean, Optional ByVal UsunUczniow As Boolean = True, Optional ByVal TylkoUczniowie As Boolean = False, Optional ByVal TylkoStanowiskaRObotnicze As Boolean = False, Optional ByVal UsunBezplatne As Boolean = False, Optional ByVal UsunMacierzynskie As Boolean = False, Optional ByVal DodajPracodawcow As Boolean = False, Optional ByVal UsunRodzicielskie As Boolean = False, Optional ByVal UsunMacierzynskie80 As Boolean = False, Optional ByVal UsunOjcowski As Boolean = False) As String
        '#1.0
        Dim dr As DataRow
        Dim dt As DataTable

        Dim SQL As String
        ' The list starts with a comma and every id is followed by one, as in ",12,15,40,". Each
        ' id therefore sits between commas, so Replace of ",120," removes 120 alone and leaves 12
        ' or 1200 untouched.
        Dim ListStr As String = ","

        SQL = "SELECT id FROM pracownicy WHERE "

        ' Because AND binds tighter than OR, every filter appended below applies only to the date
        ' branch. Rows with pracodawca_typ 1 or 2 are therefore returned regardless of dates,
        ' prac_typ, stanowisko_robotnicze or student options.
        If DodajPracodawcow Then
            SQL &= "(pracodawca_typ=1 or pracodawca_typ=2) or "

            SQL &= " (DATAPRZYJECIA<=" & ToDBDate(Data, True)
            ' A null or empty-string DATAZWOLNIENIA counts as not dismissed.
            SQL &= " and (DATAZWOLNIENIA>=" & ToDBDate(Data, True) & " or DATAZWOLNIENIA is null or DATAZWOLNIENIA=''))"
        Else
            SQL &= " DATAPRZYJECIA<=" & ToDBDate(Data, True)
            SQL &= " and (DATAZWOLNIENIA>=" & ToDBDate(Data, True) & " or DATAZWOLNIENIA is null or DATAZWOLNIENIA='')"
        End If
        SQL &= " and isnull(prac_typ,0)<>2"

        ' TylkoStanowiskaRObotnicze overrides both student options, and TylkoUczniowie overrides
        ' UsunUczniow.
        If TylkoStanowiskaRObotnicze Then
            SQL &= " and stanowisko_robotnicze=1"
        Else
            If TylkoUczniowie Then
                SQL &= " and pracodawca_typ=5"
            Else
                If UsunUczniow Then SQL &= " and pracodawca_typ<>5"
            End If
        End If

        dt = GetQuery(ConnectionString, SQL, False, "ADO.NET")

        For Each dr In dt.Rows
            ListStr &= dr(0).ToString & ","
        Next

        ' Every removal block has the same shape. OsobyNaNieobecnosci is called for Data with the
        ' given absence types, and the first column of each returned row is taken as an employee
        ' id. An id not in the list leaves the string unchanged, so block order and duplicates
        ' have no effect.
        If UsunWychowawcze Then
            Dim cp As New CzasPracy
            Dim dt2 As DataTable

            Dim zns() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.Urlopwychowawczy, CzasPracy.enNieobecnosciTypy.UrlopwychowawczySamMat}
            Dim pracid As Long

            dt2 = cp.OsobyNaNieobecnosci(Data, zns, 0L)  '#1.1

            For Each dr In dt2.Rows
                pracid = CLng(dr(0).ToString)
                ListStr = ListStr.Replace("," & pracid & ",", ",")
            Next
        End If

        ' Removes employees on the absence types listed in this block.
        If UsunBezplatne Then   '#1
            Dim cp As New CzasPracy
            Dim dt2 As DataTable

            Dim zns() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.Urlopbezplatny}
            Dim pracid As Long

            dt2 = cp.OsobyNaNieobecnosci(Data, zns, 0L)

            For Each dr In dt2.Rows
                pracid = CLng(dr(0).ToString)
                ListStr = ListStr.Replace("," & pracid & ",", ",")
            Next
        End If

        ' Removes employees on the absence types listed in this block.
        If UsunMacierzynskie Then  '#1.2
            Dim cp As New CzasPracy
            Dim dt2 As DataTable

            Dim zns() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.Urlopmacierzynski, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy}
            Dim pracid As Long

            dt2 = cp.OsobyNaNieobecnosci(Data, zns, 0L)

            For Each dr In dt2.Rows
                pracid = CLng(dr(0).ToString)
                ListStr = ListStr.Replace("," & pracid & ",", ",")
            Next

        End If

        ' Removes employees on the absence types listed in this block.
        If UsunOjcowski Then
            Dim cp As New CzasPracy
            Dim dt2 As DataTable

            Dim zns() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.UrlopOjcowski}
            Dim pracid As Long

            dt2 = cp.OsobyNaNieobecnosci(Data, zns, 0L)

            For Each dr In dt2.Rows
                pracid = CLng(dr(0).ToString)
                ListStr = ListStr.Replace("," & pracid & ",", ",")
            Next

        End If


        ' Removes employees on the absence types listed in this block.
        If UsunMacierzynskie80 Then  '#1.3
            Dim cp As New CzasPracy
            Dim dt2 As DataTable

            Dim zns() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.UrlopMacierzynski80, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80}
            Dim pracid As Long

            dt2 = cp.OsobyNaNieobecnosci(Data, zns, 0L)

            For Each dr In dt2.Rows
                pracid = CLng(dr(0).ToString)
                ListStr = ListStr.Replace("," & pracid & ",", ",")
            Next
        End If

        ' Removes employees on the absence types listed in this block.
        If UsunRodzicielskie Then  '#1.3
            Dim cp As New CzasPracy
            Dim dt2 As DataTable

            Dim zns() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80}
            Dim pracid As Long

            dt2 = cp.OsobyNaNieobecnosci(Data, zns, 0L)

            For Each dr In dt2.Rows
                pracid = CLng(dr(0).ToString)
                ListStr = ListStr.Replace("," & pracid & ",", ",")
            Next
        End If

        ' Drops the trailing comma here, and Substring(1) below drops the leading one. ",7,"
        ' becomes ",7" and then "(7)". An empty list "," becomes "" with length 0, so it yields
        ' "(0)".
        If Right(ListStr, 1) = "," Then ListStr = Left(ListStr, ListStr.Length - 1)
        If ListStr.Length < 2 Then
            ListStr = "(0)"
        Else
            ListStr = "(" & ListStr.Substring(1) & ")"
        End If

        ZatrudnieniNaDzienListID = ListStr
    End Function

    ''' <summary>
    ''' Counts employees hired in year ROk who have glownemiejscepracy, etat and etat1 all equal to
    ''' 1, are not pracodawca_typ 5 and have a prac_typ other than 2. The optional arguments add
    ''' filters on plec, pierwsza_praca and school type.
    ''' </summary>
    Function GetPelnozatrudnieniPrzyjeci(ByVal ROk As Integer, Optional ByVal UwzgKobiety As Boolean = False, Optional ByVal UwzgPierwszaPraca As Boolean = False, Optional ByVal TypSzkoly As enumTypSzkoly = enumTypSzkoly.Brak) As Integer
        Dim dt As DataTable
        Dim SQL As String = ""

        SQL = "SELECT id FROM pracownicy" & _
              " WHERE glownemiejscepracy=1 and etat=1 and etat1=1 and pracodawca_typ<>5 and isnull(prac_typ,0)<>2" & _
              " and year(DATAPRZYJECIA)=" & ROk

        If UwzgKobiety Then SQL &= " and plec=1"
        If UwzgPierwszaPraca Then SQL &= " and pierwsza_praca=1"

        ' enumTypSzkoly.Brak, or any value not listed here, adds no school filter.
        Select Case TypSzkoly
            Case enumTypSzkoly.Wyzsze
                SQL &= " and SZK_TYP_ID=0"
            Case enumTypSzkoly.Zawodowe
                SQL &= " and SZK_TYP_ID IN (1,3,4)"
            Case enumTypSzkoly.Ogolnoksztalcace
                SQL &= " and SZK_TYP_ID=2"
            Case enumTypSzkoly.Zasadnicze
                SQL &= " and SZK_TYP_ID=5"
        End Select

        ' GROUP BY ID yields one row per employee, so the row count equals the number of distinct
        ' matching employees.
        SQL &= " GROUP BY ID"

        dt = GetQuery(ConnectionString, SQL, False, "ADO.NET")

        ' The count is the number of returned rows when IsRecord accepts the table, and 0
        ' otherwise.
        If IsRecord(dt) Then
            GetPelnozatrudnieniPrzyjeci = dt.Rows.Count
        Else
            GetPelnozatrudnieniPrzyjeci = 0
        End If
    End Function

End Class
