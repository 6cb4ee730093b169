' Serves bank, tax office and bailiff reference data to forms and other logic. For each kind it
' gives short id/name lists for pickers, grid column setup with a matching row query, and a set of
' SQL statements handed to a dsTextBoxManager for editing one record. Banks and tax offices keep
' their address in a separate adresy row linked through id_adres, so their insert, update and
' delete batches touch both tables in a fixed order. Bailiffs store the address in their own row.
' Single-record lookups map the first matching row into a small structure and fall back to an
' empty one when nothing matches.
Imports System.Data.SqlClient
Imports Lanlerix.Common
Imports Lanlerix.Controls
''' <summary>
''' Every query in this class runs on the inherited ConnectionString, which targets the
''' CalritixCommon database, not the common one.
''' </summary>
Public Class CalritixCommon
    Inherits BaseLogic
    Dim CommonConnectionString As String
    Sub New()
        ' The base class gets the CalritixCommon database. A second connection string, for the
        ' common database, is built here from the same server, login and password, and any
        ' non-zero Authorization value is passed as True.
        MyBase.New(Zmienne.DBServerName, Zmienne.CalritixCommonDatabaseName)
        CommonConnectionString = ADONET.BuildConnection(Zmienne.DBServerName, Zmienne.CommonDatabaseName, _
                                        Zmienne.Authorization <> 0, _
                                        Zmienne.Login, Zmienne.Password)
    End Sub

#Region " Banki "
    ''' <summary>
    ''' Typ keeps the signature in line with the other ListShort methods. No value of it changes the
    ''' query, and nazwa is aliased to name.
    ''' </summary>
    Public Function BankiListShort(Optional ByVal Typ As Integer = 0) As DataTable
        Dim sSql As String = "SELECT id,nazwa as name FROM vbanki ORDER BY nazwa"
        Select Case Typ
            Case 0
        End Select
        Return ADONET.GetQuery(ConnectionString, sSql, False, "ADO.NET")
    End Function
    Public Sub BankiFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "banki"
            ' The SELECT, UPDATE and DELETE texts all key on @id, the single parameter registered
            ' at the end with a starting value of 0.
            .SqlSelect = "SELECT * FROM vbanki WHERE id=@id "
            Dim FindParam As SqlParameter
            Dim sql As String = "UPDATE banki SET NAZWA=@NAZWA ,NUMER_BANKU=@NUMER_BANKU WHERE id=@id "
            ' The address row is found through the bank's id_adres rather than by its own id, so
            ' both statements in this batch need only @id plus the field parameters.
            sql &= "UPDATE adresy SET ULICA=@ULICA ,NRDOMU=@NRDOMU ,NRMIESZKANIA=@NRMIESZKANIA ,KOD=@KOD ,GMINADZIELNICA=@GMINADZIELNICA ,MIASTO=@MIASTO WHERE id=(SELECT id_adres FROM banki WHERE id=@id )"
            .SqlUpdate = sql
            sql = "INSERt INTO adresy (ULICA,NRDOMU,NRMIESZKANIA,KOD,GMINADZIELNICA,MIASTO) VALUES (@ULICA ,@NRDOMU ,@NRMIESZKANIA ,@KOD ,@GMINADZIELNICA ,@MIASTO )" & vbCrLf
            ' Order matters: the address is inserted first so that scope_identity() returns its
            ' new id and links it to the bank. Inserting the bank first would leave Id_adres
            ' without the address key.
            sql &= "INSERT INTO banki (NAZWA,NUMER_BANKU,Id_adres) VALUES (@NAZWA ,@NUMER_BANKU ,scope_identity())"
            .SqlInsert = sql
            sql = "DECLARE @adresid int" & vbCrLf
            ' The address id is read into @adresid before the bank row is deleted, because once
            ' the bank is gone the subquery can no longer find it.
            sql &= "SET @adresid=(SELECT id_adres FROM banki WHERE id=@id )" & vbCrLf
            sql &= "DELETE FROM banki WHERE id=@id " & vbCrLf
            sql &= "DELETE FROM adresy WHERE id=@adresid "
            .SqlDelete = sql
            FindParam = New SqlParameter("@id", 0)
            .ParameterCollection.Add(FindParam)
        End With
    End Sub
    ''' <summary>
    ''' Adds five headers in the same order as the fields that follow id in BankiDataForGrid.
    ''' NoRefresh is held True while they are added and set back to False at the end.
    ''' </summary>
    Public Sub BankiInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 200, HorizontalAlignment.Left, "Bank"))
            .Columns.Add(New dsGrid.ColumnHeader("Numer", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Miasto", 140, HorizontalAlignment.Left, "Adres"))
            .Columns.Add(New dsGrid.ColumnHeader("Gmina/dzielnica", 140, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ulica", 200, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Function BankiDataForGrid(ByVal Typ As Integer) As DataTable
        ' With SQL Server's default null concatenation, a NULL in any piece of KOD + ' ' + MIASTO
        ' or of the street expression makes the whole cell NULL. Typ is not read.
        Dim sql As String = "SELECT id,nazwa,NUMER_BANKU,KOD + ' ' + MIASTO,GMINADZIELNICA ,ULICA + ' ' + NRDOMU + ' ' + NRMIESZKANIA FROM vbanki ORDER BY nazwa"
        Return ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function
    Public Function BankFromRachunek(ByVal Rachunek As String) As structBank
        Dim Dt As DataTable
        Dim NrBanku As String
        ' Spaces are removed and the 8 characters after the first two are taken as the bank
        ' number. For example, "12 1020 3040 5060..." becomes "1210203040..." and yields
        ' "10203040". Fewer than 10 characters after removing spaces throws
        ' ArgumentOutOfRangeException.
        NrBanku = Rachunek.Replace(" ", "").Substring(2, 8)
        ' Single quotes are doubled so the number stays inside the SQL string literal.
        Dim sql As String = "SELECT * FROM vbanki WHERE NUMER_BANKU='" & NrBanku.Replace("'", "''") & "'"
        Dt = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        ' If several banks share the number, BankStructFromDt uses only the first row.
        Return BankStructFromDt(Dt)
    End Function
    Public Function BankFromID(ByVal ID As Long) As structBank
        Dim Dt As DataTable
        Dim sql As String = "SELECT * FROM vbanki WHERE id=" & ID
        Dt = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        Return BankStructFromDt(Dt)
    End Function
    Private Function BankStructFromDt(ByVal dt As DataTable) As structBank
        Dim ret As New structBank
        ' With no rows, the structure comes back at its defaults: ID 0 and every string Nothing.
        ' UrzadSkarbowy differs here, because it fills its strings with "".
        If dt.Rows.Count > 0 Then
            With dt
                ret.ID = CType(.Rows(0)("id"), Long)
                ret.Numer = ADONET.CorrectNull(.Rows(0)("NUMER_BANKU"), "")
                ret.Nazwa = ADONET.CorrectNull(.Rows(0)("nazwa"), "")
                ' Street, house number and flat number are joined with single spaces even when
                ' some parts are empty, so missing parts leave extra spaces. The city line joins
                ' postal code and city the same way.
                ret.AdresUlica = ADONET.CorrectNull(.Rows(0)("ulica"), "") & " " & ADONET.CorrectNull(.Rows(0)("nrdomu"), "") & " " & ADONET.CorrectNull(.Rows(0)("nrmieszkania"), "")
                ret.AdresMiasto = ADONET.CorrectNull(.Rows(0)("kod"), "") & " " & ADONET.CorrectNull(.Rows(0)("miasto"), "")
            End With
        End If
        Return ret
    End Function
#End Region


#Region " Urzedy Skarbowe "
    Public Function UrzedySkarboweListShort(Optional ByVal Typ As Integer = 0) As DataTable
        Dim sSql As String = "SELECT id,nazwa as name FROM vurzedyskarbowe "
        Select Case Typ
            Case 0
            Case 1
                Dim kad As New Kadry
                ' Typ 1 keeps only offices with no PIT code whose id appears in the SQL text
                ' returned by Kadry.SQlPracownicyUSZBazy. That text is spliced into IN (...) as it
                ' is, so it must be a value list or a single-column subquery valid on this
                ' connection.
                sSql &= "WHERE isnull(kodurzedupit,'')='' and id IN (" & kad.SQlPracownicyUSZBazy & ")"
        End Select
        ' The leading space separates ORDER BY from whichever text came before it: the FROM clause
        ' or the Typ 1 filter.
        sSql &= " ORDER BY nazwa"
        Return ADONET.GetQuery(ConnectionString, sSql, False, "ADO.NET")
    End Function
    Public Function UrzedySkarboweDataForGrid(ByVal Typ As Integer) As DataTable
        ' The fields after id line up with the five headers in UrzedySkarboweInitGrid: name, PIT
        ' code, code with city, district, then street.
        Dim sql As String = "SELECT id,nazwa,kodurzedupit,KOD + ' ' + MIASTO,GMINADZIELNICA ,ULICA + ' ' + NRDOMU + ' ' + NRMIESZKANIA "
        sql &= "FROM vUrzedySkarbowe "
        Select Case Typ
            Case 0
            Case 1
                Dim kad As New Kadry
                ' This is the same filter as UrzedySkarboweListShort, so for Typ 1 the grid and
                ' the picker list the same offices.
                sql &= "WHERE isnull(kodurzedupit,'')='' and id IN (" & kad.SQlPracownicyUSZBazy & ")"
        End Select
        sql &= " ORDER BY nazwa"
        Return ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function
    Public Sub UrzedySkarboweFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "urzedyskarbowe"
            .SqlSelect = "SELECT * FROM vurzedyskarbowe WHERE id=@id "
            Dim FindParam As SqlParameter
            ' Besides name and account, the update writes kodurzedupit. The address update matches
            ' on the linked id with IN, so it changes nothing if the office has no address row.
            Dim sql As String = "UPDATE urzedyskarbowe SET NAZWA=@NAZWA ,KONTO=@KONTO ,kodurzedupit=@kodurzedupit WHERE id=@id " & vbCrLf
            sql &= "UPDATE adresy SET ULICA=@ULICA ,NRDOMU=@NRDOMU ,NRMIESZKANIA=@NRMIESZKANIA ,KOD=@KOD ,GMINADZIELNICA=@GMINADZIELNICA ,MIASTO=@MIASTO "
            sql &= "WHERE id IN (SELECT id_adres FROM urzedyskarbowe WHERE id=@id )"
            .SqlUpdate = sql
            sql = "INSERT INTO adresy (ULICA,NRDOMU,NRMIESZKANIA,KOD,GMINADZIELNICA,MIASTO) VALUES (@ULICA ,@NRDOMU ,@NRMIESZKANIA ,@KOD ,@GMINADZIELNICA ,@MIASTO )"
            ' As with banks, scope_identity() after the address insert supplies Id_adres, so the
            ' two statements must stay in this order in one batch.
            sql &= "INSERT INTO urzedyskarbowe (NAZWA,KONTO,Id_adres,kodurzedupit) VALUES (@NAZWA ,@KONTO ,scope_identity() ,@kodurzedupit )"
            .SqlInsert = sql
            sql = "DECLARE @adresid int" & vbCrLf
            ' Same order as for banks: the linked address id is captured first, then the office
            ' row is deleted, then the address row.
            sql &= "SET @adresid=(SELECT id_adres FROM urzedyskarbowe WHERE id=@id )" & vbCrLf
            sql &= "DELETE FROM urzedyskarbowe WHERE id=@id " & vbCrLf
            sql &= "DELETE FROM adresy WHERE id=@adresid "
            .SqlDelete = sql
            FindParam = New SqlParameter("@id", 0)
            .ParameterCollection.Add(FindParam)
        End With
    End Sub
    Public Sub UrzedySkarboweInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 200, HorizontalAlignment.Left, "Urząd skarbowy"))
            .Columns.Add(New dsGrid.ColumnHeader("Kod US", 50, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Miasto", 140, HorizontalAlignment.Left, "Adres"))
            .Columns.Add(New dsGrid.ColumnHeader("Gmina/dzielnica", 140, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Ulica", 200, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Function UrzadSkarbowy(ByVal ID As Long) As structUrzadSkarbowy
        Dim dt As DataTable
        dt = ADONET.GetQuery(ConnectionString, "SELECT * FROM vurzedyskarbowe WHERE id=" & ID, False, "ADO.NET")
        ' ret and emp are both structUrzadSkarbowy. emp is the fallback, with ID 0 and empty
        ' strings, so callers can test ID = 0 for a missing office.
        Dim ret, emp As structUrzadSkarbowy
        If dt.Rows.Count > 0 Then
            With dt
                ret.ID = CType(.Rows(0)("id"), Long)
                ret.Nazwa = ADONET.CorrectNull(.Rows(0)("nazwa"), "")
                ret.AdresUlica = ADONET.CorrectNull(.Rows(0)("ulica"), "") & " " & ADONET.CorrectNull(.Rows(0)("nrdomu"), "") & " " & ADONET.CorrectNull(.Rows(0)("nrmieszkania"), "")
                ret.AdresMiasto = ADONET.CorrectNull(.Rows(0)("kod"), "") & " " & ADONET.CorrectNull(.Rows(0)("miasto"), "")
                ' Konto goes through its property, which strips spaces: "12 3456 7890" is stored
                ' as "1234567890".
                ret.Konto = ADONET.CorrectNull(.Rows(0)("konto"), "")
                ret.KodUrzeduPIT = ADONET.CorrectNull(.Rows(0)("kodurzedupit"), "")
            End With
            Return ret
        Else
            With emp
                .ID = 0
                .Nazwa = ""
                .AdresUlica = ""
                .AdresMiasto = ""
                .Konto = ""
                .KodUrzeduPIT = ""
            End With
            Return emp
        End If
    End Function
    ''' <summary>
    ''' Returns True when no row in vUrzedySkarbowe has a NULL or empty kodurzedupit, which includes
    ''' the case of an empty view. Any office without a code makes it False.
    ''' </summary>
    Public Function UrzedySkarboweBezKod() As Boolean
        Dim dt As DataTable
        Dim sql As String
        sql = "SELECT kodurzedupit FROM vUrzedySkarbowe WHERE isnull(kodurzedupit,'')=''"
        dt = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        If dt.Rows.Count > 0 Then : Return False
        Else : Return True
        End If
    End Function
#End Region

#Region " Komornicy "
    Public Function Komornik(ByVal ID As Long) As structKomornik
        Dim sql As String = "SELECT * FROM komornicy WHERE id=" & ID
        Dim Dt As DataTable = ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        ' The address is formatted as "code city, street house flat". When no row matches, control
        ' reaches End Function and the default structKomornik is returned, with both fields
        ' Nothing.
        If Dt.Rows.Count > 0 Then
            Return New structKomornik _
                    With {.Nazwa = ADONET.CorrectNull(Dt.Rows(0)("nazwa"), ""), _
                          .Adres = ADONET.CorrectNull(Dt.Rows(0)("kod"), "") & " " & _
                                   ADONET.CorrectNull(Dt.Rows(0)("miasto"), "") & ", " & _
                                   ADONET.CorrectNull(Dt.Rows(0)("ulica"), "") & " " & _
                                   ADONET.CorrectNull(Dt.Rows(0)("NRDOMU"), "") & " " & _
                                   ADONET.CorrectNull(Dt.Rows(0)("NRmieszkania"), "")}
        End If
    End Function
    Public Function KomornicyListShort(Optional ByVal Typ As Integer = 0) As DataTable
        Dim sSql As String = "SELECT id,nazwa as name FROM komornicy ORDER BY nazwa"
        Select Case Typ
            Case 0
        End Select
        Return ADONET.GetQuery(ConnectionString, sSql, False, "ADO.NET")
    End Function
    Public Sub KomornicyFillManager(ByVal Manager As dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "urzedyskarbowe"
            ' Bailiffs keep their address fields in their own row, so update, insert and delete
            ' are single statements on komornicy.
            .SqlSelect = "SELECT * FROM komornicy WHERE id=@id "
            Dim FindParam As SqlParameter
            Dim sql As String = "UPDATE komornicy SET NAZWA=@NAZWA ,ULICA=@ULICA ,NRDOMU=@NRDOMU ,NRMIESZKANIA=@NRMIESZKANIA ,KOD=@KOD ,MIASTO=@MIASTO ,KONTOBANKOWE=@KONTOBANKOWE ,TELEFON=@TELEFON WHERE id=@id " & vbCrLf
            .SqlUpdate = sql
            sql = "INSERT INTO komornicy (NAZWA,ULICA,NRDOMU,NRMIESZKANIA,KOD,MIASTO,KONTOBANKOWE,TELEFON) VALUES (@NAZWA ,@ULICA ,@NRDOMU ,@NRMIESZKANIA ,@KOD ,@MIASTO ,@KONTOBANKOWE ,@TELEFON )"
            .SqlInsert = sql
            sql = "DELETE FROM komornicy WHERE id=@id " & vbCrLf
            .SqlDelete = sql
            FindParam = New SqlParameter("@id", 0)
            .ParameterCollection.Add(FindParam)
        End With
    End Sub
    ''' <summary>
    ''' Adds three headers, matching the three fields that follow id in KomornicyDataForGrid.
    ''' </summary>
    Public Sub KomornicyInitGrid(ByVal Grid As dsGrid)
        With Grid
            .NoRefresh = True
            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 200, HorizontalAlignment.Left, "Komornik"))
            .Columns.Add(New dsGrid.ColumnHeader("Miasto", 140, HorizontalAlignment.Left, "Adres"))
            .Columns.Add(New dsGrid.ColumnHeader("Ulica", 200, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With
    End Sub
    Public Function KomornicyDataForGrid(ByVal Typ As Integer) As DataTable
        Dim sql As String = "SELECT id,nazwa,KOD + ' ' + MIASTO,ULICA + ' ' + NRDOMU + ' ' + NRMIESZKANIA "
        sql &= "FROM komornicy ORDER BY nazwa"
        Return ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function
#End Region

    ''' <summary>
    ''' Returns the same id/name list as KomornicyListShort called with its default Typ.
    ''' </summary>
    Public Function KomornicyList() As DataTable
        Dim ssql As String = "SELECT id,nazwa AS name FROM komornicy ORDER BY nazwa"
        Return ADONET.GetQuery(ConnectionString, ssql, False, "ADO.NET")
    End Function
    ''' <summary>
    ''' Tax office record filled by UrzadSkarbowy. Only Konto is a property, and it is normalised
    ''' when assigned.
    ''' </summary>
    Structure structUrzadSkarbowy
        Dim ID As Long
        Dim Nazwa As String
        Dim AdresUlica As String
        Dim AdresMiasto As String
        Dim KodUrzeduPIT As String
        Private _Konto As String
        Public Property Konto() As String
            Get
                Return _Konto
            End Get
            Set(ByVal value As String)
                ' Spaces are removed and any remaining surrounding whitespace is trimmed. A
                ' Nothing value throws NullReferenceException, because Replace is called on it.
                _Konto = value.Replace(" ", "").Trim
            End Set
        End Property
    End Structure
    ''' <summary>
    ''' Filled by BankStructFromDt. Numer holds NUMER_BANKU, the same value that BankFromRachunek
    ''' searches for.
    ''' </summary>
    Structure structBank
        Dim ID As Long
        Dim Numer As String
        Dim Nazwa As String
        Dim AdresUlica As String
        Dim AdresMiasto As String
    End Structure
    Structure structKomornik
        Dim Nazwa As String
        Dim Adres As String
    End Structure
End Class
