Imports System.IO

Public Class cLicencjonowanie

#Region "Public types"
  ''' <summary>
  ''' The licence states that LicencjaType derives from which files exist, and that Test branches
  ''' on. LicencjaType never returns NowaAktualizacja; Test passes it to the form only when an
  ''' activated licence does not match the running version.
  ''' </summary>
  Public Enum enProgramType
    BrakInformacji
    Demo
    LicencjonowanaBezAktywacji
    Licencjonowana
    Wlamanie
    PrzekroczonyOkres
    NowaAktualizacja
    ' Names the main window uses for the two kinds that run until EndDate: the trial (Demo) and
    ' a licence still waiting for its activation.
    Próbna = Demo
    Zadanie = LicencjonowanaBezAktywacji
  End Enum

  ''' <summary>
  ''' Parsed from the first character of a 16-character licence string. Demo is also the fallback
  ''' producer when the licence text has any other length.
  ''' </summary>
  Public Enum enProducent
    Calritix = 1
    ralveNix = 2
    Demo = 3
    DemoCalritix = 4
  End Enum

  ''' <summary>
  ''' Parsed from the second character of the licence string, and compared in
  ''' CheckExpectedLicenseProgram with a value mapped from DbManager.enProgram. KadryPlus is 0, so a
  ''' structure whose Program was never assigned reads as KadryPlus.
  ''' </summary>
  Public Enum enProgram
    Kadry = 1
    KPiRPlus = 2
    MagazynPlus = 3
    Demo = 4
    Fakturowanie = 5
    Magazyn = 6
    KPiR = 7
    FakturowaniePlus = 8
    KadryMikro = 9
    KadryPlus = 0
    ' Never read from a licence file (its field holds one digit): DemoKadry is set by the demo
    ' start switch; LickFree (the free edition) is only compared against.
    DemoKadry = 10
    LickFree = 11
  End Enum

  Public Structure structLicencja
    Dim Producent As enProducent
    Dim Program As enProgram
    Dim WersjaGL As Integer
    Dim Wersja As Integer
    Dim NumerProdukcji As Integer
    ''' <summary>
    ''' The number of databases allowed. 0 means no limit, which GetLicencjaInfo prints as "bez
    ''' ograniczeń".
    ''' </summary>
    Dim IleFirm As Integer
    Dim ProgramSpec As Integer 'ile pracownikow dopuszczone
    ''' <summary>
    ''' Returns the display name for the producer. DemoCalritix and any value outside the enum give
    ''' an empty string.
    ''' </summary>
    Public Function ProducentName() As String
      Select Case Producent
        Case enProducent.ralveNix
          Return "ralveNix S.A."
        Case enProducent.Calritix
          Return "ralveNix Calritix"
        Case enProducent.Demo
          Return "ralveNix S.A. & ralveNix Calritix"
        Case Else
          Return ""
      End Select
    End Function
  End Structure

#End Region

#Region "Privates"
  ''' <summary>
  ''' Set once by the constructor. It drives the licence file names, the registry value name, the
  ''' cloud product name and the licence program that CheckExpectedLicenseProgram expects.
  ''' </summary>
  Private _programType As DbManager.enProgram
  ''' <summary>
  ''' Filled only by CloudIsLicensed from the cloud response. Until that runs, the getter helpers
  ''' find no keys and return False or 0.
  ''' </summary>
  Private cloudDict As New Dictionary(Of String, String)


#End Region

#Region "Public methods"

  Public Sub New(ByVal Program As DbManager.enProgram)
    _programType = Program
  End Sub

  ''' <summary>
  ''' Computes the licence state fresh and shows it in the licence form. The dialog result is not
  ''' used.
  ''' </summary>
  Public Sub ShowForm(ByVal ApplicationProductVersion As String)
    Dim ProgramType As cLicencjonowanie.enProgramType = LicencjaType()
    Dim f As New frmLicencja
    f.AktywnyProgram = _programType
    f.cLic = Me
    f.ProgramType = ProgramType
    f.Version = ApplicationProductVersion
    f.ShowDialog()
  End Sub

  Public Function Test(ByVal Version As String) As Boolean
    Return Test(Version, False)
  End Function

  ''' <summary>
  ''' The start-up gate: True lets the program run. When NoweLicencjonowanie is False, the state
  ''' comes from the local files. Otherwise the cloud licence manager decides, and cloudDict is left
  ''' filled for GetstructLicencja(True).
  ''' </summary>
  Public Function Test(ByVal Version As String, ByVal NoweLicencjonowanie As Boolean) As Boolean

    '/// Version  - wersja projektu np. 5.0.4141.35745
    '/// Version - wersja licencji np. 5.04

    '// 1. Sprawdzenie czy plik zabezpieczenia jest ok
    '// 2. Zapiasnie do rejestru wersji plików
    Dim NazwaProgramu1 = "Kadry5"

    '// Kadry & Place PRO i PRO Plus

    Select Case _programType
      ' The Kadry types keep the default "Kadry5" value name. Both KPiR types share one value, and
      ' the four invoicing and warehouse types share another.
      Case DbManager.enProgram.KPiR, DbManager.enProgram.KPiRPlus
        NazwaProgramu1 = "KPiR"

      Case DbManager.enProgram.Fakturowanie, DbManager.enProgram.FakturowaniePlus, DbManager.enProgram.MagazynPlus, DbManager.enProgram.Magazyn
        NazwaProgramu1 = "Magazyn"


    End Select

    ' The full version string is written before any check, so it is recorded even when the licence
    ' check later fails.
    Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", NazwaProgramu1, Version)


    If NoweLicencjonowanie = False Then

      '----------  licencjonowanie w wersji Lanlerix --- 

      '//licencja
      Dim l = GetstructLicencja(NoweLicencjonowanie)

      ' A licence for a different program fails unless it is a Demo licence. Both the licence file
      ' and the activation file are deleted, so the next LicencjaType returns Demo or
      ' PrzekroczonyOkres, depending on the date file.
      If CheckExpectedLicenseProgram(l.Program, _programType) = False Then
        MsgBox("Wykryto naruszenie zabezpieczeń licencji." + vbNewLine + "Nieprawidłowa licencja programu" + vbNewLine + "Praca NIE będzie kontynuowana", MsgBoxStyle.Exclamation, "UWAGA")
        File.Delete(Licencja_FileName)
        File.Delete(Aktywacja_FileName)
        Return False
      End If


      '//aktualne info o licencjonowaniu
      Dim ProgramType As cLicencjonowanie.enProgramType = LicencjaType()


      '//test version
      '//najpierw badam czy program jest zlicencjonowany zeby sprawdzic jeszcze
      '//czy nie aktualizuje rewizji programu

      '//3.01.0088

      Select Case ProgramType
        Case enProgramType.LicencjonowanaBezAktywacji
          ' Only the first two dot-separated parts are compared. For example, "5.04.4141.35745"
          ' gives 5 and CInt("04") = 4, which matches a licence with WersjaGL 5 and Wersja 04. A
          ' version with no dot throws on z1(1).
          Dim z1 As String() = Version.Split(".")

          If TestLicencja(CInt(z1(0)), CInt(z1(1))) = False Then
            MsgBox("Wykryto naruszenie zabezpieczeń licencji." + vbNewLine + "Nieprawidłowa wersja programu" + vbNewLine + "Praca NIE będzie kontynuowana", MsgBoxStyle.Exclamation, "UWAGA")
            File.Delete(Licencja_FileName)
            File.Delete(Aktywacja_FileName)
            Return False
          End If

        Case enProgramType.Licencjonowana
          Dim z2 As String() = Version.Split(".")
          ' An activated licence whose version differs is treated as a newer program version. The
          ' date file is rewritten to 61 days from today, and the licence and activation files are
          ' removed, so the following LicencjaType calls report Demo until that day.
          If TestLicencja(CInt(z2(0)), CInt(z2(1))) = False Then
            MsgBox("Wykryto naruszenie zabezpieczeń licencji." + vbNewLine + "Używana jest nowsza wersja programu." + vbNewLine + "Do czasu ponownej aktywacji praca będzie kontynuowana w wersji demonstracyjnej", MsgBoxStyle.Exclamation, "UWAGA")

            '//wprowadz komunikat odnowienia daty
            Dim crypt As clsCryptAES = New clsCryptAES(_Key)
            ' The date is stored as a short date in the current culture. EndDate parses it back
            ' with CDate under the same culture.
            SetPlikZawartosc(Data_FileName, crypt.Encrypting(Now.Date.AddDays(61).ToShortDateString))
            File.Delete(Licencja_FileName)
            File.Delete(Aktywacja_FileName)
            '//wyswietl dialog po ktorym zwroci informacay czy jest dostępna aktualizacja
            Dim f As New frmLicencja
            f.AktywnyProgram = _programType
            f.cLic = Me
            f.ProgramType = enProgramType.NowaAktualizacja
            f.Version = Version
            f.ShowDialog()
            ' Only Cancel stops the program. Any other result lets it run in demo mode, because
            ' the licence files are already gone.
            If f.DialogResult = Windows.Forms.DialogResult.Cancel Then Return False
            Return True
          End If

      End Select

      '/// informacje licencjonowaniu
      Select Case ProgramType
        ' An unactivated licence reaches this point only after passing the version test above. For
        ' all three states, the form is shown and only Cancel stops the program.
        Case enProgramType.BrakInformacji, enProgramType.Demo, enProgramType.LicencjonowanaBezAktywacji
          '//brak danych o zrobionej demontracji
          '- pokaż dialog z informacjami
          '- jeżeli Cancel zwroc false to nei mozna kontynuowac dzialania programu

          '//pokazanie formularza licencyjnego                                                                                          
          Dim f As New frmLicencja
          f.AktywnyProgram = _programType

          f.cLic = Me
          f.ProgramType = ProgramType
          f.Version = Version
          f.ShowDialog()
          If f.DialogResult = Windows.Forms.DialogResult.Cancel Then Return False
          Return True

        Case enProgramType.Licencjonowana
          '//wszystko ok mozna kontynuowac zabawe
          Return True

        ' Answering No ends the program. Answering Yes shows the form, where only Cancel stops it.
        Case enProgramType.PrzekroczonyOkres
          Select Case MsgBox("Przekroczono dopuszczalny okres użytkowania." + vbNewLine + vbNewLine + "Chcesz dokonać aktywacji produktu", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Przekroczony okres")
            Case MsgBoxResult.Yes
              '//pokazanie formularza licencyjnego                                                                                          
              Dim f As New frmLicencja
              f.AktywnyProgram = _programType
              f.cLic = Me
              f.ProgramType = ProgramType
              f.Version = Version
              f.ShowDialog()
              If f.DialogResult = Windows.Forms.DialogResult.Cancel Then Return False
              Return True


            Case Else
              Return False
          End Select

        Case enProgramType.Wlamanie
          '//doslo do wlamania
          '- przepraszamy pracować nie można
          '- return false

          MsgBox("Wykryto naruszenie zabezpieczeń licencji." + vbNewLine + "Praca nie będzie kontynuowana", MsgBoxStyle.Exclamation, "Wlamanie")
          Return False
      End Select
      ' Reached only for states not handled above, that is NowaAktualizacja, which LicencjaType
      ' never returns.
      Return False

    Else
      'nowa wersja

      Dim lm = New CloudApiClient.LicenseManager(GetCloudName, Version)
      Dim isLicensed = CloudIsLicensed(lm)
      If isLicensed Then
        lm.ShowWelcomeMessage()
      End If

      Return isLicensed
    End If

  End Function

  ''' <summary>
  ''' Opens the cloud licence dialog. When refresh is True after the call, the cloud state is
  ''' queried again so that cloudDict reflects it; the licensed result itself is discarded.
  ''' </summary>
  Public Sub ShowLicenceDialog(ByVal Version As String)

    Dim lm = New CloudApiClient.LicenseManager(GetCloudName, Version)
    Dim refresh = False
    lm.ShowLicenseDialog(refresh)

    If refresh Then
      CloudIsLicensed(lm)
    End If

  End Sub

  ''' <summary>
  ''' A missing dictionary, a missing key or a Nothing value gives False. Only the trimmed text
  ''' "true" (case-sensitive) or "1" gives True, so " 1 " is True while "True" is False.
  ''' </summary>
  Private Function cloudDict_getBoolean(ByVal key As String) As Boolean
    If IsNothing(cloudDict) Then Return Nothing
    If Not cloudDict.ContainsKey(key) Then Return False

    If IsNothing(cloudDict(key)) Then Return False

    Dim valueStr As String = cloudDict(key).ToString.Trim()
    If valueStr = "true" Then Return True
    If valueStr = "1" Then Return True

    Return False
  End Function

  ''' <summary>
  ''' In an Integer function, returning Nothing or False yields 0. Otherwise CInt parses the stored
  ''' text and throws on non-numeric text.
  ''' </summary>
  Private Function cloudDict_getInteger(ByVal key As String) As Integer
    If IsNothing(cloudDict) Then Return Nothing
    If Not cloudDict.ContainsKey(key) Then Return False

    If IsNothing(cloudDict(key)) Then Return False

    Return CInt(cloudDict(key))
  End Function


  Private Function CloudIsLicensed(ByVal api As CloudApiClient.LicenseManager) As Boolean

    ' A new dictionary is created before each query, so no values from an earlier response survive
    ' into this one.
    cloudDict = New Dictionary(Of String, String)
    Dim isLicensed = api.IsProgramLicensed(cloudDict)

    If isLicensed Then


      ' A licence the API reports as valid is still refused when the response marks it blocked.
      Dim isBlocked = cloudDict_getBoolean("IsBlocked")
      If isBlocked Then
        isLicensed = False

      End If
    End If

    Return isLicensed
  End Function

  ''' <summary>
  ''' The product name sent to the cloud API. Any program type not listed keeps the Kadry name.
  ''' </summary>
  Private Function GetCloudName() As String

    Dim NazwaProgramu = "Kadry, Płace i ZUS PRO"
    Select Case _programType
      Case DbManager.enProgram.KPiR : NazwaProgramu = "Księga PRO"
      Case DbManager.enProgram.KPiRPlus : NazwaProgramu = "Księga PRO Plus"

      Case DbManager.enProgram.NotSet : NazwaProgramu = "Fakturowanie PRO Plus"
      Case DbManager.enProgram.FakturowaniePlus : NazwaProgramu = "Magazyn i Faktury PRO"
      Case DbManager.enProgram.Fakturowanie : NazwaProgramu = "Magazyn i Faktury PRO Plus"


    End Select
    Return NazwaProgramu

  End Function

  ''' <summary>
  ''' Checks the files beside the application in a fixed order: .dat, then .dta, then .lic, then
  ''' .act. A missing .dat means no registration, and .dat without .dta counts as a break-in.
  ''' Without a licence, or with a licence but no activation, the state lasts until EndDate. With
  ''' both files present, the activation must equal the key generated from the licence and
  ''' registration data.
  ''' </summary>
  Public Function LicencjaType() As enProgramType

    '// czy jest licencjonowanie
    '// czy jest aktywowane
    '//PrzekroczonyOkres

    '//informacje o zarejestrowaniu
    If File.Exists(Dane_FileName) = False Then
      Return enProgramType.BrakInformacji
    Else
      If File.Exists(Data_FileName) = False Then
        Return enProgramType.Wlamanie
      Else
        If File.Exists(Licencja_FileName) = False Then
          'sprawdzenie daty

          If CDate(EndDate) < Now Then
            Return enProgramType.PrzekroczonyOkres
          End If
          'tak jest jeszcze okres licencjonowania
          Return enProgramType.Demo
        Else
          If File.Exists(Aktywacja_FileName) = False Then
            'sprawdzenie daty

            If CDate(EndDate) < Now Then
              Return enProgramType.PrzekroczonyOkres
            End If
            'tak jest jeszcze okres licencjonowania
            Return enProgramType.LicencjonowanaBezAktywacji
          Else
            '//czy licencja i aktywacja sie zgadza
            If CompareLicencjaAktywacja() = True Then
              Return enProgramType.Licencjonowana
            Else
              Return enProgramType.Wlamanie
            End If

          End If
        End If
      End If
    End If
  End Function

  Public Function CheckExpectedLicenseProgram(licenseProgram As enProgram, runningProgram As DbManager.enProgram) As Boolean
    Dim ok = True
    Dim expectedProgram As enProgram = enProgram.Demo
    ' The expected licence program comes from _programType, with KadryPodatnik sharing Kadry. For
    ' any type not listed, the expected program stays Demo, so only a Demo licence passes.
    Select Case _programType
      Case DbManager.enProgram.KadryMikro : expectedProgram = enProgram.KadryMikro
      Case DbManager.enProgram.KadryPlus : expectedProgram = enProgram.KadryPlus
      Case DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik : expectedProgram = enProgram.Kadry
      Case DbManager.enProgram.KPiR : expectedProgram = enProgram.KPiR
      Case DbManager.enProgram.KPiRPlus : expectedProgram = enProgram.KPiRPlus
      Case DbManager.enProgram.Magazyn : expectedProgram = enProgram.Magazyn
      Case DbManager.enProgram.MagazynPlus : expectedProgram = enProgram.MagazynPlus
      Case DbManager.enProgram.Fakturowanie : expectedProgram = enProgram.Fakturowanie
      Case DbManager.enProgram.FakturowaniePlus : expectedProgram = enProgram.FakturowaniePlus
    End Select

    ' A Demo licence is accepted for every program type.
    If licenseProgram <> enProgram.Demo Then
      If licenseProgram <> expectedProgram Then
        ok = False
      End If
    End If

    Return ok
  End Function

  ''' <summary>
  ''' Parses the given licence text rather than the licence file. The result is True only when both
  ''' the main version and the minor version match.
  ''' </summary>
  Public Function TestLicencja(ByVal Ver1 As Integer, ByVal ver2 As Integer, ByVal Licencja As String) As Boolean

    '//dwa pierwsze wartości 

    Dim Lic As structLicencja = GetstructLicencja(Licencja)

    If Lic.WersjaGL = Ver1 And Lic.Wersja = ver2 Then
      Return True
    Else
      Return False
    End If

  End Function

  Public Function TestLicencja(ByVal Ver1 As Integer, ByVal ver2 As Integer) As Boolean
    ' Reads the licence file. When it is missing or not 16 characters long, the demo defaults
    ' apply (WersjaGL 10, Wersja 100), and the running version must then equal 10.100.
    Dim Lic As structLicencja = GetstructLicencja()

    If Lic.WersjaGL = Ver1 And Lic.Wersja = ver2 Then
      Return True
    Else
      Return False
    End If
  End Function


  Public Function GetstructLicencja() As structLicencja
    Return GetstructLicencja(False)
  End Function
  ''' <summary>
  ''' With False, the local licence file is parsed. With True, the structure is built from
  ''' cloudDict, which CloudIsLicensed must already have filled.
  ''' </summary>
  Public Function GetstructLicencja(NoweLicencjonowanie As Boolean) As structLicencja
    If NoweLicencjonowanie = False Then
      Dim Licencja As String = GetLicencja()
      Return GetstructLicencja(Licencja)
    Else
      Dim st = New structLicencja
      st.Producent = enProducent.Calritix

      ' st.Program is still its default 0 (KadryPlus) here, so this Select takes its first case
      ' and reads EmployeeQuantity.
      Select Case st.Program
        Case enProgram.KadryPlus, enProgram.Kadry, enProgram.KadryMikro
          st.ProgramSpec = cloudDict_getInteger("EmployeeQuantity")
        Case Else
          st.ProgramSpec = 0
      End Select

      st.IleFirm = cloudDict_getInteger("DatabaseQuantity")

      ' A trial sets Program to Demo. Otherwise Program stays 0, and the version and production
      ' fields are all 0.
      Dim isTrial = cloudDict_getBoolean("IsTrial")
      If isTrial Then
        st.Program = enProgram.Demo
      End If

      st.Wersja = 0
      st.WersjaGL = 0

      st.NumerProdukcji = 0


      Return st
    End If


  End Function
  '//tekst jawny (16 znaków)

  'Nr znaków  Ilość znaków  Znaczenie
  '1          1             Producent (enProducent)
  '2          1             Program (enProgram)
  '3          1             Wersja glowna
  '4-5        2             Wersja
  '6-10       5             Numer produkcji
  '11         1             Ilość firm:  0 - do 3
  '                                      1 - do 50
  '                                      2 - bez ograniczeń
  '12-15      4             Ilość pracowników


  Public Function GetstructLicencja(Lic As String) As structLicencja
    ' Parses the layout above by character position; character 16 is not read. For example,
    ' "155040012310020X" gives producer 1, program 5, WersjaGL 5, Wersja 4, production number 123,
    ' 50 firms and 20 employees. A non-digit in any CInt field throws. Parsed producer and program
    ' numbers are stored without a range check.
    Dim st As structLicencja

    ' Any length other than 16 yields these demo values, including the empty text returned for a
    ' missing file.
    If Lic.Length <> 16 Then
      With st
        .Producent = enProducent.Demo
        .Program = enProgram.Demo
        .WersjaGL = 10
        .Wersja = 100
        .NumerProdukcji = 0
        .IleFirm = 1
        .ProgramSpec = 20

      End With
    Else
      st.Producent = CInt(Lic.Substring(0, 1))
      st.Program = CInt(Lic.Substring(1, 1))
      st.WersjaGL = CInt(Lic.Substring(2, 1))
      st.Wersja = CInt(Lic.Substring(3, 2))
      st.NumerProdukcji = CInt(Lic.Substring(5, 5))
      ' Val turns a non-digit character into 0, which means 3 firms. The digits 3 to 9 fall
      ' through to 1 firm.
      Select Case Val(Lic.Substring(10, 1))
        Case 0
          st.IleFirm = 3
        Case 1
          st.IleFirm = 50
        Case 2
          st.IleFirm = 0
        Case Else
          st.IleFirm = 1
      End Select
      st.ProgramSpec = CInt(Lic.Substring(11, 4))

    End If

    Return st

  End Function

#End Region

#Region "Rejestracja"

#Region "FileName"
  ''' <summary>
  ''' The common base path for the four licence files, which differ only in their extension. For a
  ''' program type that GetFileName does not list, the name part is empty, so the files are named by
  ''' their extension alone.
  ''' </summary>
  Private Function ProgramFileName() As String
    Dim App As String = MyApplication.CurrentDirectory()
    ' CurrentDirectory already ends with its separator (or is "" where it finds none, i.e. the
    ' working directory); one more "\" would make the name absolute there.
    Dim tmp As String = App & GetFileName()
    Return tmp

  End Function

  Private Function Dane_FileName() As String
    Dim tmp As String = ProgramFileName() + ".dat"
    Return tmp

  End Function

  Private Function Data_FileName() As String
    Dim tmp As String = ProgramFileName() + ".dta"
    Return tmp

  End Function

  Private Function Licencja_FileName() As String
    Dim tmp As String = ProgramFileName() + ".lic"
    Return tmp

  End Function

  Private Function Aktywacja_FileName() As String
    Dim tmp As String = ProgramFileName() + ".act"
    Return tmp
  End Function

  Private Function GetFileName() As String
    Select Case _programType
      Case DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik : Return "KadryApplication"
      Case DbManager.enProgram.KadryMikro : Return "KadryApplicationMikro"
      Case DbManager.enProgram.KadryPlus : Return "KadryApplicationPlus"
      Case DbManager.enProgram.KPiR : Return "KsiegaApplication"
      Case DbManager.enProgram.KPiRPlus : Return "KsiegaApplicationPlus"
      Case DbManager.enProgram.Magazyn : Return "MagazynApplication"
      Case DbManager.enProgram.MagazynPlus : Return "MagazynApplicationPlus"
      Case DbManager.enProgram.Fakturowanie : Return "FakturowanieApplication"
      Case DbManager.enProgram.FakturowaniePlus : Return "FakturowanieApplicationPlus"
    End Select
    Return ""
  End Function

#End Region

#Region "Pliki"

  ''' <summary>
  ''' Any failure, such as a missing or locked file, returns an empty string. Callers then see demo
  ''' defaults or an empty activation. Windows-1250 is also used by SetPlikZawartosc, so Polish
  ''' characters survive a round trip.
  ''' </summary>
  Private Function GetPlikZawartosc(ByVal FileName As String) As String
    Dim tw As TextReader
    Dim tmp As String = ""
    Try
      tw = New StreamReader(FileName, System.Text.Encoding.GetEncoding("windows-1250"))
      tmp = tw.ReadToEnd
      tw.Close()
    Catch

    End Try
    Return tmp
  End Function

  ''' <summary>
  ''' Overwrites the file, since append is False. Unlike reading, any exception reaches the caller.
  ''' </summary>
  Private Sub SetPlikZawartosc(ByVal FileName As String, ByVal Contents As String)
    Dim tr As TextWriter = New StreamWriter(FileName, False, System.Text.Encoding.GetEncoding("windows-1250"))
    tr.Write(Contents)
    tr.Close()
  End Sub

#End Region

#Region "Zapisy odczyty"

  ''' <summary>
  ''' One key serves both the date-file encryption and GenerateActivationKey. Changing it makes
  ''' existing date files unreadable and existing activation keys stop matching.
  ''' </summary>
  Private _Key As String = "REPLACE_WITH_32_CHARACTER_KEY___"

  ''' <summary>
  ''' Writes the registration data. The date file is created only when absent, so saving the data
  ''' again does not extend the 61-day period.
  ''' </summary>
  Public Sub SaveDane(ByVal Value As String)
    SetPlikZawartosc(Dane_FileName, Value)
    Dim crypt As clsCryptAES = New clsCryptAES(_Key)

    If File.Exists(Data_FileName) = False Then
      '//zapis zaszyfrowany do pliku
      SetPlikZawartosc(Data_FileName, crypt.Encrypting(Now.Date.AddDays(61).ToShortDateString))

    End If

  End Sub

  Public Sub SaveLicencje(ByVal Value As String)
    SetPlikZawartosc(Licencja_FileName, Value)

  End Sub

  Public Sub SaveAktywacja(ByVal Value As String)
    SetPlikZawartosc(Aktywacja_FileName, Value)

  End Sub

  Public Function GetDane() As String
    Return GetPlikZawartosc(Dane_FileName)
  End Function

  Public Function GetLicencja() As String
    Return GetPlikZawartosc(Licencja_FileName)
  End Function

  ''' <summary>
  ''' Builds a summary from the local licence. An IleFirm of 0 prints as unlimited, and the employee
  ''' limit is added only for the Kadry program types.
  ''' </summary>
  Public Function GetLicencjaInfo() As String
    Dim sLic As structLicencja = GetstructLicencja()
    Dim tmp As String = ""

    tmp = "Obsługa baz (" & IIf(sLic.IleFirm = 0, "bez ograniczeń", "do " & sLic.IleFirm) & ")"

    Select Case _programType
      Case DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik, DbManager.enProgram.KadryMikro, DbManager.enProgram.KadryPlus
        tmp = tmp & "; pracowników ( do" & sLic.ProgramSpec & ")"
    End Select

    Return tmp
  End Function

  Public Function GetAktywacja() As String
    Return GetPlikZawartosc(Aktywacja_FileName)
  End Function

  ''' <summary>
  ''' The expected key is GenerateActivationKey applied to the licence text followed by the
  ''' registration data. It is compared with the given key, or with the .act file when the argument
  ''' is empty. Any change to the .lic or .dat content changes the expected key.
  ''' </summary>
  Public Function CompareLicencjaAktywacja(Optional ByVal strAktywacja As String = "") As Boolean
    Dim tmp As String = GetPlikZawartosc(Licencja_FileName)
    tmp = tmp & GetPlikZawartosc(Dane_FileName)
    Dim tmpL = GenerateActivationKey(tmp)

    Dim tmpA As String
    If strAktywacja.Length > 0 Then
      tmpA = strAktywacja
    Else
      tmpA = GetPlikZawartosc(Aktywacja_FileName)
    End If
    If tmpL = tmpA Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Decrypts the date file and parses it with CDate. CDate throws if the decrypted text is not a
  ''' date in the current culture. LicencjaType calls this only after confirming that the .dta file
  ''' exists.
  ''' </summary>
  Public Function EndDate() As Date

    Dim crypt As clsCryptAES = New clsCryptAES(_Key)

    Dim tmp As String = crypt.Decrypting(GetPlikZawartosc(Data_FileName))

    Dim dt As Date = CDate(tmp)

    Return dt

  End Function

  ''' <summary>
  ''' Counts the days from Data to the end date, and the result is negative once that date has
  ''' passed. For example, an end date three days after Data gives 3.
  ''' </summary>
  Public Function EndDni(ByVal Data As Date) As Integer
    Dim tmp As Integer = CInt(DateDiff(DateInterval.Day, Data, EndDate))
    Return tmp
  End Function

  ''' <summary>
  ''' The licensed states show the registration data, with its line breaks turned into "; ".
  ''' PrzekroczonyOkres is not listed, so it returns the empty tmp.
  ''' </summary>
  Public Function LegalUser() As String
    Dim tmp As String = ""

    Select Case LicencjaType()
      Case enProgramType.BrakInformacji, enProgramType.Demo
        Return "Wersja demonstracyjna - nielicencjonowana"

      Case enProgramType.LicencjonowanaBezAktywacji, enProgramType.Licencjonowana
        tmp = GetPlikZawartosc(Dane_FileName)
        Return tmp.Replace(vbNewLine, "; ").Trim

      Case enProgramType.Wlamanie
        Return "!!!!! Wersja nielagalna !!!!!"
    End Select

    Return tmp

  End Function

#End Region

#Region "Aktywacja"

  ''' <summary>
  ''' Encrypts the source with _Key, hashes the result, then formats it through clsCryptAES.
  ''' CompareLicencjaAktywacja compares its output with the stored activation.
  ''' </summary>
  Public Function GenerateActivationKey(ByVal Source As String) As String
    Dim crypt As New clsCryptAES(_Key)

    Source = crypt.Encrypting(Source)
    Source = crypt.Hash(Source)
    Source = crypt.ToStandardString(Source)

    Return Source
  End Function

#End Region

#End Region

End Class
