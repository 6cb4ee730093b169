' Issues ZUS declarations. It records in the zus_dok table which document types are due, and on
' request produces them either through ZUSXML or as a .kdu text file written here.
' GenerateDeclariationForPrac and GenerateDeclariationForGroup fill PracIdSql with employee IDs
' and then call CreateKEDU, which sets the report year and month, loads that month's financial
' constants and chooses the output route. On the .kdu route the module fields carry state between
' routines: Plik is open while the Fill_ routines run, _Osoby and _Osoba hold the employees being
' reported, and _ZusDok holds the pending zus_dok row. The Fill_ routines must run in order:
' prolog, document start, blocks, document end, closing tags.
Option Explicit On
Imports Lanlerix.Kadry
Imports System.IO
Imports Lanlerix
Imports Lanlerix.Common

Partial Public Class ZUS
    Inherits BaseLogic

    '----------------- Stale Modulu -------------------------
    Private Const WyborPracownikow = -1

    ''' <summary>
    ''' Collects the types whose .kdu file was deleted for having nothing to report, each followed
    ''' by a comma, for example "RZA,". CreateKEDU clears it at the start and appends it to RetMsg
    ''' at the end.
    ''' </summary>
    Private _EmptyList As String = ""

    Private CommonConnectionString As String

    Private Const ZPA As String = "ZPA"
    Private Const ZFA As String = "ZFA"
    Private Const ZIPA As String = "ZIPA"
    Private Const ZWPA As String = "ZWPA"
    Private Const ZBA As String = "ZBA"
    Private Const ZAA As String = "ZAA"
    Private Const ZUA As String = "ZUA"
    Private Const ZZA As String = "ZZA"
    Private Const ZIUA As String = "ZIUA"
    Private Const ZCNA As String = "ZCNA"
    Private Const ZCZA As String = "ZCZA"
    Private Const ZWUA As String = "ZWUA"
    Private Const RCA As String = "RCA"
    Private Const RNA As String = "RNA"
    Private Const RZA As String = "RZA"
    Private Const DRA As String = "DRA"
    Private Const RSA As String = "RSA"
    Private Const ZSWA As String = "ZSWA"
    Private Const Pusty As String = "PUSTY"
    Private Const SP = " "
    Private Const x = "X"

    Private Const DanePoprzednie As Integer = 0
    Private Const DaneAktualne As Integer = 1
    Private Const DaneNorm As Integer = 2
    ''' <summary>
    ''' Financial constants loaded by StaleInit for the report month and read through the default
    ''' property StalaGetWartosc.
    ''' </summary>
    Private _htStale As Hashtable
    ''' <summary>
    ''' Opened by CreateKEDU before Fill_PROLOG and closed after Fill_ENDKEDU, so it is only valid
    ''' while the Fill_ routines run.
    ''' </summary>
    Private Plik As StreamWriter
    Private IdentRaportu As String
    ''' <summary>
    ''' Report year and month, set by CreateKEDU before StaleInit uses them to pick the constants'
    ''' month.
    ''' </summary>
    Private privROK As Integer
    Private privMIES As Integer
    Private TypDokumentu As String
    Private DataNadania As DateTime
    Private DataWypelnienia As DateTime ''prawdopodobnie nie ta data.
    ''' <summary>
    ''' Text placed inside "IN (...)" queries. For one employee it is "(5)" for PracID 5, giving
    ''' "WHERE id IN ((5))". For a group it is the list built by Kadry.
    ''' </summary>
    Private PracIdSql As String
    Private _Firma As Firma
    Private _Osoby As DataTable
    ''' <summary>
    ''' Employee whose document is being written. It is replaced on each loop pass and read by
    ''' Fill_ZCNA and Fill_ZCZA through its ID.
    ''' </summary>
    Private _Osoba As Kadry.cPracownik
    ''' <summary>
    ''' Pending zus_dok row for the current type. Nothing here makes CreateKEDU write no document
    ''' and delete the file.
    ''' </summary>
    Private _ZusDok As DataRow

    Private _PlaceLogic As New Place
    Private _CzasPracyLogic As New CzasPracy
    Private UZkwoty As Place.structUmowaZlecenieWynagrodzenie

    '-----------Indykator postepu-------------
    Dim Message As frmMessage
    ''' <summary>
    ''' Progress percentage. MessageStep is 100 divided by the employee count, so 4 employees give
    ''' steps of 25 and statuses 25, 50, 75 and 100.
    ''' </summary>
    Dim MessageZaawansowanie As Double = 0
    Dim MessageStep As Double = 0

    Private PodstawaZdrowotnaDlaWychowawczego As Decimal = 420

    Private _Okresy As DataTable
    Private _OkresyOrygOkres As Boolean

    '------------------------------------- Konstruktor
    Public Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub
    ''' <summary>
    ''' Marks a document of type Typ as due. It replaces the zus_dok row for that type with wystaw=1
    ''' and bylo=0, and for some types also sets flag columns on the employee's pracownicy row.
    ''' </summary>
    Public Sub UstawKoniecznoscZUS(ByVal Typ As String, Optional ByVal P1 As Long = 0, Optional ByVal P2 As Long = 0, Optional ByVal P3 As Long = 0, Optional ByVal PracID As Long = 0)

        Dim _DanePracownika(2) As Long
        Dim tb As DataTable

        Dim Ini As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        ' The reminder appears only while the zus.message setting reads as true. Choosing Cancel
        ' stores False, so the reminder stops for later calls too.
        If Ini.GetVariable("program", "zus.message", "") Then
            If MsgBox("Działanie to pociąga za sobą konieczność wystawienia dokumentu:" _
            & vbNewLine & "ZUS " & Typ & vbNewLine & vbNewLine _
            & "Anuluj - nie pokazuj więcej tego typu komunikatów", _
                          MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Komunikat ZUS") = MsgBoxResult.Cancel Then

                Ini.SetVariable("program", "zus.message", False)

            End If
        End If

        ' The existing row supplies defaults for parameters passed as 0.
        tb = ADONET.GetQuery(ConnectionString, "SELECT * FROM zus_dok WHERE typ='" & Typ & "'", False, "ADO.NET")

        If tb.Rows.Count > 0 Then
            _DanePracownika(0) = tb.Rows(0)("p1")
            _DanePracownika(1) = tb.Rows(0)("p2")
            _DanePracownika(2) = tb.Rows(0)("p3")

        End If
        tb.Dispose()

        ' A zero argument keeps the stored value: a stored p1 of 7 and P1=0 give 7, while P1=3
        ' gives 3. With no stored row the array stays 0, so 0 is written.
        If P1 = 0 Then P1 = _DanePracownika(0)
        If P2 = 0 Then P2 = _DanePracownika(1)
        If P3 = 0 Then P3 = _DanePracownika(2)


        ' Deleting before inserting keeps at most one zus_dok row per type.
        ADONET.ExecuteQuery(ConnectionString, "DELETE FROM zus_dok WHERE typ='" & Typ & "'", False)

        ADONET.ExecuteQuery(ConnectionString, "INSERT INTO zus_dok (typ,wystaw,p1,p2,p3,bylo)" _
        & " VALUES ('" & Typ & "',1," & P1 & "," & P2 & "," & P3 & ",0)", False)

        Try
            Select Case Typ
                ' Registering ZUA also makes a ZZA document due with the same parameters. It sets
                ' ZUA_W and ZZA_W to 1 and stores P3 in ZUA_R and ZZA_R for employee PracID.
                Case ZUA
                    ADONET.ExecuteQuery(ConnectionString, "DELETE FROM zus_dok WHERE typ='ZZA'", False)
                    ADONET.ExecuteQuery(ConnectionString, "INSERT INTO zus_dok (typ,wystaw,p1,p2,p3,bylo)" _
                    & " VALUES ('ZZA',1," & P1 & "," & P2 & "," & P3 & ",0)", False)

                    ADONET.ExecuteQuery(ConnectionString, "UPDATE pracownicy SET " & Typ &
                                        "_W=1," & Typ & "_R=" & P3 & " WHERE id=" & PracID, False)

                    ADONET.ExecuteQuery(ConnectionString, "UPDATE pracownicy SET " & ZZA &
                                                    "_W=1," & ZZA & "_R=" & P3 & " WHERE id=" & PracID, False)
                Case ZIPA
                    ADONET.ExecuteQuery(ConnectionString, "DELETE FROM zus_dok WHERE typ='" & Typ & "'", False)
                    ADONET.ExecuteQuery(ConnectionString, "INSERT INTO zus_dok (typ,wystaw,p1,p2,p3,bylo)" _
                    & " VALUES ('" & Typ & "',1," & P1 & "," & P2 & "," & P3 & ",0)", False)

                ' These types set the employee's _W flag and store P3 in the _R column. The column
                ' names are built from the type, for example ZIUA_W and ZIUA_R.
                Case ZWUA, ZIUA
                    ADONET.ExecuteQuery(ConnectionString, "UPDATE pracownicy SET " & Typ &
                                        "_W=1," & Typ & "_R=" & P3 & " WHERE id=" & PracID, False)


                ' These types only set the _W flag. CreateKEDU clears it again once the employee's
                ' document is written.
                Case ZCNA, ZCZA
                    ADONET.ExecuteQuery(ConnectionString, "UPDATE pracownicy SET " & Typ & "_W=1" &
                                    " WHERE id=" & PracID, False)
            End Select

        Catch
            ' Only errors raised inside the Select reach this message. Failures in the earlier
            ' queries propagate to the caller.
            MsgBox("blad  - nIe obsluzona baza zus_dok")
        End Try

    End Sub

    ''' <summary>
    ''' Produces a declaration for one employee. The year and month come from Data, and the full
    ''' current date and time becomes the filing date.
    ''' </summary>
    Function GenerateDeclariationForPrac(ByVal TypDeklaracji As String, ByVal Identyfikator As String, ByVal PracID As Long, ByVal Data As DateTime, ByRef RetMsg As String) As Boolean
        PracIdSql = "(" & PracID & ")"

        Dim CmnDane As New Common

        Dim Sciezka As String = CmnDane.GetExportPath()
        Return CreateKEDU(Sciezka, TypDeklaracji, Now, Data.Year, Data.Month, Identyfikator, RetMsg)
    End Function


    ''' <summary>
    ''' Same as GenerateDeclariationForPrac for all employees of a group, but it passes today's date
    ''' without the time.
    ''' </summary>
    Function GenerateDeclariationForGroup(ByVal TypDeklaracji As String, ByVal Identyfikator As String, ByVal GroupID As Long, ByVal Data As DateTime, ByRef RetMsg As String) As Boolean
        Dim Kadry As New Kadry

        PracIdSql = Kadry.GetSqlPracownicyIDFromGroup(GroupID, "id", False, False)

        Dim CmnDane As New Common

        Dim Sciezka As String = CmnDane.GetExportPath()
        Return CreateKEDU(Sciezka, TypDeklaracji, Now.Date, Data.Year, Data.Month, Identyfikator, RetMsg)


    End Function

    ''' <summary>
    ''' Returns a financial constant from the table StaleInit loaded, so values match the month of
    ''' the most recent CreateKEDU call.
    ''' </summary>
    Default Friend ReadOnly Property StalaGetWartosc(ByVal Stala As Place.enStaleFinansowe) As Decimal

        Get
            Return _PlaceLogic.StalaFinansowaGet(Stala, _htStale, 0)
        End Get

    End Property

    Private Sub StaleInit()
        ' Loads constants valid on the first day of the report month. For month 3 the date is day
        ' 1 of month 3 of privROK.
        _htStale = _PlaceLogic.StaleFinansoweGetHT(False, DateSerial(privROK, privMIES, 1))
    End Sub

#Region "kody"

    ''' <summary>
    ''' Builds one declaration of type Typ and returns False only when the .kdu file cannot be
    ''' opened. A file deleted for being empty still returns True and is reported only through
    ''' RetMsg.
    ''' </summary>
    Private Function CreateKEDU(ByVal PlikSciezka As String, ByVal Typ As String,
                                                   ByVal nDataNadania As DateTime,
                                                   ByVal Rok As Integer, ByVal Mies As Integer,
                                                   ByVal IdentDek As String, ByRef RetMsg As String) As Boolean

        ' The progress form is closed on each return path below.
        Message = New frmMessage
        MessageZaawansowanie = 0

        Message.ShowMessage("Obliczanie deklaracji ZUS [" & Typ & "]", 0)

        _EmptyList = ""

        privROK = Rok
        privMIES = Mies
        IdentRaportu = IdentDek
        DataNadania = nDataNadania
        DataWypelnienia = nDataNadania

        StaleInit()

        Dim BEZ_PRACOWNIKOW As Boolean = False
        Dim WynikCreateXML As Boolean = True

        ' These types are produced entirely by ZUSXML, which receives this instance and PracIdSql.
        ' Only types not listed here, such as RNA and ZCZA, go on to the .kdu writer.
        Select Case Typ
            Case DRA
                ' DRA first runs the civil-contract calculation with WyborPracownikow before the
                ' XML is built.
                ObliczUmowyZlecenia(WyborPracownikow)
                Dim ZUSXML As New ZUSXML(PlikSciezka, Rok, Mies, nDataNadania, DRA, IdentDek, Me, PracIdSql)
                WynikCreateXML = ZUSXML.CreateXML

                Message.Close()

                Return WynikCreateXML

            Case ZSWA, RZA, ZZA, ZUA, ZCNA, RSA, RCA, ZAA, ZBA, ZPA, ZFA, ZIUA, ZIPA, ZWPA, ZWUA
                Dim ZUSXML As New ZUSXML(PlikSciezka, Rok, Mies, nDataNadania, Typ, IdentDek, Me, PracIdSql)
                WynikCreateXML = ZUSXML.CreateXML

                Message.Close()

                Return WynikCreateXML

        End Select

        ' No separator is added, so the export path must end with one. Month 3 of type RNA gives a
        ' name ending in "_3_RNA.kdu", with the month not zero-padded.
        PlikSciezka = PlikSciezka & Rok & "_" & Mies & "_" & Typ & ".kdu"

        Try
            ' The file is overwritten, and its encoding matches the ISO 8859-2 code page declared
            ' in the prolog. Only IOException is caught here.
            Plik = New StreamWriter(PlikSciezka, False, System.Text.Encoding.GetEncoding("ISO8859-2"))
        Catch ex As System.IO.IOException
            Message.Close()
            MsgBox("Błąd w ścieżce dostępu:" & vbNewLine & PlikSciezka, MsgBoxStyle.Critical)
            Return False
        End Try

        TypDokumentu = Typ
        Fill_PROLOG()

        Dim Sql As String
        Select Case Typ
            ' Payer-level documents depend on the pending zus_dok row rather than on employees.
            Case ZPA, ZFA, ZIPA, ZWPA, ZAA, ZBA
                _Firma = New Firma(False)
                Dim SQL_ZUS As String = "SELECT * FROM zus_DOK WHERE typ='" & Typ & "'"
                Dim tb As DataTable = ADONET.GetQuery(ConnectionString, SQL_ZUS, False, "ADO.NET")
                If tb.Rows.Count > 0 Then
                    _ZusDok = tb.Rows(0)
                Else
                    _ZusDok = Nothing
                End If

            Case ZUA, ZZA, ZIUA, ZCNA, ZCZA, ZWUA
                _Firma = New Firma(False)
                Sql = "SELECT * FROM zus_DOK WHERE typ='" + Typ + "'"

                ' Per-employee types load only IDs. Each employee's details are loaded inside the
                ' loop below.
                Sql = "SELECT id FROM pracownicy WHERE id IN (" & PracIdSql & ")"
                _Osoby = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

            Case RCA, RNA, RZA, RSA
                _Firma = New Firma(False)
                Sql = "SELECT * FROM zus_DOK WHERE typ='" + Typ + "'"

                ' Report types list employees ordered by surname and first name.
                Sql = "SELECT id FROM pracownicy WHERE id IN (" & PracIdSql & ") ORDER BY nazwisko,imie1"
                _Osoby = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

            Case DRA
                _Firma = New Firma(False)

        End Select

        Select Case Typ
            Case RCA, RNA, RZA, RSA
                MessageStep = 100 / _Osoby.Rows.Count

                ' Report types write one document covering all employees. The Boolean returned by
                ' Fill_RZA or Fill_RSA decides whether the file is deleted afterwards.
                Fill_StartDOK(Typ)
                Select Case Typ
                    Case RCA
                        Fill_RCA()
                    Case RZA
                        BEZ_PRACOWNIKOW = Fill_RZA()
                    Case RSA
                        BEZ_PRACOWNIKOW = Fill_RSA()
                End Select
                Fill_EndDOK(Typ)
            Case DRA
                Fill_StartDOK(Typ)
                Fill_EndDOK(Typ)
            Case ZUA, ZZA, ZIUA, ZCNA, ZCZA, ZWUA
                MessageStep = 100 / _Osoby.Rows.Count
                ' Each employee gets a separate document, each wrapped in its own start and end
                ' tags.
                For Each Row As DataRow In _Osoby.Rows
                    _Osoba = New Kadry.cPracownik(Row("id"))

                    Fill_StartDOK(Typ)
                    Select Case Typ
                        Case ZUA
                            Fill_ZUA()
                        Case ZZA
                            Fill_ZZA()
                        Case ZIUA
                            Fill_ZIUA()
                        Case ZCNA
                            Fill_ZCNA()
                        Case ZCZA
                            Fill_ZCZA()
                        Case ZWUA
                            Fill_ZWUA()
                    End Select

                    MessageZaawansowanie = MessageZaawansowanie + MessageStep
                    Message.ShowStatus(CInt(MessageZaawansowanie))

                    Fill_EndDOK(Typ)

                    ' Sets the type's _b flag and clears the _W flag set by UstawKoniecznoscZUS,
                    ' so the employee is no longer marked as due.
                    ADONET.ExecuteQuery(ConnectionString, "UPDATE pracownicy SET " & Typ &
                                        "_b=1," & Typ & "_W=0 WHERE id=" & _Osoba.ID, False)

                Next
                Select Case Typ
                    Case ZCNA
                        ' Like the ZCZA reset, this is limited to the processed employees. It
                        ' resets UPR_rodzaj for their family rows with the given innyadres, which
                        ' takes them out of the UPR_rodzaj 1 or 2 filter in Fill_ZCNA.
                        ADONET.ExecuteQuery(ConnectionString, "UPDATE pracownicyrodzina SET UPR_rodzaj=0 WHERE innyadres=1 AND prac_id IN (" & PracIdSql & ")", False)
                    ' Runs once after the loop for every ID in PracIdSql.
                    Case ZCZA
                        ADONET.ExecuteQuery(ConnectionString, "UPDATE pracownicyrodzina SET UPR_rodzaj=0 WHERE innyadres=0 AND prac_id IN (" & PracIdSql & ")", False)
                End Select


            Case Else
                ' With type PUSTY or no pending zus_dok row, no document is written and the file
                ' is deleted below.
                If Typ <> Pusty And _ZusDok IsNot Nothing Then
                    Fill_StartDOK(Typ)

                    Select Case Typ
                        Case ZPA
                            Fill_ZPA()
                        Case ZFA
                            Fill_ZFA()
                        Case ZIPA
                            Fill_ZIPA()
                        Case ZWPA
                            fill_ZWPA()
                        Case ZAA
                            Fill_ZAA()
                            ' ZAA and ZBA ask the user to clear the stored change data after ZUS
                            ' accepts the document.
                            MsgBox("Po przyjęciu dokumentu przez ZUS, wykonaj operację usunięcia danych o zmianach", _
                            MsgBoxStyle.Information)
                        Case ZBA
                            Fill_ZBA()
                            MsgBox("Po przyjęciu dokumentu przez ZUS, wykonaj operację usunięcia danych o zmianach", _
                            MsgBoxStyle.Information)
                        Case ZUA
                            Fill_ZUA()
                    End Select

                    Fill_EndDOK(Typ)
                Else
                    BEZ_PRACOWNIKOW = True
                End If
        End Select

        Fill_ENDKEDU()

        Plik.Close()
        ' The writer is closed before the delete so the file is no longer held open.
        If BEZ_PRACOWNIKOW Then
            _EmptyList &= Typ & ","
            File.Delete(PlikSciezka.Replace("\"c, Path.DirectorySeparatorChar))
        End If

        Message.Close()

        RetMsg = RetMsg & _EmptyList

        Return True
    End Function

#Region "Naglowki - Prolog "

    ''' <summary>
    ''' Writes the KEDU doctype with its version and code-page entities, then a header element
    ''' holding only blanks.
    ''' </summary>
    Private Sub Fill_PROLOG()
        PID("<!DOCTYPE KEDU PUBLIC '-//ZUS//DTD KEDU 1.3//PL'[")
        PID("<!ENTITY wersja '001.300' >")
        PID("<!ENTITY strona.kodowa 'ISO 8859-2' >]>")
        PID("<KEDU>")
        PID("<naglowek.KEDU>")
        PID(Space(139))
        PID("</naglowek.KEDU>")
    End Sub

    Private Sub Fill_ENDKEDU()
        PID("<stopka.KEDU>")
        PID("</stopka.KEDU>")
        PID("</KEDU>")
    End Sub

    ''' <summary>
    ''' Opens a document, for example "&lt;ZUSZUA.DP&gt;", a blank header and "&lt;ZUSZUA&gt;".
    ''' Fill_EndDOK must close it with the same name, in reverse order.
    ''' </summary>
    Private Sub Fill_StartDOK(ByVal Nazwa As String)
        PID("<ZUS" & Nazwa & ".DP>")
        PID("<naglowek.DP>")
        PID(Space(245))
        PID("</naglowek.DP>")
        PID("<ZUS" & Nazwa & ">")
    End Sub

    Private Sub Fill_EndDOK(ByVal Nazwa As String)
        PID("</ZUS" & Nazwa & ">")
        PID("<stopka.DP>")
        PID("</stopka.DP>")
        PID("</ZUS" & Nazwa & ".DP>")
    End Sub

    Private Sub fillB_SYSTEM()
        PID(Space(16))
        PID(Space(16))
        PID(Space(2))
    End Sub
    '------------------------Start of Blok ZUS ZUA
    Private Sub Fill_ZUA()
        ' Writes the ZUA blocks in this order: organisational data, payer, person, insurance
        ' titles and obligations, then the seat, residence and correspondence addresses, and the
        ' statement.
        FillB_DaneOrganizacyjne(ZUA)
        FillB_DaneIdentPlatnika(2)
        FIllB_DaneIdentOsoby(2)
        FIllB_DaneEwidOsoby()
        FIllB_TytulUbezpieczenia(ZUA)
        FIllB_DaneOObowUbezpSpol()
        FIllB_DaneOObowUbezpZdrow()
        FIllB_DaneODobrowUbezpSpol()
        FIllB_DaneODobrowUbezpZdrow()
        FIllB_DaneOsobyInne()
        FIllB_KasaChorych()
        FIllB_AdresOsoby(Firma.enAdresTyp.Siedziby)
        FIllB_AdresOsoby(Firma.enAdresTyp.Zamieszkania)
        FIllB_AdresOsoby(Firma.enAdresTyp.Korespondencji)
        fillB_Oswiadczenie(OPL1)
    End Sub

    ''' <summary>
    ''' A ZWUA document holds deregistration and continuation blocks after the payer and person
    ''' identification.
    ''' </summary>
    Private Sub Fill_ZWUA()
        FillB_DaneOrganizacyjne(ZWUA)
        FillB_DaneIdentPlatnika(2)
        FIllB_DaneIdentOsoby(2)
        FIllB_WyrejestrowanieUbezp()
        FIllB_KontynuowanieUbezp()
        fillB_Oswiadczenie(OPL1)
    End Sub

    Private Sub Fill_ZCNA()
        FillB_DaneOrganizacyjne(ZCNA)
        FillB_DaneIdentPlatnika(2)
        FIllB_DaneIdentOsoby(2)

        Dim tb As DataTable
        ' Unlike ZCZA this query has no innyadres condition, so it returns family rows at any
        ' address. Each row becomes one family block.
        Dim Sql As String = "SELECT * FROM pracownicyRODZina "
        Sql = Sql & "WHERE uprawniona_ubezp = 1 "
        Sql = Sql & "And (UPR_rodzaj = 1 Or UPR_rodzaj = 2) And prac_id = " & _Osoba.ID
        tb = ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")

        For Each rw As DataRow In tb.Rows
            FIllB_DaneROdzina(ZCNA, rw)
        Next

    End Sub

    Private Sub Fill_ZCZA()
        FillB_DaneOrganizacyjne(ZCZA)
        FillB_DaneIdentPlatnika(2)
        FIllB_DaneIdentOsoby(2)

        Dim tb As DataTable
        Dim Sql As String = "SELECT * FROM pracownicyRODZina "
        Sql = Sql & "WHERE uprawniona_ubezp = 1 "
        ' The family rows at the employee's own address (innyadres=0), the ones reset to
        ' UPR_rodzaj 0 once the document is written. One block each.
        Sql = Sql & "And (UPR_rodzaj = 1 Or UPR_rodzaj = 2) And innyadres = 0 And prac_id = @prac_id"
        tb = LogicSql.Query(ConnectionString, Sql, LogicSql.P("@prac_id", _Osoba.ID))

        For Each rw As DataRow In tb.Rows
            FIllB_DaneROdzina(ZCZA, rw)
        Next

    End Sub

    ''' <summary>
    ''' Writes the person identification block twice, with arguments 0 and 1, before the statement.
    ''' </summary>
    Private Sub Fill_ZIUA()
        FillB_DaneOrganizacyjne(ZIUA)
        FillB_DaneIdentPlatnika(2)
        FIllB_DaneIdentOsoby(0)
        FIllB_DaneIdentOsoby(1)
        fillB_Oswiadczenie(OPL1)
    End Sub

#End Region
#End Region

End Class
