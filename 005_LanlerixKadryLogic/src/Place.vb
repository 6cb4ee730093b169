' Reads and maintains the financial variables and constants in PL_ZMIENNE, where each row holds a
' value for one zmn_id over a validity period WAZNOSC_OD to WAZNOSC_DO. The year-filtered lists
' feed the editing grid and its text-box manager. The date lookups pick the row whose period
' covers a given day. For repeated calculations, StaleFinansoweGetHT loads every constant valid on
' one day into a Hashtable, and the Hashtable overloads of StalaFinansowaGet then read from it
' without further queries. The sickness and leave month counts first take a per-employee component
' and fall back to the matching constant.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Lanlerix.Controls

Partial Public Class Place
    Inherits BaseLogic

    Private MaksymalnaLiczbaPoziomowSkladnikow As Integer = 150

    Private Const MaxKolumnListyPlac As Integer = 83
    Private Const ZmienneSep As String = "@"

    ''' <summary>
    ''' Passes Zmienne's server and database names to BaseLogic; every query in this class runs
    ''' through ConnectionString.
    ''' </summary>
    Public Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

#Region " Zmienne finansowe "

    ''' <summary>
    ''' Typ -1 returns rows of every group and year, 0 returns every group within ROK, and any other
    ''' value also restricts to that grupa_id.
    ''' </summary>
    Public Function ZmienneFinansoweListShort(ByVal Typ As Integer, ByVal ROK As Integer) As DataTable

        Dim Dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim sql As String

        ' The dictionary supplies an SQL expression that turns zmn_id into a display name;
        ' aliasing it as name lets ORDER BY sort on it.
        sql = "SELECT id," & Dic.GetCaseString("zmienne.finansowe", "zmn_id") & " as name FROM PL_ZMIENNE"

        Select Case Typ
            Case -1

            Case 0
                ' A row is kept if its period starts in ROK, ends in ROK, or starts before and
                ' ends after it. For example, a period running from the middle of ROK-1 to the
                ' middle of ROK+1 matches only the third test.
                sql &= " WHERE (year(WAZNOSC_OD)=" & ROK & " or year(WAZNOSC_DO)=" & ROK
                sql &= " or (year(WAZNOSC_OD)<" & ROK & " and year(WAZNOSC_DO)>" & ROK & ")"
                sql &= ")"

            Case Else
                sql = sql & " WHERE grupa_id=" & Typ
                sql &= " and (year(WAZNOSC_OD)=" & ROK & " or year(WAZNOSC_DO)=" & ROK
                sql &= " or (year(WAZNOSC_OD)<" & ROK & " and year(WAZNOSC_DO)>" & ROK & ")"
                sql &= ")"
        End Select

        ' Sorting by name and then WAZNOSC_OD lists successive periods of the same variable in
        ' date order.
        sql &= " ORDER BY name" & ",WAZNOSC_OD"

        Dim DT As DataTable

        DT = Lanlerix.Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")

        Return DT

    End Function

    Sub ZmienneFinansoweFillManager(ByVal Manager As dsTextBoxManager)

        With Manager
            .ConnectionString = ConnectionString
            .TableName = "PL_ZMIENNE"

            .SqlSelect = "SELECT * FROM PL_ZMIENNE WHERE id=@id "
            .SqlUpdate = "UPDATE PL_ZMIENNE SET ZMN_ID=@ZMN_ID ,WARTOSC=@WARTOSC ,WAZNOSC_OD=@WAZNOSC_OD ,WAZNOSC_DO=@WAZNOSC_DO ,GRUPA_ID=@GRUPA_ID ,TYPE=@TYPE WHERE id=@id "
            .SqlInsert = "INSERT INTO PL_ZMIENNE (ZMN_ID,WARTOSC,WAZNOSC_OD,WAZNOSC_DO,GRUPA_ID,TYPE) VALUES (@ZMN_ID ,@WARTOSC ,@WAZNOSC_OD ,@WAZNOSC_DO ,@GRUPA_ID ,@TYPE )"
            .SqlDelete = "DELETE FROM PL_ZMIENNE WHERE id=@id "
            .ParameterCollection.Add(New SqlParameter("@id", CObj(0)))

        End With

    End Sub

    ''' <summary>
    ''' The four columns line up with the name, WARTOSC, WAZNOSC_OD and WAZNOSC_DO columns of
    ''' ZmienneFinansoweDataForGrid. The last header argument groups Od and Do under one heading.
    ''' </summary>
    Sub ZmienneFinansoweInitGrid(ByVal Grid As dsGrid)

        With Grid

            ' NoRefresh brackets the additions so the grid takes all four columns together.
            .NoRefresh = True

            .Columns.Add(New dsGrid.ColumnHeader("Nazwa", 350, HorizontalAlignment.Left, "Zmienna"))
            .Columns.Add(New dsGrid.ColumnHeader("Wartość", 150, HorizontalAlignment.Right, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Od", 120, HorizontalAlignment.Center, "Okres obowiązywania", GetType(DateTime)))
            .Columns.Add(New dsGrid.ColumnHeader("Do", 120, HorizontalAlignment.Center, "", GetType(DateTime)))

            .NoRefresh = False

        End With

    End Sub

    ''' <summary>
    ''' Applies the same Typ and ROk filtering as ZmienneFinansoweListShort, but also returns the
    ''' value and both period ends for display.
    ''' </summary>
    Function ZmienneFinansoweDataForGrid(ByVal Typ As Integer, ByVal ROk As Integer) As DataTable

        Dim Dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")

        Dim sql As String

        sql = "SELECT id," & Dic.GetCaseString("zmienne.finansowe", "zmn_id") & " as name,WARTOSC,WAZNOSC_OD,WAZNOSC_DO" & _
              " FROM PL_ZMIENNE"

        Select Case Typ
            Case -1

            Case 0
                ' Keeps periods that touch ROk at all: those starting in it, ending in it, or
                ' spanning it entirely, as in ZmienneFinansoweListShort.
                sql &= " WHERE (year(WAZNOSC_OD)=" & ROk & " or year(WAZNOSC_DO)=" & ROk
                sql &= " or (year(WAZNOSC_OD)<" & ROk & " and year(WAZNOSC_DO)>" & ROk & "))"
            Case Else
                sql = sql & " WHERE grupa_id=" & Typ
                sql &= " and (year(WAZNOSC_OD)=" & ROk & " or year(WAZNOSC_DO)=" & ROk
                sql &= " or (year(WAZNOSC_OD)<" & ROk & " and year(WAZNOSC_DO)>" & ROk & "))"
        End Select

        sql &= " ORDER BY name" & ",WAZNOSC_OD"

        Dim DT As DataTable
        DT = Lanlerix.Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")

        Return DT

    End Function
#End Region


#Region " Stale finansowe - czy wyplacane na dzien wyplaty"

    ''' <summary>
    ''' Returns True for the tax brackets and rates, the tax relief, the three income-cost
    ''' constants, the insurance rates and contribution bases, and SkladkaFEPproc. Any other
    ''' constant gives False. The separate True branches only group the constants.
    ''' </summary>
    Function IsStalaTypNaOkresWyplaty(ByVal Stala As Place.enStaleFinansowe) As Boolean

        Select Case Stala
            Case Place.enStaleFinansowe.podatek_prog_1, _
                 Place.enStaleFinansowe.podatek_prog_2, _
                Place.enStaleFinansowe.podatek_prog_3, _
                Place.enStaleFinansowe.podatek_prog_4, _
                Place.enStaleFinansowe.podatek_prog_5, _
                 Place.enStaleFinansowe.podatek_procent_1, _
                    Place.enStaleFinansowe.podatek_procent_2, _
                    Place.enStaleFinansowe.podatek_procent_3, _
                    Place.enStaleFinansowe.podatek_procent_4, _
                    Place.enStaleFinansowe.podatek_procent_5, _
                    Place.enStaleFinansowe.ulga_podatkowa, _
                     Place.enStaleFinansowe.koszty_uzyskania_przychodu, _
                    Place.enStaleFinansowe.koszty_uzyskania_przychodu_podwyzszone, _
                    Place.enStaleFinansowe.koszty_uzyskania_przychodu_uz
                Return True

            Case Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent, _
                         Place.enStaleFinansowe.ubezpieczenie_rentowe_procent, _
                         Place.enStaleFinansowe.ubezpieczenie_chorobowe_procent, _
                         Place.enStaleFinansowe.ubezpieczenie_fundusz_pracy_procent, _
                         Place.enStaleFinansowe.ubezpieczenie_fundusz_gsp_procent, _
                         Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent, _
                         Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent_2, _
                         Place.enStaleFinansowe.podstawa_maksymalna, _
                         Place.enStaleFinansowe.podstawa_dla_wlasciciela, _
                         Place.enStaleFinansowe.podstawa_dla_wlasciciela_zdrowotna, _
                         Place.enStaleFinansowe.ubezpieczenie_wypadkowe_procent
                Return True
            Case Place.enStaleFinansowe.SkladkaFEPproc
                Return True

            Case Else
                Return False

        End Select

    End Function
#End Region


#Region " Informacje o podstawach ZUS, urlopow itd"


    ''' <summary>
    ''' Works out how many months the sickness base covers. It takes the employee's
    ''' PodstSredniaChoroba component if it is positive, otherwise the podstawa_chorobowa_z_miesiecy
    ''' constant. The result is then cut back to the months employed before NaDzien's month.
    ''' </summary>
    Function GetChoroboweLiczonezMies(ByVal NaDzien As Date, ByVal PracID As Long, Optional ByVal NumerDefinicjiPlacy As Integer = 1) As Integer

        Dim dt As Date
        Dim dtOd As Date

        Dim skl As Place.structPlacePracownikaSkladnik = SkladnikPracGet(PracID, Place.enSkladnikiTraktujJako.PodstSredniaChoroba, NumerDefinicjiPlacy, NaDzien, 0L)

        Dim LiczoneMiesiecy As Integer = 0

        If skl.Wartosc > 0 Then
            LiczoneMiesiecy = CInt(skl.Wartosc)
        Else
            LiczoneMiesiecy = CInt(StalaFinansowaGet(Place.enStaleFinansowe.podstawa_chorobowa_z_miesiecy, NaDzien))
        End If

        ' miesiac na dany dzien
        dt = DateSerial(NaDzien.Year, NaDzien.Month, 1)

        '' liczonych miesiecy
        dtOd = dt.AddMonths(-LiczoneMiesiecy)

        Dim Prac As New Kadry.cPracownik(PracID)

        ' If the window reaches back before hiring, the count becomes the number of calendar-month
        ' boundaries from the hire date to dt. Example: 12 months asked for and hiring five months
        ' before dt gives 5, whatever day of the month hiring fell on.
        If dtOd < Prac.DataZatrudnienia Then
            LiczoneMiesiecy = CInt(DateDiff(DateInterval.Month, Prac.DataZatrudnienia, dt))
        End If

        Return LiczoneMiesiecy

    End Function


    ''' <summary>
    ''' Uses the same precedence as GetChoroboweLiczonezMies, employee component first and the
    ''' podstawa_urlopowa_z_miesiecy constant second, but does not cap the count by the employment
    ''' date.
    ''' </summary>
    Function GetUrlopoweLiczonezMies(ByVal NaDzien As Date, ByVal PracID As Long, Optional ByVal NumerDefinicjiPlacy As Integer = 1) As Integer

        Dim skl As Place.structPlacePracownikaSkladnik = SkladnikPracGet(PracID, Place.enSkladnikiTraktujJako.PodstSredniaUrlop, NumerDefinicjiPlacy, NaDzien, 0L)

        If skl.Wartosc > 0 Then
            Return CInt(skl.Wartosc)
        Else
            Return CInt(StalaFinansowaGet(Place.enStaleFinansowe.podstawa_urlopowa_z_miesiecy, NaDzien))
        End If

    End Function

    ''' <summary>
    ''' Any nonzero constant value means True. A missing constant reads as 0 through
    ''' StalaFinansowaGet, shows its message, and gives False.
    ''' </summary>
    Function ZaswiadczeniaOZarobkachMetodaKasowa(ByVal NaDzien As Date) As Boolean

        If Me.StalaFinansowaGet(Place.enStaleFinansowe.ZaswiadczeniaOZarobkachMetodaKasowa, NaDzien) = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

#End Region


#Region " Stale finansowe "

    ''' <summary>
    ''' Returns wartosc from a row whose period includes NaDzien, counting both ends. With no ORDER
    ''' BY, overlapping rows give whichever row comes first. When nothing matches it returns 0 after
    ''' an optional message, so callers cannot tell a missing constant from a zero one.
    ''' </summary>
    Function StalaFinansowaGet(ByVal Stala As enStaleFinansowe, _
                               ByVal NaDzien As Date, _
                               Optional ByVal ShowMessage As Boolean = True) As Decimal
        Dim sql As String

        sql = "SELECT * FROM pl_zmienne"
        sql &= " WHERE (WAZNOSC_OD <= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & " And " & _
               " WAZNOSC_DO >= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & ")"
        ' Val turns the enum into its numeric value, which is the zmn_id stored in the table.
        sql = sql & " and zmn_id=" & Val(Stala)

        Dim DT As DataTable = Lanlerix.Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")

        If DT.Rows.Count > 0 Then
            Return CDec(DT.Rows(0)("wartosc"))
        Else
            If ShowMessage Then
                MsgBox("Brak stałej " & GetStalaName(CLng(Val(Stala))) & " ważnej na dzień " & NaDzien, MsgBoxStyle.Critical)
            End If
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Overwrites the value of every row of this constant valid on NaDzien. If no row covers that
    ''' day, nothing changes and no row is inserted.
    ''' </summary>
    Sub StalaFinansowaUpdate(ByVal Stala As enStaleFinansowe, _
                             ByVal Value As Decimal, _
                             ByVal NaDzien As Date)
        Dim sql As String

        sql = "UPDATE pl_zmienne SET wartosc=" & Lanlerix.Common.Formating.ToDBNumeric(Value)
        sql &= " WHERE (WAZNOSC_OD <= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & " And " & _
               " WAZNOSC_DO >= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & ")"
        sql = sql & " and zmn_id=" & Val(Stala)

        Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, sql, False)

    End Sub


    ''' <summary>
    ''' Reads from a table built by StaleFinansoweGetHT with KeyFromName False, whose keys look like
    ''' "K" plus the number. An absent key quietly returns ReturnIfNoValue. The message appears only
    ''' when the lookup or the Decimal conversion throws.
    ''' </summary>
    Function StalaFinansowaGet(ByVal Stala As enStaleFinansowe, _
                                ByVal htStale As Hashtable, _
               Optional ByVal ReturnIfNoValue As Decimal = 0) As Decimal

        Try
            If htStale("K" & CType(CInt(Val(Stala)), String)) Is Nothing Then Return ReturnIfNoValue
            Return CDec(htStale("K" & CType(CInt(Val(Stala)), String)))
        Catch
            MsgBox("Brak stałej: " & Val(Stala), MsgBoxStyle.Critical)
            Return ReturnIfNoValue
        End Try

    End Function

    ''' <summary>
    ''' Lowercases the key to match the name-keyed table from StaleFinansoweGetHT(True). An absent
    ''' key yields Nothing, which CDec turns into 0 with no message.
    ''' </summary>
    Function StalaFinansowaGet(ByVal KeyName As String, _
                               ByVal htStale As Hashtable) As Decimal
        Try
            KeyName = KeyName.ToLower

            Return CDec(htStale(KeyName))
        Catch
            MsgBox("Brak stałej: " & KeyName, MsgBoxStyle.Critical)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Lists only constants valid on NaDzien. Spaces in names become underscores, the same form the
    ''' name keys of StaleFinansoweGetHT use before they are lowercased.
    ''' </summary>
    Function StaleFinansoweListSpec(ByVal NaDzien As Date) As DataTable

        Dim sql As String
        Dim DT As DataTable
        Dim Dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")

        sql = "SELECT id,replace(" & Dic.GetCaseString("zmienne.finansowe", "zmn_id") & ",' ','_') as name FROM PL_ZMIENNE"
        sql &= " WHERE (WAZNOSC_OD <= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & " And " & _
               " WAZNOSC_DO >= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & ")"
        sql &= " ORDER BY name"

        DT = Lanlerix.Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")

        Return DT

    End Function

    ''' <summary>
    ''' Maps every constant valid on NaDzien to its value. Keys are either the dictionary name with
    ''' spaces replaced by underscores and lowercased (so "A b" becomes "a_b"), or "K" plus zmn_id.
    ''' </summary>
    Function StaleFinansoweGetHT(ByVal KeyFromName As Boolean, _
                                 ByVal NaDzien As Date) As Hashtable
        Dim dt As DataTable = StaleFinansoweGetDT(NaDzien)
        Dim Dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim ht As New Hashtable
        For Each row As DataRow In dt.Rows
            Try
                Dim Zmn_id As Integer = CInt(row("zmn_id"))
                Dim key As String

                If KeyFromName Then
                    key = Dic.GetName("zmienne.finansowe", CStr(Zmn_id)).Replace(" ", "_").ToLower
                Else
                    key = "K" & Zmn_id
                End If

                ' If two rows of the same constant are valid on NaDzien, Add throws on the second
                ' key. The catch reports the duplicate and keeps the first value. A failing name
                ' lookup lands in the same message.
                ht.Add(key, CDec(row("wartosc")))
            Catch
                MsgBox("Istnieje więcej niż jedna zmienna finansowa " & GetStalaName(CLng(row("zmn_id"))) & " (ID:" & Lanlerix.Common.ADONET.CorrectNull(row("zmn_id"), "err") & ") ważna na dzień " & NaDzien, MsgBoxStyle.Critical)
            End Try
        Next
        Return ht
    End Function

    ''' <summary>
    ''' Gives the dictionary name in quotes for messages, or "(ID: n)" when the lookup throws.
    ''' </summary>
    Private Function GetStalaName(ByVal ID As Long) As String

        Dim Dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")

        Try
            Return "'" & Dic.GetName("zmienne.finansowe", CStr(ID)) & "'"
        Catch
            Return "(ID: " & ID & ")"
        End Try

    End Function

    ''' <summary>
    ''' Returns every row valid on NaDzien with both period ends inclusive, which
    ''' StaleFinansoweGetHT turns into its Hashtable.
    ''' </summary>
    Private Function StaleFinansoweGetDT(ByVal NaDzien As Date) As DataTable
        Dim sql As String

        sql = "SELECT * FROM pl_zmienne "
        sql &= "WHERE (WAZNOSC_OD <= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & " And " & _
               " WAZNOSC_DO >= " & Lanlerix.Common.Formating.ToDBDate(NaDzien, True) & ")"

        Dim DT As DataTable

        DT = Lanlerix.Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")

        Return DT

    End Function

#End Region

End Class
