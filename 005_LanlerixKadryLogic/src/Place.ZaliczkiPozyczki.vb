' Builds SQL text over the pl_zaliczki, pl_pozycz and pracownicy tables, runs it through ADONET
' with this object's ConnectionString, and hands back DataTables or configures UI helpers. For
' pl_pozycz, PozyczkiRecordAdd creates an employee's row, PozyczkiFillManager binds a text-box
' manager that reads and updates that row by @prac_id, and PozyczkiInitGrid defines grid columns
' in the same order as PozyczkiDataForGrid's output after its id column. ZusPolicz resolves an
' employee and a period from their IDs and passes them to an overload that fills the caller's
' structZUS.
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Common
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class Place
    Inherits BaseLogic

#Region " Zaliczki na wypłate "
    ''' <summary>
    ''' Returns the employee's pl_zaliczki rows for one year and month, each as the full name
    ''' (nazwisko, a space, imie1), kwota and an empty podpis column; several rows can come back for
    ''' the same month.
    ''' </summary>
    Public Function ZaliczkiNaWyplatePracList(ByVal Rok As Integer, ByVal Mies As Integer, ByVal PracID As Long) As DataTable
        Dim SQL1 As String
        Dim Tbl As DataTable
        '********
        SQL1 = "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1,pl_zaliczki.kwota,'' as podpis "
        SQL1 = SQL1 + "FROM pl_zaliczki INNER JOIN pracownicy ON pl_zaliczki.prac_id=pracownicy.id "
        ' The numeric arguments are written into the SQL text as literals, so no parameters are
        ' needed for this query.
        SQL1 = SQL1 + "WHERE pracownicy.id=" & PracID & " and pl_zaliczki.rok=" & Rok & " and pl_zaliczki.mies =" & Mies
        SQL1 = SQL1 + " ORDER by pracownicy.nazwisko, pracownicy.imie1"
        '********
        Tbl = ADONET.GetQuery(Me.ConnectionString, SQL1, False, "ADO.NET")
        Return Tbl
    End Function
#End Region

#Region " Pożyczki "
    Public Sub PozyczkiFillManager(ByVal Manager As Lanlerix.Controls.dsTextBoxManager)

        With Manager
            .ConnectionString = Me.ConnectionString
            .TableName = "pracownicy"

            .SqlSelect = "SELECT * FROM pl_pozycz WHERE prac_id=@prac_id "
            .SqlUpdate = "UPDATE pl_pozycz SET stan=@stan ,stan_o=@stan_o ,rata=@rata ,rata_o=@rata_o ,tryb=@tryb ,miess=@miess ,miess_o=@miess_o ,roks=@roks ,roks_o=@roks_o ,kredyt=@kredyt WHERE prac_id=@prac_id "
            .SqlInsert = ""
            .SqlDelete = ""

            Dim Parameter As SqlClient.SqlParameter
            ' @prac_id starts at 0, so the caller must set it to an employee ID before loading;
            ' until then the select matches prac_id 0.
            Parameter = New SqlClient.SqlParameter("@prac_id", 0)
            .ParameterCollection.Add(Parameter)

        End With

    End Sub
    ''' <summary>
    ''' NoRefresh is set before the seven columns are added and cleared afterwards.
    ''' </summary>
    Public Sub PozyczkiInitGrid(ByVal Grid As Lanlerix.Controls.dsGrid)
        With Grid
            .NoRefresh = True

            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Nazwisko", 120, HorizontalAlignment.Left, "Pracownik"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Imię", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Kwota", 80, HorizontalAlignment.Left, "Stan konta", GetType(Decimal)))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Tryb", 140, HorizontalAlignment.Left, "Wpływ na wypłatę"))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Rata", 140, HorizontalAlignment.Left, "", GetType(Decimal)))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Rok", 120, HorizontalAlignment.Center, "Roozpocznij w", GetType(Integer)))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Miesiąc", 120, HorizontalAlignment.Center, "", GetType(Integer)))

            .NoRefresh = False
        End With
    End Sub
    ''' <summary>
    ''' Typ 0 or any unlisted value adds no filter; 1 keeps tryb 1 or 3, 2 keeps tryb 2 or 3, and 3
    ''' keeps tryb 0. For example, a row with tryb=3 appears for Typ 0, 1 and 2.
    ''' </summary>
    Public Function PozyczkiDataForGrid(ByVal GroupID As Long, ByVal Typ As Integer) As DataTable
        Dim Tbl As DataTable
        Dim SQL As String
        Dim Kadry As New Kadry
        SQL = "SELECT pracownicy.id,pracownicy.nazwisko,pracownicy.imie1,pl_pozycz.stan,"
        ' Turns tryb codes 0–3 into text; any other code yields NULL in this column.
        SQL += "'tryb'= CASE "
        SQL += "WHEN pl_pozycz.tryb=0 THEN 'Nie pobieraj raty' "
        SQL += "WHEN pl_pozycz.tryb=1 THEN 'Tryb oszczędzania' "
        SQL += "WHEN pl_pozycz.tryb=2 THEN 'Tryb spłacania' "
        SQL += "WHEN pl_pozycz.tryb=3 THEN 'Tryb oszczędzania i spłacania' "
        SQL += "END "
        SQL += ",pl_pozycz.rata,"
        SQL += "pl_pozycz.roks,pl_pozycz.miess "
        SQL += "FROM pl_pozycz INNER JOIN pracownicy ON pl_pozycz.prac_id=pracownicy.id "
        ' The group's employee IDs come as an SQL list for IN; the inner join drops employees who
        ' have no pl_pozycz row.
        SQL += "WHERE pracownicy.id IN (" & Kadry.GetSqlPracownicyIDFromGroup(GroupID, "id", False, False) & ")"
        Select Case Typ
            Case 0
            Case 1
                SQL += " and (tryb=1 or tryb=3)"
            Case 2
                SQL += " and (tryb=2 or tryb=3)"
            Case 3
                SQL += " and tryb=0"
        End Select

        Tbl = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")

        Return Tbl
    End Function
    ''' <summary>
    ''' Inserts a row with stan, rata, tryb, start year and month, and kredyt all 0; the _o columns
    ''' are not listed and get the table defaults. No check for an existing row is made here.
    ''' </summary>
    Public Sub PozyczkiRecordAdd(ByVal PracID As Long)
        Dim SQL As String

        SQL = "INSERT INTO pl_pozycz (prac_id,stan,rata,tryb,miess,roks,kredyt) VALUES ("
        SQL &= PracID
        SQL += ",0,0,0,0,0,0)"
        ADONET.ExecuteQuery(Me.ConnectionString, SQL, False)
    End Sub


    ''' <summary>
    ''' Unlike PozyczkiDataForGrid, Typ matches tryb exactly, so a tryb=3 row shows only for Typ 0
    ''' or 3.
    ''' </summary>
    Public Function PozyczkiList(ByVal GroupID As Long, ByVal Typ As Integer) As DataTable
        Dim Tbl As DataTable
        Dim SQL As String
        Dim Kadry As New Kadry

        SQL = "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1 as name,"
        SQL += "'tryb'= CASE "
        SQL += "WHEN pl_pozycz.tryb=0 THEN 'Nie pobieraj raty' "
        SQL += "WHEN pl_pozycz.tryb=1 THEN 'Tryb oszczędzania' "
        SQL += "WHEN pl_pozycz.tryb=2 THEN 'Tryb spłacania' "
        SQL += "WHEN pl_pozycz.tryb=3 THEN 'Tryb oszcz. i spł.' "
        SQL += "END "
        ' char(4) and char(2) pad with spaces, so roks 0 and miess 5 give "0   /5 ".
        SQL += ",pl_pozycz.stan,pl_pozycz.rata,CAST(pl_pozycz.roks as char(4)) + '/' + cast(pl_pozycz.miess as char(2))"
        SQL += ",pl_pozycz.stan_o,pl_pozycz.rata_o,CAST(pl_pozycz.roks_o as char(4)) + '/' + CAST(pl_pozycz.miess_o as char(2)) "
        SQL += "FROM pl_pozycz INNER JOIN pracownicy ON pl_pozycz.prac_id=pracownicy.id "
        SQL += "WHERE pracownicy.id IN (" & Kadry.GetSqlPracownicyIDFromGroup(GroupID, "id", False, False) & ")"
        Select Case Typ
            Case 0
            Case 1
                SQL += " and tryb=1"
            Case 2
                SQL += " and tryb=2"
            Case 3
                SQL += " and tryb=3"
        End Select

        Tbl = ADONET.GetQuery(Me.ConnectionString, SQL, False, "ADO.NET")

        Return Tbl
    End Function


#End Region

#Region " ZUS "
    ''' <summary>
    ''' Wyliczanie ZUSU
    ''' </summary>
    ''' <param name="Zus">Zmienna struktury zus. Trzeba najpierw powołać zmienną i przekazać z niezmienioną zawartością. Wewnątrz funkcji zmienna jest wypełniania i po powrocie funkcji może być usunięta </param>
    ''' <param name="Etap"> 1 Podstawy składki, 2 Oblicz składki, 3-Wyliczenie podstawy podatku (Pit_Podatkowa)</param>
    Public Sub ZusPolicz(ByVal PracownikID As Long, ByVal OkresID As Long, ByRef Zus As structZUS, ByVal Etap As Integer, Optional ByVal Podatek As Decimal = -1)
        Dim Okres As structOkres
        '********************************
        Dim Kadry As New cPracownik(PracownikID)
        ' The period comes from OkresGetStruct. The overload then fills Zus by reference, and
        ' Podatek is passed on unchanged, including its default of -1.
        Okres = OkresGetStruct(OkresID)
        '********************************
        ZusPolicz(Kadry, Okres, Zus, Etap, Podatek)
        '********************************

    End Sub

#End Region

End Class
