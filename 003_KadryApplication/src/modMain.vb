' Decides how the program starts and what it allows, then funnels every print request through one
' routine. Main checks the licence, picks the edition, logs the user in, and shows the splash on
' the start-up thread while the main window runs modally on a second STA thread. That thread
' reports progress through fSplashStatus and closes the splash with HideSplash. The edition held
' in KadryTyp gates forms and prints for the Micro edition. PrintStart fills a parameter table
' from the active form and from prompts, then passes it to the print engine, remembering dialog
' choices across a continuous series.
Option Strict Off
Option Explicit On

Imports Lanlerix.Kadry
Imports Lanlerix.Kadry.Logic

Module modMain    
    ''' <summary>
    ''' Main window. Start creates it on the second thread and PrintStart reads the active form and
    ''' period from it.
    ''' </summary>
    Public fMain As frmMain
    ''' <summary>
    ''' Created in Main only when NoweLicencjonowanie is False. Every use here checks that flag
    ''' first.
    ''' </summary>
    Public fSplash As frmSplash
    Public cLicencjonowanie As GardaLin.cLicencjonowanie
    ''' <summary>
    ''' Licence details read from the licensing object. Main and ShowLicenceDialog refresh it, and
    ''' the demo switch overwrites its Program.
    ''' </summary>
    Public Licencja As GardaLin.cLicencjonowanie.structLicencja

    ''' <summary>
    ''' Starts disabled. LogOpen swaps in a normal log; until then LogWrite and LogClose depend on
    ''' its Running flag.
    ''' </summary>
    Private log As New Log(Log.enLogType.Disabled)

    Sub Main()
        ' Mono ends the program on an exception in a window's event (Windows shows it and goes on),
        ' also in the licence dialog shown below.
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf UIException
        ' Tracing is set up before the licence check, so the check and the dialog it may show are
        ' already covered.
        GardaLin.TRACES.Init(GardaLin.DbManager.enProgram.Kadry, MyApplication.CurrentDirectory)

        ' Maps the edition to the program id used for the licence check. Micro uses the
        ' KadryWersjaRozszerzona id and Extended uses EwidencjaCzasuPracy.
        Select Case KadryTyp
            Case enKadryTyp.Micro
                cLicencjonowanie = New GardaLin.cLicencjonowanie(GardaLin.DbManager.enProgram.KadryWersjaRozszerzona)

            Case enKadryTyp.Standard
                cLicencjonowanie = New GardaLin.cLicencjonowanie(GardaLin.DbManager.enProgram.Kadry)

            Case enKadryTyp.Extended
                cLicencjonowanie = New GardaLin.cLicencjonowanie(GardaLin.DbManager.enProgram.EwidencjaCzasuPracy)
        End Select

        ' A failed licence test stops the process with End before any login or window appears.
        If Not cLicencjonowanie.Test(System.Windows.Forms.Application.ProductVersion, NoweLicencjonowanie) Then
            End
        End If
        Licencja = cLicencjonowanie.GetstructLicencja(NoweLicencjonowanie)

        Dim pArgs() As String = System.Environment.GetCommandLineArgs
        ' The demo switch is honoured only when the edition is Micro. As the KadryTyp initializer
        ' shows, that happens exactly when the first argument is "-d".
        If KadryTyp = enKadryTyp.Micro And pArgs.Length > 1 AndAlso pArgs(1) = "-d" Then
            ' The demo runs as Standard, so no form or print is gated. Its licence program is
            ' forced to DemoKadry, which the login step below checks.
            KadryTyp = enKadryTyp.Standard
            Licencja.Program = GardaLin.cLicencjonowanie.enProgram.DemoKadry
            LegalUser = cLicencjonowanie.LegalUser
        Else
            LegalUser = cLicencjonowanie.LegalUser
        End If
        ' The update check runs after licensing and before login, with the Kadry program id and
        ' the running version.
        Dim update As New GardaLin.CalritixUpdate
        update.TestAndExecute(GardaLin.DbManager.enProgram.Kadry, System.Windows.Forms.Application.ProductVersion)

        If Licencja.Program = GardaLin.cLicencjonowanie.enProgram.DemoKadry Then 'nie pytamy o hasło użytkownika
            [Global].User = GardaLin.SecurityManager.LoginAdmin(KadryCalritixProgram())
        Else
            [Global].User = GardaLin.SecurityManager.Login(KadryCalritixProgram())
        End If

        ' An empty login, for example a cancelled login dialog, ends the program.
        If [Global].User.Login = "" Then
            End
        End If

        ' The splash must exist before the second thread starts, because that thread calls
        ' fSplashStatus and HideSplash on it.
        If Not NoweLicencjonowanie Then
            fSplash = New frmSplash
            fSplash.IsSplashScreen = True
        End If
        
        ' The main window runs on its own STA thread; Windows Forms dialogs need a single-threaded
        ' apartment.
        Dim kadryThread As New System.Threading.Thread(AddressOf Start)
        kadryThread.Name = "Kadry5"
        kadryThread.SetApartmentState(Threading.ApartmentState.STA)
        kadryThread.Start()

        If Not NoweLicencjonowanie Then
            ' Blocks the start-up thread until HideSplash closes the splash. With the new
            ' licensing no splash is shown, and Main returns while the foreground window thread
            ' keeps the process alive.
            fSplash.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Copied from the licensing object in Main, on both the demo and the normal path.
    ''' </summary>
    Public LegalUser As String = ""

    ' The demo switch starts on the basic (Micro) licence, which Main then runs as Standard.
    Public KadryTyp As enKadryTyp = If(System.Environment.GetCommandLineArgs.ElementAtOrDefault(1) = "-d", enKadryTyp.Micro, enKadryTyp.Standard)
    ''' <summary>
    ''' Read only by KadryCalritixProgram. When True, and the edition isn't Micro, login uses the
    ''' ZUSPRO program id.
    ''' </summary>
    Public KadryProducentCalritix As Boolean = False

    ''' <summary>
    ''' When True, no splash is created, so fSplashStatus and HideSplash do nothing. The flag is
    ''' also passed to the licence test and to GetstructLicencja.
    ''' </summary>
    Public NoweLicencjonowanie As Boolean = False 'czy kadry mają być uruchamiane z nowego licencjonowania

    ''' <summary>
    ''' Safe to call from either thread: it marshals to the splash's thread when needed and becomes
    ''' a no-op once the splash is hidden.
    ''' </summary>
    Sub fSplashStatus(ByVal status As String)
        If Not NoweLicencjonowanie Then
            ' The splash belongs to the start-up thread; the main window's thread calls in. Once
            ' hidden it is gone (its thread has left Main).
            If SplashHidden Then Exit Sub
            ' Invoke waits for the splash thread, so the status text is set before the call
            ' returns.
            If fSplash.InvokeRequired Then fSplash.Invoke(Sub() fSplash.Status = status) Else fSplash.Status = status
        End If
    End Sub

    ''' <summary>
    ''' Entry point of the second thread. ShowDialog blocks until the main window closes, then the
    ''' backup prompt runs on this same thread.
    ''' </summary>
    Sub Start()

        fMain = New frmMain
        fMain.ShowDialog()
        CheckArchiwum()
    End Sub


    Private Sub CheckArchiwum()
        Dim pTest As Boolean = False
        If pTest Then
            Exit Sub
        End If
        ' A Yes answer starts archiving of the company database and the program database. The
        ' empty string and False are passed through to the archive form as given.
        Dim msg As String = "Tylko regularne wykonywanie kopii bezpieczeństwa może uchronić cię przed ryzykiem utraty danych"
        msg &= ControlChars.CrLf & ControlChars.CrLf & "Czy chcesz wykonać kopię bezpieczeństwa ?"
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Uwaga") = MsgBoxResult.Yes Then
            Dim fArchiwum As New GardaLin.frmArchiwum
            fArchiwum.Archiwizuj(Zmienne.FirmaDatabaseName, Zmienne.DatabaseName, "", False)
        End If
    End Sub

    ''' <summary>
    ''' Handles exceptions raised in window events. It writes the full exception to standard error
    ''' and shows only its message, so the event loop goes on.
    ''' </summary>
    Private Sub UIException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Console.Error.WriteLine(e.Exception)
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical, "Błąd")
    End Sub

    ''' <summary>
    ''' Set once by HideSplash and never reset. fSplashStatus reads it to avoid touching a closed
    ''' splash.
    ''' </summary>
    Private SplashHidden As Boolean = False

    Sub HideSplash()
        If Not NoweLicencjonowanie Then
            ' Closed on its own thread, so that its ShowDialog in Main ends there; only once.
            If SplashHidden Then Exit Sub
            SplashHidden = True
            If fSplash.InvokeRequired Then fSplash.Invoke(New MethodInvoker(AddressOf CloseSplash)) Else CloseSplash()
        End If
    End Sub

    ''' <summary>Mono ignores Close on a form disabled by another thread's modal window (frmMain.ShowDialog).</summary>
    Private Sub CloseSplash()
        fSplash.Enabled = True
        fSplash.Close()
    End Sub

    ''' <summary>
    ''' Re-reads the licence after the dialog, so later reads of Licencja see anything the dialog
    ''' changed.
    ''' </summary>
    Sub ShowLicenceDialog()
        cLicencjonowanie.ShowLicenceDialog(System.Windows.Forms.Application.ProductVersion)
        Licencja = cLicencjonowanie.GetstructLicencja(NoweLicencjonowanie)
    End Sub

    ''' <summary>
    ''' Every edition except Micro passes. For Micro, a form on the deny list returns False, and a
    ''' message is shown unless Silent is set.
    ''' </summary>
    Public Function OperationAllowed(ByVal FormName As String, Optional ByVal Silent As Boolean = False) As Boolean
        If KadryTyp <> enKadryTyp.Micro Then
            OperationAllowed = True
        ElseIf isFormAllowed(FormName) Then
            OperationAllowed = True
        Else
            If Not Silent Then
                MsgBox("Operacja niedostepna w tej wersji programu.", MsgBoxStyle.Exclamation, "Ograniczenia wersji")
            End If
            OperationAllowed = False
        End If
    End Function

    Public Enum enKadryTyp
        Micro
        Standard
        Extended
    End Enum

    ''' <summary>
    ''' Same gate as OperationAllowed, but it always shows the extended-version notice. The extra
    ''' warning that the form's operations are unavailable is added unless noForm is True.
    ''' </summary>
    Public Function FormAllowed(ByVal FormName As String, Optional ByVal noForm As Boolean = False) As Boolean
        If KadryTyp <> enKadryTyp.Micro Then
            FormAllowed = True
        ElseIf isFormAllowed(FormName) Then
            FormAllowed = True
        Else
            ShowAlloweMsg(Not noForm)
            FormAllowed = False
        End If
    End Function

    ''' <summary>
    ''' Builds the extended-version notice, adds the form warning when Form is True, and shows it
    ''' through MessageMikro.
    ''' </summary>
    Sub ShowAlloweMsg(ByVal Form As Boolean)
        Dim s As String = ""
        s = "Funkcja ta jest wyłącznie dostępna w rozszerzonej wersji tj. w programie Kadry, Płace i ZUS PRO."
        If Form Then
            s &= ControlChars.CrLf & " Wszelkie operacje w formularzu będą niedostępne."
        End If
        MessageMikro(s)
    End Sub

    ''' <summary>
    ''' Print gate. Editions other than Micro pass. For Micro, names on the isWydrukAllowed deny
    ''' list show a notice and return False.
    ''' </summary>
    Public Function WydrukAllowed(ByVal Name As String) As Boolean
        If KadryTyp <> enKadryTyp.Micro Then
            WydrukAllowed = True
        ElseIf isWydrukAllowed(Name) Then
            WydrukAllowed = True
        Else
            MessageMikro("Wydruk ten jest dostepny w rozszerzonej wersji tj. w programie Kadry, Płace i ZUS PRO.")
            WydrukAllowed = False
        End If
    End Function

    ''' <summary>
    ''' Appends the ordering and contact lines to the given text and shows it under the
    ''' version-limits title.
    ''' </summary>
    Public Sub MessageMikro(ByVal msg As String)
        msg &= ControlChars.CrLf
        msg &= ControlChars.CrLf & "W celu zamówienia rozszerzenia skontaktuj się z producentem:"
        msg &= ControlChars.CrLf & "tel: 00 000-00-00 lub e-mai: biuro@producent.example"
        msg &= ControlChars.CrLf & "Szczegóły oferty na www.producent.example"
        MsgBox(msg, MsgBoxStyle.Exclamation, "Ograniczenia wersji")
    End Sub

    ''' <summary>
    ''' Reached only for the Micro edition. The name is lowercased, so matching ignores case. Names
    ''' in any of the three Case groups are denied and every other name is allowed.
    ''' </summary>
    Private Function isFormAllowed(ByVal FormName As String) As Boolean
        Select Case FormName.ToLower
            Case "wzory.dokumentow", "kadrypro.export", _
                 "kadrypro.import", _
                 "pracownicy.zus2", _
                 "import", _
                 "pracownicy.szkola", _
                 "pracownicy.wojsko", _
                 "pracownicy.zajeciakomornicze", _
                 "pracownicy.umowyaneksy", _
                 "pracownicy.umowywypowiedzenia", _
                 "pracownicy.umowyrozwiazania", _
                 "pracownicy.swz", _
                 "pracownicy.rodzina", _
                 "pracownicy.historiazatrudnienia", _
                 "pracownicy.badania", _
                 "badania.dane", _
                 "pracownicy.badania", _
                 "szkolenia.definiowanie", _
                 "szkolenia.dane", _
                 "szkolenia.pracownicy", _
                 "wypadki.dane", _
                 "pracownicy.wyposazenie", _
                 "md.zestawy", _
                 "md.dokumenty", _
                 "md.zestawy.dokumenty"
                Return False

            Case "md.dokumenty.prac", "menadzer.dokumentow", _
                 "obecnosc.detale.definiowanie", _
                 "pracownicy.staz", _
                 "kalendarze.wyjatki", _
                 "place.analiza.roczna", _
                 "place.zaliczki", _
                 "place.pozyczki", _
                 "place.podatki", _
                 "place.przelewy", _
                 "ksiega.export", _
                 "place.szablony", _
                 "skladniki.grupy", _
                 "listy.plac.definiowanie"
                Return False

            Case "nfz", "sodir", _
                 "gus.z12", _
                 "komornicy.dane", _
                 "wyposazenie.dane", _
                 "pracownicy.urlopy", _
                 "", _
                 "", _
                 "", _
                 "", _
                 "", _
                 "", _
                 ""
                Return False
        End Select
        Return True
    End Function

    Private Function isWydrukAllowed(ByVal Name As String) As Boolean
        ' Matching is exact and case-sensitive, unlike isFormAllowed. Names in the Case groups are
        ' denied and Case Else allows the rest.
        Select Case Name
            Case "zus.z03", "zus.z03.uz", _
                 "pfron.stan.zatrudnienia", "pfron.biezacy.stan.zatrudnienia", _
                 "umowa.o.prace.rozwiazanie", "umowy.o.prace.brak", _
                 "umowy.o.prace.przeterminowane", _
                 "zaswiadczenie.o.zdrowotnym.2", _
                 "przebieg.zatrudnienia", "przebieg.zatrudnienia.1", _
                 "badania.skierowanie"
                Return False

            Case "karta.urlopowa", "wniosek.o.urlop", _
                 "plan.urlopow", "plan.urlopow.detale", _
                 "zus.z03", "zus.z03.uz", _
                 "karta.zasilkowa", _
                 "lista.obecnosci", _
                 "lista.obecnosci.czysta", _
                 "lista.obecnosci.czysta.poj", _
                 "lista.obecnosci.czysta.poj.not", _
                 "ewidencja.czasu.pracy.detale"
                Return False

            Case "czaspracy.kartoteka", "karta.urlopowa", _
                 "ewidencja.czasu.pracy.detale", _
                 "staz.pracy.jubileuszowy", _
                 "staz.pracy", _
                 "staz.pracy.pelny", _
                 "dnizasilkowe.lista", _
                 "dnizasilkowe.karta"
                Return False

            Case "Lista płac - odcinki", "listaplac.kwitki", _
                 "listaplac.podsumowania", _
                 "listyplac.zestawienie", _
                 "karta.skladnikow", _
                 "karta.skladnikow.sum", _
                 "lista.skladnikow", _
                 "karta.kosztow.sum", _
                 "karta.wynagrodzen", _
                 "karta.wynagrodzen.place", _
                 "karta.wynagrodzen.umowy", _
                 "karta.wynagrodzen.umowy.podatekzryczaltowany", _
                 "karta.wynagrodzen.lista"
                Return False

            Case "umowa.zlecenie.lista.prac", "umowa.zlecenie.lista.dzial", _
                 "umowy.cywilne.przeterminowane", _
                 "umowa.zlecenie.lista.dzial.1", _
                 "umowa.zlecenie.lista.dzial.2", _
                 "umowa.zlecenie.lista.dzial.3", _
                 "umowa.zlecenie.lista.dzial.4", _
                 "umowa.zlecenie.lista.dzial.5"
                Return False

                '****ARKUSZE*****
            Case "stan.zatrudnienia", "srednie.zatrudnienie.1", _
                 "srednie.zatrudnienie.2", _
                 "gus.z03", _
                 "gus.z05", _
                 "gus.z06", _
                 "gus.dg1", _
                 "gus.pierwsza.praca"
                Return False
                '****ARKUSZE*****

                '***CZAS PRACY****
            Case "ewidencja.czasu.pracy.detale", "ewidencja.czasu.pracy.podsumowania", _
                 "ewidencja.czasu.pracy.nieobecnosci", _
                 "ewidencja.czasu.pracy.lista.mies", _
                 "ewidencja.czasu.pracy.lista.rok"
                Return False
                '***CZAS PRACY****

            Case "zaswiadczenie.o.zarobkach.2", "zaswiadczenie.o.zarobkach.3", _
                 "zaswiadczenie.o.zarobkach.4", _
                 "zaswiadczenie.o.zarobkach.6", _
                 "oswiadczenie.koszty.uzyskania"
                Return False

            Case Else
                Return True
        End Select

    End Function

    ''' <summary>
    ''' Program id used for login. With Micro, Micro wins; otherwise KadryProducentCalritix picks
    ''' ZUSPRO, and the default is Kadry.
    ''' </summary>
    Function KadryCalritixProgram() As GardaLin.DbManager.enProgram
        ' Micro takes precedence over KadryProducentCalritix.
        If KadryTyp = enKadryTyp.Micro Then
            Return GardaLin.DbManager.enProgram.KadryWersjaRozszerzona
        ElseIf KadryProducentCalritix Then
            Return GardaLin.DbManager.enProgram.ZUSPRO
        Else
            Return GardaLin.DbManager.enProgram.Kadry
        End If
    End Function

    Public Sub LogOpen()
        ' Replaces the disabled log created with the field, so from here LogWrite can record
        ' operations.
        log = New Log(Log.enLogType.Normal)
    End Sub

    ''' <summary>
    ''' Each entry records the logged-in user, the current time, the operation and the object name.
    ''' Nothing is written while the log isn't running.
    ''' </summary>
    Public Sub LogWrite(ByVal operacja As Log.enOperationID, ByVal obiekt As String)
        If log.Running Then
            log.Write([Global].User.Login, Now, operacja, obiekt)
        End If
    End Sub

    Public Sub LogClose()
        If log.Running Then
            log.Close()
        End If
    End Sub

    ''' <summary>
    ''' Single-name entry point. It applies the Micro print gate, then starts with an empty
    ''' parameter table. The three-argument overload doesn't apply this gate itself.
    ''' </summary>
    Public Sub PrintStart(ByVal PrintName As String)
        If Not WydrukAllowed(PrintName) Then
            Exit Sub
        End If
        Dim Parameters As New WydrukiHashTable
     
        PrintStart(PrintName, Parameters)

    End Sub

    ''' <summary>
    ''' These fields keep the frmPrint choices from the first print of a continuous series
    ''' (ContinuousParam = 1). Later prints in the series (ContinuousParam = 2) reuse them without
    ''' showing the dialog, and print nothing when the first print's dialog was cancelled. If no
    ''' first print has run, they still hold their defaults, False and 0.
    ''' </summary>
    Private TempPrType As Wydruki.Print.enPrintType
    Private tmpwydrukibezwypelnien As Boolean
    Private tmpwydrukibezramek As Boolean
    Private tmpwydrukistopbeforeeven As Boolean
    Private tmppracownicycriteria As Integer
    Private tmporientacjapionowa As Boolean
    Private tmpseriaanulowana As Boolean

    ''' <summary>
    ''' Runs in three stages: the first Select adjusts the print name and parameters from the active
    ''' form; the second asks the user for options per print; then the print dialog, or the
    ''' remembered series choices, set the output. Any stage can end the call by clearing the name
    ''' or jumping to the end label.
    ''' </summary>
    Public Sub PrintStart(ByVal PrintName As String, ByVal Parameters As WydrukiHashTable, Optional ByVal ContinuousParam As Integer = 0)

        'Tryb drukowania ciągłego:
        '0 - zwykle drukowanie
        '1 - pierwszy wydruk w serii ciaglej
        '2 - kolejne wydruki w serii ciaglej

        Select Case PrintName
            ' Prints one bill per contract row for the current group and period. The first row
            ' runs with mode 1, so the print dialog appears once, and the remaining rows run with
            ' mode 2, reusing those choices.
            Case "umowa.zlecenie.rachunek.all"

                Dim j As Integer = 0

                Dim pl As New Logic.Place
                Dim dt As DataTable = pl.UmowyZleceniaRachunkiDlaGrupyWOkresie(fMain.PracownicyWybor1.CurrentGroupID, fMain.CurrentOkresID)
                For Each dr As DataRow In dt.Rows
                    ' The same table is reused for each row. Clear removes the keys the previous
                    ' inner print added, including the dialog choices, before the new id goes in.
                    Parameters.Clear()
                    Parameters.Add("currentid", dr(0))
                    If j = 0 Then
                        PrintStart("umowa.zlecenie.rachunek", Parameters, 1)
                    Else
                        PrintStart("umowa.zlecenie.rachunek", Parameters, 2)
                    End If
                    j += 1
                Next

                If j = 0 Then
                    MsgBox("Brak danych", MsgBoxStyle.Information)
                End If

                ' The series is complete, so nothing below runs for the "all" name itself.
                Exit Sub

            Case "wzory.dokumentow.rtf"
                Try
                    ' The cast fails when the active form isn't the document-templates form; the
                    ' catch then ends the call with nothing printed. An empty template name skips
                    ' the "RTF:" prefix and is stopped by the empty-name check below.
                    PrintName = CType(fMain.CurrentForm, frmWzoryDokumentow).CurrentRTFSzablon()
                    If PrintName.Length > 0 Then
                        PrintName = "RTF:" & PrintName
                    End If
                Catch ex As Exception
                    Exit Sub
                End Try

            Case "raporty"
                Parameters.Add("report.name", CType(fMain.CurrentForm, frmRaport).ReportName)
                Parameters.Add("report.caption", CType(fMain.CurrentForm, frmRaport).ReportCaption)

            Case "raporty.1"
                ' An empty report name on the XML form means nothing is selected, so nothing is
                ' printed. Otherwise the print runs under the "raporty" name.
                If CType(fMain.CurrentForm, frmXML).ReportName = "" Then
                    Exit Sub
                End If
                Parameters.Add("report.name", CType(fMain.CurrentForm, frmXML).ReportName)
                Parameters.Add("report.caption", CType(fMain.CurrentForm, frmXML).ReportCaption)
                PrintName = "raporty"

            Case "wydruk"
                PrintName = CType(fMain.CurrentForm, frmXML).PrintName

            Case "wydrukidef"
                ' A caller may supply the XML file itself. Otherwise it comes from the active
                ' form, and an empty one ends the call.
                If Not Parameters.ContainsKey("xmlfile") Then
                    Dim xmlfile As String = CType(fMain.CurrentForm, frmWydrukiDefiniowane).XMLFIle
                    If xmlfile = "" Then
                        Exit Sub
                    Else
                        Parameters.Add("xmlfile", xmlfile)
                    End If
                End If

            Case "badania.skierowanie"
                Dim p As New cSkierowanieNaBadania
                ' If GetParameters fails (the details form cancelled), the name is cleared. Otherwise
                ' a wzor that Val reads as 0 selects the "badania.skierowanie.new" layout.
                If p.GetParameters(CLng(Parameters("pracid")), Parameters) = False Then PrintName = ""
                If PrintName <> "" AndAlso Val(Parameters("wzor")) = 0 Then PrintName = "badania.skierowanie.new"

            Case "umowa.zlecenie"
                ' Only from the contracts-and-bills form is currentid replaced with that form's
                ' contract id. An id of 0, meaning no contract, clears the name and prints
                ' nothing.
                If fMain.CurrentForm.FormName = "place.umowyzleceniarachunki" Then
                    Parameters.Remove("currentid")
                    Dim id As Long = CInt(CType(fMain.CurrentForm, frmPlaceUmowyZleceniaRachunki).UmowaID)
                    Parameters.Add("currentid", id)
                    If id = 0 Then PrintName = ""
                End If

            Case "umowyzlecenia.lista"
                If fMain.CurrentForm.FormName = "place.analiza" Then
                    ' From the analysis form, the contract type is the filter panel's current
                    ' execute name converted to an integer. From anywhere else, type 6 is used.
                    Parameters.Add("uzl.typ", CType(CType(fMain.CurrentForm, frmPlaceAnaliza).XPanelFiltr.CurrentExecuteName, Integer))
                Else
                    Parameters.Add("uzl.typ", 6) 'umowytyp
                End If

        End Select

        ' An empty name, set by any branch above, skips everything below, including logging.
        If PrintName = "" Then
            GoTo KoniecBezUsunZawartosciParameters
        End If

        Select Case PrintName
            ' A modal options form fills the shared table. Cancel ends the call without printing.
            Case "karta.wynagrodzen.def"
                Dim f As New frmKartyWynDEF
                f.Parameters = Parameters
                f.ShowDialog()
                If f.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    f.Close()
                    GoTo KoniecBezUsunZawartosciParameters
                Else
                    f.Close()
                End If

            Case "md.zblizajace"
                If Not Parameters.ContainsKey("datawaznosci") Then
                    Dim d As Date = CType(Parameters("data"), Date)
                    Dim f As Integer = 0
                    Try
                        f = InputBox("Na ile miesięcy do przodu sprawdzać terminy:", "Termin", "1")
                    Catch ex As Exception

                    End Try
                    ' Cancel or text that is not a number leaves f at 0. The result is the day before
                    ' the same day n months on: with n = 1 the 15th gives the 14th of the next month.
                    ' AddMonths clamps to the month's last day, so the 31st followed by a 30-day
                    ' month gives the 29th.
                    d = d.AddMonths(f)
                    ' With n months entered, datawaznosci is already the final limit, so
                    ' dataforward is 0. The group below does the opposite.
                    d = d.AddDays(-1)
                    Parameters.Add("datawaznosci", d)
                    Parameters.Add("dataforward", 0)
                End If

            ' Here the date stays as given and the month count goes in dataforward. Cancel or text
            ' that isn't a number gives 0, because the failed implicit conversion is caught.
            Case "badania.waznosci", "szkolenia.waznosci", "umowy.o.prace.przeterminowane", "umowy.cywilne.przeterminowane", "umowy.o.prace.rozwiazania.bliskie"
                If Not Parameters.ContainsKey("datawaznosci") Then
                    Dim d As Date = CType(Parameters("data"), Date)
                    Dim f As Integer = 0
                    Try
                        f = InputBox("Na ile miesięcy do przodu sprawdzać terminy:", "Termin", "1")
                    Catch ex As Exception

                    End Try

                    Parameters.Add("datawaznosci", d)
                    Parameters.Add("dataforward", f)
                End If

            Case "zaswiadczenie.o.zarobkach.1"
                Dim f As Integer = 3
                Try
                    ' With Option Strict Off the answer is converted implicitly. Cancel or text
                    ' that isn't a number throws, leaving the default of 3.
                    f = InputBox("Z ilu miesięcy zliczać wynagrodzenie:", "Termin", "3")
                Catch ex As Exception

                End Try

                Parameters.Add("ile.mies", f)

                Dim miesCofnij As Integer = 0
                Dim msg As String = "O ile miesięcy cofnąc okres zaświadczenia:" & ControlChars.CrLf & ControlChars.CrLf
                msg &= "0 - aktualne (ostatnie " & CStr(f) & " miesiące)" & ControlChars.CrLf
                msg &= "…>0 => n miesięcy cofnięcia" & ControlChars.CrLf
                Try
                    ' Cancel or text that isn't a number leaves the shift at 0, the most recent
                    ' months. Any positive n moves the period back n months.
                    miesCofnij = CInt(InputBox(msg, "Termin", "0"))
                Catch ex As Exception

                End Try
                Parameters.Add("ile.mies.cofnij", miesCofnij)


            Case "zaswiadczenie.o.zarobkach.4", "zaswiadczenie.o.zarobkach.2", "zaswiadczenie.o.zarobkach.3"
                Dim f As Integer = 3
                Try
                    f = InputBox("Z ilu miesięcy zliczać wynagrodzenie:", "Termin", "3")
                Catch ex As Exception

                End Try

                Parameters.Add("ile.mies", f)

            Case "zaswiadczenie.o.zarobkach.6", "zaswiadczenie.o.zarobkach.8", "zaswiadczenie.o.zarobkach.10"
                ' Dates a caller already supplied are kept. Otherwise the defaults are 1 January
                ' and 31 December of the year before the main window's date picker, and GetDate
                ' keeps asking until it gets a valid date.
                If Not Parameters.ContainsKey("dataod") Then
                    Parameters.Add("dataod", GetDate("Podaj datę rozpoczęcia", "Zaświadczenie", DateSerial(fMain.DateTimePicker1.Value.Year - 1, 1, 1)))
                End If
                If Not Parameters.ContainsKey("datado") Then
                    Parameters.Add("datado", GetDate("Podaj datę zakończenia", "Zaświadczenie", DateSerial(fMain.DateTimePicker1.Value.Year - 1, 12, 31)))
                End If
                ' Both dates must fall in the same calendar year; otherwise a notice is shown and
                ' nothing prints.
                If CType(Parameters("dataod"), Date).Year <> CType(Parameters("datado"), Date).Year Then
                    MsgBox("Daty muszą być w obrębie roku", MsgBoxStyle.Information, "Zaświadczenie")
                    GoTo KoniecBezUsunZawartosciParameters
                End If

            Case "zaswiadczenie.o.zarobkach.7"
                Dim f As Integer = 3
                Try
                    f = InputBox("Z ilu miesięcy zliczać wynagrodzenie:", "Termin", "3")
                Catch ex As Exception

                End Try
                Parameters.Add("ile.mies", f)
                Dim pl As New Logic.Place
                Dim fslownik As New frmSlownik
                fslownik.Text = "Lista umów"
                ' Lists the employee's civil contracts for the chosen number of months before the
                ' given date. The contract picked in the list goes in as umowa.id.
                fslownik.FillList(pl.UmowyZleceniaList(CType(Parameters("pracid"), Long), CType(Parameters("data"), Date), 0, f))
                fslownik.ShowDialog()
                Parameters.Add("umowa.id", fslownik.SelectedValue)
                fslownik.Close()
                fslownik = Nothing

            Case "zaswiadczenie.o.zarobkach.9"
                Dim rok As Integer = fMain.DateTimePicker1.Value.Year - 1
                Try
                    ' An empty or non-numeric answer keeps the year offered, the one before.
                    rok = InputBox("Za rok", "Kryteria", CStr(rok))
                Catch ex As Exception

                End Try
                Parameters.Add("za.rok", rok)

            Case "zus.iwa"
                ' The report covers the active employee group, so the user confirms first. No ends
                ' the call.
                If MsgBox("UWAGA – Zadany raport będzie tworzony dla aktywnej grupy pracowników: " & Parameters("groupidname") & "." & ControlChars.CrLf & _
                          "Z uwagi na charakter i w celu zoptymalizowania czasu przygotowania raportu należy najpierw wybrać grupę osób dla której raport ma zostać przygotowany." & ControlChars.CrLf & _
                          "Czy kontynuować ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    GoTo KoniecBezUsunZawartosciParameters
                End If
                Dim rok As Integer = fMain.DateTimePicker1.Value.Year - 1
                Try
                    ' An empty or non-numeric answer keeps the year offered, the one before.
                    rok = InputBox("Za rok", "Kryteria", CStr(rok))
                Catch ex As Exception

                End Try
                Parameters.Add("za.rok", rok)

            Case "lista.obecnosci.czysta", "lista.obecnosci.czysta2", "lista.obecnosci.czysta.poj", "lista.obecnosci.czysta.poj.not"
                Dim hod As String
                ' Cancel or an empty start time skips both hours. The end time is asked only after
                ' a start time has been given.
                hod = InputBox("Podaj godzinę rozpoczęcia pracy (jeżeli ma być drukowana)", "Godzina", "8:00")
                If hod.Length > 0 Then
                    Parameters.Add("godzinaod", hod)
                    hod = InputBox("Podaj godzinę zakończenia pracy (jeżeli ma być drukowana)", "Godzina", "16:00")
                    If hod.Length > 0 Then
                        Parameters.Add("godzinado", hod)
                    End If
                End If

            Case "wniosek.o.urlop"
                ' Printed from the absences form: with a kreator key the table is used as it is.
                ' Otherwise fromcurrentid is forced to True, and missing dates are filled with
                ' empty strings, so the leave comes from the current record.
                If Not fMain.CurrentForm Is Nothing AndAlso fMain.CurrentForm.Name.ToUpper = "frmNieobecnosci".ToUpper Then
                    If Parameters.Contains("kreator") Then
                        'tutaj poprostu drukujemy bez sprawdzania dat
                    Else
                        Try
                            Parameters.Remove("fromcurrentid")
                        Catch
                        End Try
                        Parameters.Add("fromcurrentid", True)
                        If Not Parameters.Contains("dataod") Then
                            Parameters.Add("dataod", "")
                        End If
                        If Not Parameters.Contains("datado") Then
                            Parameters.Add("datado", "")
                        End If
                    End If
                ElseIf Parameters("fromcurrentid") = False Then
                    If Not Parameters.ContainsKey("dataod") Then
                        Parameters.Add("dataod", GetDate("Podaj datę rozpoczęcia urlopu", "Wniosek o urlop"))
                    End If
                    If Not Parameters.ContainsKey("datado") Then
                        Parameters.Add("datado", GetDate("Podaj datę zakończenia urlopu", "Wniosek o urlop"))
                    End If
                    If Not Parameters.ContainsKey("fromcurrentid") Then Parameters.Add("fromcurrentid", False)
                Else
                    Parameters.Add("dataod", "")
                    Parameters.Add("datado", "")
                End If


            Case "zaswiadczenie.o.zdrowotnym.2"
                ' The family-member id comes from the family form's current row. From any other
                ' form a notice is shown and nothing prints.
                If Not fMain.CurrentForm Is Nothing AndAlso fMain.CurrentForm.Name.ToUpper = "frmPracRodzina".ToUpper Then
                    Parameters.Add("rodzina.id", fMain.CurrentForm.CurrentID)
                Else
                    MessageBox.Show("Wybierz członka rodziny w oknie 'Pracownik - rodzina", "Wydruk", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If


            Case "listyplac.zestawienie"
                Dim f As New frmListyPlacZestawienie
                f.Parameters = Parameters
                f.ShowDialog()
                If f.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    f.Close()
                    GoTo KoniecBezUsunZawartosciParameters
                Else
                    f.Close()
                End If

            Case "umowa.o.prace"
                If MsgBox("Drukować oświadczenie pracownika?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Umowa o pracę") = MsgBoxResult.Yes Then
                    Parameters.Add("oswiadczenie", True)
                Else
                    Parameters.Add("oswiadczenie", False)
                End If

            Case "umowa.o.prace.rozwiazanie", "umowa.o.prace.wypowiedzenie"
                ' DefaultButton2 makes No the default answer, so pressing Enter leaves the
                ' conciliation-board note out.
                If MsgBox("Drukować informacje o komisji pojednawczej?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Umowa o pracę") = MsgBoxResult.Yes Then
                    Parameters.Add("komisja", True)
                Else
                    Parameters.Add("komisja", False)
                End If
        End Select

        ' Added for every print that gets this far, after all name-specific handling.
        Parameters.Add("systemgodzinowy", [Global].SystemGodzinowy)

        LogWrite(Log.enOperationID.drukowanie, PrintName)

        Dim fnew As New Wydruki.Base


        ' Template prints skip the print dialog and always use the Windows print type, whatever
        ' the series mode.
        If PrintName.StartsWith("RTF:") Then
            fnew.Drukuj(PrintName, Parameters, Wydruki.Print.enPrintType.Windows)
        Else

            Dim fPrint As New frmPrint
            Dim result As DialogResult
            Select Case ContinuousParam
                Case 0, 1
                    ' Normal prints and the first print of a series show the dialog. Cancel ends
                    ' the call with nothing printed.
                    result = fPrint.ShowDialog()
                    If ContinuousParam = 1 Then tmpseriaanulowana = (result <> Windows.Forms.DialogResult.OK)
                    Dim prType As Wydruki.Print.enPrintType = fPrint.PrintType
                    If result = Windows.Forms.DialogResult.OK Then
                        ' The dialog's shading and border boxes are stored inverted, as "without
                        ' shading" and "without borders" flags.
                        Parameters.Add("wydruki.bez.wypelnien", Not fPrint.chkCieniowanie.Checked)
                        Parameters.Add("wydruki.bez.ramek", Not fPrint.chkRamki.Checked)
                        Parameters.Add("wydruki.stopbeforeeven", fPrint.chkStopBeforeEven.Checked)
                        Parameters.Add("pracownicy.criteria", fPrint.PracownicyWybor)
                        Parameters.Add("orientacja.pionowa", fPrint.OrientacjaPionowa)

                        If ContinuousParam = 1 Then
                            TempPrType = prType
                            tmpwydrukibezwypelnien = Not fPrint.chkCieniowanie.Checked
                            tmpwydrukibezramek = Not fPrint.chkRamki.Checked
                            tmpwydrukistopbeforeeven = fPrint.chkStopBeforeEven.Checked
                            tmppracownicycriteria = fPrint.PracownicyWybor
                            tmporientacjapionowa = fPrint.OrientacjaPionowa
                        End If

                        fPrint.Close()
                        fnew.Drukuj(PrintName, Parameters, prType)
                    Else
                        GoTo KoniecBezUsunZawartosciParameters
                    End If
                Case Else
                    ' Later prints of a series reuse the first print's choices and type. If that
                    ' first dialog was cancelled, every later print is skipped.
                    If tmpseriaanulowana Then GoTo KoniecBezUsunZawartosciParameters
                    Parameters.Add("wydruki.bez.wypelnien", tmpwydrukibezwypelnien)
                    Parameters.Add("wydruki.bez.ramek", tmpwydrukibezramek)
                    Parameters.Add("wydruki.stopbeforeeven", tmpwydrukistopbeforeeven)
                    Parameters.Add("pracownicy.criteria", tmppracownicycriteria)
                    Parameters.Add("orientacja.pionowa", tmporientacjapionowa)
                    fnew.Drukuj(PrintName, Parameters, TempPrType)
            End Select

        End If

' Common exit for every early stop. The caller's parameter table is left as it was at that point.
KoniecBezUsunZawartosciParameters:

    End Sub

    ''' <summary>
    ''' Asks repeatedly until the answer converts to a date. Cancel returns an empty string, which
    ''' fails the conversion, so the prompt returns, and the function only ends with a valid date.
    ''' </summary>
    Private Function GetDate(ByVal Message As String, ByVal Title As String, Optional ByVal DefaultResponse As String = "") As Date
Ponow:
        Dim result As String = InputBox(Message, Title, DefaultResponse)
        Try
            GetDate = CDate(result)
            Exit Function
        Catch
            MsgBox("To nie jest data", MsgBoxStyle.Critical, "Błąd")
            GoTo Ponow
        End Try
    End Function
End Module
