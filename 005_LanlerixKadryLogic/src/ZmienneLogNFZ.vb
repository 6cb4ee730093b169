' Holds shared parts of the payroll program: enumerations and count structures added to the Kadry
' class, an audit log, global connection settings, message texts and the NFZ health-contribution
' export. Log chooses where entries go once, in its constructor; Write then sends each entry to a
' tab-separated text file or to the Windows event log, and Close releases the file. The log reads
' database names from the Zmienne module when it opens its file or writes an event. NFZ.Export
' calls ZestawienieSkladekZdrowotnych to find employees whose due and paid health contribution
' differ in one month. It then writes those employees to a semicolon-separated .sko file using the
' small formatting helpers at the end of the class.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Public Class Kadry
    Inherits BaseLogic


    ' Enumeracja typu pracownika.
    Public Enum enPracownikTyp
        PracownikIZLeceniobiorca = 0
        WylaczniePracownik = 1
        WylacznieZleceniobiorca = 2
        OsobaZwolniona = 3
        ' Values the pay calculation, the PIT declarations and the printouts ask for, added at the end
        EtatDodatkowy = 4
    End Enum

    ' Typ szkoly zatrudnionego
    Public Enum enumTypSzkoly As Integer
        ''' <summary>
        ''' The aliases below add no new numbers, so Wyzsza and Wyzsze are both 1 and a Select Case
        ''' on either name matches the same stored value.
        ''' </summary>
        Brak
        Wyzsze
        Zawodowe
        Ogolnoksztalcace
        Zasadnicze
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Wyzsza = Wyzsze
        Licealna = Ogolnoksztalcace
        Zawodowa = Zasadnicze
        PolicealnaLubZawodowaLubSrednia = Zawodowe
    End Enum

    ''' <summary>
    ''' Plain value type of headcounts and position totals, most of them split into men and women;
    ''' the Etaty fields are Decimal so fractional totals can be summed.
    ''' </summary>
    Public Structure structZatrudnienie
        Public Etaty As Decimal
        Public Osoby As Integer
        Public OsobyMezczyzni As Integer
        Public OsobyKobiety As Integer

        Public OsobyGlowneMiejscePracy As Integer
        Public OsobyMezczyzniGlowneMiejscePracy As Integer
        Public OsobyKobietyGlowneMiejscePracy As Integer

        Public OsobyNaCzasNIeokreslony As Integer
        Public Pelnozatrudnieni As Integer
        Public PelnozatrudnieniMezczyzni As Integer
        Public PelnozatrudnieniKobiety As Integer
        Public NiePelnozatrudnieni As Integer
        Public NiePelnozatrudnieniMezczyzni As Integer
        Public NiePelnozatrudnieniKobiety As Integer
        Public Uczniowie As Integer
        Public UczniowieMezczyzni As Integer
        Public UczniowieKobiety As Integer
        Public Wlasciciele As Integer
        Public WlascicieleMezczyzni As Integer
        Public WlascicieleKobiety As Integer
        Public Niepelnosprawni As Integer
        Public NiepelnosprawniEtaty As Decimal
        Public NiepelnosprawniMezczyzni As Integer
        Public NiepelnosprawniKobiety As Integer

        Public Emeryci As Integer
        Public EmeryciMezczyzni As Integer
        Public EmeryciKobiety As Integer

        Public PrzyjeciwRoku As Integer
        Public ZwolnieniwRoku As Integer
        Public PrzyjeciwMiesiacu As Integer
        Public ZwolnieniwMiesiacu As Integer

        Public pelnozatrudnieniokresowe As Integer
        Public pelnozatrudnieniokresowekobiety As Integer
        Public niepelnozatrudnieniokresowe As Integer
        Public niepelnozatrudnieniokresowekobiety As Integer
        Public niezatrudnioneumowa As Integer
        Public niezatrudnioneumowakobiety As Integer
    End Structure

    ''' <summary>
    ''' Headcounts and Decimal position totals for people on the two kinds of leave named by the
    ''' fields.
    ''' </summary>
    Public Structure structZatrudnienieNieobecnosci
        Public OsobyNaWychowawczym As Integer
        Public OsobyNaBezplatnym As Integer
        Public OsobyNaWychowawczymEtaty As Decimal
        Public OsobyNaBezplatnymEtaty As Decimal
    End Structure
End Class

''' <summary>
''' Audit log whose target is fixed when the object is built; callers should check Running before
''' relying on text-file output.
''' </summary>
Public Class Log

    ''' <summary>
    ''' Set only in the constructor; Write and Close branch on it, so a Disabled log ignores both
    ''' calls.
    ''' </summary>
    Private _type As enLogType

    Public Enum enLogType
        TextFile
        WindowsLog
        ' Names the start-up code uses: Disabled writes nothing (no case below), Normal is the text file.
        Disabled
        ''' <summary>
        ''' Because Normal has the same value as TextFile, the TextFile cases below also handle
        ''' Normal.
        ''' </summary>
        Normal = TextFile
    End Enum

    Public Enum enOperationID
        Add
        Change
        Delete
        Print
        Kreator
        ObliczPlace
        usunPlace
        ' Name the print code uses for Print.
        drukowanie = Print
    End Enum

    ''' <summary>
    ''' Maps an operation to the Polish label written in the text file. Since drukowanie equals
    ''' Print, it also gets "Drukowanie". A number outside the enum, for example CType(99,
    ''' enOperationID), falls through to "Nieznana".
    ''' </summary>
    Public Function OperationName(ByVal OperationID As enOperationID) As String
        Select Case OperationID
            Case enOperationID.Add : Return "Dodawanie"
            Case enOperationID.Change : Return "Zmiana"
            Case enOperationID.Delete : Return "Usuwanie"
            Case enOperationID.Kreator : Return "Kreator"
            Case enOperationID.ObliczPlace : Return "ObliczPlace"
            Case enOperationID.Print : Return "Drukowanie"
            Case enOperationID.usunPlace : Return "UsunPlace"
        End Select
        Return "Nieznana"
    End Function

    ''' <summary>
    ''' True only when a text-file log opened its file; it stays False for the WindowsLog and
    ''' Disabled types.
    ''' </summary>
    Public Running As Boolean

    Public Sub New(ByVal type As enLogType)
        _type = type
        Select Case _type
            Case enLogType.TextFile
                ' The file is opened once here and kept open until Close, so every Write appends
                ' to the same file.
                Running = OpenFile()
        End Select
    End Sub

    ''' <summary>
    ''' Time is passed in by the caller rather than read here, so an entry can carry the moment the
    ''' operation happened.
    ''' </summary>
    Public Sub Write(ByVal User As String, ByVal Time As Date, ByVal OperationID As enOperationID, ByVal Obiekt As String)
        Select Case _type
            Case enLogType.TextFile
                WriteToFile(User, Time, OperationID, Obiekt)
            Case enLogType.WindowsLog
                SaveToLog(User, Time, OperationID, Obiekt)
        End Select
    End Sub

    ''' <summary>
    ''' Only the text-file type holds a resource, so nothing needs releasing for the other types.
    ''' </summary>
    Public Sub Close()
        Select Case _type
            Case enLogType.TextFile
                CloseFile()
        End Select
    End Sub

    Private file As TextWriter

    ''' <summary>
    ''' Returns False without trying when no log path is configured, and also when creating the
    ''' writer fails for any reason. On success the tab-separated column header has already been
    ''' written.
    ''' </summary>
    Private Function OpenFile() As Boolean
        Dim oKadry As New Kadry
        If oKadry.LOGPath() = "" Then Return False
        Try
            ' The name joins the configured path, the database name, the current date and the
            ' hour-minute. A log opened in a different minute gets a new file, and the date part
            ' follows the current culture's date format.
            file = New StreamWriter(oKadry.LOGPath & Zmienne.DatabaseName & "_" & Now.Date & "_" & Now.Hour & "-" & Now.Minute & ".log")
            file.WriteLine("Użytkownik" & vbTab & "Czas" & vbTab & "Operacja" & vbTab & "Obiekt")
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Sub WriteToFile(ByVal User As String, ByVal Time As Date, ByVal Operation As enOperationID, ByVal Obiekt As String)
        Dim line As String = ""
        ' Columns follow the header order written in OpenFile; Time is turned into text by the
        ' current culture.
        line = User & vbTab & Time & vbTab & OperationName(Operation) & vbTab & Obiekt
        file.WriteLine(line)
    End Sub

    Private Sub CloseFile()
        ' The guard lets Close run even when OpenFile failed before creating the writer.
        If file IsNot Nothing Then file.Close()
    End Sub

    ''' <summary>
    ''' Source name registered in the local machine's (".") Application event log.
    ''' </summary>
    Private Const sSource As String = "Kadry5"
    Private Const sLog As String = "Application"
    Private Const sMachine As String = "."

    ''' <summary>
    ''' Registers the event source on first use, then writes an Information event whose instance id
    ''' is the operation's numeric value.
    ''' </summary>
    Private Sub SaveToLog(ByVal User As String, ByVal Time As Date, ByVal Operation As enOperationID, ByVal Obiekt As String)
        ' Creating an event source needs administrative rights, so this step can throw under an
        ' ordinary account.
        If Not EventLog.SourceExists(sSource, sMachine) Then
            Dim newSource As New EventSourceCreationData(sSource, sLog)
            newSource.MachineName = sMachine
            EventLog.CreateEventSource(newSource)
        End If

        Dim Log As New EventLog(sLog, sMachine, sSource)
        Dim evi As New EventInstance(CLng(Operation), 0, EventLogEntryType.Information)
        Dim sDescription As String = "Operacja "
        Select Case Operation
            Case enOperationID.Add : sDescription &= "dodawania w " & Obiekt
            Case enOperationID.Change : sDescription &= "zmiany w " & Obiekt
            Case enOperationID.Delete : sDescription &= "usuwania " & Obiekt
            Case enOperationID.Print : sDescription &= "wydruku " & Obiekt
            Case enOperationID.Kreator : sDescription &= "kreatora " & Obiekt
            Case enOperationID.ObliczPlace : sDescription &= "obliczania płac dla " & Obiekt
            Case enOperationID.usunPlace : sDescription &= "usuwania płac dla " & Obiekt
        End Select
        ' For example, Add on object "X" by user "U" gives "Operacja dodawania w X przez U".
        sDescription &= " przez " & User

        ' The source written to is the base name plus the company database name, which is a
        ' different string from the source checked and created above.
        EventLog.WriteEvent(sSource & "." & Zmienne.FirmaDatabaseName, evi, sDescription)
    End Sub

End Class

''' <summary>
''' Process-wide connection and session settings read directly by other classes; the names default
''' to empty strings.
''' </summary>
Public Module Zmienne
    Public DBServerName As String = ""
    Public DatabaseName As String = ""
    Public CommonDatabaseName As String = ""
    Public CalritixCommonDatabaseName As String = ""
    Public FirmaDatabaseName As String = ""
    Public PracChoose As String = ""
    Public Login As String
    Public Password As String
    Public Authorization As Integer
End Module


''' <summary>
''' Fixed Polish user messages shared across the program.
''' </summary>
Module Komunikaty
    Public Const msgNotDelete As String = "Nie można usunąć elementy ze względu na jego powiążania z innymi danymi."
    Public Const msgOperZabroniona As String = "Operacja zabroniona"
End Module

''' <summary>
''' Builds the monthly health-contribution discrepancy list and exports it to a .sko text file.
''' </summary>
Public Class NFZ
    ''' <summary>
    ''' Writer used by Export; it is created and closed within a single call.
    ''' </summary>
    Private File As TextWriter

    ''' <summary>
    ''' Returns one row per employee whose due and paid amounts differ in the given month. The
    ''' columns are id, nalezne (due) and zaplacone (paid).
    ''' </summary>
    Public Function ZestawienieSkladekZdrowotnych(ByVal NFZ As String, ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        Dim Place As New Logic.Place
        Dim Kadry As New Kadry
        Dim Wyniki As New DataTable("ret")
        Wyniki.Columns.Add("id", GetType(Long))
        Wyniki.Columns.Add("nalezne", GetType(Decimal))
        Wyniki.Columns.Add("zaplacone", GetType(Decimal))

        ' The first column of each employee row is read as the employee id.
        Dim Pracownicy As DataTable = Kadry.PracownicyFromNFZ(NFZ)

        Dim RowNFZ As DataRow
        Dim Id As Long
        Dim Naliczona, Zaplacona As Decimal
        Dim NewRow As DataRow

        For Each RowNFZ In Pracownicy.Rows
            Id = CLng(RowNFZ(0))
            ' The start and end month are both Mies, so each amount covers exactly one month of
            ' payroll and contracts.
            Naliczona = Place.GetObliczonaKwotaExt(Id, Logic.Place.enSkladnikiTraktujJako.ZusSklZdrowNaliczona, Rok, Mies, Mies, Logic.Place.enSkladnikiWedlugTypu.ZUS, Logic.Place.enOkresTyp.PlaceIUmowy, False, 0, "")
            Zaplacona = Place.GetObliczonaKwotaExt(Id, Logic.Place.enSkladnikiTraktujJako.ZusSklZdrow, Rok, Mies, Mies, Logic.Place.enSkladnikiWedlugTypu.ZUS, Logic.Place.enOkresTyp.PlaceIUmowy, False, 0, "")
            ' Only mismatches are kept, for example due 100 and paid 90 gives a row, while equal
            ' amounts give none.
            If Naliczona <> Zaplacona Then
                NewRow = Wyniki.NewRow
                NewRow(0) = Id
                NewRow(1) = Naliczona
                NewRow(2) = Zaplacona
                Wyniki.Rows.Add(NewRow)
            End If
        Next
        Return Wyniki
    End Function

    'Export do NFZ
    Public Sub Export(ByVal NFZ As String, ByVal Rok As Long, ByVal Mies As Long, ByVal NrExportu As String, ByVal DataExportu As Date, ByVal Path As String)
        Dim Wyniki As DataTable = ZestawienieSkladekZdrowotnych("", CInt(Rok), CInt(Mies))
        Dim Firma As New Firma(False)

        Dim RowWyniku As DataRow
        Dim Kwota, Wartosc, SumaSklZdrowNalezna, Razem As Decimal
        Dim ile As Integer
        Dim Pracownik As Kadry.cPracownik
        Dim IdPrac As Long
        Dim Id As Long
        Dim BezIdentyfikatorow As Boolean
        Dim BezIdentyfikatorowMSG As String = ""
        Dim Ile1 As Integer
        Dim PracownikData As Kadry.cPracownik

        ' File name pattern: path, "1_", company NIP, year, two-digit month and export number,
        ' with the .sko extension.
        Dim NazwaPliku As String = Path & "1_" & Firma.Nip & "_" & Rok & "_" & DodajZera(Mies, 2) & "_" & NrExportu & ".sko"
        ' False overwrites any existing file with the same name rather than appending to it.
        File = New StreamWriter(NazwaPliku, False)
        Try
            ' Record #1 comes first, then one #2 company record, then one #3 record per employee.
            Dim line As String = "#1;1"
            File.WriteLine(line)
            line = "#2;" & Obetnij(NFZ, 2) & ";" & Firma.Nip & ";"
            line &= DodajZera(Firma.Regon, 9) & ";"
            line &= Obetnij(Firma.Nazwa, 72) & ";"
            ' When the company has no street, the town name goes into the street field instead.
            If Firma.Ulica.Length = 0 Then
                line &= Obetnij(Firma.Miasto, 30) & ";"
            Else
                line &= Obetnij(Firma.Ulica, 30) & ";"
            End If
            line &= Obetnij(Firma.NrDomu, 7) & ";"
            line &= Obetnij(Firma.NrLokalu, 7) & ";"
            line &= WytnijZnak(Firma.Kod, "-") & ";"
            line &= Obetnij(Firma.Miasto, 30) & ";"
            line &= Obetnij(Firma.GminaKOD, 7) & ";"
            line &= Rok & ";" & Mies & ";"
            line &= NrExportu & ";"
            line &= FmtData(DataExportu) & ";"
            Kwota = 0
            Wartosc = 0
            SumaSklZdrowNalezna = 0
            Razem = 0
            Ile1 = 0
            BezIdentyfikatorow = False
            BezIdentyfikatorowMSG = ""
            ' First pass: it only totals the amounts for the #2 header, so the header can be
            ' written before the employee lines.
            For Each RowWyniku In Wyniki.Rows
                IdPrac = CLng(RowWyniku(0))
                Pracownik = New Kadry.cPracownik(IdPrac)
                Kwota = CDec(Lanlerix.Common.ADONET.CorrectNull(RowWyniku(1), 0))
                Wartosc = CDec(Lanlerix.Common.ADONET.CorrectNull(RowWyniku(2), 0))
                Ile1 = 0
                If Pracownik.NIP <> "" Then Ile1 += 1
                If Pracownik.PESEL <> "" Then Ile1 += 1
                If Pracownik.DokNumer <> "" Then Ile1 += 1
                ' An employee needs at least one of NIP, PESEL or document number. Anyone without
                ' all three is left out of the totals and named in the closing message.
                If Ile1 > 0 Then
                    SumaSklZdrowNalezna += Kwota
                    Razem += Wartosc
                    ile += 1
                Else
                    BezIdentyfikatorow = True
                    BezIdentyfikatorowMSG &= " - " & Pracownik.Nazwisko & " " & Pracownik.Imie & vbCrLf
                End If
            Next
            ' The #2 record ends with the employee count, the total paid, and the total due minus
            ' paid.
            line &= ile & ";"
            line &= FmtKwota(Razem) & ";"
            line &= FmtKwota(SumaSklZdrowNalezna - Razem) & ";"
            File.WriteLine(line)


            ' Second pass applies the same identifier test as the first pass, so the #3 lines
            ' match the totals in the header.
            For Each RowWyniku In Wyniki.Rows
                Id = CLng(RowWyniku(0))
                PracownikData = New Kadry.cPracownik(Id)
                Kwota = CDec(Lanlerix.Common.ADONET.CorrectNull(RowWyniku(1), 0))
                Wartosc = CDec(Lanlerix.Common.ADONET.CorrectNull(RowWyniku(2), 0))
                Ile1 = 0
                If PracownikData.NIP <> "" Then Ile1 += 1
                If PracownikData.PESEL <> "" Then Ile1 += 1
                If PracownikData.DokNumer <> "" Then Ile1 += 1
                If Ile1 > 0 Then
                    line = "#3;"
                    line &= PracownikData.PESEL & ";"
                    line &= PracownikData.NIP & ";"
                    Dim DokRodzaj As Integer = PracownikData.DokRodzaj
                    If DokRodzaj = 3 Then
                        DokRodzaj = 0
                    End If
                    line &= DokRodzaj & ";"
                    line &= Obetnij(PracownikData.DokNumer, 22) & ";"
                    line &= Obetnij(PracownikData.Nazwisko, 40) & ";"
                    line &= Obetnij(PracownikData.Imie, 20) & ";"
                    ' The birth date goes through CDate, so an empty or non-date value throws
                    ' here; the Finally block still closes the file.
                    line &= FmtData(CDate(PracownikData.DataUrodzenia)) & ";"
                    line &= PracownikData.PlecSymbol & ";"
                    If PracownikData.Ulica.Length = 0 Then
                        line &= Obetnij(PracownikData.Miasto, 30) & ";"
                    Else
                        line &= Obetnij(PracownikData.Ulica, 30) & ";"
                    End If
                    line &= Obetnij(PracownikData.NumerDomu, 7) & ";"
                    line &= Obetnij(PracownikData.NumerLokalu, 7) & ";"
                    line &= WytnijZnak(PracownikData.Kod, "-") & ";"
                    line &= Obetnij(PracownikData.Miasto, 30) & ";"
                    line &= Obetnij(PracownikData.GminaKod, 7) & ";"
                    line &= FmtKwota(Wartosc) & ";"
                    line &= FmtKwota(Kwota - Wartosc) & ";"
                    File.WriteLine(line)
                End If
            Next
        Finally
            ' Closing in Finally flushes the writer and releases the file even when building a
            ' line throws.
            File.Close()
        End Try

        ' The file is kept even when people were skipped, and the message lists who was skipped.
        If BezIdentyfikatorow Then
            MsgBox("Operacja zakończona z błędami." & vbCrLf & vbCrLf & _
               "Znaleziono następujące osoby bez wymaganej liczby identyfikatorów:" & vbCrLf & _
               BezIdentyfikatorowMSG & vbCrLf & vbCrLf & _
               "Zapisano w:" & vbCrLf & _
               NazwaPliku, MsgBoxStyle.Exclamation, "Eksport")
        Else
            MsgBox("Operacja zakończona pomyślnie." & vbCrLf & vbCrLf & _
             "Zapisano w:" & vbCrLf & _
             NazwaPliku, MsgBoxStyle.Information, "Eksport")
        End If
    End Sub

    ''' <summary>
    ''' Truncates to at most Length characters, so the fixed field widths of the export are kept.
    ''' </summary>
    Private Function Obetnij(ByVal str As String, ByVal Length As Integer) As String
        If str.Length > Length Then
            str = str.Substring(0, Length)
        End If
        Return str
    End Function

    ''' <summary>
    ''' Removes every occurrence of Znak, for example a dash in a postal code.
    ''' </summary>
    Private Function WytnijZnak(ByVal str As String, ByVal Znak As String) As String
        Return Replace(str, Znak, "")
    End Function

    ''' <summary>
    ''' Left-pads with zeros, for example month 3 becomes "03"; text already long enough is returned
    ''' unchanged.
    ''' </summary>
    Private Function DodajZera(ByVal str As String, ByVal Length As Integer) As String
        While str.Length < Length
            str = "0" & str
        End While
        Return str
    End Function

    ''' <summary>
    ''' Writes an amount with a comma and two decimals. For example, 12.5 gives cents 1250, the last
    ''' two digits "50", and "12,50"; 0.05 pads to "005" and gives "0,05".
    ''' </summary>
    Private Function FmtKwota(ByVal Kwota As Decimal) As String
        If Kwota = 0 Then Return "0,00"
        ' Padding to three digits makes sure two digits remain after taking the tail, even for
        ' amounts under one unit.
        Dim tmp As String = DodajZera(CStr(CInt(Math.Abs(Kwota) * 100)), 3)
        tmp = tmp.Substring(tmp.Length - 2)
        ' The sign is written separately and the whole part is taken from the absolute value, so
        ' -3.4 gives "-3,40".
        If Kwota < 0 Then Return "-" & Int(Math.Abs(Kwota)) & "," & tmp
        Return Int(Kwota) & "," & tmp
    End Function

    ''' <summary>
    ''' Produces year-month-day with two-digit month and day, whatever the current culture.
    ''' </summary>
    Private Function FmtData(ByVal Data As Date) As String
        Return Data.Year & "-" & DodajZera(Data.Month, 2) & "-" & DodajZera(Data.Day, 2)
    End Function
End Class
