' Builds and runs the main window of the staff, payroll and social-insurance program. It docks a
' menu, status bar, criteria strip and task panel around a tabbed area where each data form opens
' as a tab. It opens a company database and checks it for updates. It routes menu, panel, toolbar
' and keyboard commands to forms and wizards, and keeps the toolbar buttons in step with the
' selected tab's mode. Access is filtered by the logged-in user's permissions. The active form
' reads the selected employee, group, date and payroll period through public properties of this
' class. Panel state, window size and the last selection are saved to KadrySettings.xml on close
' and restored on load.
Imports Lanlerix.Common.Xml
Imports Crownwood.Magic.Common
Imports Crownwood.Magic.Docking
Imports Lanlerix.Common
Imports Lanlerix.Controls.Managers
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.KadryUpdate
Imports Lanlerix.Controls

''' <summary>
''' Main form. Every child form is a Controls.BaseForm hosted in a tab of prot_filler, with the form
''' object kept in the tab's Tag. CurrentForm, ShowForm and the close routines all depend on that
''' Tag link.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitView must run after InitializeComponent because it re-parents designer controls
    ''' (StatusBar1, Panel1, XPanelList1) into the docking manager.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitView()
        ' Creates the toolbar commands before the Load handler runs. Later code looks them up by
        ' key and changes their visibility.
        xpCommandNew()

    End Sub

    ''' <summary>
    ''' Docking manager that arranges the menu, status bar, criteria strip and task panel around
    ''' prot_filler.
    ''' </summary>
    Protected WithEvents prot_manager As Crownwood.Magic.Docking.DockingManager
    ''' <summary>
    ''' Tab control filling the centre of the window. Each tab page's Tag holds the BaseForm shown
    ''' in it.
    ''' </summary>
    Protected WithEvents prot_filler As Crownwood.Magic.Controls.TabControl

    ''' <summary>
    ''' Each value is the position of an image in _CommandImages, so the order must match
    ''' KadryImages.ListImage. Some values are also assigned to a form's ImageIndex in ShowForm.
    ''' </summary>
    Public Enum enImagesList
        print = 0
        preview = 1
        word = 2
        catalog = 3
        close = 4
        badania = 5
        tree = 6
        tools = 7
        help1 = 8
        people = 9
        ok = 10
        cancel = 11
        page1 = 12
        page2 = 13
        page3 = 14
        page4 = 15
        page5 = 16
        refresh = 17
        newitem = 18
        edit = 19
        delete = 20
        find = 21
        catalogopen = 22
        catalogs = 23
        help2 = 24
        detail = 25
        table = 26
        arrow = 27
        arrow1 = 28
        arrow2 = 29
        arrow3 = 30
        warning = 31
        kreator = 32
        report = 33
        CzasPracy = 34
        Firma = 35
        UmowyoPrace = 36
        Ochrona = 37
        Place = 38
        danepracownikow = 39
        kreator1 = 40
        obecnosci = 41
        urlopy = 42
        konfiguracja = 43
        Przelewy = 44
        UmowyZlecenia = 45
        Zaliczki = 46
    End Enum

    ''' <summary>
    ''' Master image list, taken from KadryImages in LoadImages and indexed by enImagesList.
    ''' </summary>
    Private _CommandImages As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Default property, so the form can be indexed directly with an enImagesList value to get the
    ''' matching image.
    ''' </summary>
    Default ReadOnly Property Image(ByVal Val As enImagesList) As System.Drawing.Image
        Get
            Return _CommandImages.Images(Val)
        End Get
    End Property
    ''' <summary>
    ''' Must run before the menu is built in InitView, because the XML menu is given _CommandImages
    ''' for its icons.
    ''' </summary>
    Private Sub LoadImages()
        Dim Img As KadryImages = New KadryImages
        _CommandImages = Img.ListImage
        'tlo formularza
        If KadryProducentCalritix Then
            ' The panel background depends on two flags: the producer flag, and then, for that
            ' producer, whether the edition is Micro.
            If KadryTyp = enKadryTyp.Micro Then
                Me.XPanelList1.BackgroundImage = Img.Image("kadrybackmikro.png")
            Else
                Me.XPanelList1.BackgroundImage = Img.Image("kadryback.png")
            End If
        Else
            Me.XPanelList1.BackgroundImage = Img.Image("kadrypro.gif")
        End If

        ' Appends seven images to the toolbar's own image list: new, edit, delete, ok, cancel,
        ' close and help.
        With xpCommand.ImageList.Images
            .Add(_CommandImages.Images(enImagesList.newitem))
            .Add(_CommandImages.Images(enImagesList.edit))
            .Add(_CommandImages.Images(enImagesList.delete))
            .Add(_CommandImages.Images(enImagesList.ok))
            .Add(_CommandImages.Images(enImagesList.cancel))
            .Add(_CommandImages.Images(enImagesList.close))
            .Add(_CommandImages.Images(enImagesList.help2))
        End With
        ' The print panel gets the print icon both as its header image and as a watermark, and its
        ' image list is reset to hold only the new-item icon.
        With XpanelWydruki
            .Image = _CommandImages.Images(enImagesList.print)
            .ImageList.Images.Clear()
            .ImageList.Images.Add(_CommandImages.Images(enImagesList.newitem))
            .WaterMark = _CommandImages.Images(enImagesList.print)
            .WaterMarkSize = 2
        End With
    End Sub
#Region "Widok"
    ''' <summary>
    ''' Builds the docked layout in a fixed order. The tab filler is registered as the inner control
    ''' first. Images are loaded before the menu that uses them. Then the strips are docked: menu at
    ''' the top, status bar at the bottom, criteria panel at the top and task panel on the right.
    ''' </summary>
    Private Sub InitView()
        'Create new docking manager and bind to form
        prot_manager = New Crownwood.Magic.Docking.DockingManager(Me, VisualStyle.IDE)

        ' Each docked item is wrapped in a Content with no caption bar and no close button, so the
        ' user cannot undock or close the menu, status bar or panels.
        prot_manager.ResizeBarColor = System.Drawing.Color.Lavender

        'Define tab controls
        prot_filler = New Crownwood.Magic.Controls.TabControl
        ' MultiDocument appearance gives document-style tabs, and each tab hosts one opened form.
        prot_filler.Appearance = Crownwood.Magic.Controls.TabControl.VisualAppearance.MultiDocument
        prot_filler.Dock = DockStyle.Fill
        prot_filler.Style = VisualStyle.IDE

        prot_filler.IDEPixelBorder = True
        prot_filler.BackColor = System.Drawing.Color.LightBlue

        'Add to form 
        Me.Controls.Add(prot_filler)

        'Inform docking manager of the replacement control for document window mode
        prot_manager.InnerControl = prot_filler

        'Ładuję ImageList
        LoadImages()

        'Menu programu
        MenuMngr = New Lanlerix.Controls.Common.XMLMagicMenu("Kadrymenu.xml", "main", Me._CommandImages)
        ' The menu is read from the "main" section of Kadrymenu.xml. MenuForUser and MenuEnabled
        ' address its items by position, so reordering that XML shifts which item each index
        ' controls.
        Mnu = MenuMngr.CreateMenu()


        ' Create the menu
        Dim ctxt As Crownwood.Magic.Docking.Content
        ctxt = prot_manager.Contents.Add(Mnu, "Menu")
        ctxt.CaptionBar = False
        ctxt.CloseButton = False
        ctxt.DisplaySize = New System.Drawing.Size(100, 20)
        ctxt.Control.BackColor = System.Drawing.Color.Lavender
        ctxt.Control.ForeColor = System.Drawing.SystemColors.ControlText
        ' DockTop for the menu is added before the criteria strip, which is also DockTop. The add
        ' order decides how the two are stacked.
        prot_manager.AddContentWithState(ctxt, State.DockTop)

        ' Create the status stripe
        ctxt = prot_manager.Contents.Add(Me.StatusBar1, "Status")
        ctxt.CaptionBar = False
        ctxt.CloseButton = False
        ctxt.DisplaySize = New System.Drawing.Size(100, 17)
        ctxt.Control.BackColor = System.Drawing.SystemColors.Control
        ctxt.Control.ForeColor = System.Drawing.SystemColors.ControlText
        prot_manager.AddContentWithState(ctxt, State.DockBottom)

        ' Create the toolbar stripe
        ctxt = prot_manager.Contents.Add(Me.Panel1, "Kryteria")
        ctxt.CaptionBar = False
        ctxt.CloseButton = False
        ctxt.DisplaySize = New System.Drawing.Size(100, 24)
        ctxt.Control.BackColor = System.Drawing.Color.Lavender
        ctxt.Control.ForeColor = System.Drawing.SystemColors.ControlText
        prot_manager.AddContentWithState(ctxt, State.DockTop)

        ctxt = prot_manager.Contents.Add(Me.XPanelList1, "Zadania")
        ctxt.CaptionBar = False
        ctxt.CloseButton = False
        ' 190 pixels gives the right-hand task panel its width. The other strips only fix a
        ' height.
        ctxt.DisplaySize = New System.Drawing.Size(190, 300)
        ctxt.Control.BackColor = System.Drawing.Color.CornflowerBlue
        ctxt.Control.ForeColor = System.Drawing.SystemColors.ControlText
        prot_manager.AddContentWithState(ctxt, State.DockRight)

        cmdRefresh.ImageAlign = ContentAlignment.MiddleLeft
        cmdRefresh.Image = _CommandImages.Images(enImagesList.refresh)

    End Sub

    ''' <summary>
    ''' Raised by the docking manager for each tab control it creates. It puts those tabs at the
    ''' bottom in MultiForm style, unlike the document tabs of prot_filler.
    ''' </summary>
    Protected Sub OnTabControlCreated(ByVal tabCtrl As Crownwood.Magic.Controls.TabControl) Handles prot_manager.TabControlCreated

        tabCtrl.PositionTop = False
        tabCtrl.Appearance = Crownwood.Magic.Controls.TabControl.VisualAppearance.MultiForm

    End Sub

    Protected Sub TabClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles prot_filler.ClosePressed
        SelectedTabClosed()
    End Sub
    ''' <summary>
    ''' Closes the form of the selected tab, then removes the tab. When the last tab is gone,
    ''' calling UcTabForms1_ProccessAllow with Nothing hides the record buttons and resets the side
    ''' panels to their "ulubione" sections.
    ''' </summary>
    Public Sub SelectedTabClosed()
        If prot_filler.SelectedTab Is Nothing Then Exit Sub

        'Zamknięcie określonego formularza
        DirectCast(prot_filler.SelectedTab.Tag, Form).Close()
        ' The Tag is cleared before the page is removed, so the tab no longer points at the closed
        ' form.
        prot_filler.SelectedTab.Tag = Nothing

        ' Remove the actual tab page
        prot_filler.TabPages.Remove(prot_filler.SelectedTab)

        'Dezaktywacja paneli
        If prot_filler.TabPages.Count = 0 Then
            'Wszystkie formularze zamknięte - pozostawiam tylko menu
            UcTabForms1_ProccessAllow(Nothing)
        End If

    End Sub
    ''' <summary>
    ''' Refreshes buttons and panels for the newly selected tab. If no tab is selected, reading Tag
    ''' throws and the exception is ignored.
    ''' </summary>
    Protected Sub TabChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles prot_filler.SelectionChanged
        Try
            UcTabForms1_ProccessAllow(DirectCast(prot_filler.SelectedTab.Tag, Controls.BaseForm))
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Eventy"

    ''' <summary>
    ''' Startup sequence. It applies licence limits, reads KadrySettings.xml (window size and state,
    ''' simple-menu mode, panel expansion), opens the default company database, shows help on first
    ''' run or after a version change, then closes the settings file and the splash screen. The wait
    ''' cursor stays until the end.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Dim DefaultDB As String
        Dim Version As String
        Dim VersionCurrent As String
        Dim VersionSplit() As String


        ' Runs first so that _ExpiredDate is set before any date change can be checked against it.
        SetZabezpieczenia()

        Dim xmlSettings As VariableInFile = New VariableInFile("KadrySettings.xml")


        Zmienne.CommonDatabaseName = xmlSettings.GetVariable("data", "common.database", "")
        DefaultDB = xmlSettings.GetVariable("data", "defaultdb", "")

        'Ustalanie wartości AutoFormRefresh
        Dim st As String = xmlSettings.GetVariable("frmmain", "form.autorefresh", "")
        ' An empty setting means auto-refresh is on. The text "True" is then parsed back to a
        ' Boolean.
        If st = "" Then st = CStr(True)
        AutoFormRefresh = CBool(st)

        Dim Width As Integer = xmlSettings.GetVariable("frmMain", "width", 800)
        Dim Height As Integer = xmlSettings.GetVariable("frmMain", "height", 600)
        Me.Size = New Size(Width, Height)

        ' Stored window state 0 means normal: the saved size is used and the window is centred.
        ' Any other value maximises it.
        If xmlSettings.GetVariable("frmMain", "windowstate", 0) = "0" Then
            Me.WindowState = FormWindowState.Normal
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.WindowState = FormWindowState.Maximized
        End If

        fSplashStatus("Czytam konfigurację")

        ' The Micro edition always uses the simple menu. Other editions ask once, on first start,
        ' and store the answer.
        If KadryTyp = enKadryTyp.Micro Then
            MenuSimple = True
        Else
            Dim FirstStart As Boolean = CBool(xmlSettings.GetVariable("program", "first.start", CStr(True)))

            If FirstStart Then
                Dim Msg As String

                Msg = "Czy uruchomić program w trybie uproszczonym ?" & vbNewLine
                Msg &= vbNewLine
                Msg &= "Tryb uproszczony jest zalecany dla początkujących lub rzadko z niego korzystających użytkowników programu." & vbNewLine
                Msg &= "Tryb ten udostępnia najważniejsze funkcje." & vbNewLine
                Msg &= "Tryb rozszerzony zalecany jest dla zaawansowanych użytkowników. Można go w przyszłości włączyć w Menu: Konfiguracja / Programu." & vbNewLine
                Msg &= "Informacje na ten temat są także dostępne w Menu: Pomoc / Spis treści / Zmiany w programie – dla wersji 5.10" & vbNewLine
                ' Question is the default button in second place, so pressing Enter answers No and
                ' keeps the extended menu.
                If MsgBox(Msg, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal Or MsgBoxStyle.YesNo, "Pierwszy start") = MsgBoxResult.Yes Then
                    xmlSettings.SetVariable("frmmain", "menu.simple", CStr(True))
                    MenuSimple = True
                End If
            End If
            ' Reads the stored choice back. After a Yes it has just been written as True;
            ' otherwise it is whatever was saved before, defaulting to False. This value is what
            ' finally applies.
            MenuSimple = CBool(xmlSettings.GetVariable("frmmain", "menu.simple", CStr(False)))
            ' Cleared unconditionally, so the first-start question appears at most once per
            ' settings file.
            xmlSettings.SetVariable("program", "first.start", CStr(False))
        End If

        StatusBar1.Visible = Convert.ToBoolean(xmlSettings.GetVariable("frmMain", "Status.Visible", CStr(True)))
        ' The guide panel is filled only when it starts expanded. Otherwise
        ' XpanelPrzewodnik_XpanelExpanded fills it on first expansion.
        If Convert.ToBoolean(xmlSettings.GetVariable("frmMain", "przewodnik.show", CStr(True))) Then
            XpanelPrzewodnik.Expand()
            PrzewodnikShow()
        Else
            XpanelPrzewodnik.Collapse()
        End If


        If Convert.ToBoolean(xmlSettings.GetVariable("frmMain", "seealso.show", CStr(True))) Then
            XpanelSeeAlso.Expand()
        Else
            XpanelSeeAlso.Collapse()
        End If
        Dim Manager As Lanlerix.Controls.Managers.XPanelCommandManager = New Lanlerix.Controls.Managers.XPanelCommandManager
        ' The see-also panel is filled with the "ulubione" section even when it starts collapsed.
        ' The prints panel is filled only when it is shown.
        Manager.PanelShowSection(XpanelSeeAlso, "Kadryseealso.xml", "ulubione")

        If Convert.ToBoolean(xmlSettings.GetVariable("frmMain", "wydruki.show", CStr(True))) Then
            Manager.PanelShowSection(XpanelWydruki, "Kadryprints.xml", "ulubione")
            XpanelWydruki.Expand()
        Else
            XpanelWydruki.Collapse()
        End If

        Text = KadryTitle()

        fSplashStatus("Otwieram bazę danych")
        ' When opening fails, or no company is chosen, every menu group except the first is hidden
        ' and the criteria controls are disabled.
        If OpenDatabase(DefaultDB) Then
            MenuForUser()
        Else
            MenuEnabled = False
        End If

        VersionCurrent = xmlSettings.GetVariable("frmMain", "current.version", "")
        Version = Application.ProductVersion
        ' Only major and minor parts of the product version are compared. For example, "a.b.c.d"
        ' becomes "a.b", so build-number changes do not re-show help.
        VersionSplit = Version.Split("."c)
        Version = VersionSplit(0) & "." & VersionSplit(1)
        ' A stored version equal to the current one shows nothing. An empty one shows the general
        ' usage topic. Any other value shows the changes topic. The last two cases then store the
        ' current version.
        Select Case VersionCurrent
            Case Version
                'Help files already seen
            Case ""
                ShowHelp("obsluga_programu")
                xmlSettings.SetVariable("frmMain", "current.version", Version)
            Case Else
                ShowHelp("ZmianywProgramie")
                xmlSettings.SetVariable("frmMain", "current.version", Version)
        End Select


        xmlSettings.Close()

        HideSplash()
        Me.Activate()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Confirms exit only while some tab is open. With no forms open the window closes without a
    ''' question.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Zamykanie aplikacji
        If CurrentForm Is Nothing Then Exit Sub

        If MsgBox("Na pewno zakończyć pracę?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Koniec") = MsgBoxResult.No Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Saves panel expansion and the selected group and person indexes. Size is saved only in
    ''' normal state, so a maximised window keeps its last normal size for the next start.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Zapamietanie paneli - ktore byly rozwiniete
        Dim ini As VariableInFile

        ini = New VariableInFile("KadrySettings.xml")

        ini.SetVariable("frmMain", "przewodnik.show", XpanelPrzewodnik.IsExpanded)
        ini.SetVariable("frmMain", "seealso.show", XpanelSeeAlso.IsExpanded)
        ini.SetVariable("frmMain", "grupy.lastindex", Me.PracownicyWybor1.GroupIndex)
        ini.SetVariable("frmMain", "osoby.lastindex", Me.PracownicyWybor1.PersonIndex)
        If Me.WindowState = FormWindowState.Normal Then
            ini.SetVariable("frmMain", "width", Me.Width)
            ini.SetVariable("frmMain", "height", Me.Height)
            ini.SetVariable("frmMain", "windowstate", 0)
        Else
            ini.SetVariable("frmMain", "windowstate", 1)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Closes every tab's form and removes its tab. The loop ends only when the tab control reports
    ''' no selected tab, so it relies on another tab being selected after each removal.
    ''' </summary>
    Private Sub CloseAll()
        ' Zamyka kolejno wszystkie dolaczone formularze. Przypadek konkretnego formularza zamkniecia zdefiniowany jest
        ' w innym miejscu.

        While Not prot_filler.SelectedTab Is Nothing

            DirectCast(prot_filler.SelectedTab.Tag, Form).Close()
            prot_filler.SelectedTab.Tag = Nothing

            ' Remove the actual tab page

            prot_filler.TabPages.Remove(prot_filler.SelectedTab)

        End While

    End Sub

#Region "Pokazywanie formularza lub kreatora"
    ''' <summary>
    ''' Opens FormName as a new tab, or switches to an existing tab. Unknown names are ignored.
    ''' Param is passed to forms that take one. FormRefresh=True re-uses and refreshes an already
    ''' open instance without asking the user.
    ''' </summary>
    Public Sub ShowForm(ByVal FormName As String, Optional ByVal Param As String = "", Optional ByVal FormRefresh As Boolean = False)

        ' Names in the first list open without an employee. Any other name, such as
        ' "pracownicy.umowy", is refused with a message while PracownicyWybor1.CurrentID is -1.
        Select Case FormName
            Case "pracownicy.dane", "konfig.finanse", "konfig.program", _
                "wyposazenie.dane", "wypadki.dane", "badania.dane", "skladniki.grupy", "firma.dane", "place.przelewy", "todo.help", _
                "komornicy.dane", "urzedyskarbowe.dane", "banki.dane", "wzory.dokumentow.1", "wzory.dokumentow.2", _
                "settings", "serwis", "program.settings", "place.analiza.roczna", "place.szablony", "md.zestawy", _
                "md.dokumenty", "md.zestawy.dokumenty", "pierwszy.start", _
                "pracownicy.operacjegrupowe", "pracownicy.grupy" 'Formularze w których nie ma pracownika
            Case Else
                If PracownicyWybor1.CurrentID = -1 Then
                    MsgBox("Konieczne jest wcześniejsze wybranie pracownika", MsgBoxStyle.Critical, "Niemożliwe")
                    Exit Sub
                End If
        End Select
        ' Only "raport" may have several copies open. For other names, a match on
        ' BaseForm.FormName either reactivates that tab or, if the user answers No, falls through
        ' to create a second instance.
        Select Case FormName
            Case "raport" 'Formularze w których jest możliwa wiele kopii
                'do nothing
            Case Else
                Dim tpg As Crownwood.Magic.Controls.TabPage
                For Each c As System.Windows.Forms.Control In prot_filler.Controls
                    If TypeOf (c) Is Controls.BaseForm AndAlso _
                        CType(c, Controls.BaseForm).FormName = FormName Then
                        ' OrElse skips the question when FormRefresh is True. In that case the
                        ' existing tab is selected and its form gets Execute("refresh", Param).
                        If FormRefresh OrElse (MsgBox("Ten formularz jest już uruchomiony. Wyświetlić ?" & vbNewLine & _
                                vbNewLine & " Tak - wyświetla uruchomiony formularz." & vbNewLine & " Nie - tworzy nowy formularz.", _
                                    MsgBoxStyle.YesNo, "Typ otwarcia") = MsgBoxResult.Yes) Then
                            For Each tpg In prot_filler.TabPages
                                If tpg.Tag Is c Then
                                    tpg.Selected = True
                                    If FormRefresh Then
                                        CType(c, Controls.BaseForm).Execute("refresh", Param)
                                    End If
                                    Exit Sub
                                End If
                            Next
                            ' Leaves even when no tab page's Tag is the found form, so nothing new
                            ' is opened in that case.
                            Exit Sub
                        End If
                    End If
                Next
        End Select

        Dim frm As Controls.BaseForm
        Me.Cursor = Cursors.WaitCursor

        ' Maps the name to a form class. Some cases also set ImageIndex from enImagesList to
        ' choose the tab's icon.
        Select Case FormName
            Case "wydruki.wlasne"
                frm = New frmWydrukiDefiniowane
            Case "pierwszy.start"
                frm = New KreatorStart
            Case "firma.dane"
                frm = New frmDaneFirmy
            Case "pracownicy.dane"
                frm = New frmPracDane
                frm.ImageIndex = enImagesList.people
            Case "pracownicy.zajeciakomornicze"
                frm = New frmZajeciaKomornicze
            Case "pracownicy.zus2"
                frm = New frmPracZusSzczegolne
            Case "pracownicy.zus"
                frm = New frmPracZUS
            Case "pracownicy.szkola"
                frm = New frmPracSzkola
                frm.ImageIndex = enImagesList.people
            Case "pracownicy.wojsko"
                frm = New frmPracWojsko
            Case "pracownicy.urzedy"
                frm = New frmPracUrzedy
            Case "pracownicy.historiazatrudnienia"
                frm = New frmPracHistoriaZatrudnienia
            Case "pracownicy.umowy"
                frm = New frmPracUmowy
            Case "pracownicy.umowyrozwiazania"
                frm = New frmPracUmowyRozwiazania
            Case "pracownicy.umowywypowiedzenia"
                frm = New frmPracUmowyWypowiedzenia
            Case "pracownicy.umowyaneksy"
                frm = New frmPracUmowyAneksy
            Case "pracownicy.swiadectwapracy"
                frm = New frmPracSwiadectwaPracy
            Case "pracownicy.staz"
                frm = New frmPracStaz
                frm.ImageIndex = enImagesList.people
            Case "pracownicy.dnizasilkowe"
                frm = New frmDniZasilkowe
            Case "pracownicy.urlopy"
                frm = New frmPracUrlop
            Case "pracownicy.grupy"
                frm = New frmGrupy
            Case "konfig.finanse"
                frm = New frmFinanse
            Case "konfig.program"
                frm = New frmXML("KadrySettings.xml", "Ustawienia programu")
            Case "wydruki"
                frm = New frmXML("Kadryprints.xml", "Wydruki")
            Case "raporty"
                frm = New frmXML("Kadryreports.xml", "Raporty")
            Case "pracownicy.wyposazenie"
                frm = New frmPracWyposazenie
                frm.ImageIndex = enImagesList.tools
            Case "wyposazenie.dane"
                frm = New frmWyposazenie
                frm.ImageIndex = enImagesList.tools
            Case "wypadki.dane"
                frm = New frmWypadki
                frm.ImageIndex = enImagesList.badania
            Case "kalendarze.wyjatki"
                frm = New frmKalWyjatki
            Case "obecnosc.detale.definiowanie"
                frm = New frmObecnoscDetail
            Case "badania.dane"
                frm = New frmBadania
                frm.ImageIndex = enImagesList.badania
            Case "pracownicy.badania"
                frm = New frmPracBadania
                frm.ImageIndex = enImagesList.badania
            Case "szkolenia.dane"
                frm = New frmSzkolenia
            Case "szkolenia.pracownicy"
                frm = New frmPracSzkolenia
            Case "pracownicy.rodzina"
                frm = New frmPracRodzina
                frm.ImageIndex = enImagesList.people
            Case "banki.dane"
                frm = New frmBanki
            Case "urzedyskarbowe.dane"
                frm = New frmUrzedySkarbowe
            Case "kalendarze.dane"
                frm = New frmKalDef
            Case "obecnosc.definiowanie"
                frm = New frmObecnosc
            Case "pracownicy.nieobecnosci"
                frm = New frmNieobecnosci
            Case "czaspracy.kartoteka"
                frm = New frmKartotekaCzasuPracy
            Case "place.oblicz"
                frm = New frmPlaceObliczanie
            Case "place.analiza"
                frm = New frmPlaceAnaliza
            Case "place.okresy"
                frm = New frmPlaceOkresy
            Case "skladniki.grupy"
                frm = New frmPlaceGrupySkl
            Case "bilans.otwarcia"
                frm = New frmPlaceBO
            Case "start"
                frm = New frmStart
            Case "serwis"
                frm = New frmSerwis
            Case "place.skladniki"
                frm = New frmPlaceDefSkladniki
            Case "place.listyplac"
                frm = New frmPlaceListyPlac
            Case "pracownicy.place"
                frm = New frmPlacePracownicy
            Case "place.analiza.roczna"
                frm = New frmPlaceAnalizaRoczna
            Case "place.przelewy"
                frm = New frmPrzelewy
            Case "raport" 'Raporty
                frm = New frmRaport
            Case "place.umowyzlecenia"
                frm = New frmPlaceUmowyZlecenia
            Case "place.umowyzleceniarachunki"
                frm = New frmPlaceUmowyZleceniaRachunki
                ' Preselects the first contract-type period in the period list before the
                ' contract-bills form is shown.
                OkresyMarkUmowaZlecenie()
            Case "place.zaliczki"
                frm = New frmPlaceZaliczki
            Case "place.pozyczki"
                frm = New frmPlacePozyczki
            Case "pracownicy.kalendarze"
                frm = New frmPracKalendarze
            Case "todo.help"
                frm = New frmToDoHelp
            Case "todo.help2"
                frm = New frmToDoHelp
                CType(frm, frmToDoHelp).ToDoType = frmToDoHelp.enToDoType.Pracownik
            Case "pit.deklaracje"
                frm = New FrmPlaceDeklaracjePIT
            Case "nfz"
                frm = New frmNFZ
            Case "pracownicy.swz"
                frm = New frmPracSWZ
            Case "place.podatki"
                frm = New frmPlacePodatki

                '############Nie gotowe############
            Case "ksiega.export"
                ' This name only shows a message and returns. The cursor must be reset here
                ' because the normal reset at the end is skipped.
                MsgBox("W przygotowaniu", MsgBoxStyle.Information, "Brak programu")
                Me.Cursor = Cursors.Default
                Exit Sub
            Case "komornicy.dane"
                frm = New frmKomornicy
            Case "wzory.dokumentow"
                frm = New frmWzoryDokumentow
                frm.ImageIndex = enImagesList.word
            Case "settings"
                frm = New frmSettings
            Case "program.settings"
                frm = New frmProgramSettings

            Case "listy.plac.definiowanie"
                frm = New frmPlaceDefListy
            Case "place.szablony"
                frm = New frmPlaceSzablonyPlac

            Case "md.zestawy"
                frm = New frmMD_zestawy
            Case "md.dokumenty"
                frm = New frmMD_dokumenty
            Case "md.zestawy.dokumenty"
                frm = New frmMD_DokumentyZestawy
            Case "md.dokumenty.prac"
                frm = New frmPracZestDok

            Case "sodir"
                frm = New frmSODIR
            Case "pracownicy.operacjegrupowe"
                frm = New frmOperacjeGrupowe
            ' Unknown names reach here. The cursor is restored and nothing is opened.
            Case Else
                Me.Cursor = Cursors.Default
                Exit Sub
        End Select

        ' FormName must be set before the tab exists. The duplicate check, help lookup, permission
        ' group and panel sections all read it later.
        frm.FormName = FormName

        ' Create the tab page
        Dim tp As New Crownwood.Magic.Controls.TabPage(frm.Text, frm)
        ' The Tag link is what CurrentForm and SelectedTabClosed use to find the form behind a
        ' tab.
        tp.Tag = frm

        ' And ensure it is selected and visible
        prot_filler.TabPages.Add(tp)
        ' Selecting the tab raises SelectionChanged, so buttons and panels are updated before the
        ' form's first Execute call below.
        prot_filler.SelectedTab = tp

        ' Formularz jest stworzony...
        Select Case FormName
            ' This form needs an explicit "init" before "show", because refreshing it does not
            ' raise SelectedChanged.
            Case "pracownicy.grupy" 'Init, Refresh nie wywołuje eventu SelectedChanged
                frm.Execute("init")
                frm.Execute("show")
            Case "raport"
                ' "raport" gets init with Param split on ':'. For example, "x:y" arrives as the
                ' array {"x","y"}.
                frm.Execute("init", Param.Split(CChar(":")))
            Case "place.umowyzleceniarachunki"
                frm.Execute("show", Param)
            Case Else
                frm.Execute("show")
        End Select
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs a wizard modally and then refreshes the current form. Unknown names return without
    ''' doing anything.
    ''' </summary>
    Public Sub ShowKreator(ByVal FormName As String)
        Dim frm As Controls.BaseKreator
        Select Case FormName
            Case "kalendarz.definiowanie"
                frm = New frmKreatorKalendarza(FormName)
            Case "place.skladniki"
                frm = New frmKreatorPlacSkladniki(FormName)
            Case "obecnosc.definiowanie"
                frm = New frmKreatorObecnosci(FormName)
            Case "kalendarz.osoby"
                frm = New frmKreatorKalendarzaOsoby(FormName)

            Case "zus.deklaracje"
                frm = New frmKreatorZusDeklaracje(FormName)

            Case "place.okresy"
                frm = New frmKreatorPlacOkresy(FormName)

            Case "place.prac"
                frm = New frmKreatorPlacPrac(FormName, False)
                'Współpraca z frmPlacePracownicy
                If Not fMain.CurrentForm Is Nothing AndAlso fMain.CurrentForm.FormName = "pracownicy.place" Then
                    Dim frm2 As frmPlacePracownicy = CType(fMain.CurrentForm, frmPlacePracownicy)
                    Dim frm3 As frmKreatorPlacPrac = CType(frm, frmKreatorPlacPrac)
                    frm3.CallNumerDefPlacy = frm2.NrDefPlacy
                End If

            Case "pracownicy.badania"
                frm = New frmKreatorBadania(FormName)
            Case "szkolenia.definiowanie"
                frm = New frmKreatorSzkolenia(FormName)
            Case "urlopy.definiowanie"
                frm = New frmKreatorUrlopy(FormName)
            Case "place.lista"
                frm = New frmKreatorPlacLista(FormName)
            Case "menadzer.dokumentow"
                frm = New frmKreatorMD(FormName)
            Case Else
                Exit Sub
        End Select

        frm.ShowDialog()

        ' After the "place.prac" wizard, the employee-payroll form is opened if it is not already
        ' the active tab.
        If FormName = "place.prac" AndAlso (CurrentForm Is Nothing OrElse CurrentForm.FormName <> "pracownicy.place") Then
            ShowForm("pracownicy.place")
        End If

        ' Passing the wizard name lets RefreshChildForm refill the period list after the periods
        ' wizard.
        RefreshChildForm(FormName)

    End Sub
#End Region

    ''' <summary>
    ''' Enables or disables the employee selector, date picker, period list and refresh button
    ''' together. Callers pass False while a record is being added or edited, so the context cannot
    ''' change under an unsaved edit.
    ''' </summary>
    Private Sub KryteriaEnabled(ByVal Enabled As Boolean)
        'Kontrolki są odblokowywane lub blokowane
        With Me
            .PracownicyWybor1.Enabled = Enabled
            .DateTimePicker1.Enabled = Enabled
            .lstOkresy.Enabled = Enabled
            .cmdRefresh.Enabled = Enabled
        End With
    End Sub

#Region "Baza Danych"
    ''' <summary>
    ''' Same as OpenDatabase with no default and ShowNew=True, which presumably starts the company
    ''' chooser in create mode.
    ''' </summary>
    Private Function NewDatabase() As Boolean
        Dim res As Boolean

        res = OpenDatabase("", True)

        Return res
    End Function

    ''' <summary>
    ''' Returns True when a company database is set, updated and loaded into the UI. With an empty
    ''' DefaultDB the user picks a company in a dialog. Otherwise the company is looked up by name
    ''' in the common database. Any exception during loading returns False.
    ''' </summary>
    Private Function OpenDatabase(ByVal DefaultDB As String, Optional ByVal ShowNew As Boolean = False) As Boolean
        Dim v As VariableInFile
        Dim StartCount As Integer
        Dim Settings As GardaLin.Common.structSettings


        ' ustalenie jaki jest serwer SQL, baza danych firm
        Settings = GardaLin.Common.GetSettings()
        Zmienne.DBServerName = Settings.ServerName
        Zmienne.CalritixCommonDatabaseName = Settings.CommonDbName
        'Dane logowania do serwera SQL
        Zmienne.Authorization = Settings.Authorization
        Zmienne.Login = Settings.Login
        Zmienne.Password = Settings.Password
        v = New VariableInFile("KadrySettings.xml")

        If DefaultDB = "" Then
            'Jeżeli nie podano konkretnej bazy do otwarcia Pokazuje okno zarządzania firmami
            'Zaczytywane są z procedury głównej uprawnienia użytkownika
            HideSplash()
            Dim dbM As GardaLin.DbManager = New GardaLin.DbManager
            Dim DefaultOK As Boolean = False

            'Pokazuje okno wyboru firmy
            dbM.ShowOpen(GardaLin.DbManager.enProgram.Kadry, Lanlerix.Kadry.Logic.Zmienne.DatabaseName, Lanlerix.Kadry.Logic.Zmienne.FirmaDatabaseName, DefaultDB, DefaultOK, StartCount, ShowNew, Licencja.IleFirm)
            ' A company confirmed as default is remembered for the next start. Otherwise the
            ' stored default is cleared, so the chooser appears again next time.
            If DefaultOK Then
                'Wybrana nowa baza domyślna
                v.SetVariable("data", "defaultdb", DefaultDB)
            Else
                'Czyszczę domyślną bazę
                v.SetVariable("data", "defaultdb", "")
            End If
            'ustalenie jaki jest serwer SQL, baza danych firm
            Dim SelSettings As GardaLin.Common.structSettings = GardaLin.Common.GetSettings()
            Zmienne.DBServerName = SelSettings.ServerName
            Zmienne.CalritixCommonDatabaseName = SelSettings.CommonDbName
            'Dane logowania do serwera SQL
            Zmienne.Authorization = SelSettings.Authorization
            Zmienne.Login = SelSettings.Login
            Zmienne.Password = SelSettings.Password

            'Import
            If StartCount = 2 Then Import()
        Else
            Dim DB As New GardaLin.Data(Zmienne.CalritixCommonDatabaseName)
            ' Single quotes in the name are doubled, so a name such as O'Brien matches as a
            ' literal. The row gives the staff database (baza_kadry) and the firm database
            ' (baza_firma).
            Dim DT As DataTable = DB.GetQuery("SELECT * FROM firmy WHERE nazwa='" & DefaultDB.Replace("'", "''") & "'")
            If DT.Rows.Count > 0 Then
                '{idfirmy / nazwa / baza_firma / pelna_nazwa / ulica / kod_pocztowy / miejscowosc / ...
                Zmienne.DatabaseName = CStr(ADONET.CorrectNull(DT.Rows(0).Item("baza_kadry"), ""))
                Zmienne.FirmaDatabaseName = CStr(ADONET.CorrectNull(DT.Rows(0).Item("baza_firma"), ""))
            End If
        End If

        ' No staff database name means either no company was chosen or the name was not found, and
        ' the caller then disables the menu.
        If Zmienne.DatabaseName = "" Then Return False

        Dim u As clsUpdate
        Dim sql As String
        Dim fu As GardaLin.FirmaUpdate
        'ustalenie jaki jest serwer SQL, baza danych firm
        Dim CurSettings As GardaLin.Common.structSettings = GardaLin.Common.GetSettings()
        Zmienne.DBServerName = CurSettings.ServerName
        Zmienne.CalritixCommonDatabaseName = CurSettings.CommonDbName
        'Dane logowania do serwera SQL
        Zmienne.Authorization = CurSettings.Authorization
        Zmienne.Login = CurSettings.Login
        Zmienne.Password = CurSettings.Password


        fSplashStatus("Sprawdzam aktualizację baz kadr")
        u = New clsUpdate
        ' Both databases are brought up to the current schema before any data is loaded.
        sql = ADONET.BuildConnection(Lanlerix.Kadry.Logic.Zmienne.DBServerName, Zmienne.DatabaseName, CBool(Zmienne.Authorization), Zmienne.Login, Zmienne.Password)
        u.TestAndExecute(sql, Zmienne.DatabaseName)

        fSplashStatus("Sprawdzam aktualizację baz firm")
        fu = New GardaLin.FirmaUpdate(Zmienne.FirmaDatabaseName)
        fu.TestAndExecute(GardaLin.DbManager.enProgram.Kadry, System.Windows.Forms.Application.ProductVersion)

        Try

            ' Loading runs in order: log, employee list and status bar, firm name in the title,
            ' then periods. The saved selection is restored last, after the list it indexes has
            ' been filled.
            LogOpen()

            'Ładowanie danych z bazy danych
            fSplashStatus("Ładuję dane (kadrowe)")
            PracownicyWybor1.Execute("INIT")
            ShowStatusBarData()

            fSplashStatus("Ładuję dane (firmowe)")
            ShowFirmName()

            fSplashStatus("Ładuję dane (płacowe)")
            FillOkresy()

            ' Czytam informacje o tym, na czym skonczono lataj XML-a i wracam na to
            Dim gr As String = CStr(v.GetVariable("frmMain", "grupy.lastindex", ""))
            Dim os As String = CStr(v.GetVariable("frmMain", "osoby.lastindex", ""))
            ' Saved indexes are applied only when present. An index beyond the current list size
            ' is handled by PracownicyWybor1.
            If gr <> "" Then Me.PracownicyWybor1.GroupIndex = CInt(gr)
            If os <> "" Then Me.PracownicyWybor1.PersonIndex = CInt(os)

            fSplashStatus("Sprawdzam pierwszy start")

            Dim d As Date = Me.DateTimePicker1.Value.Date

            ' Sprawdzanie, czy aplikacja została uruchomiona po raz pierwszy
            Dim pr As Kadry = New Kadry()
            ' A company with no employees opens the first-start wizard. Otherwise the validity
            ' checks run, and then the notes file is opened.
            If pr.PracownicySa = False Then
                Me.ShowForm("pierwszy.start")
            Else
                ' The extra checks run only for an hourly payroll system with the test.waznosci
                ' setting on. If they report something, the to-do help form is opened.
                If pr.SystemGodzinowy() And v.GetVariable("program", "test.waznosci", CStr(False)) Then
                    ' Wykonanie testu ważności - w kreatorze z tym jest spory problem.
                    fSplashStatus("Wykonuję dodatkowe testy ważności")
                    If pr.TestyWaznosci(d, v.GetVariable("program", "test.waznosci2", CStr(False))) Then
                        ShowForm("todo.help")
                    End If
                End If

                If pr.TestyWaznosciWymagane(d) = True Then
                    ' wykonanie testu ważności
                    fSplashStatus("Wykonuję testy ważności")
                    ShowForm("pierwszy.start")
                End If

                'Uruchamianie pliku notatnika
                Dim p As New Kadry()
                Dim f As String = p.NotepadFile
                ' An empty path skips the notes file. A missing file or a failed launch only shows
                ' a message and does not stop opening the company.
                If f <> "" Then
                    If System.IO.File.Exists(f) Then
                        Try
                            Process.Start(f)
                        Catch ex As Exception
                            ' No program to open it with (Mono): reported like a missing file, the firm opens on.
                            MsgBox("Nie można otworzyć pliku notatnika: " & f, MsgBoxStyle.Exclamation)
                        End Try
                    Else
                        MsgBox("Nie znaleziono pliku notatnika: " & f, MsgBoxStyle.Exclamation)
                    End If
                End If
            End If

            ' wyznaczenie rodzaju systemu płacowego
            SystemGodzinowy = pr.SystemGodzinowy
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends the firm name read from the firm record to the product title.
    ''' </summary>
    Public Sub ShowFirmName()
        Dim f As Firma
        f = New Firma
        Me.Text = KadryTitle() & " - (" & f.Field("nazwa") & ")"

    End Sub

    ''' <summary>
    ''' Resets the UI to a no-company state. Forms are closed first while the database is still set.
    ''' Then the database name and lists are cleared, menus are hidden, buttons reset, panels
    ''' emptied and the log closed.
    ''' </summary>
    Private Sub CloseDatabase()
        CloseAll()

        ' Zamkniecie bazy danych

        Lanlerix.Kadry.Logic.Zmienne.DatabaseName = ""
        PracownicyWybor1.Clear()
        lstOkresy.DataSource = Nothing
        lstOkresy.Items.Clear()

        MenuEnabled = False
        UcTabForms1_ProccessAllow(Nothing)

        Dim sPanel As XPanelCommandManager = New XPanelCommandManager()
        ' An empty section name leaves the see-also and prints panels without company-specific
        ' commands.
        sPanel.PanelShowSection(XpanelSeeAlso, "Kadryseealso.xml", "")
        sPanel.PanelShowSection(XpanelWydruki, "Kadryprints.xml", "")

        LogClose()
        Text = KadryTitle()
    End Sub

    ''' <summary>
    ''' Title prefix by edition: Micro gets its own prefix. Other editions get a prefix only when
    ''' the producer flag is set.
    ''' </summary>
    Private Function KadryTitle() As String
        Dim T As String
        T = ""
        If KadryTyp = enKadryTyp.Micro Then
            T &= "Podatnik - mikro "
            Return T & "Kadry, Płace i ZUS PRO"
        Else
            If KadryProducentCalritix Then T &= "Podatnik - "
            Return T & "Kadry, Płace i ZUS PRO"
        End If
    End Function
#End Region

#Region "Menu"

    ''' <summary>
    ''' XML-driven menu. Its MenuItemClick event delivers each item's key to MenuClick.
    ''' </summary>
    Protected WithEvents MenuMngr As Lanlerix.Controls.Common.XMLMagicMenu

    ''' <summary>
    ''' Keys have a two-character prefix: "F:" opens a form, "K:" a wizard, "C:" a command. For
    ''' example, "F:pracownicy.dane" yields prefix "F:" and FormName "pracownicy.dane". Keys shorter
    ''' than two characters make Remove throw.
    ''' </summary>
    Private Sub MenuClick(ByVal sender As Object, ByVal Key As String) Handles MenuMngr.MenuItemClick
        Dim FormName As String = Key.Remove(0, 2)

        Select Case Key.Substring(0, 2)
            Case "F:"
                ' For form and wizard keys FormAllowed's result does not stop opening. Only for
                ' "C:" commands does a False result end processing.
                FormAllowed(FormName, False)
                ShowForm(FormName)
            Case "K:"
                FormAllowed(FormName, False)
                ShowKreator(FormName)
            Case "C:"
                If Not FormAllowed(FormName, True) Then Exit Sub
                Select Case FormName
                    Case "help"
                        ShowHelp()
                    Case "internet"
                        ConnectInternet()
                    Case "close"
                        Close()

                    ' Both new and open first close the current company. The menu state then
                    ' follows whether opening succeeded.
                    Case "newdb"
                        CloseDatabase()
                        MenuEnabled = NewDatabase()

                    Case "opendb"
                        CloseDatabase()
                        MenuEnabled = OpenDatabase("")

                    Case "closedb"
                        CloseDatabase()

                    Case "about"
                        ' The licensing mode decides between the splash dialog and the licence
                        ' dialog.
                        If Not NoweLicencjonowanie Then
                            Dim dlg As frmSplash
                            dlg = New frmSplash
                            dlg.ShowDialog()
                        Else
                            ShowLicenceDialog()
                        End If


                    Case "import"
                        CloseAll()
                        Import()

                    Case "test"
                        PrintStart("test")

                    Case "ochrona"
                        'Zarządzanie użytkownikami
                        GardaLin.SecurityManager.Manage(User)

                    Case "ochrona.login"
                        User = GardaLin.SecurityManager.Login(KadryCalritixProgram)
                        ' An empty login after re-login closes the main window. Otherwise menus
                        ' are rebuilt for the new user's permissions.
                        If User.Login = "" Then
                            Me.Close()
                        Else
                            MenuForUser()
                        End If
                    Case "aktywacja"
                        If Not NoweLicencjonowanie Then
                            Dim l As GardaLin.cLicencjonowanie
                            l = New GardaLin.cLicencjonowanie(KadryCalritixProgram)
                            l.ShowForm(Application.ProductVersion)
                        Else
                            ShowLicenceDialog()
                        End If
                    Case "kadrypro.export"
                        With Me.SaveFileDialog1
                            .Filter = "Pliki XML|*.xml"
                            .FilterIndex = 0
                            .Title = "Nazwa pliku do exportu"
                            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                KadryProExport(.FileName)
                            End If
                        End With
                    Case "kadrypro.import"
                        With Me.OpenFileDialog1
                            .Filter = "Pliki XML|*.xml"
                            .FilterIndex = 0
                            .Title = "Nazwa pliku do importu"
                            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                KadryProImport(.FileName)
                            End If
                        End With
                    Case "gus.z12"
                        Dim z12 As GUS_Z12
                        z12 = New GUS_Z12
                        ' The Z-12 report is for the year before the picker's year (picker year Y
                        ' gives Y-1) and for the currently selected group.
                        z12.CreateZ12(fMain.PracownicyWybor1.CurrentGroupID, (fMain.DateTimePicker1.Value.Year - 1), fMain.DateTimePicker1.Value, SystemGodzinowy)
                    Case "zus.rp7"
                        Dim rp7 As ZUS_RP7
                        rp7 = New ZUS_RP7
                        rp7.CreateRP7(fMain.PracownicyWybor1.CurrentID, SystemGodzinowy)
                    Case "zus.iwa"
                        PrintStart("zus.iwa")
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Import is allowed only into a company with no employees. Afterwards the employee list and
    ''' periods are reloaded to show the imported data.
    ''' </summary>
    Private Sub Import()
        'Import danych
        ' obecnie import można wykonać tylko do nowoutworzone bazy
        Dim kadryLogic As Kadry
        kadryLogic = New Kadry
        If kadryLogic.PracownicySa Then
            MsgBox("Nie można dokonać importu do firmy w której są już pracownicy", MsgBoxStyle.Critical)
        Else
            Dim im As Lanlerix.Kadry.ImportDanych.Import
            im = New Lanlerix.Kadry.ImportDanych.Import
            ' The import result is not checked. The list and periods are refreshed either way.
            Dim res As Boolean = im.Execute(Lanlerix.Kadry.Logic.Zmienne.FirmaDatabaseName, Lanlerix.Kadry.Logic.Zmienne.DatabaseName, Lanlerix.Kadry.Logic.Zmienne.CommonDatabaseName, Lanlerix.Kadry.Logic.Zmienne.CalritixCommonDatabaseName)
            PracownicyWybor1.Execute("REFRESH.LIST")
            fMain.FillOkresy()
        End If
    End Sub

    Private Mnu As Crownwood.Magic.Menus.MenuControl
    ''' <summary>
    ''' Not read or written anywhere else in this form.
    ''' </summary>
    Dim BackupDone As Boolean = False

    ''' <summary>
    ''' Shows or hides top-level menu groups 1 to 6 and toggles the criteria controls. Group 0 is
    ''' not touched, so it stays usable with no company open. True then lets MenuForUser hide the
    ''' groups the user has no access to.
    ''' </summary>
    Private WriteOnly Property MenuEnabled() As Boolean

        Set(ByVal Value As Boolean)
            KryteriaEnabled(Value)
            Me.Mnu.MenuCommands(1).Visible = Value
            Me.Mnu.MenuCommands(2).Visible = Value
            Me.Mnu.MenuCommands(3).Visible = Value
            Me.Mnu.MenuCommands(4).Visible = Value
            Me.Mnu.MenuCommands(5).Visible = Value
            Me.Mnu.MenuCommands(6).Visible = Value

            If Value Then
                MenuForUser()
            End If

        End Set

    End Property

    ''' <summary>
    ''' Applies the current user's View permissions to the menu by position. Groups 1, 2, 4, 5 and 6
    ''' map to kadry, czaspracy, deklaracje, prezentacja and konfiguracja. Group 3 is visible with
    ''' either place or umowyzlecenia access.
    ''' </summary>
    Public Function MenuForUser() As Boolean
        'Odświeżanie menu
        'Wyłączane są pozycje dla których getko uprawnienia do odczytu
        Me.Mnu.MenuCommands(3).MenuCommands(13).Visible = False
        Me.Mnu.MenuCommands(1).Visible = User.IsAllowed("kadry", GardaLin.SecurityManager.eAccessType.View)
        Me.Mnu.MenuCommands(2).Visible = User.IsAllowed("czaspracy", GardaLin.SecurityManager.eAccessType.View)
        Me.Mnu.MenuCommands(4).Visible = User.IsAllowed("deklaracje", GardaLin.SecurityManager.eAccessType.View)
        Me.Mnu.MenuCommands(5).Visible = User.IsAllowed("prezentacja", GardaLin.SecurityManager.eAccessType.View)
        Me.Mnu.MenuCommands(6).Visible = User.IsAllowed("konfiguracja", GardaLin.SecurityManager.eAccessType.View)

        Dim isPlace As Boolean = User.IsAllowed("place", GardaLin.SecurityManager.eAccessType.View)
        Dim isUzlecenia As Boolean = User.IsAllowed("umowyzlecenia", GardaLin.SecurityManager.eAccessType.View)


        Me.Mnu.MenuCommands(3).Visible = isPlace Or isUzlecenia
        ' Within group 3, items 0-8 and 12-15 need place access and items 9-11 need umowyzlecenia
        ' access. A user with only contract access sees the group with just those three items
        ' enabled.
        Me.Mnu.MenuCommands(3).MenuCommands(0).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(1).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(2).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(3).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(4).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(5).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(6).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(7).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(8).Enabled = isPlace

        Me.Mnu.MenuCommands(3).MenuCommands(9).Enabled = isUzlecenia
        Me.Mnu.MenuCommands(3).MenuCommands(10).Enabled = isUzlecenia
        Me.Mnu.MenuCommands(3).MenuCommands(11).Enabled = isUzlecenia

        Me.Mnu.MenuCommands(3).MenuCommands(12).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(13).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(14).Enabled = isPlace
        Me.Mnu.MenuCommands(3).MenuCommands(15).Enabled = isPlace


        'Tryb uproszczony
        Me.Mnu.MenuCommands(3).MenuCommands(15).MenuCommands(2).Visible = Not MenuSimple
        Me.Mnu.MenuCommands(3).MenuCommands(15).MenuCommands(7).Visible = Not MenuSimple
        Me.Mnu.MenuCommands(3).MenuCommands(15).MenuCommands(14).Visible = Not MenuSimple
        Me.Mnu.MenuCommands(2).MenuCommands(0).MenuCommands(0).Visible = Not MenuSimple 'Podmenu wydruki KARTA PRACOWNIKA   
        Me.Mnu.MenuCommands(2).MenuCommands(0).MenuCommands(4).Visible = Not MenuSimple 'Podmenu wydruki RAPORTY

        Return True

    End Function

    ''' <summary>
    ''' Checks a toolbar command against the form's permission group: adding needs Full, editing
    ''' needs Write and deleting needs Modify. Print and any other command always pass. A refusal
    ''' shows a message and returns False.
    ''' </summary>
    Private Function MenuForUser(ByVal FormName As String, ByVal Command As Lanlerix.Controls.Stale.CommandType) As Boolean
        Dim Grupa As String
        Grupa = GetFormGroupName(FormName)

        If Command = Lanlerix.Controls.Stale.CommandType.Print Then Return True
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Add
                If User.IsAllowed(Grupa, GardaLin.SecurityManager.eAccessType.Full) = False Then
                    MsgBox("Nie posiadasz uprawnień do wykonania tej operacji", MsgBoxStyle.Information, "Zabezpieczenia")
                    Return False
                End If
            Case Lanlerix.Controls.Stale.CommandType.Edit
                If User.IsAllowed(Grupa, GardaLin.SecurityManager.eAccessType.Write) = False Then
                    MsgBox("Nie posiadasz uprawnień do wykonania tej operacji", MsgBoxStyle.Information, "Zabezpieczenia")
                    Return False
                End If
            Case Lanlerix.Controls.Stale.CommandType.Delete
                If User.IsAllowed(Grupa, GardaLin.SecurityManager.eAccessType.Modify) = False Then
                    MsgBox("Nie posiadasz uprawnień do wykonania tej operacji", MsgBoxStyle.Information, "Zabezpieczenia")
                    Return False
                End If

            Case Else

                Return True
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Maps a form or wizard name to its permission group. Unlisted names, such as "raport", return
    ''' an empty group name.
    ''' </summary>
    Private Function GetFormGroupName(ByVal FormName As String) As String
        Select Case FormName
            Case "firma.dane"
                Return "firma"
                'KADRY
            Case "pracownicy.dane", "pracownicy.zus", "pracownicy.zus2", "pracownicy.szkola", _
                "pracownicy.wojsko", "pracownicy.urzedy", "pracownicy.umowy", _
                "pracownicy.umowyaneksy", "pracownicy.umowywypowiedzenia", "pracownicy.umowyrozwiazania", _
                "pracownicy.swiadectwapracy", "pracownicy.swz", "pracownicy.historiazatrudnienia", _
                "pracownicy.rodzina", "pracownicy.badania", _
                "badania.dane", "pracownicy.badania", _
                "szkolenia.definiowanie", "szkolenia.dane", "szkolenia.pracownicy", _
                "wypadki.dane", _
                "pracownicy.wyposazenie", _
                "md.zestawy", "md.dokumenty", "md.zestawy.dokumenty", "md.dokumenty.prac", _
                "pracownicy.zajeciakomornicze"
                Return "kadry"

            Case "obecnosc.definiowanie", "obecnosc.definiowanie", "obecnosc.definiowanie", "obecnosc.detale.definiowanie", _
              "pracownicy.nieobecnosci", "pracownicy.urlopy", "pracownicy.staz", _
              "urlopy.definiowanie", "pracownicy.dnizasilkowe", "czaspracy.kartoteka", _
              "kalendarz.definiowanie", "kalendarze.dane", "kalendarze.wyjatki", _
              "pracownicy.kalendarze", "kalendarz.osoby"
                Return "czaspracy"

                'PŁACE
            Case "place.oblicz", "place.analiza", "place.analiza.roczna", _
                "place.listyplac", "place.zaliczki", "place.pozyczki", "place.przelewy", "ksiega.export", _
                "place.okresy", "place.okresy", _
                "pracownicy.place", "place.prac", _
                "place.skladniki", "place.skladniki", "skladniki.grupy", _
                "listy.plac.definiowanie", "listy.plac.definiowanie", _
                "place.podatki"
                Return "place"

            Case "place.umowyzlecenia", "place.umowyzleceniarachunki"
                Return "umowyzlecenia"

            Case "zus.deklaracje", "pit.deklaracje", "nfz", "sodir"
                Return "deklaracje"

            Case "raporty", "wydruki"
                Return "prezentacja"

            Case "wzory.dokumentow", "banki.dane", "komornicy.dane", "urzedyskarbowe.dane"
                Return "konfiguracja"

            Case "konfig.finanse", "wyposazenie.dane", "pracownicy.grupy"
                Return "konfiguracja"
            Case "program.settings", "settings"
                Return "konfiguracja"

            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Tag of the selected tab, or Nothing when there are no tabs. Any exception while reading is
    ''' also turned into Nothing.
    ''' </summary>
    Public ReadOnly Property CurrentForm() As Controls.BaseForm
        Get
            Try
                If prot_filler.TabPages.Count = 0 Then Return Nothing
                Return prot_filler.SelectedTab.Tag
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        RefreshChildForm()
    End Sub
    ''' <summary>
    ''' FormName "place.okresy" refills the period list before the active form is told to refresh.
    ''' Other names only refresh the form.
    ''' </summary>
    Private Sub RefreshChildForm(Optional ByVal FormName As String = "")
        ' Odświeżenie danych w aktualnym formularzu to tak naprawdę odświeżenie listy elementów, sam
        ' Formularz pozostaje bez zmian.
        Select Case FormName
            Case "place.okresy"
                FillOkresy()
        End Select

        If Not CurrentForm Is Nothing Then
            CType(CurrentForm, Lanlerix.Controls.Common.iExecute).Execute("refresh")
        End If
    End Sub

    ''' <summary>
    ''' Selecting another employee refreshes the open form. With no tab open there is nothing to
    ''' update.
    ''' </summary>
    Private Sub PracownicyWybor1_SelectedChanged(ByVal ID As Long) Handles PracownicyWybor1.SelectedChanged
        ' Pracownik przepisany
        ' Jeżeli otwarty jest jakikolwiek formularz - aktualizacja danych
        If CurrentForm Is Nothing Then Exit Sub
        ExecuteShow()
    End Sub
#End Region

#Region "Kryteria"

#Region "Pracownicy"

#End Region

#Region "Okresy"
    ''' <summary>
    ''' Guard against re-entry, because the handler may set DateTimePicker1.Value itself, which
    ''' raises ValueChanged again.
    ''' </summary>
    Private DataChangeInProgress As Boolean = False

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        'Procedura zabezpieczona przed wielokrotnym wywołaniem
        If DataChangeInProgress Then Exit Sub

        DataChangeInProgress = True

        ' _ExpiredDate is left at the Date default unless a task or trial licence set it. A date
        ' after expiry is moved to the day before it: with expiry on day D, the picker returns to
        ' D-1.
        If _ExpiredDate <> Nothing Then
            If _ExpiredDate < DateTimePicker1.Value.Date Then
                MsgBox("Data spoza zakresu licencji", MsgBoxStyle.Exclamation, "Zabronione")
                DateTimePicker1.Value = _ExpiredDate.AddDays(-1)
            End If
        End If


        FillOkresy()

        DataChangeInProgress = False
    End Sub

    ''' <summary>
    ''' Reloads the period list for the picker's month and year. If a form is open, a period is
    ''' preselected and the form refreshed. The contract-bills form gets the first contract-type
    ''' period; other forms get the first entry.
    ''' </summary>
    Public Sub FillOkresy()
        Dim p As New Place()
        Dim el As ExtendedList
        el = New ExtendedList(Me.lstOkresy)

        el.FillFromDT(p.OkresyList(Me.DateTimePicker1.Value.Month, _
                Me.DateTimePicker1.Value.Year))

        el.Dispose()
        If CurrentForm IsNot Nothing Then
            If CurrentForm.FormName = "place.umowyzleceniarachunki" Then
                OkresyMarkUmowaZlecenie()
            Else
                OkresyMarkPlace()
            End If
            ' Odświeżanie formularza
            ExecuteShow()
        End If

    End Sub

    ''' <summary>
    ''' Selects the first entry. On an empty list, setting index 0 throws and the selection stays
    ''' unchanged.
    ''' </summary>
    Private Sub OkresyMarkPlace()
        ' Jeżeli na liście występują okresy typu UMOWA, chcemy zaznaczyć pierwszy z możliwie właściwych
        ' - czyli taki, dla którego tekst nie jest przypisywany
        Try
            lstOkresy.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Column 0 of each row view is the period ID. The first period whose type is Umowa is
    ''' selected. Without one, or on any error, the selection stays as it was.
    ''' </summary>
    Private Sub OkresyMarkUmowaZlecenie()
        ' Jeżeli na liście występują okresy typu UMOWA, chcemy zaznaczyć ostatni z możliwie właściwych
        ' - czyli taki, dla którego tekst nie jest przypisywany
        Try
            Dim p As New Place()
            Dim OkresID As Long
            Dim i As Integer

            For i = 0 To lstOkresy.Items.Count - 1
                OkresID = CType(CType(lstOkresy.Items(i), DataRowView)(0), Long)
                If p.OkresGetStruct(OkresID).Typ = Place.enOkresTyp.Umowa Then
                    lstOkresy.SelectedIndex = i
                    Exit Sub
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the period structure from the data layer on each read, using the selected ID.
    ''' </summary>
    Public ReadOnly Property CurrentOkres() As Place.structOkres
        Get
            Dim m As New Place
            Return m.OkresGetStruct(CurrentOkresID)
        End Get
    End Property

    Public ReadOnly Property CurrentOkresID() As Long
        Get
            Dim el As ExtendedList
            el = New ExtendedList(Me.lstOkresy)
            Return CLng(el.CurrentID)
        End Get
    End Property

    Public ReadOnly Property CurrentOkresName() As String
        Get
            Dim el As ExtendedList
            el = New ExtendedList(Me.lstOkresy)
            Return CStr(el.CurrentText)
        End Get
    End Property

    Private Sub lstOkresy_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOkresy.SelectionChangeCommitted
        ' Przy zmianie selekcji komórki
        If Not CurrentForm Is Nothing Then
            'Refresh formularza
            ExecuteShow()
        End If
    End Sub
    ''' <summary>
    ''' Prevents nested refreshes, for example when a form's refresh triggers another selection
    ''' event that would call back here.
    ''' </summary>
    Private ShowInProgress As Boolean = False

    Private Sub ExecuteShow()
        If ShowInProgress = True Then Exit Sub
        ShowInProgress = True
        CurrentForm.Execute("refresh")
        ShowInProgress = False
    End Sub
    ''' <summary>
    ''' Returns the ID the caller should filter by: -1 for the whole firm, the selected group's ID,
    ''' or the selected employee's ID. Any other value returns 0, the Long default.
    ''' </summary>
    Public Function OsobyGetID(ByVal TypWyboru As enTypWyboruOsoby) As Long
        Select Case TypWyboru
            Case enTypWyboruOsoby.Firma
                OsobyGetID = -1 'FIRMA-1
            Case enTypWyboruOsoby.Grupa
                OsobyGetID = PracownicyWybor1.CurrentGroupID 'GrupaID
            Case enTypWyboruOsoby.Osoba
                OsobyGetID = PracownicyWybor1.CurrentID 'OsobaID
        End Select
    End Function
#End Region

#End Region

#Region "Przewodnik"

    ' Przewodnik daje dostep to ważnych operacji

    Private Sub XpanelWydruki_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XpanelWydruki.CommandClick
        ' Uses the panel's CurrentExecuteName rather than the ExecuteName argument.
        Dim PrintName As String = XpanelWydruki.CurrentExecuteName

        If Not CurrentForm Is Nothing Then
            ' With a form open, names starting "WD:" (in any case) are document templates. The
            ' prefix is cut off and the template is opened for editing. Every other name is
            ' printed.
            If PrintName.Substring(0, 3).ToUpper = "WD:" Then
                PrintName = PrintName.Substring(3)
                Dim f As New frmWzoryDokumentow
                f.EditWzor(PrintName)
                f.Close()
            Else
                PrintStart(PrintName)

            End If
        Else
            PrintStart(PrintName)
        End If
    End Sub

    ''' <summary>
    ''' True until the guide panel is first filled. After that, expanding the panel keeps whatever
    ''' section it is showing.
    ''' </summary>
    Private _XpanelPrzewodnikFirstLoad As Boolean = True
    Private Sub XpanelPrzewodnik_XpanelExpanded(ByVal x As XPanel) Handles XpanelPrzewodnik.XpanelExpanded
        If _XpanelPrzewodnikFirstLoad Then PrzewodnikShow()
    End Sub
    Private Sub PrzewodnikShow()
        Dim sPanel As XPanelCommandManager = New XPanelCommandManager()
        sPanel.PanelShowSection(XpanelPrzewodnik, "Kadrytaskmenu.xml", "start")
        _XpanelPrzewodnikFirstLoad = False
    End Sub
    Private Sub XpanelSeeAlso_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XpanelSeeAlso.CommandClick
        PanelProcess(XpanelSeeAlso, ExecuteName, "Kadryseealso.xml")
    End Sub

    Private Sub XpanelPrzewodnik_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XpanelPrzewodnik.CommandClick
        PanelProcess(XpanelPrzewodnik, ExecuteName, "Kadrytaskmenu.xml")
    End Sub

    ''' <summary>
    ''' ExecuteName has the form "prefix:argument". "C" hands the whole string to MenuClick, so
    ''' "C:help" arrives there as prefix "C:" and name "help". "S" switches the panel to another
    ''' section, "F" opens a form, and "FK" or "K" opens a wizard. Unknown prefixes do nothing.
    ''' </summary>
    Private Sub PanelProcess(ByVal XpPanel As XPanelCommand, ByVal ExecuteName As String, ByVal XmlFile As String)
        Dim ExArray() As String
        Dim Manager As XPanelCommandManager

        ExArray = ExecuteName.Split(CChar(":"))

        Select Case ExArray(0).ToUpper
            Case "C" 'Komenda Menu - Przekazanie do MenuClick, formatowanie tagu C:
                MenuClick(Nothing, ExecuteName)
            Case "S"
                Manager = New XPanelCommandManager()
                ' Sections are always read from Kadrytaskmenu.xml here, whatever XmlFile was
                ' passed.
                Manager.PanelShowSection(XpPanel, "Kadrytaskmenu.xml", ExArray(1))
            Case "F" 'Formularz - Wywołanie, formatowanie tagu F:
                ShowForm(ExArray(1))
            Case "FK", "K" 'Kreator - Wywołanie, formatowanie tagu FK:
                ShowKreator(ExArray(1))
        End Select
    End Sub
#End Region

#Region "Menu główne"

    ''' <summary>
    ''' Keyboard entry point. A shortcut runs only when its button is visible, so it follows the
    ''' same state rules as the toolbar. Otherwise Cancel is set and a beep sounds.
    ''' </summary>
    Public Sub xpCommand_ExternalClick(ByVal ExecuteName As String, ByRef Cancel As Boolean)
        ' Dla klawiatury - Simulacja komendy kliknięcia komendy
        '
        If xpCommand.Commands(ExecuteName).Visible Then
            xpCommand_CommandClick(ExecuteName, Cancel)
        Else
            Cancel = True
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Creates the toolbar commands. Their keys ("new", "edit", "delete", "ok", "cancel", "help",
    ''' "close") are what GetCommandCode and every Commands(...) lookup use, so a key must be
    ''' renamed everywhere at once.
    ''' </summary>
    Private Sub xpCommandNew()
        ' Wywoływane na sam początek działania
        With xpCommand
            .Commands.Add("Nowe dane", "new", 1, False, True)
            .Commands.Add("Edytuj dane", "edit", 2, False, True)
            .Commands.Add("Usuń dane", "delete", 3, False, True)
            .Commands.Add("Zachowaj zmiany", "ok", 4, False, True)
            .Commands.Add("Anuluj zmiany", "cancel", 5, False, True)
            .Commands.Add()
            .Commands.Add("Pomoc dla okna", "help", 7, True, True)
            .Commands.Add()
            .Commands.Add("Zamknij okno", "close", 6, False, True)

        End With

    End Sub

    ''' <summary>
    ''' Flow of a toolbar click. Without a form, only help works. Close shuts the tab and help opens
    ''' the form's topic. Otherwise the command is checked against permissions, passed to the form,
    ''' logged, and the buttons are switched; finally the employee list is reloaded if the form asks
    ''' for it.
    ''' </summary>
    Private Sub xpCommand_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles xpCommand.CommandClick

        Dim CommandCode As Lanlerix.Controls.Stale.CommandType = GetCommandCode(ExecuteName)


        If CurrentForm Is Nothing Then
            If CommandCode = Lanlerix.Controls.Stale.CommandType.Help Then
                ShowHelp()
            Else
                Cancel = True
            End If
            Exit Sub
        End If

        If CommandCode = Lanlerix.Controls.Stale.CommandType.Close Then
            'Zamykanie Taba
            SelectedTabClosed()
            Exit Sub

        End If

        Dim ID As Long
        Dim Mode As Lanlerix.Controls.Stale.CommandMode

        If CommandCode = Lanlerix.Controls.Stale.CommandType.Help Then ShowHelp(CurrentForm.FormName) : Exit Sub

        If Not MenuForUser(CurrentForm.FormName, CommandCode) Then Exit Sub


        ' ID and mode are captured before the form handles the command, because saving can change
        ' both. Edit and delete are logged with the ID from before; add is logged with CurrentID
        ' after saving, which is the new record.
        ID = CurrentForm.CurrentID
        Mode = CurrentForm.CurrentCommandMode

        ' pierwsze info parametr - Command - klikinete
        CurrentForm.CommandClick(CommandCode, "", Cancel)

        ' The form may set Cancel, for example after a failed validation. In that case criteria,
        ' log and buttons are left unchanged.
        If Not Cancel Then

            ' na razie tylko ok, cancel z new, edit
            Select Case CommandCode
                Case Lanlerix.Controls.Stale.CommandType.Add, Lanlerix.Controls.Stale.CommandType.Edit
                    ' kryteria się wyłaczają
                    KryteriaEnabled(False)
                Case Lanlerix.Controls.Stale.CommandType.OK, Lanlerix.Controls.Stale.CommandType.Cancel
                    KryteriaEnabled(True)
                    ' OK or Cancel are logged according to the mode the form was in. A cancelled
                    ' add is also logged as an add.
                    Select Case Mode
                        Case Lanlerix.Controls.Stale.CommandMode.Add
                            LogWrite(Lanlerix.Kadry.Logic.Log.enOperationID.Add, CurrentForm.FormName & "; ID:" & CurrentForm.CurrentID)
                        Case Lanlerix.Controls.Stale.CommandMode.Edit
                            LogWrite(Lanlerix.Kadry.Logic.Log.enOperationID.Change, CurrentForm.FormName & "; ID:" & ID)
                    End Select

                Case Lanlerix.Controls.Stale.CommandType.Delete
                    LogWrite(Lanlerix.Kadry.Logic.Log.enOperationID.Delete, CurrentForm.FormName & "; ID:" & ID)

            End Select

            xpCommandChangeState(CommandCode)

        End If

        ' Reloads the employee list while keeping the current record's ID, then clears the form's
        ' flag so the reload happens once.
        If CurrentForm.ListMustRefresh Then
            Dim aID As Long
            aID = CurrentForm.CurrentID
            PracownicyWybor1.Execute("Refresh.list", aID)
            CurrentForm.ListMustRefresh = False
        End If

    End Sub

    ''' <summary>
    ''' Add or Edit shows only ok and cancel. Any other command shows new, edit and delete as the
    ''' current form allows, and hides ok and cancel.
    ''' </summary>
    Private Sub xpCommandChangeState(ByVal newMode As Lanlerix.Controls.Stale.CommandType)

        Dim EditMode As Boolean

        Select Case newMode
            Case Lanlerix.Controls.Stale.CommandType.Add, Lanlerix.Controls.Stale.CommandType.Edit
                EditMode = True
            Case Else
                EditMode = False
        End Select

        With xpCommand

            If EditMode Then
                .Commands("new").Visible = Not EditMode
                .Commands("edit").Visible = Not EditMode
                .Commands("delete").Visible = Not EditMode
                .Commands("ok").Visible = EditMode
                .Commands("cancel").Visible = EditMode

            Else
                .Commands("new").Visible = CurrentForm.GetAllowCommand(Lanlerix.Controls.Stale.Allow.Add)
                .Commands("edit").Visible = CurrentForm.GetAllowCommand(Lanlerix.Controls.Stale.Allow.Edit)
                .Commands("delete").Visible = CurrentForm.GetAllowCommand(Lanlerix.Controls.Stale.Allow.Delete)
                .Commands("ok").Visible = EditMode
                .Commands("cancel").Visible = EditMode

            End If
            .Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Translates a toolbar key to a CommandType. Unknown keys return the enum's default value.
    ''' </summary>
    Private Function GetCommandCode(ByVal ExecuteKey As String) As Lanlerix.Controls.Stale.CommandType
        Select Case ExecuteKey
            Case "new" : GetCommandCode = Lanlerix.Controls.Stale.CommandType.Add
            Case "edit" : GetCommandCode = Lanlerix.Controls.Stale.CommandType.Edit
            Case "delete" : GetCommandCode = Lanlerix.Controls.Stale.CommandType.Delete
            Case "ok" : GetCommandCode = Lanlerix.Controls.Stale.CommandType.OK
            Case "cancel" : GetCommandCode = Lanlerix.Controls.Stale.CommandType.Cancel
            Case "close" : GetCommandCode = Lanlerix.Controls.Stale.CommandType.Close
            Case "help" : GetCommandCode = Lanlerix.Controls.Stale.CommandType.Help
        End Select
    End Function

    ''' <summary>
    ''' Syncs the toolbar, criteria and side panels with the given tab form. Nothing means no form
    ''' is open: all record buttons are hidden, panels return to "ulubione" and criteria are
    ''' enabled.
    ''' </summary>
    Private Sub UcTabForms1_ProccessAllow(ByVal frm As Controls.BaseForm)
        ' Parametrem jest formularz który jest reprezentowany jako Tab. Dlatego tutaj dzieje się cała 
        ' magia odblokowywania guzików i paneli, bo na pewno najbardziej blisko będzie Tutaj.

        Dim cmd As Boolean
        Dim sPanel As XPanelCommandManager
        Dim sSart As String

        sPanel = New XPanelCommandManager()

        If Not frm Is Nothing Then
            ' Ustawianie - commands
            Select Case frm.CurrentCommandMode
                Case Lanlerix.Controls.Stale.CommandMode.Add, Lanlerix.Controls.Stale.CommandMode.Edit
                    cmd = True
                Case Lanlerix.Controls.Stale.CommandMode.View
                    cmd = False
            End Select

            KryteriaEnabled(Not cmd)
            With xpCommand
                If Not cmd Then
                    .Commands("new").Visible = frm.GetAllowCommand(Lanlerix.Controls.Stale.Allow.Add)
                    .Commands("edit").Visible = frm.GetAllowCommand(Lanlerix.Controls.Stale.Allow.Edit)
                    .Commands("delete").Visible = frm.GetAllowCommand(Lanlerix.Controls.Stale.Allow.Delete)
                    .Commands("ok").Visible = False
                    .Commands("cancel").Visible = False
                Else
                    xpCommandChangeState(Lanlerix.Controls.Stale.CommandType.Edit)
                End If

                ' Close is shown for any open form, since even a read-only tab can be closed.
                If Not .Commands("close").Visible Then .Commands("close").Visible = True
                .Invalidate()
            End With

            ' Definiowanie - przewodnika

            sSart = MyApplication.CurrentDirectory() & "Kadryseealso.xml"
            ' Panel sections are named after the form. For "pracownicy.dane" the prints panel
            ' looks for section "pracownicy.dane.print". Collapsed panels are not reloaded.
            If XpanelSeeAlso.IsExpanded Then sPanel.PanelShowSection(XpanelSeeAlso, sSart, frm.FormName)

            sSart = MyApplication.CurrentDirectory() & "Kadryprints.xml"
            If XpanelWydruki.IsExpanded Then sPanel.PanelShowSection(XpanelWydruki, sSart, frm.FormName & ".print")

            'Automatyczne odświeżanie danych w głównym formularzu
            If Me.AutoFormRefresh And frm.CurrentCommandMode = Lanlerix.Controls.Stale.CommandMode.View Then
                frm.Execute("refresh")
            End If
        Else

            ' Dezaktywacja wszystkiego ....
            With xpCommand
                .Commands("new").Visible = False
                .Commands("edit").Visible = False
                .Commands("delete").Visible = False
                .Commands("ok").Visible = False
                .Commands("cancel").Visible = False
                .Commands("close").Visible = False
                .Invalidate()
            End With


            sSart = MyApplication.CurrentDirectory() & "Kadryseealso.xml"
            sPanel.PanelShowSection(XpanelSeeAlso, sSart, "ulubione")
            sSart = MyApplication.CurrentDirectory() & "Kadryprints.xml"
            sPanel.PanelShowSection(XpanelWydruki, sSart, "ulubione")

            KryteriaEnabled(True)

        End If

    End Sub

    ''' <summary>
    ''' Set during Load from the form.autorefresh setting, with True when the setting is empty.
    ''' </summary>
    Public AutoFormRefresh As Boolean = False 'Czy automatycznie odświeżać dane w głównym formularzu

#End Region

#Region "KeyDown"

    ''' <summary>
    ''' Alt+letter and function keys are routed through xpCommand_ExternalClick, so a hidden button
    ''' ignores its shortcut. Alt+Q and Alt+R both refresh the current form. The base handler always
    ''' runs afterwards.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim cancel As Boolean = False
        If e.Modifiers = Keys.Alt Then
            Select Case e.KeyCode
                Case Keys.N
                    xpCommand_ExternalClick("new", cancel)
                    e.Handled = True
                Case Keys.E
                    xpCommand_ExternalClick("edit", cancel)
                    e.Handled = True
                Case Keys.U
                    xpCommand_ExternalClick("delete", cancel)
                    e.Handled = True
                Case Keys.Z
                    xpCommand_ExternalClick("ok", cancel)
                    e.Handled = True
                Case Keys.A
                    xpCommand_ExternalClick("cancel", cancel)
                    e.Handled = True
                Case Keys.P
                    xpCommand_ExternalClick("help", cancel)
                    e.Handled = True
                Case Keys.M
                    xpCommand_ExternalClick("close", cancel)
                    e.Handled = True
                Case Keys.Q
                    RefreshChildForm()
                    e.Handled = True
                Case Keys.R
                    RefreshChildForm()
                    e.Handled = True
            End Select
        End If
        If e.KeyCode = Keys.Escape Then
            xpCommand_ExternalClick("cancel", cancel)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            xpCommand_ExternalClick("help", cancel)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F2 Then
            xpCommand_ExternalClick("new", cancel)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F3 Then
            xpCommand_ExternalClick("edit", cancel)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F10 Then
            xpCommand_ExternalClick("ok", cancel)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F10 Then
            xpCommand_ExternalClick("close", cancel)
            e.Handled = True
        End If

        MyBase.OnKeyDown(e)
    End Sub
#End Region

#Region "Urządzenia zewnętrzne"


    ''' <summary>
    ''' With no keyword, kadry.chm opens at its default page. A keyword is mapped to a topic file:
    ''' "firma.dane" opens "dane_firmy.htm".
    ''' </summary>
    Public Sub ShowHelp(Optional ByVal Keyword As String = "")
        If Keyword = "" Then
            Help.ShowHelp(Me.prot_filler, MyApplication.CurrentDirectory() & "kadry.chm")
        Else
            Dim hName As String
            hName = ConvertFormNameToHelpName(Keyword)
            Help.ShowHelp(Me, MyApplication.CurrentDirectory() & "kadry.chm", HelpNavigator.Topic, hName & ".htm")
        End If
    End Sub
    ''' <summary>
    ''' Maps form and command names to help topic names. Unlisted names pass through unchanged, so
    ''' "raport" becomes topic "raport". "czaspracy.kartoteka" maps to an empty name.
    ''' </summary>
    Private Function ConvertFormNameToHelpName(ByVal FormName As String) As String
        Select Case FormName
            Case "pracownicy.operacjegrupowe" : Return "pracownicy_operacjegrupowe"
            Case "pierwszy.start" : Return "pierwszy_start"
            Case "newdb" : Return "utworzenie_nowej_firmy"
            Case "opendb" : Return "otworz_firme"
            Case "firma.dane" : Return "dane_firmy"
            Case "import" : Return "import_danych"

            Case "todo.help" : Return "szybki_start"
            Case "todo.help2" : Return "szybki_start"


            Case "pracownicy.dane" : Return "pracownicy_dane_personalne"
            Case "pracownicy.zus" : Return "zus_dane_ubezpieczonych"
            Case "pracownicy.szkola" : Return "pracownicy_urzedy_itd"
            Case "pracownicy.wojsko" : Return "pracownicy_urzedy_itd"
            Case "pracownicy.urzedy" : Return "pracownicy_urzedy_itd"
            Case "pracownicy.umowy" : Return "umowy_o_prace"
            Case "pracownicy.umowyaneksy" : Return "umowy_o_prace_aneksy"
            Case "pracownicy.umowywypowiedzenia" : Return "umowy_o_prace_aneksy" 'wypowiedzenie umowy
            Case "pracownicy.umowyrozwiazania" : Return "umowy_o_prace" 'wypowiedzenie umowy
            Case "pracownicy.swiadectwapracy" : Return "umowy_o_prace"
            Case "pracownicy.rodzina" : Return "pracownicy_urzedy_itd"
            Case "pracownicy.historiazatrudnienia" : Return "historia_zatrudnienia"
            Case "pracownicy.badania", "badania.dane" : Return "badania_okresowe"
            Case "szkolenia.definiowanie", "szkolenia.dane", "szkolenia.pracownicy" : Return "szkolenia"
            Case "wypadki.dane" : Return "zeszyt_wypadkow"
            Case "pracownicy.wyposazenie" : Return "wyposazenie"

            Case "obecnosc.definiowanie", "obecnosc.detale.definiowanie" : Return "odnotowanie_obecnosci"
            Case "pracownicy.nieobecnosci" : Return "nieobecnosci"
            Case "pracownicy.urlopy" : Return "urlopy_wypoczynkowe"
            Case "pracownicy.staz" : Return "staz_pracy"
            Case "urlopy.definiowanie" : Return "urlopy_wypoczynkowe"
            Case "pracownicy.dnizasilkowe" : Return "dni_zasilkowe"
            Case "czaspracy.kartoteka" : Return ""
            Case "kalendarz.definiowanie", "kalendarze.dane", "kalendarze.wyjatki" : Return "definiowanie_kalendarzy"
            Case "pracownicy.kalendarze" : Return "przyporzadkowanie_pracownikow_do_kalendarzy"
            Case "kalendarz.osoby" : Return "przyporzadkowanie_pracownikow_do_kalendarzy"

            Case "place.oblicz" : Return "obliczanie_wyplat"
            Case "place.analiza", "place.analiza.roczna" : Return "place_analiza"
            Case "place.listyplac" : Return "wydruki_placowe"
            Case "place.zaliczki" : Return "zaliczki"
            Case "place.pozyczki" : Return "pozyczki_i_oszczedzanie"
            Case "place.podatki" : Return "zwrotydoplatypodatku"

            Case "place.umowyzlecenia", "place.umowyzleceniarachunki" : Return "umowy_zlecenia"
            Case "place.przelewy" : Return "przelewy"
            Case "place.okresy" : Return "okresy_placowe"
            Case "pracownicy.place" : Return "definiowanie_place"
            Case "place.prac" : Return "definiowanie_place"
            Case "place.skladniki" : Return "definiowanie_elementy_placowe"
            Case "skladniki.grupy" : Return "slowniki"

            Case "zus.deklaracje" : Return "zus_emisja_dokumentow"
            Case "pit.deklaracje" : Return "deklaracje_pit"
            Case "nfz" : Return "NFZ"
            Case "raporty" : Return "raporty"
            Case "wydruki" : Return "wydruki"

            Case "banki.dane" : Return "slowniki"
            Case "urzedyskarbowe.dane" : Return "slowniki"
            Case "banki.dane", "urzedyskarbowe.dane", "wyposazenie.dane", "pracownicy.grupy", "konfig.finanse" : Return "slowniki"
            Case "wzory.dokumentow", "wzory.dokumentow.1", "wzory.dokumentow.2" : Return "wzory_dokumentow"

            Case "pracownicy.swz" : Return "swz"

            Case "settings", "program.settings" : Return "ustawienia"

            Case "listy.plac.definiowanie" : Return "def_list_plac"

            Case "bilans.otwarcia" : Return "bilans_otwarcia"

            Case "md.zestawy", "md.dokumenty", "md.zestawy.dokumenty", "md.dokumenty.prac" : Return "menadzer_dok_kadrowych"

            Case "sodir" : Return "sodir"
            Case "pracownicy.zajeciakomornicze" : Return "zajecia_komornicze"
            Case "pracownicy.zus2" : Return "zus_praca_w_szczegolnych_warunkach"

            Case Else : Return FormName
        End Select
    End Function


    ''' <summary>
    ''' Opens an update page in Internet Explorer. The page is chosen by edition (Micro first), then
    ''' by the producer flag.
    ''' </summary>
    Private Sub ConnectInternet()
        If KadryTyp = enKadryTyp.Micro Then
            System.Diagnostics.Process.Start("IExplore.exe", "www.producent.example/aktualizacje/ksiega-i-place-pro-plus")
        ElseIf KadryProducentCalritix Then
            System.Diagnostics.Process.Start("IExplore.exe", "www.producent.example/aktualizacje/kadry-place-i-zus-pro")
        Else
            System.Diagnostics.Process.Start("IExplore.exe", "www.wydawca.example/aktualnosci/1/kadry-place-zus-pro")
        End If
    End Sub

    ''' <summary>
    ''' Status line showing server, firm database, user name and login, and product version. It is
    ''' filled after the employee list is loaded in OpenDatabase.
    ''' </summary>
    Private Sub ShowStatusBarData()
        Dim st As String
        st = ""
        st &= "Serwer: " & Lanlerix.Kadry.Logic.Zmienne.DBServerName
        st &= ", baza: " & Lanlerix.Kadry.Logic.Zmienne.FirmaDatabaseName
        st &= ", użytkownik: " & User.Name
        st &= " (" & User.Login & ")"
        st &= ", wersja: " & Application.ProductVersion
        Me.StatusBarPanel1.Text = st
    End Sub
#End Region

#Region "Zabezpieczenia"
    ''' <summary>
    ''' Only task and trial licences set an expiry date. Full licences leave _ExpiredDate at its
    ''' default, which turns the date check off.
    ''' </summary>
    Private Sub SetZabezpieczenia()
        Select Case modMain.cLicencjonowanie.LicencjaType
            Case GardaLin.cLicencjonowanie.enProgramType.Zadanie, _
                    GardaLin.cLicencjonowanie.enProgramType.Próbna
                _ExpiredDate = modMain.cLicencjonowanie.EndDate
        End Select
    End Sub

    Private _ExpiredDate As Date = Nothing

#End Region

#Region "Ustawienie"
    Private _MenuSimple As Boolean
    Public Property MenuSimple() As Boolean
        Get
            Return _MenuSimple
        End Get
        Set(ByVal Value As Boolean)
            _MenuSimple = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Counts running processes with this program's name. More than one (upper bound above 0) shows
    ''' a warning, but startup continues.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        MyBase.OnHandleCreated(e)
        Dim P() As Diagnostics.Process = Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)
        If P.GetUpperBound(0) > 0 Then
            MsgBox("Uruchmiono już jedną instancję tego programu", MsgBoxStyle.Information + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, "UWAGA")
        End If

    End Sub

#Region "Export/Import - "
    ''' <summary>
    ''' Exports one employee or the selected group to an XML file. Each listed table is read with
    ''' its own SELECT statement.
    ''' </summary>
    Private Sub KadryProExport(ByVal FileName As String)
        ' Export danych pracowników
        Dim kadryCommon As New Lanlerix.Kadry.Logic.Common
        Dim c As New Lanlerix.Common.DBXML
        Dim txt As String
        Dim Tablice(,) As String, i As Integer

        If MessageBox.Show("Cała grupa pracowników ?" & vbNewLine & _
        "[Tak] - wybrana grupa pracowników" & vbNewLine & _
        "[Nie] - wybrany pracownik", "Export", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Dim k As Kadry
            k = New Kadry
            ' Yes exports the whole selected group through an IN list of its employee IDs. No
            ' exports only the current employee.
            txt = " IN (" & k.GetSqlPracownicyIDFromGroup(Me.PracownicyWybor1.CurrentGroupID, "id", False, True) & ")"
        Else
            txt = "=" & PracownicyWybor1.CurrentID
        End If

        ' Row 0 holds nine table names and row 1 holds the matching queries. The pracownicy table
        ' is filtered on id; all other tables are filtered on prac_id. For employee 17 this gives
        ' "SELECT * FROM Urlopy WHERE prac_id=17".
        ReDim Tablice(1, 8)
        Tablice(0, 0) = "pracownicy" : Tablice(0, 1) = "PRAC_SP" : Tablice(0, 2) = "PracownicyUmowy" : _
                    Tablice(0, 3) = "PracownicySWZ" : Tablice(0, 4) = "HistoriaZatrudnienia" : Tablice(0, 5) = "PracownicyRodzina" : _
                     Tablice(0, 6) = "Nieobecnosci" : Tablice(0, 7) = "Urlopy" : Tablice(0, 8) = "Zajecia_komornicze"

        For i = 0 To Tablice.GetLength(1) - 1
            Select Case i
                Case 0 : Tablice(1, i) = "SELECT * FROM " & Tablice(0, i) & " WHERE id" & txt
                Case Else : Tablice(1, i) = "SELECT * FROM " & Tablice(0, i) & " WHERE prac_id" & txt
            End Select
        Next


        'Export danych
        With Me
            .Cursor = Cursors.WaitCursor
            Try
                ' A failed export only shows a message. The Finally block always restores the
                ' cursor.
                c.TablesSqlSave(kadryCommon.ConnectionString, Tablice, FileName)
            Catch
                MessageBox.Show("Błąd w czasie exportu", "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Finally
                .Cursor = Cursors.Default
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Loads tables from an exported XML file into the current company's database. The employee
    ''' list is reloaded in Finally, so it reflects whatever was written even if loading failed
    ''' part-way.
    ''' </summary>
    Private Sub KadryProImport(ByVal FileName As String)
        ' Import danych pracowników
        Dim kadryCommon As Lanlerix.Kadry.Logic.Common
        Dim c As DBXML

        kadryCommon = New Lanlerix.Kadry.Logic.Common
        c = New Lanlerix.Common.DBXML

        With Me
            .Cursor = Cursors.WaitCursor
            Try
                c.TableLoad(kadryCommon.ConnectionString, FileName)
            Catch
                MessageBox.Show("Błąd w czasie importu", "Błąd", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Finally
                PracownicyWybor1.Execute("REFRESH.LIST")
                .Cursor = Cursors.Default
            End Try

        End With
    End Sub


#End Region
End Class
