' Builds an XML file with one ZUS declaration document of a chosen type, for one period. The
' constructor fixes the output file name, the period, the document type and the employee ID list.
' CreateXML then opens the file and writes the KEDU header. It passes control to a filler for that
' type, closes the root element and closes the file. Per-employee types loop over the selected
' employees while a progress window advances, and the other types read their data from the first
' matching zus_DOK row. If a branch leaves the TakZmiany flag True, the written file is deleted
' and CreateXML returns False.
Imports System.Xml
Imports Lanlerix.Kadry
Imports Lanlerix.Common

Partial Public Class ZUSXML
    Inherits BaseLogic

#Region " Definicje stałych "

    Const DRA As String = "DRA"    'deklaracja 
    Const ZSWA As String = "ZSWA"  'zestawienie dokumentów
    Const RZA As String = "RZA"    'raport zbiorczy za kwartał
    Const ZZA As String = "ZZA"    'zgłoszenie zmiany / zgłoszenie ZZA/ZUA 
    Const ZUA As String = "ZUA"    'zgłoszenie ZZA/ZUA
    Const RSA As String = "RSA"    'rozliczenie za okres od początku roku
    Const RCA As String = "RCA"    'rozliczenie roczne
    Const ZPA As String = "ZPA"    'zgłoszenie płatnika ZPA-D
    Const ZFA As String = "ZFA"    'zgłoszenie płatnika ZFA
    Const ZIPA As String = "ZIPA"  'informacja o przeznaczeniu 1% podatku 
    Const ZWPA As String = "ZWPA"  'zawiadomienie o zajmowanej powierzchni 
    Const ZAA As String = "ZAA"    'ZAA Zgłoszenie do ubezpieczenia zdrowotnego
    Const ZBA As String = "ZBA"    ' Zgłoszenie do ubezpieczenia zdrowotnego członka rodziny
    Const ZIUA As String = "ZIUA"    'Zgłoszenie deklaracji – informacji o inwalidztwie
#End Region

#Region " Pola prywatne "

    Private Writer As XmlWriter
    Private FileName As String
    Private privRok As Integer
    Private privMies As Integer
    Private DataWypelnienia As Date
    Private DocType As String
    Private Identyfikator As String
    Private PL As New Place
    Private Message As frmMessage
    ''' <summary>
    ''' Progress percentage shown in the message window; it grows by MessageStep once per processed
    ''' employee.
    ''' </summary>
    Private MessageZaawansowanie As Double = 0
    Private MessageStep As Double = 0
    Private UZkwoty As Place.structUmowaZlecenieWynagrodzenie
    Private _OldZUS As ZUS
    Private KadryLogic As New Kadry
    Private PlaceLogic As New Place
    Private CzasPracyLogic As New CzasPracy
    Private _PracIDSql As String
    Private _FirmaDane As Firma
    ''' <summary>
    ''' Counters that the fillers use as document and block numbers. CreateXML resets both to 1 so
    ''' that each export starts numbering anew.
    ''' </summary>
    Private IdDokumentu As Integer = 1
    Private IdBloku As Integer = 1
#End Region

#Region " Własności klasy "

    Private _Okresy As DataTable
    Private _OkresyOrygOkres As Boolean
    Private _htStale As Hashtable

#End Region

#Region " Konstruktory "
    ''' <summary>
    ''' Only stores the arguments; no file is opened until CreateXML runs.
    ''' </summary>
    Public Sub New(ByVal PathName As String, ByVal ROk As Integer, _
                ByVal Mies As Integer, ByVal DataWypelnienia As Date, _
                ByVal DocType As String, ByVal Identyfikator As String, _
                ByVal cOldZUS As ZUS, ByVal PracIDSql As String)

        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)

        ' The name is the path followed by year, month and type, so PathName "out\", ROk 7, Mies 3
        ' and DRA give "out\7_3_DRA.xml". The separator must already be at the end of PathName.
        FileName = PathName & ROk & "_" & Mies & "_" & DocType & ".xml"
        privRok = ROk
        privMies = Mies
        Me.DataWypelnienia = DataWypelnienia
        Me.DocType = DocType
        Me.Identyfikator = Identyfikator
        ' Keeps _PracIDSql usable directly after "IN" in SQL: "1,2" becomes "(1,2)", while "(1,2)"
        ' is kept as it is.
        If PracIDSql.Substring(0, 1) = "(" Then
            _PracIDSql = PracIDSql
        Else
            _PracIDSql = "(" & PracIDSql & ")"
        End If
        Me._OldZUS = cOldZUS
    End Sub

    '-----      WYPELNIANIE
    Public Function CreateXML() As Boolean
        Dim TakZmiany As Boolean
        Dim dtPracownicy As DataTable
        Dim drPracownicy As DataRow
        Dim idPracownika As Int64

        ' If the file cannot be created, the function exits with its default value of False, and
        ' no progress window is shown.
        If Not CreateFile() Then Exit Function
        Message = New frmMessage
        MessageZaawansowanie = 0
        Message.ShowMessage("Obliczanie deklaracji ZUS [" & DocType & "]", 0)
        Try
            Me.StaleInit()
            Me._FirmaDane = New Firma(False)

            ' The counters are reset here so that a second CreateXML call on the same object does
            ' not continue the numbering from the earlier run.
            IdDokumentu = 1
            IdBloku = 1

            Fill_NaglowekKedu()
            ' TakZmiany True means "discard the file". DRA, ZSWA and the zus_DOK types never set
            ' it, so their file is always kept.
            TakZmiany = False

            Select Case DocType
                Case DRA
                    Me.Fill_DRA()
                Case ZSWA
                    Fill_ZSWA()
                Case RZA
                    TakZmiany = Fill_RZA()
                Case RSA
                    TakZmiany = Fill_RSA()
                Case RCA
                    TakZmiany = Fill_RCA()
                Case ZZA, ZUA, ZCNA, ZIUA, ZWUA
                    'pętla po wszystkich pracownikach,
                    'uwzględnić trzeba wszystkich aktywnych oraz wszystkich zwolnionych w obecnym miesiącu
                    If DocType = ZCNA OrElse DocType = ZWUA Then TakZmiany = True
                    dtPracownicy = ADONET.GetQuery(ConnectionString, "SELECT ID FROM pracownicy WHERE " & _
                     "ID IN " & Me._PracIDSql, False, "ADO.NET")
                    ' With 4 employees each step is 25, so the status reaches 100 after the last
                    ' one.
                    MessageStep = 100 / dtPracownicy.Rows.Count
                    For Each drPracownicy In dtPracownicy.Rows
                        ' Each ID comes from the pracownicy table filtered by the parenthesized
                        ' list, so only IDs that exist in that table are processed.
                        idPracownika = CLng(drPracownicy.Item("id"))
                        Select Case DocType
                            Case ZZA 'zgłoszenie zmiany
                                Fill_ZZA(idPracownika)
                            Case ZUA 'zgłoszenie nabycia uprawnień
                                Fill_ZUA(idPracownika)
                            Case ZCNA 'imienne raporty miesięczne (zmniana)
                                If Fill_ZCNA(idPracownika) Then TakZmiany = False
                            Case ZIUA 'zgłoszenie deklaracji 
                                Fill_ZIUA(idPracownika)
                            Case ZWUA 'Wyrejestrowanie z ubezpieczeń
                                If Fill_ZWUA(idPracownika) Then TakZmiany = False
                        End Select
                        Me.MessageZaawansowanie += MessageStep
                        Me.Message.ShowStatus(CInt(Me.MessageZaawansowanie))
                    Next
                    ' These resets run after every ZCNA export, even when no employee produced data,
                    ' and touch only the family rows of the exported employees.
                    If DocType = ZCNA Then
                        ADONET.ExecuteQuery(Me.ConnectionString, "UPDATE pracownicyrodzina SET " & _
                         "UPR_rodzaj=0 WHERE uprawniona_ubezp = 1 and UPR_rodzaj = 1 and prac_id IN " & Me._PracIDSql, False)
                        ADONET.ExecuteQuery(Me.ConnectionString, "UPDATE pracownicyrodzina SET " & _
                         "UPR_rodzaj=3 WHERE uprawniona_ubezp = 1 and UPR_rodzaj = 2 and prac_id IN " & Me._PracIDSql, False)
                    End If

                Case ZAA
                    Me.Fill_ZAA()

                Case ZPA, ZFA, ZIPA, ZWPA, ZAA, ZBA, ZWPA
                    Dim dt As DataTable
                    Dim dr As DataRow
                    Dim query As String
                    ' Only the first row of the requested type is used. If there is no row,
                    ' nothing is added inside KEDU, but the file is still kept.
                    query = "SELECT * FROM zus_DOK WHERE typ='" & DocType & "'"
                    dt = ADONET.GetQuery(ConnectionString, query, False, "ADO.NET")
                    If dt.Rows.Count > 0 Then
                        dr = dt.Rows(0)
                        Select Case DocType
                            Case ZPA
                                Me.Fill_ZPA(dr)
                            Case ZFA
                                Me.Fill_ZFA(dr)
                            Case ZIPA
                                Me.Fill_ZIPA(dr)
                            Case ZWPA
                                Me.fill_ZWPA(dr)
                            Case ZBA
                                Me.Fill_ZBA(dr)
                                ' This notice is shown only after a ZBA document has been written.
                                MsgBox("Po przyjęciu dokumentu przez ZUS, wykonaj operację usunięcia danych o zmianach", MsgBoxStyle.Information)
                        End Select
                    End If

            End Select

            ' This closing tag is written for every document type, so each filler only adds
            ' content inside the KEDU root.
            Writer.WriteRaw("</KEDU>")
        Finally
            ' The file and the progress window are closed even when a filler throws. The exception
            ' still propagates, and the delete below is then skipped.
            Me.CloseFile()
            Me.Message.Close()
        End Try
        ' Deletion happens only after CloseFile has released the writer.
        If TakZmiany Then DeleteFile()
        CreateXML = Not TakZmiany
    End Function

#End Region

End Class
