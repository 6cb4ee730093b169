Imports Lanlerix.Kadry.Logic

Public Class frmToDoHelp
    Inherits Controls.BaseForm

    ''' <summary>
    ''' Employee ID and year are captured on each show or refresh. SetKalendarzPrac, IsKalendarzPrac
    ''' and IsPlaceDefined read these fields, so they reflect the last Execute call, not the main
    ''' form's current selection.
    ''' </summary>
    Private _PracID As Long
    Private _Year As Long

    Public Enum enToDoType
        Firma = 0
        Pracownik = 1
    End Enum

    ''' <summary>
    ''' Handles "show" and "refresh" the same way and ignores any other procedure name. Each call
    ''' re-reads the employee and year and rebuilds every panel, which is also how the form
    ''' refreshes after an action changes data.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                _PracID = fMain.PracownicyWybor1.CurrentID
                _Year = fMain.DateTimePicker1.Value.Year

                Select Case ToDoType
                    Case enToDoType.Firma
                        lblKryteria.Text = "Szybka pomoc dla firmy"
                    Case enToDoType.Pracownik
                        lblKryteria.Text = "Szybka pomoc dla pracownika"
                End Select


                ToDoShow()
        End Select

    End Sub

    ''' <summary>
    ''' Returns False for every Operation, so all of the base form's standard commands are reported
    ''' as not allowed here.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False
        End Get
    End Property

    Private Sub frmToDoHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Appends the warning icon to both warning panels' image lists. TestDatShow gives found
        ' items image index 1 and clear items index 0.
        XPanelCommand2.ImageList.Images.Add(fMain(frmMain.enImagesList.warning))
        XPanelCommand3.ImageList.Images.Add(fMain(frmMain.enImagesList.warning))

        Dim msg As String
        msg = "Polecenia [Automatyczne] tworzą najczęściej używane ustawienia danej opcji." & vbCrLf
        msg &= "Jeżeli dany element już istnieje, polecenie jest nieaktywne." & vbCrLf & vbCrLf
        msg &= "Polecenia [Wybór] pozwalają wybrać ustawienia dla danej opcji." & vbCrLf & vbCrLf
        msg &= "Można uruchomić wszystkie polecenia automatyczne jednocześnie za pomocą komendy [Wykonaj wszystkie automatyczne polecenia]"
        lblPomoc.Text = msg

        ' Reads both checkbox states from the "program" section of KadrySettings.xml, with False
        ' as the default when an entry is missing. The click handlers below write each change back
        ' at once.
        Dim kadry As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        chkTestDat.Checked = kadry.GetVariable("program", "test.waznosci", False)
        chkTestDat2.Checked = kadry.GetVariable("program", "test.waznosci2", False)


    End Sub

    Private Sub chkTestDat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTestDat.Click
        Dim kadry As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        kadry.SetVariable("program", "test.waznosci", chkTestDat.Checked)
    End Sub

    Private Sub chkTestDat2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTestDat2.Click
        Dim kadry As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        kadry.SetVariable("program", "test.waznosci2", chkTestDat2.Checked)
    End Sub

    Private _ToDoType As enToDoType = enToDoType.Firma
    Public Property ToDoType() As enToDoType
        Get
            Return _ToDoType
        End Get
        Set(ByVal value As enToDoType)
            _ToDoType = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the first command panel from scratch. In company mode it holds only a placeholder,
    ''' and the real content goes to the two warning panels. In employee mode each automatic command
    ''' is active only while the thing it would create is missing, as the help text set on load
    ''' says.
    ''' </summary>
    Private Sub ToDoShow()

        lblOpis.Text = "Można szybko zastosować standardowe (dostępne poniżej) ustawienia."
        With XPanelCommand1.Commands
            .Clear()

            Select Case ToDoType
                Case enToDoType.Firma
                    .Add("Brak", 0, 0, True, False)
                    TestDatShow()

                Case enToDoType.Pracownik
                    'kalendarz pracy
                    .Add("Przyporządkuj standardowy kalendarz [Automatyczne]", "1", 0, True, Not IsKalendarzPrac)

                    .Add()

                    .Add("Wybierz kalendarz [Wybór]", "2", 0, True, True)

                    'place
                    .Add("Zdefinuj płace [Wybór]", "3", 0, True, Not IsPlaceDefined())

                    ' Ties the automatic calendar entry to the entry at index 2: when that entry
                    ' is disabled, the automatic one is disabled too.
                    If Not .Item(2).Enabled Then
                        .Item(0).Enabled = False
                    End If
            End Select

        End With
        XPanelCommand1.Invalidate()

    End Sub

    ''' <summary>
    ''' Attached to the first panel despite its name. ExecuteName is a string compared with numeric
    ''' cases, so "1" matches Case 1. Company mode does nothing here. After any click the form
    ''' refreshes, so a command whose item now exists turns inactive.
    ''' </summary>
    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand1.CommandClick
        Select Case ToDoType
            Case enToDoType.Firma

            Case enToDoType.Pracownik

                Select Case ExecuteName
                    Case 0
                        SetKalendarzPrac()

                    Case 1
                        SetKalendarzPrac()

                    Case 2 'wybór kalendarza pracy z listy
                        fMain.ShowKreator("kalendarz.osoby")

                    Case 3 'zdefiniuj płace
                        fMain.ShowKreator("place.prac")

                End Select
        End Select

        Execute("refresh")
    End Sub

    Private Sub TestDatShow()
        '##################################################

        'XPanelCommand2
        XPanelCommand2.Commands.Clear()

        ' Every check uses the date part of the main form's picker and passes 1 as the second
        ' argument. That is the same value the print handlers send to the reports as
        ' "dataforward".
        Dim datWazn As Date = fMain.DateTimePicker1.Value.Date
        Dim is1 As Boolean
        Dim msg As String
        With New Lanlerix.Kadry.Logic.Kadry
            'ważność umów o pracę
            is1 = IIf(.UmowyListPrzeterminowane(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "Niektórych umów o pracę - pokaż listę", "Brak przeterminowanych umów")
            XPanelCommand2.Commands.Add(msg, "1", IIf(is1, 1, 0), True, is1)


            is1 = IIf(.UmowyListRozwiazania(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "Oświadczenia o rozwiązaniu umów o pracę - pokaż listę", "Brak zbliżających się rozwiązań umów")
            ' Execute names do not follow panel order (1, 10, 8, 9, then 2 to 7). The print
            ' handler matches by name, so a new entry needs a unique name and a matching Case
            ' there.
            XPanelCommand2.Commands.Add(msg, "10", IIf(is1, 1, 0), True, is1)

            is1 = IIf(.UmowyListPrzeterminowaneBrak(datWazn).Rows.Count() > 0, True, False)
            msg = If(is1, "ważnych umów o pracę - pokaż listę", "Brak nieważnych umów")
            XPanelCommand2.Commands.Add(msg, "8", IIf(is1, 1, 0), True, is1)

            is1 = IIf(.UmowyCywilneListPrzeterminowane(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "ważnych umów cywilnych - pokaż listę", "Brak nieważnych umów cywilnych")
            XPanelCommand2.Commands.Add(msg, "9", IIf(is1, 1, 0), True, is1)

            'ważność szkoleń
            is1 = IIf(.SzkoleniaListWgTerminuWaznosci(datWazn, 1, False).Rows.Count() > 0, True, False)
            msg = If(is1, "Niektórych szkoleń - pokaż listę", "Brak nieważnych szkoleń")
            XPanelCommand2.Commands.Add(msg, "2", IIf(is1, 1, 0), True, is1)

            'ważność badań
            is1 = IIf(.BadaniaListWgTerminuWaznosci(datWazn, 1, False).Rows.Count() > 0, True, False)
            msg = If(is1, "Niektórych badań - pokaż listę", "Brak nieważnych badań")
            XPanelCommand2.Commands.Add(msg, "3", IIf(is1, 1, 0), True, is1)

            'ważność dokumentów
            is1 = IIf(.MD_brakWaznychDokumentow(datWazn, 1).Rows.Count > 0, True, False)
            msg = If(is1, "Niektórych dokumentów kadrowych - pokaż listę", "Brak nieważnych dokumentów kadrowych")
            XPanelCommand2.Commands.Add(msg, "4", IIf(is1, 1, 0), True, is1)

            'data zwrotu wyposażenia
            is1 = IIf(.WyposazeniePracownikaPrzekroczonaDataZwrotu(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "Minie data zwrotu wyposażenia - pokaż listę", "Brak przekroczonych dat zwrotu")
            XPanelCommand2.Commands.Add(msg, "5", IIf(is1, 1, 0), True, is1)

            'data ważności legitymacji
            is1 = IIf(.LegitymacjePrzekroczonaDataWaznosci(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "Minie data ważności legitymacji - pokaż listę", "Brak nieważnych legitymacji")
            XPanelCommand2.Commands.Add(msg, "6", IIf(is1, 1, 0), True, is1)

            'data ważności uprawnień
            is1 = IIf(.UprawnieniaPrzekroczonaDataWaznosci(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "Minie data ważności uprawnień zawodowych - pokaż listę", "Brak nieważnych uprawnień")
            XPanelCommand2.Commands.Add(msg, "7", IIf(is1, 1, 0), True, is1)


            XPanelCommand2.Invalidate()
            XPanelCommand2.Visible = True

            'XPanelCommand3
            XPanelCommand3.Commands.Clear()

            ' The second panel lists seniority results with the same found/none pattern, using
            ' execute names "1" and "2", which XPanelCommand3_CommandClick handles.
            is1 = IIf(.StazePracyPelneList(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "Znaleziono osoby które uzyskały pełne lata pracy ", "Brak osób które uzyskały pełne lata pracy")
            XPanelCommand3.Commands.Add(msg, "1", IIf(is1, 1, 0), True, is1)

            is1 = IIf(.StazeJubileuszoweList(datWazn, 1).Rows.Count() > 0, True, False)
            msg = If(is1, "Znaleziono osoby które uzyskały staże jubileuszowe", "Brak osób które uzyskały staże jubileuszowe")
            XPanelCommand3.Commands.Add(msg, "2", IIf(is1, 1, 0), True, is1)

        End With

        XPanelCommand3.Invalidate()
        XPanelCommand3.Visible = True

        ' The settings checkboxes are made visible only here, so they appear only in company mode.
        chkTestDat.Visible = True
        chkTestDat2.Visible = True

        '##################################################

    End Sub


    ''' <summary>
    ''' Attached to the second panel despite its name. It builds report parameters from the picker
    ''' date, a forward value of 1 and onreport False, then starts the report whose key matches the
    ''' clicked entry's execute name. Unknown names start nothing.
    ''' </summary>
    Private Sub XPanelCommand1_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick

        'XPanelCommand2
        Dim hash As New WydrukiHashTable
        Dim datWazn As Date = fMain.DateTimePicker1.Value.Date
        hash.Add("datawaznosci", datWazn)
        hash.Add("dataforward", 1)
        hash.Add("onreport", False)
        Select Case ExecuteName
            Case 1 'umowy
                PrintStart("umowy.o.prace.przeterminowane", hash, 0)
            Case 2 'szkolenia
                PrintStart("szkolenia.waznosci", hash, 0)
            Case 3 'badania
                PrintStart("badania.waznosci", hash, 0)
            Case 4 'dokumenty
                PrintStart("md.zblizajace", hash, 0)
            Case 5
                PrintStart("wyposazenie.przekroczone", hash, 0)
            Case 6
                PrintStart("legitymacje.przekroczone", hash, 0)
            Case 7 'uprawnienia
                PrintStart("uprawnienia.przekroczone", hash, 0)
            Case 8 'ważność umów o pracę
                PrintStart("umowy.o.prace.brak", hash, 0)
            Case 9 'ważność umów cywilnych
                PrintStart("umowy.cywilne.przeterminowane", hash, 0)
            Case 10 'wygaśnięcie umów o pracę
                PrintStart("umowy.o.prace.rozwiazania.bliskie", hash, 0)

        End Select
    End Sub

    Private Sub XPanelCommand3_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand3.CommandClick

        ' Uses the same parameters as the second panel's handler but without "onreport".
        Dim hash As New WydrukiHashTable
        Dim datWazn As Date = fMain.DateTimePicker1.Value.Date
        hash.Add("datawaznosci", datWazn)
        hash.Add("dataforward", 1)
        Select Case ExecuteName
            Case 1 'kogo pełny staż pracy
                PrintStart("staz.pracy.pelny", hash, 0)

            Case 2 'staż jubileuszowy
                PrintStart("staz.pracy.jubileuszowy", hash, 0)


        End Select
    End Sub

    ''' <summary>
    ''' Assigns the standard calendar to the single person _PracID for _Year. Both values come from
    ''' the last Execute, so this must run after a show or refresh.
    ''' </summary>
    Private Sub SetKalendarzPrac()
        Dim kalendarz As New Lanlerix.Kadry.Logic.CzasPracy
        kalendarz.SetStandardKal(enTypWyboruOsoby.Osoba, _PracID, _Year)
    End Sub
    Private Function IsKalendarzPrac() As Boolean
        Dim kalendarz As New Lanlerix.Kadry.Logic.CzasPracy
        Return kalendarz.KalendarzPracIS(_PracID)
    End Function
    ''' <summary>
    ''' Reports whether the captured employee has pay components. The pay command is active only
    ''' when this is False.
    ''' </summary>
    Private Function IsPlaceDefined() As Boolean
        With New Lanlerix.Kadry.Logic.Place
            Return .SkladnikiPracIs(_PracID)
        End With
    End Function
End Class
