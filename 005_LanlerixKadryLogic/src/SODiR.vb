' Builds XML report files for one employee or a group of employees for a chosen month: one file
' per person, of type INFDP or INFUP, then one summary file, WND or WNU, whose count attribute
' equals the number of people processed. CreateSODIR stores the year and month in fields that
' every later method reads, loads the person IDs and drives the loop. Each file goes through the
' shared Writer field in a fixed order: CreateFile opens it, CreateStandard opens the common
' envelope ending in tresc, a type-specific method writes the body, and CloseFile closes the open
' elements, adds podpisy and rewrites the file. Employer data comes from the shared Firma field,
' employee data from a new cPracownik per call, and amounts from payroll components read through
' GetWynagrodzenie.
Imports Lanlerix.Kadry.Logic.Kadry

Public Class SODiR
    Inherits BaseLogic

    ''' <summary>
    ''' SQL fragment that goes inside "id IN (...)": either the subquery built for a group or a
    ''' single ID wrapped in parentheses.
    ''' </summary>
    Dim PracIdSql As String
    ''' <summary>
    ''' Int16, so the year passed to CreateSODIR must fit in that range or the assignment overflows.
    ''' </summary>
    Private _rok As Int16
    Private _mies As Integer
    Private _Path As String
    Private _Plik As String
    Private _Osoby As DataTable
    ''' <summary>
    ''' Sequence number of the person file being written. The per-person methods write it as
    ''' nrKolejny, and after the loop it is one past the number of people.
    ''' </summary>
    Private _Licznik As Integer = 0
    ''' <summary>
    ''' Set by CreateFile and read back by CloseFile, which reopens the same path to rewrite it.
    ''' </summary>
    Private _FileName As String = ""

    ''' <summary>
    ''' Used by GetWynagrodzenie for every payroll amount in the period.
    ''' </summary>
    Dim PlaceLogic As New Place
    Dim CzasPracyLogic As New CzasPracy
    Dim KadryLogic As New Kadry
    ''' <summary>
    ''' One employer object shared by all files written in a run.
    ''' CreateDaneEwidFirmyAdresKorespondencyjny calls AdresSet on it, and the address properties
    ''' read after that call follow the address it chose.
    ''' </summary>
    Dim Firma As New Firma(False)

    ''' <summary>
    ''' The writer for the file currently open. Every Create* method writes into it, so only one
    ''' file can be in progress at a time.
    ''' </summary>
    Private Writer As System.Xml.XmlWriter

    Public Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

    Private ReadOnly Property MiesStr() As String
        Get
            ' The month is padded to two digits so the period reads like "03" rather than "3".
            Dim temp As String = _mies
            If temp.Length = 1 Then temp = "0" & temp
            Return temp
        End Get
    End Property

    Private ReadOnly Property RokStr() As String
        Get
            Dim temp As String = _rok
            Return temp
        End Get
    End Property

    Private ReadOnly Property MiesRokStr() As String
        Get
            ' Gives "MM-year", e.g. month 3 of year Y yields "03-Y". It is used both as the
            ' okresSprawozdawczy attribute and inside every file name, so files from different
            ' months do not overwrite each other.
            Return MiesStr & "-" & RokStr
        End Get
    End Property

    Private ReadOnly Property Kwartal() As Integer
        Get
            ' Choose is 1-based: months 1 to 3 give 1, 4 to 6 give 2, so month 5 gives quarter 2.
            ' A month outside 1 to 12 makes Choose return Nothing, which converts to 0.
            Return Choose(CDbl(_mies), 1, 1, 1, 2, 2, 2, 3, 3, 3, 4, 4, 4)
        End Get
    End Property


    ''' <summary>
    ''' Entry point. Typ is compared in upper case, so "infdp" and "INFDP" both work. GroupID is a
    ''' group ID when GrupaPrac is True and a single employee ID otherwise.
    ''' </summary>
    Overloads Sub CreateSODIR(ByVal Typ As String, ByVal GrupaPrac As Boolean, ByVal GroupID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer)

        ' These fields must be set before any other method runs, because file names, periods, day
        ' counts and payroll lookups all read them.
        _rok = Rok
        _mies = Miesiac

        Dim Com As Common

        Dim KadryLogic As New Kadry

        If GrupaPrac Then
            PracIdSql = KadryLogic.GetSqlPracownicyIDFromGroup(GroupID, "id", False, False)
        Else
            ' A single ID gives a query like "id IN ((5))". The extra parentheses are harmless.
            PracIdSql = "(" & GroupID & ")"
        End If

        Com = New Common
        _Path = Com.GetExportPath

        ' The query only returns IDs. Each person's details are loaded later, one cPracownik per
        ' method call.
        Dim sOsoby As String = "SELECT id FROM pracownicy WHERE id IN (" & PracIdSql & ")"
        _Osoby = Lanlerix.Common.ADONET.GetQuery(ConnectionString, sOsoby, False, "ADO.NET")

        Select Case Typ.ToUpper
            Case "INFDP"
                _Licznik = 1
                ' Each person file reads _Licznik as its sequence number before the increment.
                ' Three rows give numbers 1, 2 and 3, leave _Licznik at 4, and pass 3 to the
                ' summary file.
                For Each OsobaRow As DataRow In _Osoby.Rows
                    CreateINF_D_P(OsobaRow.Item(0))
                    _Licznik += 1
                Next

                ' The summary is written after all person files, so its count reflects the rows
                ' returned even where a person file could not be created.
                CreateWND(_Licznik - 1)

            Case "INFUP"
                _Licznik = 1
                For Each OsobaRow As DataRow In _Osoby.Rows
                    CreateINF_U_P(OsobaRow.Item(0))
                    _Licznik += 1
                Next

                CreateWNU(_Licznik - 1)

            Case Else
                ' An unknown type only shows a message. The ID query has already run, and no file
                ' is written.
                MsgBox("Nieznany dokument: " & Typ, MsgBoxStyle.Critical, "SODIR")

        End Select

    End Sub

    ''' <summary>
    ''' Returns False when the file cannot be opened, after showing a message. Every caller then
    ''' exits before writing, so Writer is not used for that file.
    ''' </summary>
    Private Function CreateFile(ByVal FileName As String) As Boolean

        _FileName = FileName
        Dim settings As New System.Xml.XmlWriterSettings
        settings.Indent = True
        settings.IndentChars = "    "
        ' Encoding.UTF8 makes XmlWriter start the file with a byte order mark. CloseFile's rewrite
        ' is what removes it.
        settings.Encoding = System.Text.Encoding.UTF8
        settings.CheckCharacters = True

        Try
            Writer = System.Xml.XmlWriter.Create(FileName, settings)

        Catch
            MsgBox("Brak dostepu: " & FileName, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Return True

    End Function

    Private Sub CloseFile()

        ' This first end element closes tresc, the last element CreateStandard opened, so body
        ' methods must have closed everything they opened before calling CloseFile.
        Writer.WriteEndElement()

        ' Every file gets the same podpisy block with a single empty podpis attribute.
        Writer.WriteStartElement("podpisy")
        Writer.WriteStartElement("podpis")
        Writer.WriteAttributeString("podpis", "")
        Writer.WriteEndElement()
        Writer.WriteEndElement()

        Writer.WriteEndElement()        'dokument
        Writer.WriteEndElement()        'parametry

        Writer.WriteEndElement()        'pytanie

        Writer.Flush()
        Writer.Close()

        ' The finished file is read whole and written back through a StreamWriter. Its default
        ' UTF-8 encoding writes no byte order mark, and StreamReader does not pass the mark into
        ' the string, so the rewritten file has none.
        Dim Plik As New IO.StreamReader(_FileName)
        Dim Content As String = Plik.ReadToEnd
        Plik.Close()

        Content.Replace("ď»ż", "") '<-- To zostawic tak jak byo w komunikacji

        ' On Windows the separator is already a backslash, so the path is unchanged. The file is
        ' deleted before it is written again.
        IO.File.Delete(_FileName.Replace("\"c, IO.Path.DirectorySeparatorChar))

        Dim FileOut As New IO.StreamWriter(_FileName)
        FileOut.Write(Content)
        FileOut.Flush()
        FileOut.Close()

    End Sub

    ''' <summary>
    ''' Opens wniosek, pytanie, parametry, dokument and finally tresc, and leaves them all open. The
    ''' caller writes the body inside tresc, and CloseFile closes them in reverse order. Dok is
    ''' compared in upper case, so callers pass lower-case names.
    ''' </summary>
    Private Sub CreateStandard(ByVal Dok As String)

        Writer.WriteStartElement("wniosek")
        Writer.WriteAttributeString("idWnioskuGlownego", "")
        Writer.WriteAttributeString("stanWyslania", "")

        Writer.WriteStartElement("pytanie")
        Writer.WriteAttributeString("bilet", "")
        Writer.WriteAttributeString("kanal", "3")
        Writer.WriteAttributeString("login", "")

        Writer.WriteStartElement("parametry")
        Writer.WriteStartElement("dokument")
        Writer.WriteAttributeString("czyOdrzucic", "N")
        Writer.WriteAttributeString("czyZmienicStan", "T")
        Writer.WriteAttributeString("idDokumentuTemp", "")

        Select Case Dok.ToUpper
            ' Only the per-person document types carry the main-document reference attribute. The
            ' summary types WND and WNU do not.
            Case "INFDP", "INFDR", "INFUP", "INFUA", "INFUG"
                Writer.WriteAttributeString("idDokumentuGlownegoTemp", "")
        End Select

        Writer.WriteAttributeString("idOddzialu", "")
        Writer.WriteAttributeString("idPracodawcy", "")
        Writer.WriteAttributeString("idStanu", "0")

        ' Each type has a fixed idTypu and wersjaTypu pair: INFDP 5/8, INFUP 30/1, WNU 31/2, WND
        ' 8/6. Any other Dok writes neither attribute. The digit in the file prefixes "infdp8_"
        ' and "wnd6_" equals the wersjaTypu written here.
        Select Case Dok.ToUpper
            Case "INFDP"
                Writer.WriteAttributeString("idTypu", "5")
            Case "INFUP"
                Writer.WriteAttributeString("idTypu", "30")
            Case "WNU"
                Writer.WriteAttributeString("idTypu", "31")
            Case "WND"
                Writer.WriteAttributeString("idTypu", "8")
        End Select

        Writer.WriteAttributeString("okresSprawozdawczy", MiesRokStr)
        Writer.WriteAttributeString("sposobWymiany", "E")

        Select Case Dok.ToUpper
            Case "INFDP"
                Writer.WriteAttributeString("wersjaTypu", "8")
            Case "INFUP"
                Writer.WriteAttributeString("wersjaTypu", "1")
            Case "WNU"
                Writer.WriteAttributeString("wersjaTypu", "2")
            Case "WND"
                Writer.WriteAttributeString("wersjaTypu", "6")
        End Select

        Writer.WriteStartElement("tresc")

    End Sub

    ''' <summary>
    ''' Writes the employee's identity and registered address. TYP is compared in lower case, and
    ''' INFDP files get a shorter set of attributes than INFUP files.
    ''' </summary>
    Private Sub CreatePrac(ByVal PracID As Long, ByVal TYP As String)
        Dim Pracownik As New Kadry.cPracownik(PracID)

        Writer.WriteStartElement("daneEwidencyjne")
        Writer.WriteAttributeString("imie1", Pracownik.Imie)
        Writer.WriteAttributeString("imie2", Pracownik.Imie2)
        Writer.WriteAttributeString("nazwisko", Pracownik.Nazwisko)
        ' Dashes are removed from the tax number, so "123-456-78-90" becomes "1234567890".
        Writer.WriteAttributeString("nip", Pracownik.NIP.Replace("-", ""))
        Writer.WriteAttributeString("nrDowodu", Pracownik.DokNumer)
        Writer.WriteAttributeString("pesel", Pracownik.PESEL)

        If TYP.ToLower <> "infdp" Then
            Writer.WriteAttributeString("plec", Pracownik.PlecSymbol)
            ' When no education ID is stored, DBValue returns -1, which GetWyksztalcenie turns
            ' into an empty attribute.
            Writer.WriteAttributeString("wyksztalcenie", GetWyksztalcenie(Pracownik.DBValue("SZK_WYKSZTALCENIE_ID", -1)))
            Writer.WriteAttributeString("zawod", Pracownik.DBValue("KOD_ZAWODU", ""))
        End If

        Writer.WriteEndElement()

        ' The registered-address type is selected before the address properties below are read.
        Pracownik.SetAdres(Kadry.cPracownik.enAdresTyp.Zameldowania)

        Writer.WriteStartElement("adresPracownika")
        Writer.WriteStartElement("adres")

        Writer.WriteAttributeString("gmina", Pracownik.GminaDzielnica)
        Writer.WriteAttributeString("kodPocztowy", Pracownik.Kod)
        Writer.WriteAttributeString("miejscowosc", Pracownik.Miasto)

        If TYP.ToLower <> "infdp" Then
            ' A stored value of 0, or none, gives "M" (the form's default "Miasto"). Any other value
            ' gives "W".
            Writer.WriteAttributeString("msceZamieszk", IIf(Pracownik.DBValue("miastowies", 0) = 0, "M", "W"))
        End If

        Writer.WriteAttributeString("nrDomu", Pracownik.NumerDomu)
        Writer.WriteAttributeString("nrLokalu", Pracownik.NumerLokalu)
        Writer.WriteAttributeString("ulica", Pracownik.Ulica)
        Writer.WriteAttributeString("poczta", Pracownik.Poczta)
        Writer.WriteAttributeString("powiat", Pracownik.Powiat)
        ' The region name is turned into a two-digit code. Names it cannot match give an empty
        ' attribute.
        Writer.WriteAttributeString("wojewodztwo", GetWojewodztwo(Pracownik.Wojewodztwo))

        Writer.WriteEndElement()    'adres
        Writer.WriteEndElement()    'adresPracownika

    End Sub

    ''' <summary>
    ''' Employer block for WNU. For a natural-person employer the owner's first name and surname are
    ''' written. For any other type the two attributes are still present but empty.
    ''' </summary>
    Private Sub CreateDaneEwidFirmy(ByVal Typ As String)
        Writer.WriteStartElement("daneEwidencyjne")

        Writer.WriteAttributeString("nip", Firma.Nip.Replace("-", ""))
        Writer.WriteAttributeString("regon", Firma.Regon14)

        If Firma.Rodzaj = Logic.Firma.enFirmaRodzaj.Fizyczna Then
            Writer.WriteAttributeString("imie", Firma.Imie)
            Writer.WriteAttributeString("nazwisko", Firma.Nazwisko)
        Else
            Writer.WriteAttributeString("imie", "")
            Writer.WriteAttributeString("nazwisko", "")
        End If

        Writer.WriteEndElement()

        Writer.WriteStartElement("adresPracodawcy")
        Writer.WriteStartElement("adres")
        Writer.WriteAttributeString("kodPocztowy", Firma.Kod)
        Writer.WriteAttributeString("miejscowosc", Firma.Miasto)
        Writer.WriteAttributeString("nrDomu", Firma.NrDomu)
        Writer.WriteAttributeString("nrLokalu", Firma.NrLokalu)
        Writer.WriteAttributeString("ulica", Firma.Ulica)
        Writer.WriteEndElement()

        Writer.WriteStartElement("kontakt")
        Writer.WriteAttributeString("email", Firma.Email)
        Writer.WriteAttributeString("faks", Firma.Fax)
        Writer.WriteAttributeString("telefon", Firma.Telefon)
        Writer.WriteEndElement()

        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Employer block for WND. It carries the full name, activity code and legal-form codes instead
    ''' of personal names.
    ''' </summary>
    Private Sub CreateDaneEwidFirmyWnd(ByVal Typ As String)

        Writer.WriteStartElement("daneEwidencyjne")

        Writer.WriteAttributeString("nip", Firma.Nip.Replace("-", ""))
        Writer.WriteAttributeString("regon", Firma.Regon14)
        Writer.WriteAttributeString("pelnaNazwaPracodawcy", Firma.Nazwa)
        Writer.WriteAttributeString("pkd", Firma.DBValue("ekd", ""))

        Writer.WriteEndElement()

        Writer.WriteStartElement("dodInfPracodawcy")
        Writer.WriteAttributeString("formaPrawna", Firma.DBValue("kodformaPrawna", ""))
        Writer.WriteAttributeString("szczegolowaFormaPrawna", Firma.DBValue("kodszczegolowaFormaPrawna", ""))
        Writer.WriteAttributeString("formaWlasnosci", Firma.DBValue("kodformaWlasnosci", ""))
        Writer.WriteAttributeString("wielkoscPracodawcy", Firma.DBValue("kodwielkoscpracodawcy", ""))
        ' The ZPC and IP flags are complementary, both taken from PracChron_Status. True gives ZPC
        ' "T" and IP "N". False, or no stored value, gives ZPC "N" and IP "T". ZAZ is always "N".
        Writer.WriteAttributeString("statusPracodawcyZPC", IIf(Firma.DBValue("PracChron_Status", False) = True, "T", "N"))
        Writer.WriteAttributeString("statusPracodawcyZAZ", "N")
        Writer.WriteAttributeString("statusPracodawcyIP", IIf(Firma.DBValue("PracChron_Status", False) = False, "T", "N"))

        Writer.WriteEndElement()

        Writer.WriteStartElement("adresPracodawcy")
        Writer.WriteStartElement("adres")
        Writer.WriteAttributeString("kodAdresuPrzedsiebiorcy", Firma.GminaKOD)
        Writer.WriteAttributeString("kodPocztowy", Firma.Kod)
        Writer.WriteAttributeString("poczta", Firma.Poczta)
        Writer.WriteAttributeString("miejscowosc", Firma.Miasto)

        Writer.WriteAttributeString("nrDomu", Firma.NrDomu)
        Writer.WriteAttributeString("nrLokalu", Firma.NrLokalu)
        Writer.WriteAttributeString("ulica", Firma.Ulica)
        Writer.WriteEndElement()

        Writer.WriteStartElement("kontakt")
        Writer.WriteAttributeString("email", Firma.Email)
        Writer.WriteAttributeString("faks", Firma.Fax)
        Writer.WriteAttributeString("telefon", Firma.Telefon)
        Writer.WriteEndElement()

        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Uses the correspondence address when one is filled in (adresJak "N"). Otherwise it falls
    ''' back to the head-office address (adresJak "T"). The chosen address is set on Firma before
    ''' the properties below are read.
    ''' </summary>
    Private Sub CreateDaneEwidFirmyAdresKorespondencyjny(ByVal Typ As String)
        Writer.WriteStartElement("adresKorespondencyjny")
        Writer.WriteStartElement("adres")

        If Firma.AdresIsEmpty(Firma.enAdresTyp.Korespondencji) = False Then
            Firma.AdresSet(Firma.enAdresTyp.Korespondencji, 0)
            Writer.WriteAttributeString("adresJak", "N")
        Else
            Firma.AdresSet(Firma.enAdresTyp.Siedziby, 0)
            Writer.WriteAttributeString("adresJak", "T")
        End If

        ' Unlike most type checks in this class, this comparison is case-sensitive. CreateWND
        ' passes "WND" in upper case for that reason.
        If Typ = "WND" Then
            Writer.WriteAttributeString("czyPelnomocnik", "N")
        End If

        Writer.WriteAttributeString("kodPocztowy", Firma.Kod)
        Writer.WriteAttributeString("poczta", Firma.Poczta)
        Writer.WriteAttributeString("miejscowosc", Firma.Miasto)
        Writer.WriteAttributeString("nrDomu", Firma.NrDomu)
        Writer.WriteAttributeString("nrLokalu", Firma.NrLokalu)
        Writer.WriteAttributeString("ulica", Firma.Ulica)
        Writer.WriteEndElement()

        Writer.WriteStartElement("kontakt")
        Writer.WriteAttributeString("email", Firma.Email)
        Writer.WriteAttributeString("faks", Firma.Fax)
        Writer.WriteAttributeString("telefon", Firma.Telefon)
        Writer.WriteEndElement()

        Writer.WriteEndElement() 'adresKorespondencyjny
    End Sub

    Private Sub CreateWND(ByVal LiczbaWnioskow As Integer)

        ' Holds one summary per month, so running the same month again rewrites the same file.
        _Plik = _Path & "wnd6_" & MiesRokStr & ".xml"

        If CreateFile(_Plik) = False Then
            Exit Sub
        End If

        CreateStandard("wnd")

        Writer.WriteStartElement("daneInformacji")
        Writer.WriteAttributeString("dataWypelnienia", Format(Date.Now, "yyyy-MM-dd"))
        Writer.WriteAttributeString("imieNazwiskoOsobyPodpisujacej", "")
        Writer.WriteAttributeString("nrPfron", Firma.DBValue("PFRONNrrejestru", ""))
        Writer.WriteAttributeString("rodzajInformacji", "Z")
        Writer.WriteAttributeString("czyZgloszeniowy", "N")
        Writer.WriteAttributeString("okresSprawozdawczy", MiesRokStr)
        Writer.WriteAttributeString("uwagi", "")
        ' The count of person files comes from the caller, i.e. the number of rows in _Osoby.
        Writer.WriteAttributeString("liczbaINFDP", LiczbaWnioskow)
        Writer.WriteEndElement()    'daneInformacji

        Writer.WriteStartElement("kartaPracodawcy")

        CreateDaneEwidFirmyWnd("wnd")

        Dim RachunkiBankowe As DataTable
        Dim NrRachunkuTmp As String = ""
        ' A separate Firma instance is used for the accounts. Only the first row of all accounts
        ' is used, with spaces removed, and the attribute is empty when there is none.
        Dim FirmaRachunki As Firma = New Firma(False)
        RachunkiBankowe = FirmaRachunki.RachunkiBankowe(Logic.Firma.enRachunkiTyp.Wszystkie)

        If RachunkiBankowe.Rows.Count > 0 Then
            NrRachunkuTmp = Lanlerix.Common.ADONET.CorrectNull(RachunkiBankowe.Rows(0)("NR_KONTA"), "").ToString.Replace(" ", "")
        End If

        Writer.WriteStartElement("rachunekBankowy")
        Writer.WriteAttributeString("nrRachunku", NrRachunkuTmp)
        Writer.WriteEndElement()

        Writer.WriteStartElement("infDofinansowanie")
        Writer.WriteAttributeString("ogolem", "0,00")
        Writer.WriteEndElement()

        ' Called after CreateDaneEwidFirmyWnd has written the employer's main address, because
        ' AdresSet here changes which address Firma's properties return.
        CreateDaneEwidFirmyAdresKorespondencyjny("WND")

        Writer.WriteEndElement()    'kartaPracodawcy

        Writer.WriteStartElement("stanZatrudnienia")

        ' From here on, Kadry names this local instance rather than the type.
        Dim Kadry As New Kadry

        Writer.WriteAttributeString("nowozatrudnieni", fmtCur3(Kadry.LiczbaPrzyjetychNiepelnosprawnych(_mies, _rok)))

        Dim tsrRok As Decimal
        Dim tsrMCn As Decimal

        ' Only two cells of the returned matrix are used: [0,1] goes to wOkresieOgolem and [2,1]
        ' to wOkresieNiepelnosprawni. Both are written with three decimals and a comma.
        Dim tsr As Decimal(,) = Kadry.SrednieZatrudnienieNaMiesiac(_mies, _rok, True)

        tsrMCn = tsr(0, 1)
        tsrRok = tsr(2, 1)

        Writer.WriteAttributeString("wOkresieOgolem", fmtCur3(tsrMCn))
        Writer.WriteAttributeString("wOkresieNiepelnosprawni", fmtCur3(tsrRok))

        Dim s As structZatrudnienie

        s = Kadry.SrednieZatrudnienieNaMiesiacSpec(_mies, _rok, True, True, False, False, False, True, True, True, True, True)

        Writer.WriteAttributeString("biezacyOkresOgolem", fmtCur3(s.Etaty))
        Writer.WriteAttributeString("biezacyOkresNiepelnosprawni", fmtCur3(s.NiepelnosprawniEtaty))

        ' The yearly figures use the months before the reporting month, so January passes 0.
        s = Kadry.SrednieZatrudnienieNaROkSpec(_rok, True, True, False, False, _mies - 1, True)

        Writer.WriteAttributeString("poprzedzajacyOkresOgolem", fmtCur3(s.Etaty))
        Writer.WriteAttributeString("poprzedzajacyOkresNiepelnosprawni", fmtCur3(s.NiepelnosprawniEtaty))

        Writer.WriteEndElement()    'stanZatrudnienie


        Writer.WriteStartElement("oswiadczenie")

        Writer.WriteAttributeString("czyPapierowo", "N")
        Writer.WriteAttributeString("czyElektronicznie", "T")
        Writer.WriteAttributeString("zalaczaInfoOOtrzymanejPomocy", "T")
        Writer.WriteAttributeString("zalaczaInfoONieotrzymanejPomocy", "N")

        Writer.WriteEndElement()    'oswiadczenie

        Writer.WriteStartElement("osoba")
        Writer.WriteAttributeString("nazwaPelnomocnika", "")
        Writer.WriteEndElement()

        CloseFile()
    End Sub

    Private Sub CreateWNU(ByVal liczbawnioskow As Integer)

        ' Like the WND file, this name has no person part, so there is one per month.
        _Plik = _Path & "wnu_" & MiesRokStr & ".xml"

        If CreateFile(_Plik) = False Then
            Exit Sub
        End If

        CreateStandard("wnu")

        Writer.WriteStartElement("daneInformacji")
        Writer.WriteAttributeString("dataWypelnienia", Format(Date.Now, "yyyy-MM-dd"))
        Writer.WriteAttributeString("imieNazwiskoOsobyPodpisujacej", "")
        Writer.WriteAttributeString("nrPfron", Firma.DBValue("PFRONNrrejestru", ""))
        Writer.WriteAttributeString("rodzajInformacji", "Z")
        Writer.WriteAttributeString("okresSprawozdawczy", MiesRokStr)
        ' Written from the Kwartal property, so e.g. month 11 gives "4".
        Writer.WriteAttributeString("kwartal", Kwartal)
        Writer.WriteAttributeString("uwagi", "")
        Writer.WriteAttributeString("jestINFUA", "N")
        Writer.WriteAttributeString("jestINFUP", "T")
        Writer.WriteAttributeString("jestINFUZ", "N")
        ' The number of INFUP person files counted by CreateSODIR.
        Writer.WriteAttributeString("liczbaINFUPGA", liczbawnioskow)
        Writer.WriteAttributeString("liczbaINFUZ", "0")
        Writer.WriteAttributeString("oswSytEkon", "N")
        Writer.WriteEndElement()    'daneInformacji

        Writer.WriteStartElement("kartaPracodawcy")

        CreateDaneEwidFirmy("wnu")

        Writer.WriteStartElement("infDofinansowanie")
        Writer.WriteAttributeString("ogolem", "0,00")
        Writer.WriteEndElement()


        Writer.WriteEndElement()    'kartaPracodawcy

        CloseFile()
    End Sub

    Private Sub CreateINF_D_P(ByVal PracID As Long)
        Dim P As New Kadry.cPracownik(PracID)

        ' The PESEL in the name gives each person their own file for the month.
        _Plik = _Path & "infdp8_" & MiesRokStr & "_" & P.PESEL & ".xml"

        If CreateFile(_Plik) = False Then
            Exit Sub
        End If

        CreateStandard("infdp")

        Writer.WriteStartElement("daneInformacji")

        Writer.WriteAttributeString("nrKolejny", _Licznik)
        Writer.WriteAttributeString("nrPfron", Firma.DBValue("PFRONNrrejestru", ""))
        Writer.WriteAttributeString("okresSprawozdawczy", MiesRokStr)
        Writer.WriteAttributeString("rodzajInformacji", "Z")

        Dim PlaceLogic As Place = New Place
        Dim Tabela As DataTable
        ' The year and month in which the base pay period for the reporting month was paid. Only
        ' the first row is used, and with no rows the attribute is written empty.
        Tabela = PlaceLogic.OkresyPlacowePodstawoweList(_mies, _rok)

        Dim TMPValue As String = ""
        Dim TMPPart As String

        If Tabela.Rows.Count > 0 Then
            With PlaceLogic.OkresGetStruct(Tabela.Rows(0)(0))
                TMPPart = .WyplataRok.ToString.Trim
                ' A short year gains a "20" prefix and a one-digit month a leading zero, so the
                ' value has the same "MM-year" shape as okresSprawozdawczy, e.g. month 9 becomes
                ' "09".
                If TMPPart.Length < 4 Then TMPPart = "20" & TMPPart
                TMPValue = TMPPart
                TMPPart = .WyplataMiesiac.ToString.Trim
                If TMPPart.Length < 2 Then TMPPart = "0" & TMPPart
                TMPValue = TMPPart & "-" & TMPValue
            End With
        End If

        Writer.WriteAttributeString("okresSprawozdawczyWynagrodzenie", TMPValue)

        Writer.WriteEndElement() 'daneInformacji

        Writer.WriteStartElement("metrykaPracownika")

        CreatePrac(PracID, "infdp")

        ' The employer flag comes from the firm and the condition flag from the employee. Together
        ' with the last digit of the insurance code they pick which single attribute below carries
        ' the value.
        Dim isPracownikiem As Boolean = Firma.DBValue("PracChron_Status", False)
        Dim chronImp As Boolean = P.DBValue("spec_schorzenie", False)
        Dim KodUbezp As String = P.KodUbezpieczenia
        Dim DniZatrudnienia As Decimal
        Dim DniZatrudnieniaStr As String

        ' A six-character insurance code is reduced to its sixth character. A code of any other
        ' length is compared whole, and anything other than "1", "2" or "3" leaves every attribute
        ' at "0,000".
        If KodUbezp.Length = 6 Then
            KodUbezp = KodUbezp.Substring(5, 1)
        End If

        ' Days counted in the month are scaled by the employment fraction and divided by the
        ' month's length. For example, a 0.5 fraction with 30 counted days in a 30-day month gives
        ' 0.5, written "0,500".
        DniZatrudnienia = (P.WymiarEtatu * Me.DniZatrudnienia(PracID)) / Date.DaysInMonth(_rok, _mies)
        DniZatrudnieniaStr = Format(DniZatrudnienia, "0.000").Replace(".", ",")

        Writer.WriteStartElement("infNiepelnospr")

        ' Index 0 is never written out; indices 1 to 12 map to the twelve attributes below, and at
        ' most one of them is set.
        Dim Tablica() As String = {"0,000", "0,000", "0,000", "0,000", "0,000", "0,000", "0,000", "0,000", "0,000", "0,000", "0,000", "0,000", "0,000"}

        ' The code digit picks the column: "3" gives Znaczny, "2" Umiarkowany, "1" Lekki. The
        ' employer flag picks chron over norm, and an employee without the condition flag gets the
        ' "S" variant. For example, code "2" with the employer flag set and no condition gives
        ' chronSUmiarkowany.
        Select Case KodUbezp
            Case "3"
                If isPracownikiem = False And chronImp = True Then
                    Tablica(7) = DniZatrudnieniaStr
                ElseIf isPracownikiem = True And chronImp = True Then
                    Tablica(1) = DniZatrudnieniaStr
                ElseIf isPracownikiem = True And chronImp = False Then
                    Tablica(4) = DniZatrudnieniaStr
                Else
                    Tablica(10) = DniZatrudnieniaStr
                End If
            Case "2"
                If isPracownikiem = False And chronImp = True Then
                    Tablica(8) = DniZatrudnieniaStr
                ElseIf isPracownikiem = True And chronImp = True Then
                    Tablica(2) = DniZatrudnieniaStr
                ElseIf isPracownikiem = True And chronImp = False Then
                    Tablica(5) = DniZatrudnieniaStr
                Else
                    Tablica(11) = DniZatrudnieniaStr
                End If
            Case "1"
                If isPracownikiem = False And chronImp = True Then
                    Tablica(9) = DniZatrudnieniaStr
                ElseIf isPracownikiem = True And chronImp = True Then
                    Tablica(3) = DniZatrudnieniaStr
                ElseIf isPracownikiem = True And chronImp = False Then
                    Tablica(6) = DniZatrudnieniaStr
                Else
                    Tablica(12) = DniZatrudnieniaStr
                End If
        End Select

        Writer.WriteAttributeString("chronZnaczny", Tablica(1))
        Writer.WriteAttributeString("chronUmiarkowany", Tablica(2))
        Writer.WriteAttributeString("chronLekki", Tablica(3))
        Writer.WriteAttributeString("chronSZnaczny", Tablica(4))
        Writer.WriteAttributeString("chronSUmiarkowany", Tablica(5))
        Writer.WriteAttributeString("chronSLekki", Tablica(6))
        Writer.WriteAttributeString("normZnaczny", Tablica(7))
        Writer.WriteAttributeString("normUmiarkowany", Tablica(8))
        Writer.WriteAttributeString("normLekki", Tablica(9))
        Writer.WriteAttributeString("normSZnaczny", Tablica(10))
        Writer.WriteAttributeString("normSUmiarkowany", Tablica(11))
        Writer.WriteAttributeString("normSLekki", Tablica(12))
        ' The Emeryt attributes are always written as zero.
        Writer.WriteAttributeString("chronLekkiEmeryt", "0,000")
        Writer.WriteAttributeString("chronSLekkiEmeryt", "0,000")
        Writer.WriteAttributeString("chronSUmiarkowanyEmeryt", "0,000")
        Writer.WriteAttributeString("chronSZnacznyEmeryt", "0,000")
        Writer.WriteAttributeString("chronUmiarkowanyEmeryt", "0,000")
        Writer.WriteAttributeString("chronZnacznyEmeryt", "0,000")
        Writer.WriteAttributeString("normLekkiEmeryt", "0,000")
        Writer.WriteAttributeString("normSLekkiEmeryt", "0,000")
        Writer.WriteAttributeString("normSUmiarkowanyEmeryt", "0,000")
        Writer.WriteAttributeString("normSZnacznyEmeryt", "0,000")
        Writer.WriteAttributeString("normUmiarkowanyEmeryt", "0,000")
        Writer.WriteAttributeString("normZnacznyEmeryt", "0,000")

        Writer.WriteEndElement()    'infNiepelnospr

        Writer.WriteStartElement("zatrudnienie")

        Writer.WriteAttributeString("okresZatrOdDnia", RRRRMMDD(P.DataZatrudnienia))

        Dim Umowa = KadryLogic.UmowaAktualna(PracID)
        Dim Wynagrodzenie As Decimal

        Wynagrodzenie = 0
        ' kosztyPlacy is the sum of fourteen payroll components for the month, covering the
        ' contribution bases, contribution amounts and sickness pay. The other amounts in this
        ' element are fixed at zero.
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusPodstChorobWyp)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusPodstWyp)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytPL)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytBP)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklRentPL)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklRentBP)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPL)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPFRON)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklFP)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklFGSP)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.WynChorob)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.WynChorob100)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.WynChorob100FGSP)
        Wynagrodzenie = Wynagrodzenie + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.WynChorob70)

        Writer.WriteAttributeString("stanowiPomocPubliczna", "T")
        Writer.WriteAttributeString("pracWykDzG", "T")
        Writer.WriteAttributeString("efektZachety", "T")

        Writer.WriteAttributeString("wynMinimalne", fmtCur(0))
        Writer.WriteAttributeString("kwUstalona", fmtCur(0))
        Writer.WriteAttributeString("kosztyPlacy", fmtCur(Wynagrodzenie))
        Writer.WriteAttributeString("pomniejszenia", fmtCur(0))
        Writer.WriteAttributeString("limitKosztowPlacy", fmtCur(0))
        Writer.WriteAttributeString("kwDofWyplata", fmtCur(0))

        Writer.WriteEndElement()    'zatrudnienie

        Writer.WriteStartElement("pomocPubliczna")
        Writer.WriteAttributeString("kwota", "0,00")
        Writer.WriteEndElement()    'pomocPubliczna


        Writer.WriteEndElement()    'metrykaPracownika

        CloseFile()

    End Sub

    ''' <summary>
    ''' INFUP person file. Its day values are whole-day counts formatted with two digits rather than
    ''' the three-decimal fractions used by INFDP.
    ''' </summary>
    Private Sub CreateINF_U_P(ByVal PracID As Long)
        Dim P As New Kadry.cPracownik(PracID)

        Dim KodUbezp As String
        Dim EmerytaMundurowy As Decimal
        Dim EmeryturaPomostowa As Decimal
        Dim EmerytalnePracodawcy As Decimal
        Dim RentowePracodawcy As Decimal
        Dim WypadkowePracodawcy As Decimal
        Dim Chorobowe As Decimal


        Dim isPracownikiem As Boolean
        Dim chronImp As Boolean
        ' Twenty-one "00" entries. Index 0 is never written, and indices 4 and 14 are never
        ' assigned, so chronNieokreslony and chronSNieokreslony always stay "00".
        Dim Tablica() As String = {"00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00"}


        _Plik = _Path & "infup_" & MiesRokStr & "_" & P.PESEL & ".xml"

        If CreateFile(_Plik) = False Then
            Exit Sub
        End If

        CreateStandard("infup")

        Writer.WriteStartElement("daneInformacji")

        Writer.WriteAttributeString("nrKolejny", _Licznik)
        Writer.WriteAttributeString("nrPfron", Firma.DBValue("PFRONNrrejestru", ""))
        Writer.WriteAttributeString("okresSprawozdawczy", MiesRokStr)
        Writer.WriteAttributeString("rodzajInformacji", "Z")
        Writer.WriteAttributeString("sposobRozlPomocy", "R")

        Writer.WriteEndElement() 'daneInformacji

        Writer.WriteStartElement("metrykaPracownika")

        CreatePrac(PracID, "infup")

        isPracownikiem = Firma.DBValue("PracChron_Status", False)
        chronImp = P.DBValue("spec_schorzenie", False)
        KodUbezp = P.KodUbezpieczenia

        If KodUbezp.Length = 6 Then
            KodUbezp = KodUbezp.Substring(5, 1)
        End If

        Writer.WriteStartElement("infNiepelnospr")

        ' The firm's zpchr_typ picks the group: "2" gives chron, "1" norm, "3" ust4. The code
        ' digit picks the column: "3" Znaczny, "2" Umiarkowany, "1" Lekki. Employees with the
        ' condition flag get the "S" variants, indices 11 to 20. Any other zpchr_typ or code
        ' leaves every entry "00".
        If chronImp = False Then
            Select Case Firma.DBValue("zpchr_typ", "").ToString
                Case "2"
                    Select Case KodUbezp
                        Case "3"
                            Tablica(1) = DniZatrudnieniaStr(PracID)
                        Case "2"
                            Tablica(2) = DniZatrudnieniaStr(PracID)
                        Case "1"
                            Tablica(3) = DniZatrudnieniaStr(PracID)
                    End Select
                Case "1"
                    Select Case KodUbezp
                        Case "3"
                            Tablica(5) = DniZatrudnieniaStr(PracID)
                        Case "2"
                            Tablica(6) = DniZatrudnieniaStr(PracID)
                        Case "1"
                            Tablica(7) = DniZatrudnieniaStr(PracID)
                    End Select
                Case "3"
                    Select Case KodUbezp
                        Case "3"
                            Tablica(8) = DniZatrudnieniaStr(PracID)
                        Case "2"
                            Tablica(9) = DniZatrudnieniaStr(PracID)
                        Case "1"
                            Tablica(10) = DniZatrudnieniaStr(PracID)
                    End Select
            End Select
        Else
            Select Case Firma.DBValue("zpchr_typ", "").ToString
                Case "2"
                    Select Case KodUbezp
                        Case "3"
                            Tablica(11) = DniZatrudnieniaStr(PracID)
                        Case "2"
                            Tablica(12) = DniZatrudnieniaStr(PracID)
                        Case "1"
                            Tablica(13) = DniZatrudnieniaStr(PracID)
                    End Select
                Case "1"
                    Select Case KodUbezp
                        Case "3"
                            Tablica(15) = DniZatrudnieniaStr(PracID)
                        Case "2"
                            Tablica(16) = DniZatrudnieniaStr(PracID)
                        Case "1"
                            Tablica(17) = DniZatrudnieniaStr(PracID)
                    End Select
                Case "3"
                    Select Case KodUbezp
                        Case "3"
                            Tablica(18) = DniZatrudnieniaStr(PracID)
                        Case "2"
                            Tablica(19) = DniZatrudnieniaStr(PracID)
                        Case "1"
                            Tablica(20) = DniZatrudnieniaStr(PracID)
                    End Select
            End Select
        End If

        Writer.WriteAttributeString("chronZnaczny", Tablica(1))
        Writer.WriteAttributeString("chronUmiarkowany", Tablica(2))
        Writer.WriteAttributeString("chronLekki", Tablica(3))
        Writer.WriteAttributeString("chronNieokreslony", Tablica(4))
        Writer.WriteAttributeString("normZnaczny", Tablica(5))
        Writer.WriteAttributeString("normUmiarkowany", Tablica(6))
        Writer.WriteAttributeString("normLekki", Tablica(7))
        Writer.WriteAttributeString("ust4Znaczny", Tablica(8))
        Writer.WriteAttributeString("ust4Umiarkowany", Tablica(9))
        Writer.WriteAttributeString("ust4Lekki", Tablica(10))
        Writer.WriteAttributeString("chronSZnaczny", Tablica(11))
        Writer.WriteAttributeString("chronSUmiarkowany", Tablica(12))
        Writer.WriteAttributeString("chronSLekki", Tablica(13))
        Writer.WriteAttributeString("chronSNieokreslony", Tablica(14))
        Writer.WriteAttributeString("normSZnaczny", Tablica(15))
        Writer.WriteAttributeString("normSUmiarkowany", Tablica(16))
        Writer.WriteAttributeString("normSLekki", Tablica(17))
        Writer.WriteAttributeString("ust4SZnaczny", Tablica(18))
        Writer.WriteAttributeString("ust4SUmiarkowany", Tablica(19))
        Writer.WriteAttributeString("ust4SLekki", Tablica(20))

        Writer.WriteEndElement()

        Writer.WriteStartElement("zatrudnienieRef")

        ' Written as the raw day count, without the two-digit padding used above.
        Writer.WriteAttributeString("okresZatr", DniZatrudnienia(PracID))
        Writer.WriteAttributeString("podwKoszty", fmtCur(0))
        Writer.WriteAttributeString("kosztyPlacy", fmtCur(0))
        Writer.WriteAttributeString("dofinansowanie", fmtCur(0))
        Writer.WriteAttributeString("uzyskanaRef", fmtCur(0))
        Writer.WriteAttributeString("podstawaWymiaru", fmtCur(GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusPodstEmerytRent)))

        EmerytaMundurowy = 0
        EmeryturaPomostowa = 0
        EmerytalnePracodawcy = 0
        RentowePracodawcy = 0
        WypadkowePracodawcy = 0
        Chorobowe = 0

        ' With the employer flag set, every contribution group is summed. Without it, pension and
        ' bridging amounts count only for codes "2" and "3", and accident amounts only when
        ' zpchr_typ is "3" and the code is "1". Disability and sickness amounts then stay zero.
        If isPracownikiem = True Then
            EmerytalnePracodawcy = EmerytalnePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytPL)
            EmerytalnePracodawcy = EmerytalnePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytBP)
        ElseIf KodUbezp = "2" Or KodUbezp = "3" Then
            EmerytalnePracodawcy = EmerytalnePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytPL)
            EmerytalnePracodawcy = EmerytalnePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytBP)
        End If

        If isPracownikiem = True Then
            RentowePracodawcy = RentowePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklRentPL)
            RentowePracodawcy = RentowePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklRentBP)
        End If

        If isPracownikiem = True Then
            WypadkowePracodawcy = WypadkowePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPL)
            WypadkowePracodawcy = WypadkowePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPFRON)
        ElseIf Firma.DBValue("zpchr_typ", "").ToString = "3" And KodUbezp = "1" Then
            WypadkowePracodawcy = WypadkowePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPL)
            WypadkowePracodawcy = WypadkowePracodawcy + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklWypPFRON)
        End If

        If isPracownikiem = True Then
            EmeryturaPomostowa = EmeryturaPomostowa + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytUB)
            EmeryturaPomostowa = EmeryturaPomostowa + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytPFRON)
        ElseIf KodUbezp = "2" Or KodUbezp = "3" Then
            EmeryturaPomostowa = EmeryturaPomostowa + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytUB)
            EmeryturaPomostowa = EmeryturaPomostowa + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklEmerytPFRON)
        End If

        If isPracownikiem = True Then
            Chorobowe = Chorobowe + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklChorobUB)
            Chorobowe = Chorobowe + GetWynagrodzenie(PracID, Place.enSkladnikiTraktujJako.ZusSklChorobPFRON)
        End If

        ' EmerytaMundurowy is never changed from 0, so pracEmerytalne equals the summed employer
        ' pension amount.
        Writer.WriteAttributeString("pracEmerytalne", fmtCur(EmerytaMundurowy + EmerytalnePracodawcy))
        Writer.WriteAttributeString("pracRentowe", fmtCur(RentowePracodawcy))
        Writer.WriteAttributeString("pracWypadkowe", fmtCur(WypadkowePracodawcy))

        Writer.WriteAttributeString("wynEmerytalne", fmtCur(EmeryturaPomostowa))
        Writer.WriteAttributeString("wynChorobowe", fmtCur(Chorobowe))
        Writer.WriteAttributeString("razem", fmtCur(0))
        Writer.WriteAttributeString("kwDoWyplaty", fmtCur(0))

        Writer.WriteEndElement()    'zatrudnienieRef


        Writer.WriteEndElement()                    'metrykaPracownika

        CloseFile()
    End Sub

    Private Function DniZatrudnieniaStr(ByVal PracID As Long) As String
        Dim d As String
        ' The "00" format pads to two digits, so 9 days becomes "09".
        d = Format(DniZatrudnienia(PracID), "00")
        Return d
    End Function

    ''' <summary>
    ''' Counts the days in the reporting month for which the person was employed, minus unpaid-leave
    ''' days. Only a hire or release inside that month shortens the count. Dates in other months
    ''' leave the full month.
    ''' </summary>
    Private Function DniZatrudnienia(ByVal PracID As Long) As Decimal
        Dim DniMies As Integer
        Dim DataZatrudnienia As Date
        Dim DataZwolnienia As Date

        DniMies = Date.DaysInMonth(_rok, _mies)

        Dim P As New Kadry.cPracownik(PracID)
        DataZatrudnienia = P.DataZatrudnienia
        ' A missing release date defaults to year 1000, which never matches the reporting month.
        DataZwolnienia = P.DBValue("DATAZWOLNIENIA", DateSerial(1000, 1, 1))

        If DataZwolnienia.Year = _rok And DataZwolnienia.Month = _mies Then
            DniMies = DataZwolnienia.Day
        End If

        ' Days before the hire day are removed after the release day has capped the count. For
        ' example, in a 30-day month, hire on day 11 and release on day 20 give 20 - 10 = 10 days.
        If DataZatrudnienia.Year = _rok And DataZatrudnienia.Month = _mies Then
            DniMies = DniMies - (DataZatrudnienia.Day - 1)
        End If

        Dim nieobecnosci As New CzasPracy
        Dim d As Integer

        ' The result is an Integer, so the Decimal the caller receives is always a whole number.
        DniMies = DniMies - nieobecnosci.NieobecnosciwMiesiacuDni(PracID, _rok, _mies, CzasPracy.enNieobecnosciTypy.Urlopbezplatny)
        d = DniMies

        Return d

    End Function

    Private Function GetWynagrodzenie(ByVal PracId As Long, ByVal Skl As Place.enSkladnikiTraktujJako) As Decimal
        ' The amount of one payroll component for the reporting month only: the start and end
        ' month are both _mies.
        GetWynagrodzenie = PlaceLogic.GetObliczonaKwotaExt(PracId, Skl, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "")
    End Function

    Private Function fmtCur(ByVal Kwota As Decimal) As String
        ' No thousands separator, and the decimal point is replaced by a comma, so 1234.5 becomes
        ' "1234,50".
        fmtCur = Format(Kwota, "#####0.00").Replace(".", ",")
    End Function

    Private Function fmtCur3(ByVal Kwota As Decimal) As String
        ' Same as fmtCur with three decimals, rounding beyond them: 12.3456 becomes "12,346".
        fmtCur3 = Format(Kwota, "#####0.000").Replace(".", ",")
    End Function

    Private Function RRRRMMDD(ByVal Data As Date) As String
        ' Year 1000, day one, is the empty-date marker used in this class, and it is written as an
        ' empty string.
        If Data = DateSerial(1000, 1, 1) Then
            RRRRMMDD = ""
            Exit Function
        End If
        RRRRMMDD = Format(Data, "yyyy-MM-dd")
    End Function

    ''' <summary>
    ''' Maps the stored education ID to the code the report expects. IDs 3, 4 and 5 share code "3",
    ''' -1 gives an empty string, and any ID outside -1 to 9 makes the function return Nothing.
    ''' </summary>
    Private Function GetWyksztalcenie(ByVal ID As Long) As String
        Select Case ID
            Case -1
                Return ""
            Case 0
                Return 6
            Case 1
                Return 5
            Case 2
                Return 4
            Case 3
                Return 3
            Case 4
                Return 3
            Case 5
                Return 3
            Case 6
                Return 2
            Case 7
                Return 1
            Case 8
                Return 8
            Case 9
                Return 9
        End Select
    End Function

    Private Function GetWojewodztwo(ByVal Nazwa As String) As String
        ' Comparing a string to Nothing is True for both Nothing and "", so either gives an empty
        ' code.
        If Nazwa = Nothing Then
            Return ""
        End If

        If Nazwa.Length < 4 Then
            Return ""
        End If

        ' Only the first four lower-case letters are compared, so "Mazowieckie" gives "mazo" and
        ' then "14". Several cases list spellings with and without Polish diacritics so that names
        ' typed either way match. Unmatched prefixes fall through to an empty string.
        Dim Wojewodztwo As String = Nazwa.ToLower.Substring(0, 4)

        Select Case Wojewodztwo
            Case "doln"
                Return "02"
            Case "kuja"
                Return "04"
            Case "lube"
                Return "06"
            Case "lubu"
                Return "08"
            Case "łódz", "lodz", "lódz", "łodz"
                Return "10"
            Case "mało", "malo"
                Return "12"
            Case "mazo"
                Return "14"
            Case "opol"
                Return "16"
            Case "podk"
                Return "18"
            Case "podl"
                Return "20"
            Case "pomo"
                Return "22"
            Case "śląs", "ślas", "sląs", "slas"
                Return "24"
            Case "świę", "świe", "swię", "swie"
                Return "26"
            Case "warm"
                Return "28"
            Case "wiel"
                Return "30"
            Case "zach"
                Return "32"
        End Select

        Return ""
    End Function

End Class
