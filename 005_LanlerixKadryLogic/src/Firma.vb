' Reads the single company record from the firma table and exposes its columns as read-only
' properties that fall back to empty strings, zeros or fixed defaults when the record or a value
' is missing. The constructor loads either the current row (archiwum=0) or the archived snapshot
' (archiwum=1), and then selects the head-office address. Address properties read one current
' Adresy row that AdresSet replaces, so every call that selects an address changes what they
' return. Owner details come from a fresh Logic.Kadry lookup on each access. The class also
' handles bank accounts in FIRMAKONTA through a pending-status scheme, prepares dsTextBoxManager
' SQL for editing the company and its addresses, and stores declarations in deklaracje as
' key=value text.
Imports Lanlerix.Common

Public Class Firma
    Inherits BaseLogic
    Dim CommonConnectionString As String

    ''' <summary>
    ''' The base class gets the server and company database names from Zmienne; LoadData then fills
    ''' the company row and the current address. Passing True reads the archived snapshot that
    ''' FirmaFillManager's update batch writes.
    ''' </summary>
    Public Sub New(Optional ByVal Archiwum As Boolean = False)
        MyBase.New(Zmienne.DBServerName, Zmienne.FirmaDatabaseName)
        LoadData(Archiwum)
    End Sub

    ''' <summary>
    ''' Keeps only the first row that matches the flag; with none, _row stays Nothing and every
    ''' company property returns its default. Selecting enAdresTyp.Siedziby at the end makes the
    ''' address properties start on the head-office address.
    ''' </summary>
    Private Sub LoadData(ByVal Archiwum As Boolean)
        Dim dt As DataTable = ADONET.GetQuery(ConnectionString, "SELECT * FROM firma WHERE archiwum=" & IIf(Archiwum, 1, 0), False, "ADO.NET")
        If ADONET.IsRecord(dt) Then
            _row = dt.Rows(0)
        End If
        AdresSet(enAdresTyp.Siedziby)
    End Sub

    ''' <summary>
    ''' Values stored in the rodzaj column: Fizyczna is 1 and Prawna is 0, and the alias members
    ''' share those numbers, so comparisons against any of them behave the same.
    ''' </summary>
    Public Enum enFirmaRodzaj
        Fizyczna = 1
        Prawna = 0
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        OsobaFizyczna = Fizyczna
        ' Values the pay calculation, the PIT declarations and the printouts ask for, added at the end
        prywatna = Fizyczna
    End Enum

#Region "CZĘŚĆ OGÓLNA"

    ''' <summary>
    ''' The one company row read by LoadData; Nothing when the table had no row with the requested
    ''' archiwum flag.
    ''' </summary>
    Private _row As DataRow
    ''' <summary>
    ''' Default indexer that reads any column by name: with no row it returns "" whatever
    ''' CorrectValue is, and a database null becomes CorrectValue through CorrectNull. An unknown
    ''' column name throws inside the Try, is reported through ADONET.ShowError, and yields "".
    ''' </summary>
    Default Public ReadOnly Property Field(ByVal Name As String, Optional ByVal CorrectValue As Object = "") As Object
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Try
                    Return ADONET.CorrectNull(_row(Name), CorrectValue)
                Catch
                    ADONET.ShowError()
                    Return ""
                End Try
            End If
        End Get
    End Property

    ''' <summary>
    ''' Method form of the default indexer, with the same defaults and error handling.
    ''' </summary>
    Public Function DBValue(ByVal Name As String, Optional ByVal CorrectValue As Object = "") As Object
        Return Field(Name, CorrectValue)
    End Function

    Public ReadOnly Property Nazwa() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("nazwa"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Owner data does not come from the firma row. Each access builds a new Kadry and calls
    ''' PracownikWlascicel again, so reading name, surname and PESEL costs three separate lookups.
    ''' This and the next owner properties return their empty value when no owner row is found.
    ''' </summary>
    Public ReadOnly Property Nazwisko() As String
        Get
            Dim Kadry As New Logic.Kadry
            Dim dr As DataRow = Kadry.PracownikWlascicel()
            If dr Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(dr("nazwisko"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Imie() As String
        Get
            Dim Kadry As New Logic.Kadry
            Dim dr As DataRow = Kadry.PracownikWlascicel()
            If dr Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(dr("imie1"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property NazwaSkrocona() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("NAZWA_SKROCONA"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Trims the short name, drops dots and commas, and turns spaces into underscores; for example
    ''' "Abc Sp. z o.o." becomes "Abc_Sp_z_oo". No other characters are replaced.
    ''' </summary>
    Public ReadOnly Property NazwaSkrocona_File() As String
        Get
            Return NazwaSkrocona.Trim.Replace(".", "").Replace(",", "").Replace(" ", "_")
        End Get
    End Property

    ''' <summary>
    ''' With no row the result is Fizyczna (1), but a null rodzaj column gives 0, which is Prawna,
    ''' so the two "missing" cases differ. The Object from CorrectNull is converted to the enum
    ''' implicitly.
    ''' </summary>
    Public ReadOnly Property Rodzaj() As enFirmaRodzaj
        Get
            If _row Is Nothing Then
                Return enFirmaRodzaj.Fizyczna
            Else
                Return ADONET.CorrectNull(_row("rodzaj"), 0)
            End If
        End Get
    End Property

    Public ReadOnly Property Pesel() As String
        Get
            Dim Kadry As New Logic.Kadry
            Dim dr As DataRow = Kadry.PracownikWlascicel()
            If dr Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(dr("Pesel"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the default Date value both when there is no owner row and when DATAURODZ is null.
    ''' </summary>
    Public ReadOnly Property DataUrodzenia() As Date
        Get
            Dim Kadry As New Logic.Kadry
            Dim dr As DataRow = Kadry.PracownikWlascicel()
            If dr Is Nothing Then
                Return Nothing
            Else
                Return ADONET.CorrectNull(dr("DATAURODZ"), Nothing)
            End If
        End Get
    End Property

    Public ReadOnly Property DokRodzaj() As Integer
        Get
            Dim Kadry As New Logic.Kadry
            Dim dr As DataRow = Kadry.PracownikWlascicel()
            If dr Is Nothing Then
                Return 0
            Else
                Return ADONET.CorrectNull(dr("dokrodz"), 0)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing when no owner row exists but "" when the column is null, so callers that
    ''' test for "" only catch the second case.
    ''' </summary>
    Public ReadOnly Property DokNumer() As String
        Get
            Dim Kadry As New Logic.Kadry
            Dim dr As DataRow = Kadry.PracownikWlascicel()
            If dr Is Nothing Then
                Return Nothing
            Else
                Return ADONET.CorrectNull(dr("doknumer"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Nip() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("nip"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Removes hyphens and spaces, so "111-222-33-44" becomes "1112223344"; other separators stay.
    ''' </summary>
    Public ReadOnly Property Nipnorm() As String
        Get
            Return Nip.Replace("-", "").Replace(" ", "").Trim
        End Get
    End Property

    Public ReadOnly Property NipString() As String
        Get
            Return "NIP: " & Nip
        End Get
    End Property

    Public ReadOnly Property Regon() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("regon"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Right-pads with zeros to 14 characters: a nine-digit "123456789" becomes "12345678900000",
    ''' and an empty REGON becomes fourteen zeros. Values of 14 characters or more are returned
    ''' unchanged.
    ''' </summary>
    Public ReadOnly Property Regon14() As String
        Get
            If Regon.Length < 14 Then
                Return Regon & StrDup(14 - Regon.Length, "0")
            Else
                Return Regon
            End If
        End Get
    End Property

    Public ReadOnly Property RegonString() As String
        Get
            Return "REGON: " & Regon
        End Get
    End Property

    ''' <summary>
    ''' Reads the NKP column.
    ''' </summary>
    Public ReadOnly Property NFZ() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("NKP"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Negation of the UprawnionaChorobowe flag that UpdateFirmaUprawnionaDoZasilkow writes. Both a
    ''' missing row and a null flag give True.
    ''' </summary>
    Public ReadOnly Property ZakladDo20osob() As Boolean
        Get
            If _row Is Nothing Then
                Return True
            Else
                Return Not ADONET.CorrectNull(_row("UprawnionaChorobowe"), False)
            End If
        End Get
    End Property

    Public ReadOnly Property Przedstawiciel() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("REPREZENTANT"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' UpdatePitImieNazwisko compares against this and PitNazwisko to skip writes that change
    ''' nothing.
    ''' </summary>
    Public ReadOnly Property PitImie() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("pit_imie"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property PitNazwisko() As String
        Get
            If _row Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_row("pit_nazwisko"), "")
            End If
        End Get
    End Property

#End Region

#Region "ADRES"
    ''' <summary>
    ''' Values stored in the Adresy.typ column. Wszystkie (0) serves as "no type filter" in
    ''' AdresIsEmpty and AdresyCount, and AdresyCount(Wszystkie) leaves out Wspolnika because it
    ''' counts only typ below 10.
    ''' </summary>
    Public Enum enAdresTyp
        Wszystkie = 0
        Siedziby = 1
        Korespondencji = 2
        Zamieszkania = 3
        DzialalnosciGospodarczej = 4
        Wspolnika = 10
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Firma = Siedziby
    End Enum

    ''' <summary>
    ''' The current address row read by all address properties. It is replaced by each AdresSet
    ''' call, including those made inside AdresIsEmpty, AdresSiedzibyInnyNizDzialalnosci and
    ''' AdresyFormaList, so after those calls it points to whatever they selected last.
    ''' </summary>
    Private _adres As DataRow

    ''' <summary>
    ''' With ID 0 this takes the first row of the given type; the query has no ORDER BY, so the row
    ''' chosen among several is up to the database. With a non-zero ID it selects by ID and ignores
    ''' Typ. An empty result makes Rows(0) throw, which both catches turn into Nothing, and the
    ''' address properties then return "".
    ''' </summary>
    Public Sub AdresSet(ByVal Typ As enAdresTyp, Optional ByVal ID As Integer = 0)
        Try
            If ID = 0 Then
                Try
                    _adres = ADONET.GetQuery(ConnectionString, "SELECT TOP 100 PERCENT * FROM Adresy WHERE typ=" & Typ, False, "ADO.NET").Rows(0)
                Catch
                    _adres = Nothing
                End Try
            Else
                _adres = ADONET.GetQuery(ConnectionString, "SELECT TOP 100 PERCENT * FROM Adresy WHERE ID=" & ID, False, "ADO.NET").Rows(0)
            End If
        Catch
            _adres = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Given a type, this reloads the current address for that type before testing, so it changes
    ''' what the address properties return. With the default Wszystkie it only tests the row already
    ''' selected.
    ''' </summary>
    Public ReadOnly Property AdresIsEmpty(Optional ByVal Typ As enAdresTyp = enAdresTyp.Wszystkie) As Boolean
        Get
            If Not Typ = enAdresTyp.Wszystkie Then
                AdresSet(Typ)
            End If
            Return IIf(_adres Is Nothing, True, False)
        End Get
    End Property

    ''' <summary>
    ''' Runs a new query on every access, so results are never cached between calls.
    ''' </summary>
    Public ReadOnly Property AdresyDzialalnosci() As DataTable
        Get
            Return ADONET.GetQuery(ConnectionString, "SELECT TOP 100 PERCENT * FROM Adresy WHERE typ=" & enAdresTyp.DzialalnosciGospodarczej, False, "ADO.NET")
        End Get
    End Property

    ''' <summary>
    ''' Returns False when there are no business addresses or when any one of them matches the head
    ''' office on city, street, house number and flat exactly. It returns True only when none
    ''' matches. The head office is read through a separate Firma instance, and this instance's
    ''' current address is left on the last business address it checked.
    ''' </summary>
    Public ReadOnly Property AdresSiedzibyInnyNizDzialalnosci() As Boolean
        Get
            Dim siedziba As New Firma
            siedziba.AdresSet(enAdresTyp.Siedziby)

            Dim dt As DataTable = AdresyDzialalnosci
            If dt.Rows.Count = 0 Then Return False
            For Each dr As DataRow In dt.Rows
                Dim Returnid As Long = dr("ID")
                AdresSet(enAdresTyp.DzialalnosciGospodarczej, Returnid)

                If Miasto = siedziba.Miasto And _
                    Ulica = siedziba.Ulica And _
                    NrDomu = siedziba.NrDomu And _
                    NrLokalu = siedziba.NrLokalu Then

                    Return False
                End If
            Next
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Builds an id/name list of the head-office and business addresses for selection. Each name is
    ''' "kod miasto, ulica nrdomu nrmieszkania" with nulls as empty text, so an address without a
    ''' flat number ends in a trailing space.
    ''' </summary>
    Public ReadOnly Property AdresyDzialalnosciNames() As DataTable
        Get
            'Pobranie adresów działalności gospodarczej
            Dim dt As New DataTable("adresy")
            dt.Columns.Add("id", GetType(Long))
            dt.Columns.Add("name", GetType(String))

            Dim dr As DataRow, dr2 As DataRow

            Dim SQL As String = "SELECT TOP 100 PERCENT * FROM Adresy WHERE typ=" & enAdresTyp.Siedziby
            SQL &= " or typ=" & enAdresTyp.DzialalnosciGospodarczej
            Dim dt2 As DataTable = ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
            For Each dr In dt2.Rows
                dr2 = dt.NewRow

                dr2(0) = dr("id")
                dr2(1) = ADONET.CorrectNull(dr("kod"), "") & " " & _
                        ADONET.CorrectNull(dr("miasto"), "") & ", " & _
                        ADONET.CorrectNull(dr("ulica"), "") & " " & _
                        ADONET.CorrectNull(dr("nrdomu"), "") & " " & _
                        ADONET.CorrectNull(dr("nrmieszkania"), "")

                dt.Rows.Add(dr2)
            Next
            Return dt
        End Get
    End Property

    ''' <summary>
    ''' Counts by fetching the matching ids and taking the row count. Wszystkie counts every type
    ''' below Wspolnika, and any other value counts that type only.
    ''' </summary>
    Public ReadOnly Property AdresyCount(Optional ByVal Typ As enAdresTyp = enAdresTyp.Wszystkie) As Integer
        Get
            Dim SQL As String = "SELECT id FROM Adresy"
            Select Case Typ
                Case enAdresTyp.Wszystkie
                    SQL &= " WHERE typ<" & enAdresTyp.Wspolnika
                Case Else
                    SQL &= " WHERE typ=" & Typ
            End Select
            Return ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET").Rows.Count
        End Get
    End Property

    Public ReadOnly Property AdresID() As Integer
        Get
            If _adres Is Nothing Then
                Return 0
            Else
                Return ADONET.CorrectNull(_adres("ID"), 0)
            End If
        End Get
    End Property

    Public ReadOnly Property AdresStatus() As Integer
        Get
            If _adres Is Nothing Then
                Return 0
            Else
                Return ADONET.CorrectNull(_adres("Status"), 0)
            End If
        End Get
    End Property

    Public ReadOnly Property Miasto() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("miasto"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Kod() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("kod"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Poczta() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("Poczta"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Powiat() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("Powiat"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Wojewodztwo() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("Wojewodztwo"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property GminaDzielnica() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("GminaDzielnica"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property GminaKOD() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("GMINA_KOD"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property SkrytkaPocztowa() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("SkrytkaPoczt"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Ulica() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("ulica"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property NrDomu() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("nrdomu"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property NrLokalu() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("nrmieszkania"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Telefon() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("Telefon"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Fax() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("Fax"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property Email() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("Email"), "")
            End If
        End Get
    End Property

    ''' <summary>
    ''' The "ul. " prefix appears only when a street is set: Ulica "Polna", NrDomu "5" and NrLokalu
    ''' "2" give "ul. Polna 5/2", and without a street the result is "5/2".
    ''' </summary>
    Public ReadOnly Property AdresPart1() As String
        Get
            Dim ret As String = ""
            If Ulica <> "" Then ret = "ul. " & Ulica & " "
            ret = ret & NrDomu
            If NrLokalu <> "" Then ret = ret & "/" & NrLokalu
            Return ret
        End Get
    End Property

    Public ReadOnly Property AdresPart2() As String
        Get
            Return Kod & " " & Miasto
        End Get
    End Property

    ''' <summary>
    ''' Postcode and city come first, for example "00-001 Miasto, ul. Polna 5/2". With no current
    ''' address the result is " , ".
    ''' </summary>
    Public ReadOnly Property Adres() As String
        Get
            Return AdresPart2() & ", " & AdresPart1()
        End Get
    End Property

    ''' <summary>
    ''' A null kraj column defaults to "Polska", but a missing address row gives "".
    ''' </summary>
    Public ReadOnly Property Kraj() As String
        Get
            If _adres Is Nothing Then
                Return ""
            Else
                Return ADONET.CorrectNull(_adres("kraj"), "Polska")
            End If
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Reads us_id straight from _row without the Nothing check the other properties make, so it
    ''' needs a loaded company row. A null us_id is passed on as 0.
    ''' </summary>
    Public ReadOnly Property UrzadSkarbowy() As CalritixCommon.structUrzadSkarbowy
        Get
            Dim Biznes As New CalritixCommon
            Dim Record As CalritixCommon.structUrzadSkarbowy = Biznes.UrzadSkarbowy(ADONET.CorrectNull(_row("us_id"), 0))
            Return Record
        End Get
    End Property

    ''' <summary>
    ''' Makes sure the firma table is not empty by inserting a current row with a placeholder name
    ''' and zero flags. _row is not reloaded, so this instance keeps returning defaults until a new
    ''' Firma is created.
    ''' </summary>
    Public Sub TestIsFirmaCreated()
        Dim SQL As String = "SELECT * FROM firma"
        Dim dt As DataTable = ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        If dt.Rows.Count = 0 Then
            MsgBox("Nie znaleziono danych firmy, tworzę dane", MsgBoxStyle.Critical)
            SQL = "INSERT INTO firma (archiwum,nazwa,RODZAJ,JednBudzet,JednPozaBudzet) VALUES (0,'bez nazwy',0,0,0)"
            ADONET.ExecuteQuery(ConnectionString, SQL, False)
        End If
    End Sub

#Region "CZĘŚĆ RACHUNKÓW BANKOWYCH"

    ''' <summary>
    ''' Only 0, 1 and 2 are stored in FIRMAKONTA.status. Values 3, 4 and 5 are filter selectors that
    ''' only RachunkiBankowe understands.
    ''' </summary>
    Public Enum enRachunkiTyp
        Otwarte = 0
        Nowe = 1
        DoUsuniecia = 2
        NoweOrazDoUsuniecia = 3
        Wszystkie = 4
        OtwarteiNowe = 5
        ' The accounts the employees' transfers go from: the open ones
        PrzeliewyPrac = 0
    End Enum

    ''' <summary>
    ''' The third column is unnamed. Status 0 and 1 get their own labels, and any other status shows
    ''' the closing label.
    ''' </summary>
    Public ReadOnly Property RachunkiBankoweForm() As DataTable
        Get
            Dim SQL As String = "SELECT id,NR_KONTA,"
            SQL &= "(CASE WHEN status=0 THEN 'W użyciu' ELSE (CASE WHEN status=1 THEN 'Otwierany' ELSE 'Zamykany' END) END)"
            SQL &= "FROM FIRMAKONTA"
            Return ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        End Get
    End Property

    ''' <summary>
    ''' A new account is stored as pending (status 1) rather than open. Like RachunekBankowyDelete,
    ''' it then calls UstawKoniecznoscZUS with "ZBA" and zeros, so every change to the account list
    ''' passes through that call.
    ''' </summary>
    Public Sub RachunekBankowyAdd(ByVal Numer As String)
        Dim SQL As String = "INSERT INTO FIRMAKONTA (NR_KONTA,status) VALUES ('" & Replace(Numer, "'", "''") & "',1)"
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
        Dim zus As New Logic.ZUS
        zus.UstawKoniecznoscZUS("ZBA", 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Deletion only marks the row with status 2; RachunkiBankoweDeleteChanges removes it later.
    ''' </summary>
    Public Sub RachunekBankowyDelete(ByVal ID As Long)
        Dim SQL As String = "UPDATE FIRMAKONTA SET status=" & enRachunkiTyp.DoUsuniecia & " WHERE id=" & ID
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
        Dim zus As New Logic.ZUS
        zus.UstawKoniecznoscZUS("ZBA", 0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Settles pending changes: accounts with status 1 become open, then rows with status 2 are
    ''' removed. The second statement runs regardless of the first.
    ''' </summary>
    Public Sub RachunkiBankoweDeleteChanges()
        Dim SQL As String = "UPDATE FIRMAKONTA SET status=" & enRachunkiTyp.Otwarte & " WHERE status=" & enRachunkiTyp.Nowe
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
        SQL = "DELETE FROM FIRMAKONTA WHERE status=" & enRachunkiTyp.DoUsuniecia
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
    End Sub

    ''' <summary>
    ''' Wszystkie adds no filter, NoweOrazDoUsuniecia takes every non-open status, and OtwarteiNowe
    ''' takes statuses 0 and 1. Every other member filters on its own value, so Otwarte and
    ''' PrzeliewyPrac both select status 0.
    ''' </summary>
    Public ReadOnly Property RachunkiBankowe(ByVal Status As enRachunkiTyp) As DataTable
        Get
            Dim SQL As String = "SELECT * FROM FIRMAKONTA"
            Select Case Status
                Case enRachunkiTyp.Wszystkie
                Case enRachunkiTyp.NoweOrazDoUsuniecia
                    SQL &= " WHERE status<>0"
                Case enRachunkiTyp.OtwarteiNowe
                    SQL &= " WHERE status=" & enRachunkiTyp.Nowe & " or status=" & enRachunkiTyp.Otwarte
                Case Else
                    SQL &= " WHERE status=" & Status
            End Select
            Return ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Sets up the editor to load the current row and save with one batch. The batch removes the
    ''' old archive row, copies rodzaj, nip, regon and both names of the current row into a new
    ''' archiwum=1 row, and only then runs the parameterised UPDATE. Because of that order, the
    ''' archive holds the values as they were before the edit, and Firma(True) reads them back.
    ''' </summary>
    Public Sub FirmaFillManager(ByVal Manager As Controls.dsTextBoxManager)
        Dim SQL As String
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "firma"
            .SqlSelect = "SELECT * FROM firma WHERE archiwum=0"

            SQL = "DELETE FROM firma WHERE archiwum=1" & vbCrLf
            SQL &= "INSERT INTO firma (archiwum,rodzaj,nip,regon,NAZWA_SKROCONA,nazwa) SELECT 1,rodzaj,nip,regon,NAZWA_SKROCONA,nazwa FROM firma WHERE archiwum=0" & vbCrLf
            SQL &= "UPDATE firma SET RODZAJ=@RODZAJ ,NAZWA=@NAZWA ,NAZWA_SKROCONA=@NAZWA_SKROCONA ,REPREZENTANT=@REPREZENTANT ,NIP=@NIP ,REGON=@REGON ,EKD=@EKD ,NKP=@NKP ,US_ID=@US_ID ,DATAROZPDZIAL=@DATAROZPDZIAL ,PodlegaRejestr=@PodlegaRejestr ,REJESTR_NAZWA=@REJESTR_NAZWA ,REJESTR_ORGAN=@REJESTR_ORGAN ,REJESTR_DATA=@REJESTR_DATA ,REJESTR_NUMER=@REJESTR_NUMER ,DZIALALSC=@DZIALALSC ,SAD=@SAD ,KOMISJA=@KOMISJA ,JednBudzet=@JednBudzet ,JednPozaBudzet=@JednPozaBudzet ,OrganZalozycielski=@OrganZalozycielski ,DataObowZus=@DataObowZus ,PracChron_Status=@PracChron_Status ,PracChron_DataOtrzym=@PracChron_DataOtrzym ,PracChron_DataUtraty=@PracChron_DataUtraty ,TelefonTrans=@TelefonTrans ,BiurRach_Nip=@BiurRach_Nip ,BiurRach_Regon=@BiurRach_Regon ,BiurRach_Nazwaskr=@BiurRach_Nazwaskr ,UprawnienieKod=@UprawnienieKod ,UprawnienieNumer=@UprawnienieNumer ,UprawnienieOrgan=@UprawnienieOrgan ,UprawnienieData=@UprawnienieData ,AdresyDzialalnosci=@AdresyDzialalnosci ,UprawnionaChorobowe=@UprawnionaChorobowe ,WYREJ_KOD=@WYREJ_KOD ,WYREJ_DATA=@WYREJ_DATA ,KOD_PRZES_DEK=@KOD_PRZES_DEK ,naglowek_dok=@naglowek_dok ,KRS_NUMER=@KRS_NUMER ,symbol=@symbol ,pit_imie=@pit_imie ,pit_nazwisko=@pit_nazwisko ,zpchr_typ=@zpchr_typ ,PFRONNrrejestru=@PFRONNrrejestru ,kodformaprawna=@kodformaprawna ,kodszczegolowaformaprawna=@kodszczegolowaformaprawna ,kodformawlasnosci=@kodformawlasnosci ,kodwielkoscpracodawcy=@kodwielkoscpracodawcy WHERE archiwum=0 "
            .SqlUpdate = SQL

        End With
    End Sub

    ''' <summary>
    ''' Builds a fixed list of 43 rows: head office, correspondence and residence (ids 1 to 3), then
    ''' 40 business slots whose ids are "4" plus a two-digit number, so slot 7 becomes 407 and slot
    ''' 12 becomes 412. Slot i is filled when at least i business addresses exist and holds the id
    ''' of the i-th one in query order; any beyond 40 are not listed. The parameterless AdresIsEmpty
    ''' calls depend on the AdresSet just before them, and the current address ends on the residence
    ''' address.
    ''' </summary>
    Public Function AdresyFormaList() As DataTable
        Dim dt As New DataTable("adresy")
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("Typ", GetType(String))
        dt.Columns.Add("Status", GetType(String))
        dt.Columns.Add("RecID", GetType(Long))
        Dim dr As DataRow = dt.NewRow
        dr(0) = 1
        dr(1) = "Siedziby"
        AdresSet(enAdresTyp.Siedziby)
        If Not AdresIsEmpty Then
            dr(2) = "Wypełniony"
            dr(3) = AdresID
        Else
            dr(2) = "Brak"
            dr(3) = 0
        End If
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = 2
        dr(1) = "Do korespondencji"
        AdresSet(enAdresTyp.Korespondencji)
        If Not AdresIsEmpty Then
            dr(2) = "Wypełniony"
            dr(3) = AdresID
        Else
            dr(2) = "Brak"
            dr(3) = 0
        End If
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = 3
        dr(1) = "Zamieszkania"
        AdresSet(enAdresTyp.Zamieszkania)
        If Not AdresIsEmpty Then
            dr(2) = "Wypełniony"
            dr(3) = AdresID
        Else
            dr(2) = "Brak"
            dr(3) = 0
        End If
        dt.Rows.Add(dr)

        Dim adresy As DataTable = AdresyDzialalnosci

        Dim cc As Integer = adresy.Rows.Count
        For i As Integer = 1 To 40
            dr = dt.NewRow
            dr(0) = "4" & IIf(i < 10, "0", "") & i
            dr(1) = "Działalności gospodarczej " & i
            If cc >= i Then
                dr(2) = "Wypełniony"
                dr(3) = adresy.Rows(i - 1)("id")
            Else
                dr(2) = "Brak"
                dr(3) = 0
            End If
            dt.Rows.Add(dr)
        Next
        Return dt
    End Function

    Public Sub FirmaFillAdresyManager(ByVal Manager As Controls.dsTextBoxManager)
        With Manager
            .ConnectionString = ConnectionString
            .TableName = "firma"
            .SqlSelect = "SELECT * FROM adresy WHERE id=@id "
            .SqlInsert = "INSERT INTO adresy (KOD,MIASTO,GMINADZIELNICA,POWIAT,ULICA,NRDOMU,NRMIESZKANIA,TELEFON,FAX,WOJEWODZTWO,POCZTA,typ,GMINA_KOD,kraj) VALUES (@KOD ,@MIASTO ,@GMINADZIELNICA ,@POWIAT ,@ULICA ,@NRDOMU ,@NRMIESZKANIA ,@TELEFON ,@FAX ,@WOJEWODZTWO ,@POCZTA ,@typ ,@GMINA_KOD ,@KRAJ )"
            .SqlUpdate = "UPDATE adresy SET KOD=@KOD ,MIASTO=@MIASTO ,GMINADZIELNICA=@GMINADZIELNICA ,POWIAT=@POWIAT ,ULICA=@ULICA ,NRDOMU=@NRDOMU ,NRMIESZKANIA=@NRMIESZKANIA ,TELEFON=@TELEFON ,FAX=@FAX ,WOJEWODZTWO=@WOJEWODZTWO ,POCZTA=@POCZTA ,typ=@typ ,GMINA_KOD=@GMINA_KOD ,KRAJ=@KRAJ WHERE ID=@id "
            .SqlDelete = "DELETE FROM adresy WHERE id=@id "

            Dim par As SqlClient.SqlParameter

            par = New SqlClient.SqlParameter("@id", 0)
            .ParameterCollection.Add(par)
            par = New SqlClient.SqlParameter("@typ", 0)
            .ParameterCollection.Add(par)
        End With
    End Sub

    ''' <summary>
    ''' Opens a connection just to read its DataSource, which is the server named in the connection
    ''' string, then closes it.
    ''' </summary>
    Public Function DatabaseName() As String
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection(ConnectionString)
        conn.Open()
        Dim sname As String = conn.DataSource
        conn.Close()
        Return sname
    End Function

    ''' <summary>
    ''' Skips the write when both values equal those in _row. _row is not refreshed afterwards, so
    ''' later calls on this instance still compare against the values loaded at construction.
    ''' </summary>
    Public Sub UpdatePitImieNazwisko(ByVal Imie As String, ByVal Nazwisko As String)
        If Imie = PitImie And Nazwisko = PitNazwisko Then Exit Sub

        Dim SQL As String = "UPDATE firma SET "
        SQL &= "pit_imie='" & Replace(Imie, "'", "''") & "',pit_nazwisko='" & Replace(Nazwisko, "'", "''") & "' "
        SQL &= "WHERE archiwum=0"
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it sets the flag on the current and the archived row
    ''' alike.
    ''' </summary>
    Public Sub UpdateFirmaUprawnionaDoZasilkow(ByVal value As Boolean)
        Dim SQL As String = "UPDATE firma SET UprawnionaChorobowe=" & IIf(value, 1, 0)
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
    End Sub

#Region "ZAPIS DEKLARACJI"
    ''' <summary>
    ''' One deklaracje row. Pola holds the declaration fields as "key=value" pairs joined by "#", as
    ''' written by DeklaracjaArrayToString.
    ''' </summary>
    Public Structure structDeklaracjaPIT
        Public ID As Long
        Public TYP As String
        Public Wersja As Integer
        Public Rok As Integer
        Public Miesiac As Integer
        Public ForPracID As Long
        Public Pola As String

        ''' <summary>
        ''' "P1=5#P2=#P3" gives P1 "5", P2 "" and P3 "", because a missing "=" part is caught and
        ''' left as "". A value containing "=" keeps only the text before its second "=". A repeated
        ''' key makes Hashtable.Add throw, and a Nothing Pola fails at Split.
        ''' </summary>
        Public Function PolaHashTable() As Hashtable
            Dim pol() As String = Pola.Split("#")
            Dim ht As New Hashtable

            Dim nazwa As String
            Dim wartosc As String
            For i As Integer = 0 To pol.Length - 1
                nazwa = pol(i).Split("=")(0)
                wartosc = ""
                Try
                    wartosc = pol(i).Split("=")(1)
                Catch
                End Try
                ht.Add(nazwa, wartosc)
            Next

            Return ht
        End Function

        ''' <summary>
        ''' Parses Pola anew on each call. A missing key makes the Hashtable return Nothing rather
        ''' than "", and the Catch covers only failures while parsing.
        ''' </summary>
        Public Function PolaFieldValue(ByVal Number As Integer) As String
            Try
                Return PolaHashTable()("P" & Number)
            Catch
                Return ""
            End Try
        End Function
    End Structure

    ''' <summary>
    ''' Works as a replace: any declaration with the same type, year, month and employee is deleted
    ''' before the insert. Mies 0 and ForPracID 0 mark yearly and company-wide declarations. Wersja
    ''' is not part of that key, so saving another version overwrites the previous one.
    ''' </summary>
    Public Sub DeklaracjaPITSave(ByVal Typ As String, ByVal Wersja As Integer, ByVal Pola As Hashtable, _
                                 ByVal Rok As Integer, Optional ByVal Mies As Integer = 0, Optional ByVal ForPracID As Long = 0)
        Dim SQL As String

        SQL = "DELETE FROM deklaracje WHERE "
        SQL &= "typ='" & Replace(Typ, "'", "''") & "' and "
        SQL &= "rok=" & Rok & " and "
        SQL &= "miesiac=" & Mies & " and "
        SQL &= "forpracid=" & ForPracID
        ADONET.ExecuteQuery(ConnectionString, SQL, False)

        SQL = "INSERT INTO deklaracje (typ,wersja,rok,miesiac,forpracid,pola) VALUES ("
        SQL &= "'" & Replace(Typ, "'", "''") & "',"
        SQL &= Wersja & ","
        SQL &= Rok & ","
        SQL &= Mies & ","
        SQL &= ForPracID & ","
        SQL &= "'" & Replace(DeklaracjaArrayToString(Pola), "'", "''") & "')"
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
    End Sub

    ''' <summary>
    ''' Writes each entry as "key=value#" and cuts the last "#". The order follows Hashtable
    ''' enumeration, not insertion. An empty table makes Substring(0, -1) throw, and keys or values
    ''' containing "#" or "=" do not read back the same through PolaHashTable.
    ''' </summary>
    Private Function DeklaracjaArrayToString(ByVal ht As Hashtable) As String
        Dim e As IDictionaryEnumerator = ht.GetEnumerator
        Dim ret As String = ""
        e.Reset()
        While e.MoveNext
            ret &= e.Key & "=" & e.Value & "#"
        End While
        ret = ret.Substring(0, ret.Length - 1)
        Return ret
    End Function

    ''' <summary>
    ''' Uses the first id matching the same key DeklaracjaPITSave replaces on. With none it returns
    ''' an empty structure whose ID is 0 and whose Pola is Nothing.
    ''' </summary>
    Public Function DeklaracjaPITGet(ByVal Typ As String, ByVal Rok As Integer, Optional ByVal Mies As Integer = 0, Optional ByVal ForPracID As Long = 0) As structDeklaracjaPIT
        Dim SQL As String

        SQL = "SELECT id FROM deklaracje WHERE "
        SQL &= "typ='" & Replace(Typ, "'", "''") & "' and "
        SQL &= "rok=" & Rok & " and "
        SQL &= "miesiac=" & Mies & " and "
        SQL &= "forpracid=" & ForPracID

        Dim dt As DataTable = ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        If dt.Rows.Count > 0 Then
            Return DeklaracjaPITGet(CLng(dt.Rows(0)(0)))
        Else
            Dim tmp As New structDeklaracjaPIT
            Return tmp
        End If
    End Function

    ''' <summary>
    ''' Expects the row to exist: Rows(0) throws for an unknown ID. Each column is converted
    ''' implicitly to its field type.
    ''' </summary>
    Public Function DeklaracjaPITGet(ByVal ID As Long) As structDeklaracjaPIT
        Dim dr As DataRow = ADONET.GetQuery(ConnectionString, "SELECT * FROM deklaracje WHERE id=" & ID, False, "ADO.NET").Rows(0)
        Dim dz As structDeklaracjaPIT
        dz.ID = dr("id")
        dz.TYP = dr("typ")
        dz.Wersja = dr("wersja")
        dz.Rok = dr("rok")
        dz.Miesiac = dr("miesiac")
        dz.ForPracID = dr("forpracid")
        dz.Pola = dr("pola")
        Return dz
    End Function

    ''' <summary>
    ''' Names employees from the personnel database through a three-part name built from
    ''' Zmienne.DatabaseName. Because of the LEFT JOIN, company-wide declarations (forpracid 0) keep
    ''' a null name. An empty Typ lists the fixed set of PIT and IFT types, sorted by year and
    ''' month.
    ''' </summary>
    Public Function DeklaracjaPITList(ByVal Typ As String, ByVal Rok As Integer) As DataTable
        Dim sdbo As String = Zmienne.DatabaseName & ".dbo."
        Dim SQL As String = "SELECT deklaracje.id,typ,wersja,rok,miesiac,p.nazwisko + ' ' + p.imie1 "
        SQL &= " FROM deklaracje LEFT JOIN "
        SQL &= sdbo & "pracownicy as p ON deklaracje.forpracid=p.id "
        SQL &= "WHERE Rok = " & Rok
        If Typ.Length > 0 Then
            SQL &= " and typ='" & Replace(Typ, "'", "''") & "'"
        Else
            SQL &= " and typ IN ('pit4','pit11','pit40','pit2','pit4r','pit8ar','ift1r')"
        End If
        SQL &= " ORDER BY rok,miesiac"
        Dim dt As DataTable = ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        Return dt
    End Function

    ''' <summary>
    ''' Removes one declaration by id. No other table is touched.
    ''' </summary>
    Public Sub DeklaracjaPITDelete(ByVal ID As Long)
        Dim SQL As String = "DELETE FROM deklaracje WHERE id=" & ID
        ADONET.ExecuteQuery(ConnectionString, SQL, False)
    End Sub
#End Region

End Class
