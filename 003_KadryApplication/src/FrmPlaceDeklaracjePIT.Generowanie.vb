' Builds, checks and saves PIT-family tax declarations from this form, for one employee or for a
' whole employee group. DeklaracjaTypShow configures the controls and version list for the chosen
' declaration type. Generate makes two passes. The first calls GenerateSub with OnlyCheck to
' collect problems in _checkMsg and ask the user whether to continue. The second calls GenerateSub
' per employee with _generateFirst and _generateLast set, so that printing and SaveEDeklaracja can
' treat a batch as one continuous set. Each GenerateSub call rebuilds the shared _Param hashtable,
' and the checking helpers read field values back out of it.
Partial Public Class FrmPlaceDeklaracjePIT
    Inherits KadryApplication.Controls.BaseForm

    ''' <summary>
    ''' Ensures that every key from "P" &amp; odNumeru to "P" &amp; doNumeru exists, adding 0 only
    ''' where a key is absent and leaving existing values untouched. For example, FillZera(p, 30,
    ''' 32) on a table holding only P31 adds P30 and P32 as 0. If odNumeru &gt; doNumeru, nothing is
    ''' added.
    ''' </summary>
    Private Sub FillZera(ByRef Param As Hashtable, ByVal odNumeru As Integer, ByVal doNumeru As Integer)
        Dim I As Integer
        For I = odNumeru To doNumeru
            If Param.ContainsKey("P" & I) = False Then
                Param.Add("P" & I, 0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The trailing space lets the result be prefixed directly to an office name. When the checkbox
    ''' is off, the result is an empty string, so the name is used as is.
    ''' </summary>
    Private ReadOnly Property PrefiksNaczelnik() As String
        Get
            If chkPrefiksNaczelnik.Checked Then
                Return "Naczelnik "
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Stores the current Imie and Nazwisko on the firm record through the firm logic object.
    ''' Generate calls this only after the final generation pass, so it is skipped when the user
    ''' cancels at the error prompt.
    ''' </summary>
    Private Sub SaveWypelniajacy()
        Dim firma As New Lanlerix.Kadry.Logic.Firma(False)

        firma.UpdatePitImieNazwisko(Imie, Nazwisko)
    End Sub

    ''' <summary>
    ''' Reconfigures the form for DeklaracjaTyp by enabling or hiding controls per type and
    ''' refilling lstWersja with the form versions offered for that type. The per-employee types
    ''' also refill lstInfOKosztach and call lstPracSetIndex, while PIT4, PIT4R and PIT8AR disable
    ''' or keep the employee list firm-level.
    ''' </summary>
    Private Sub DeklaracjaTypShow()
        lstWersja.Items.Clear()

        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT4
                dsDataPrzekazaniaZaliczki.Enabled = True
                panDaty.Visible = False
                lblMies.Visible = True
                txtMiesiac.Visible = True
                frmDodatki.Visible = True
                dscbNIP3.Enabled = False
                lstPitR.Enabled = False
                lstInfOKosztach.Enabled = False
                dsRodzajFormularza.Enabled = False
                lstPrac.Enabled = False

                lstWersja.Items.Add("16")
                lstWersja.Items.Add("17")

                chkEdeklaracje.Enabled = False
                chkEdEklaracjeInfor.Enabled = False

                dsPobracWyn.Enabled = True

            Case enDeklaracjaTyp.PIT8AR
                dsDataPrzekazaniaZaliczki.Enabled = False
                panDaty.Visible = False
                lblMies.Visible = False
                txtMiesiac.Visible = False
                frmDodatki.Visible = True
                dscbNIP3.Enabled = False
                lstPitR.Enabled = False
                lstInfOKosztach.Enabled = False
                lstPrac.Enabled = True

                lstWersja.Items.Add("1")
                lstWersja.Items.Add("2")
                lstWersja.Items.Add("3")
                lstWersja.Items.Add("4")
                lstWersja.Items.Add("5")

                chkEdeklaracje.Enabled = True
                chkEdEklaracjeInfor.Enabled = True

                dsPobracWyn.Enabled = False
            Case enDeklaracjaTyp.PIT4R
                dsDataPrzekazaniaZaliczki.Enabled = False
                panDaty.Visible = False
                lblMies.Visible = False
                txtMiesiac.Visible = False
                frmDodatki.Visible = True
                dscbNIP3.Enabled = False
                lstPitR.Enabled = False
                lstInfOKosztach.Enabled = False
                lstPrac.Enabled = False

                lstWersja.Items.Add("2")
                lstWersja.Items.Add("3")
                lstWersja.Items.Add("4")
                lstWersja.Items.Add("5")
                chkEdeklaracje.Enabled = True
                chkEdEklaracjeInfor.Enabled = True

                dsPobracWyn.Enabled = True
            Case enDeklaracjaTyp.PIT11
                dsDataPrzekazaniaZaliczki.Enabled = False
                panDaty.Visible = True
                frmDodatki.Visible = True
                dsRodzajFormularza.Enabled = True
                ' Only PIT40 passes True, which adds the actual-expenses option to the cost list;
                ' the other types get "Nic" as the sixth entry instead.
                FillKoszty(False)
                dscbNIP3.Enabled = False
                lstPitR.Enabled = True
                lstInfOKosztach.Enabled = True
                lstPrac.Enabled = True
                lstPracSetIndex()

                lstWersja.Items.Add("18")
                lstWersja.Items.Add("19")
                lstWersja.Items.Add("20")
                lstWersja.Items.Add("21")
                lstWersja.Items.Add("22")

                chkEdeklaracje.Enabled = True
                chkEdEklaracjeInfor.Enabled = True

                dsPobracWyn.Enabled = False
            Case enDeklaracjaTyp.PIT8C
                dsDataPrzekazaniaZaliczki.Enabled = False
                panDaty.Visible = False
                lblMies.Visible = False
                txtMiesiac.Visible = False
                frmDodatki.Visible = True
                dsRodzajFormularza.Enabled = True
                FillKoszty(False)
                dscbNIP3.Enabled = False
                lstPitR.Enabled = False
                lstInfOKosztach.Enabled = False
                lstPrac.Enabled = True
                lstPracSetIndex()

                lstWersja.Items.Add("7")

                chkEdeklaracje.Enabled = True
                chkEdEklaracjeInfor.Enabled = False

                dsPobracWyn.Enabled = False
            Case enDeklaracjaTyp.PIT40
                dsDataPrzekazaniaZaliczki.Enabled = False
                panDaty.Visible = False
                lblMies.Visible = False
                txtMiesiac.Visible = False
                frmDodatki.Visible = True
                dsRodzajFormularza.Enabled = True
                FillKoszty(True)
                dscbNIP3.Enabled = True
                lstInfOKosztach.Enabled = True
                lstPitR.Enabled = True
                lstPrac.Enabled = True
                lstPracSetIndex()

                lstWersja.Items.Add("16")
                lstWersja.Items.Add("17")
                lstWersja.Items.Add("19")
                lstWersja.Items.Add("20")
                lstWersja.Items.Add("21")

                chkEdeklaracje.Enabled = True
                chkEdEklaracjeInfor.Enabled = True

                dsPobracWyn.Enabled = False
            Case enDeklaracjaTyp.PIT2
                panDaty.Visible = False
                lblMies.Visible = False
                txtMiesiac.Visible = False
                frmDodatki.Visible = False
                dscbNIP3.Enabled = False
                lstInfOKosztach.Enabled = False
                lstPrac.Enabled = True
                lstPracSetIndex()

                lstWersja.Items.Add("2")
                lstWersja.Items.Add("3")
                lstWersja.Items.Add("4")

                chkEdeklaracje.Enabled = False
                chkEdEklaracjeInfor.Enabled = False

                dsPobracWyn.Enabled = False
            Case enDeklaracjaTyp.IFT1R
                dsDataPrzekazaniaZaliczki.Enabled = True
                panDaty.Visible = True
                frmDodatki.Visible = True
                dsRodzajFormularza.Enabled = True
                FillKoszty(False)
                dscbNIP3.Enabled = False
                lstPitR.Enabled = False
                lstInfOKosztach.Enabled = False
                lstPrac.Enabled = True
                lstPracSetIndex()

                lstWersja.Items.Add("11")

                chkEdeklaracje.Enabled = True
                chkEdEklaracjeInfor.Enabled = False

                dsPobracWyn.Enabled = False
        End Select

        ' Selects the last version added, so the newest listed form is the default. For PIT11 that
        ' is "22", and for PIT2 it is "4".
        lstWersja.SelectedItem = lstWersja.Items(lstWersja.Items.Count - 1)
    End Sub

    ''' <summary>
    ''' Rebuilds the cost-information choices with the automatic option first and selects it. The
    ''' list always has six entries, so index positions are the same for both variants; only the
    ''' text of the last entry differs.
    ''' </summary>
    Private Sub FillKoszty(ByVal Extended As Boolean)
        With lstInfOKosztach.Items
            .Clear()
            .Add("automatyczny wybór")
            .Add("od jednego zakładu pracy")
            .Add("od więcej niż jednego zakładu pracy")
            .Add("od jednego zakładu pracy - podwyższone")
            .Add("od więcej niż jednego zakładu pracy - podwyższone")
            If Extended Then .Add("na podstawie wydatków faktycznych") _
            Else .Add("Nic")
        End With
        lstInfOKosztach.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Enables the command panel buttons that apply to the selected tab: indexes 0, 1, 3, 4 and 6
    ''' are toggled, and the others are left unchanged. Switching to tab 2 also refreshes the
    ''' declarations list through DeklarcjeShow.
    ''' </summary>
    Private Sub ChangeTab()
        With XPanelCommand2.Commands
            Try
                Select Case TabControl1.SelectedIndex
                    Case 0
                        .Item(0).Enabled = True
                        .Item(1).Enabled = True
                        .Item(3).Enabled = False
                        .Item(4).Enabled = False
                        .Item(6).Enabled = False
                    Case 1
                        .Item(0).Enabled = True
                        .Item(1).Enabled = False
                        .Item(3).Enabled = False
                        .Item(4).Enabled = False
                        .Item(6).Enabled = True
                    Case 2
                        .Item(0).Enabled = False
                        .Item(1).Enabled = False
                        .Item(3).Enabled = True
                        .Item(4).Enabled = True
                        .Item(6).Enabled = False

                        DeklarcjeShow()
                End Select
            Catch
            End Try
        End With
        ' Runs even if the Select block threw, so the panel is always repainted after a tab
        ' change.
        XPanelCommand2.Invalidate()
    End Sub

    ''' <summary>
    ''' Runs the whole generation in two passes over the same employee set. The first is a
    ''' check-only pass that fills _checkMsg, and the second is the real pass that edits or prints
    ''' each declaration. Resetting przerwijGenerowanieZbiorczejEDeklaracji here re-enables file
    ''' creation that a previous run may have stopped.
    ''' </summary>
    Private Sub Generate(ByVal EditMode As Boolean)
        przerwijGenerowanieZbiorczejEDeklaracji = False
        Dim msg As New Lanlerix.frmMessage
        msg.ShowMessage("Sprawdzanie poprawności danych", 0)
        _checkMsg = ""
        ' Index 0 in lstPrac means the whole group. PIT4, PIT4R and PIT8AR are firm-level
        ' declarations, so they take the single-call branch even when the group is selected.
        If lstPrac.SelectedIndex = 0 And Not _
            (DeklaracjaTyp = enDeklaracjaTyp.PIT4 Or _
            DeklaracjaTyp = enDeklaracjaTyp.PIT4R Or DeklaracjaTyp = enDeklaracjaTyp.PIT8AR) Then
            'kompletna zbiorcza - sprawdzenie
            Dim dtP As DataTable
            Dim PierwszyZPracID As Boolean = True
            Dim ileDodac As Integer = 1
            Dim liczykier As Integer = 0

            With New Lanlerix.Kadry.Logic.Kadry
                dtP = .PracownicyIDFromGroup(_GroupID, True)
            End With

            ' Progress step per employee, truncated to an integer. With 3 employees the step is
            ' Int(100 / 3) = 33, so progress reaches 99 in the loop and is then set to 100
            ' afterwards. An empty group gives a step of 0 and no loop iterations.
            Dim ileRobic As Integer = If(dtP.Rows.Count = 0, 0, Int(100 / dtP.Rows.Count))

            Dim drPrac As DataRow
            For Each drPrac In dtP.Rows

                ' The OnlyCheck argument is True, so GenerateSub only appends to _checkMsg and
                ' never edits or prints during this pass; ContinuousParam is therefore irrelevant
                ' here.
                GenerateSub(EditMode, drPrac(0), 2, True)
                liczykier = liczykier + ileRobic
                msg.ShowMessage("", liczykier)
            Next
        Else
            GenerateSub(EditMode, _pracID, 0, True)
        End If

        msg.ShowMessage("", 100)
        msg.Close()
        ' An empty _checkMsg means no problems were found, so generation continues without a
        ' prompt.
        If _checkMsg <> "" Then
            Dim commonLogic As New Lanlerix.Kadry.Logic.Common
            ' The full error text is written to a fixed file name in the export folder so that
            ' long lists can be read in full. A write failure is caught and the prompt is still
            ' shown.
            Dim filePath As String = commonLogic.GetExportPath() & "deklaracjebledy.txt"
            Try
                Dim python As New IO.StreamWriter(filePath)
                python.Write(_checkMsg)
                python.Close()
            Catch ex As Exception

            End Try
            Dim msgtyp As String = ""
            ' The message box shows at most 300 characters of the trimmed text, preceded by a note
            ' that the rest is in the file. Anything shorter is shown untrimmed.
            If _checkMsg.Trim.Length > 300 Then
                msgtyp = " ... ze względu na ilość błędów fragment (całość w pliku 'deklaracjebledy.txt')" & vbNewLine
                msgtyp = msgtyp & _checkMsg.Trim.Substring(0, 300)
            Else
                msgtyp = _checkMsg
            End If
            ' Answering No ends Generate here, so no declaration is produced and SaveWypelniajacy
            ' is not called.
            If MsgBox("Program wykrył poniższe braki (zapisane również w pliku '" & _
                filePath & "'). Kontynuować generowanie deklaracji ?" & vbNewLine & vbNewLine & _
                        msgtyp, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Brak danych") = MsgBoxResult.No Then Exit Sub
        End If

        If lstPrac.SelectedIndex = 0 And Not _
            (DeklaracjaTyp = enDeklaracjaTyp.PIT4 Or _
            DeklaracjaTyp = enDeklaracjaTyp.PIT4R Or DeklaracjaTyp = enDeklaracjaTyp.PIT8AR) Then
            'kompletna zbiorcza
            Dim dtP As DataTable
            Dim PierwszyZPracID As Boolean = True
            Dim ileDodac As Integer = 1

            With New Lanlerix.Kadry.Logic.Kadry
                dtP = .PracownicyIDFromGroup(_GroupID, True)
            End With

            Dim drPrac As DataRow
            For Each drPrac In dtP.Rows

                ' ileDodac is the 1-based position of the current row. With 3 rows, _generateLast
                ' becomes True only on the third. The first row also sets _generateFirst and
                ' passes ContinuousParam 1; later rows pass 2.
                If ileDodac = dtP.Rows.Count Then
                    _generateLast = True
                Else
                    _generateLast = False
                End If

                If PierwszyZPracID Then
                    _generateFirst = True
                    GenerateSub(EditMode, drPrac(0), 1)
                    PierwszyZPracID = False
                Else
                    _generateFirst = False
                    GenerateSub(EditMode, drPrac(0), 2)
                End If
                ileDodac = ileDodac + 1
            Next
        Else
            ' A single declaration is both first and last of its set, so completion messages and
            ' file creation in SaveEDeklaracja behave as for a one-item batch.
            _generateFirst = True
            _generateLast = True
            GenerateSub(EditMode, _pracID, 0)
        End If
        'Firma
        SaveWypelniajacy()
    End Sub

    ''' <summary>
    ''' Builds a fresh _Param for one declaration, fills it through the type-specific generator, and
    ''' then either appends validation messages to _checkMsg (OnlyCheck), opens the editor
    ''' (EditMode) or prints. OnlyCheck takes precedence over EditMode. Because _Param is replaced
    ''' on every call, the helper checks below always see the declaration just generated.
    ''' </summary>
    Private Sub GenerateSub(ByVal EditMode As Boolean, ByVal PracID As Long, ByVal ContinuousParam As Integer, Optional ByVal OnlyCheck As Boolean = False)
        'ContinuousParam   0- normalne   1-pierwsze z zestawu kolejnych   2- kolejne z zestawu
        _Param = New Hashtable
        _Param.Add("deklaracja.wersja", DeklaracjaWersja)

        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT4
                Generate4(_Param)
                ' Firm-level types record 0 as the current employee, and the PracID argument is
                ' not passed to their generators.
                _CurrentDeklaracjaPracID = 0
            Case enDeklaracjaTyp.PIT4R
                Generate4R(_Param)
                _CurrentDeklaracjaPracID = 0
            Case enDeklaracjaTyp.PIT8AR
                Generate8AR(_Param)
                _CurrentDeklaracjaPracID = 0
            Case enDeklaracjaTyp.PIT11
                Generate11(_Param, PracID)
                _CurrentDeklaracjaPracID = PracID
            Case enDeklaracjaTyp.PIT40
                Generate40(_Param, PracID)
                _CurrentDeklaracjaPracID = PracID
            Case enDeklaracjaTyp.PIT2
                Generate2(_Param, PracID)
                _CurrentDeklaracjaPracID = PracID
            Case enDeklaracjaTyp.PIT8C
                Generate8C(_Param, PracID)
                _CurrentDeklaracjaPracID = PracID
            Case enDeklaracjaTyp.IFT1R
                GenerateIFT1R(_Param, PracID)
                _CurrentDeklaracjaPracID = PracID
        End Select
        If OnlyCheck Then
            If DeklaracjaZlyKraj(DeklaracjaTyp) Then
                _checkMsg = _checkMsg & NazwiskozPit(DeklaracjaTyp) & "-niezgodność kraju i jego kodu" & vbNewLine
            End If
            If DeklaracjaZerowa(DeklaracjaTyp) Then
                _checkMsg = _checkMsg & NazwiskozPit(DeklaracjaTyp) & "-zerowa deklaracja" & vbNewLine
            End If
            If DeklaracjaZeroweAdresy(DeklaracjaTyp) Then
                _checkMsg = _checkMsg & NazwiskozPit(DeklaracjaTyp) & "-brakuje niektórych danych adresowych" & vbNewLine
            End If
            ' These two checks append their own messages to _checkMsg instead of returning a flag.
            SprNiepoprawnyNIPPESEL(DeklaracjaTyp)
            SprBrakDatyUrodzenia(DeklaracjaTyp)
            ' Reports the missing tax office code once per generated declaration, so a group batch
            ' can repeat this line for every employee.
            If BrakUSkod() Then
                _checkMsg = _checkMsg & "Brak kodu urzędu skarbowego" & vbNewLine
            End If
        ElseIf EditMode Then
            Edit()
        Else
            ' Printing receives ContinuousParam so that a batch prints as one continuous set: 0
            ' for a single declaration, 1 for the first and 2 for the rest.
            Print(True, "", ContinuousParam)
        End If
    End Sub

    ''' <summary>
    ''' Writes the current _Param as an electronic declaration in up to two formats, each controlled
    ''' by a checkbox that must be both checked and enabled. The base file name is derived from the
    ''' type, for example PIT8C gives "pit8c". IFT1R replaces the prefix entirely with "ift1r", and
    ''' PIT4 and PIT2 keep the plain "pit".
    ''' </summary>
    Private Sub SaveEDeklaracja()
        Dim commonLogic As New Lanlerix.Kadry.Logic.Common
        Dim nazwaPliku As String = "pit"

        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT11
                nazwaPliku = nazwaPliku & "11"
            Case enDeklaracjaTyp.PIT40
                nazwaPliku = nazwaPliku & "40"
            Case enDeklaracjaTyp.PIT4R
                nazwaPliku = nazwaPliku & "4r"
            Case enDeklaracjaTyp.PIT8AR
                nazwaPliku = nazwaPliku & "8ar"
            Case enDeklaracjaTyp.PIT8C
                nazwaPliku = nazwaPliku & "8c"
            Case enDeklaracjaTyp.IFT1R
                nazwaPliku = "ift1r"
        End Select

        'normalny
        If chkEdeklaracje.Checked And chkEdeklaracje.Enabled Then
            Dim bCommonLogic As New Lanlerix.Kadry.Logic.CalritixCommon
            Try
                ' Hashtable.Add throws on an existing key, so any earlier celzlozenia value is
                ' removed first; exceptions from the removal are ignored.
                _Param.Remove("celzlozenia")
            Catch ex As Exception

            End Try
            _Param.Add("celzlozenia", FOrmularzRodzaj)
            Dim eDekl As New Lanlerix.Kadry.Logic.eDeklaracjePIT(commonLogic.GetExportPath())
            eDekl.CreateXML(nazwaPliku, DeklaracjaWersja, Rok, Miesiac, Date.Now, _Param)

            ' In a group batch, the confirmation message appears only once, after the last
            ' employee.
            If _generateLast Then
                MsgBox("Dokonano zapisu deklaracji w lokalizacji: " & commonLogic.GetExportPath(), MsgBoxStyle.Information, "eDeklaracje")
            End If
        End If

        'Infor
        If chkEdEklaracjeInfor.Checked And chkEdEklaracjeInfor.Enabled Then

            Dim eDeklaracjeUtil As New Lanlerix.Kadry.Logic.eDeklaracjeHurtowe(commonLogic.GetExportPath())
            Dim currentPage As Integer = 0

            ' The set identifier is the list index followed by either the group ID or the employee
            ' ID. For example, index 0 with group 15 gives "015", and index 3 with employee 42
            ' gives "342".
            Dim numerZestawu As String = lstPrac.SelectedIndex
            If lstPrac.SelectedIndex = 0 Then numerZestawu = numerZestawu & modMain.fMain.PracownicyWybor1.CurrentGroupID _
            Else numerZestawu = numerZestawu & modMain.fMain.PracownicyWybor1.CurrentID

            _Param.Add("wyroznik.zestawu", numerZestawu)

            Dim plik As String = ""
            'czyli wyskoczył komunikat o pustym numerze NIP 3-czy można generować ?
            If Not przerwijGenerowanieZbiorczejEDeklaracji Then
                ' The first argument is False only for the first declaration of a batch and True
                ' for every later one.
                plik = eDeklaracjeUtil.CreateFile(Not _generateFirst, _
                               nazwaPliku, DeklaracjaWersja, Rok, Miesiac, _
                               _Param)
                ' An empty path stops file creation for the rest of the batch, because the flag is
                ' checked before each later call and is only reset at the start of Generate.
                If plik = "" Then
                    przerwijGenerowanieZbiorczejEDeklaracji = True
                End If
            End If

            ' The external program is launched only once, after the last declaration, and only if
            ' that call produced a file and the batch was not stopped.
            If _generateLast And Not plik = "" And Not przerwijGenerowanieZbiorczejEDeklaracji Then

                MsgBox("Dokonano zapisu e-deklaracji w lokalizacji: " & commonLogic.GetExportPath(), MsgBoxStyle.Information, "eDeklaracje Infor System")

                If plik <> "" Then
                    Dim folderEdeklaracje As String
                    folderEdeklaracje = MyApplication.CurrentDirectory & "eDeklaracje\"
                    Dim p As New ProcessStartInfo
                    p.WorkingDirectory = folderEdeklaracje
                    p.FileName = folderEdeklaracje & "EDEKL.EXE"
                    ' Passes mode "2" and the generated file path in quotes, so paths containing
                    ' spaces reach the program as a single argument.
                    p.Arguments = "2 """ & plik & """"
                    Try
                        Process.Start(p)
                    Catch ex As Exception
                        Dim tekst As String = ""
                        tekst = "W celu uruchomienia modułu 'Zbiorcze e-Deklaracje' użyj:" & vbNewLine & _
                                     "- ikony 'Zbiorcze e-Deklaracje' na pulpicie ekranu" & vbNewLine & _
                                     "- lub w menu systemu Windows na Start/Wszystkie programy/RALVENIX/Zbiorcze e-Deklaracje." & vbNewLine & _
                                     "Jeżeli nie posiadasz modułu 'Zbiorcze e-Deklaracje' " & _
                                     " skontaktuj się z wydawcą."
                        MsgBox(tekst, MsgBoxStyle.Exclamation)
                    End Try
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Joins the two _Param fields holding the person's name, whose field numbers depend on the
    ''' type and form version. For example, PIT11 version 22 uses P15 and P16, while other PIT11
    ''' versions use P11 and P12. The result is used as the prefix of per-person messages in
    ''' _checkMsg. Other types return an empty string.
    ''' </summary>
    Private Function NazwiskozPit(ByVal typ As enDeklaracjaTyp) As String
        Dim s As String = ""
        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT11
                Select Case DeklaracjaWersja
                    Case 22
                        s = _Param("P15") & " " & _Param("P16")
                    Case Else
                        s = _Param("P11") & " " & _Param("P12")
                End Select
            Case enDeklaracjaTyp.PIT40
                Select Case DeklaracjaWersja
                    Case 21
                        s = _Param("P14") & " " & _Param("P15")
                    Case Else
                        s = _Param("P11") & " " & _Param("P12")
                End Select
            Case enDeklaracjaTyp.PIT8C
                s = _Param("P11") & " " & _Param("P12")
        End Select
        Return s
    End Function

    ''' <summary>
    ''' Returns True only when the uskod key exists and its value is empty or whitespace. A
    ''' declaration without that key is not reported.
    ''' </summary>
    Private Function BrakUSkod() As Boolean
        If Not _Param.ContainsKey("uskod") Then Return False
        Select Case _Param("uskod").ToString.Trim
            Case ""
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Adds a message when the firm is a private (natural person) firm with no birth date, for the
    ''' five types listed. It also checks the birth-date field of the person on PIT40, PIT11 and
    ''' PIT8C.
    ''' </summary>
    Private Sub SprBrakDatyUrodzenia(ByVal typ As enDeklaracjaTyp)
        Dim firma As New Lanlerix.Kadry.Logic.Firma(False)
        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT11, enDeklaracjaTyp.PIT40, _
                 enDeklaracjaTyp.PIT4R, enDeklaracjaTyp.PIT8AR, _
                 enDeklaracjaTyp.PIT8C
                If firma.Rodzaj = Lanlerix.Kadry.Logic.Firma.enFirmaRodzaj.prywatna And firma.DataUrodzenia = Nothing Then
                    _checkMsg = _checkMsg & "Brak daty urodzenia dla firmy (osoba fizyczna)" & vbNewLine
                End If
        End Select
        'szuka daty urodzenia dla niektórych
        Dim numerPola As Integer = 0
        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT40
                Select Case DeklaracjaWersja
                    Case 21
                        numerPola = 16
                    Case Else
                        numerPola = 10
                End Select
            Case enDeklaracjaTyp.PIT11
                Select Case DeklaracjaWersja
                    Case 22
                        numerPola = 17
                    Case Else
                        numerPola = 13
                End Select
            Case enDeklaracjaTyp.PIT8C
                numerPola = 13
            Case enDeklaracjaTyp.PIT4R, enDeklaracjaTyp.PIT8AR
                numerPola = 0
        End Select
        If numerPola <> 0 Then
            Dim s As String
            ' ToString.Trim treats a value of only spaces as a missing date.
            s = _Param("P" & numerPola).ToString.Trim
            If s = "" Then
                _checkMsg = _checkMsg & NazwiskozPit(DeklaracjaTyp) & "-brak daty urodzenia" & vbNewLine
            End If
        End If

    End Sub

End Class
