' A four-step wizard that collects a ZUS declaration type, an employee scope, a report number and
' a period, and then prints or generates the declarations. The base wizard calls StepChange on
' each move between steps. On a forward move it first saves the choice made on the step being left
' into the fields, then disposes that step's controls, then builds the controls for the new step.
' NewStep 5, one past MaxStep, does the work: per-employee printouts through PrintStart for RMUA,
' IMUA, RMUA.r and IRUA, and declaration generation through the ZUS logic for every other code.
' The link label deletes exported .kdu and .xml files.
Imports KadryApplication.Controls
Imports Lanlerix.Kadry.Logic
Public Class frmKreatorZusDeklaracje
    Inherits BaseKreator
    ''' <summary>
    ''' Section key that ShowInfo and ShowChooseItem use for steps 1 and 2.
    ''' </summary>
    Private Const Section As String = "zus.deklaracje"
    ''' <summary>
    ''' Declaration code chosen at step 2: the text between the first and second colon of the
    ''' selected key. It decides which later steps are shown or skipped and which branch step 5
    ''' takes.
    ''' </summary>
    Private KeyCommand As String
    ''' <summary>
    ''' Employee scope chosen at step 3: 0 or 1 means all employees (group -1), 2 the current group,
    ''' 3 the current employee. When step 3 is skipped it keeps its default 0, so all employees are
    ''' used.
    ''' </summary>
    Private PracownicyTyp As Long
    Private Identyfikator As String
    ''' <summary>
    ''' Declaration period. It is the first of the month for monthly codes and January 1 for yearly
    ''' codes; skipped step 4 copies the main form's date with its day unchanged.
    ''' </summary>
    Private Data As Date

    Public Sub New()
        MyBase.New()
        'To jest wymagane przez Projektanta formularzy systemu Windows.
        ' To wywołanie procedury jest wymagane przez projektanta.
        InitializeComponent()
        'Dodaj wszelkie inicjały po wywołaniu procedury InitializeComponent().
    End Sub
    Public Sub New(ByVal FormName As String)
        ' The False flag is passed to the base wizard together with the form name.
        MyBase.New(FormName, False)
        InitializeComponent()
    End Sub

    Protected Overrides Sub Init()
        ' Four visible steps; the wizard still reaches NewStep 5, which performs the export.
        MaxStep = 4
        ImageFile = "pictures\kreator_deklaracje.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        InitBase()
    End Sub
    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Try
            ' Values are read only when advancing by exactly one step, so going back keeps the
            ' earlier choices. A key without a colon throws, and the empty Catch leaves the field
            ' unchanged.
            If OldStep + 1 = NewStep Then
                Select Case OldStep
                    Case 2
                        KeyCommand = Key.Split(":")(1)
                    Case 3
                        PracownicyTyp = CLng(Key.Split(":")(1))
                    Case 4
                        Identyfikator = cmb(0).Text
                        'sprawdzam czy data to lata czy nie
                        Select Case KeyCommand
                            ' Yearly codes ignore the month: a Rok of Y gives January 1 of Y.
                            ' Otherwise a Miesiąc of 3 and a Rok of Y gives March 1 of Y.
                            Case "ZSWA", "RMUA.r", "IRUA"
                                Data = DateSerial(CInt(txt(1).Value), 1, 1)
                            Case Else
                                Data = DateSerial(CInt(txt(1).Value), CInt(txt(0).Value), 1)
                        End Select
                End Select
            End If
        Catch
        End Try
        '########################################################################

        '########################################################################
        Try
            ' Controls of the old step are disposed in both directions. Errors are swallowed, for
            ' example when a step was skipped and its controls were never created.
            Select Case OldStep
                Case 1
                    DisposeInfo()
                Case 2
                    DisposeChooseItem()
                Case 3
                    DisposeChooseItem()
                Case 4
                    DisposeCombo(0)
                    DisposeTextBox(0)
                    DisposeTextBox(1)
            End Select
        Catch
        End Try

        '########################################################################
        Select Case NewStep
            Case 1
                ShowInfo(Section)
            Case 2
                ShowChooseItem(Section)
            Case 3
                ' In the Micro edition, employee-based declarations bring up the not-allowed
                ' message and close the wizard.
                If KadryTyp = enKadryTyp.Micro Then
                    Select Case KeyCommand
                        Case "ZUA", "ZIUA", "ZCNA", "ZWUA", "ZZA", "ZSWA", "RMUA", "RMUA.r", "IMUA", "IRUA"
                            ShowAlloweMsg(False)
                            Me.Close()
                    End Select
                End If
                Select Case KeyCommand
                    ' Company-level codes need no employee choice, so step 3 is skipped.
                    Case "ZPA", "ZFA", "ZIPA", "ZWPA", "ZBA", "ZAA"
                        PominKrok()
                    Case Else
                        ShowChooseItem("pracownicy.wybor")
                End Select

            Case 4
                Select Case KeyCommand
                    Case "ZPA", "ZFA", "ZIPA", "ZWPA", "ZBA", "ZAA"
                        Data = fMain.DateTimePicker1.Value.Date
                        PominKrok()
                    Case "ZUA", "ZIUA", "ZCNA", "ZCZA", "ZWUA", "ZZA"
                        Data = fMain.DateTimePicker1.Value.Date
                        PominKrok()
                    Case Else
                        ' Report-number combo: ZSWA offers 001 and 051, the RMUA family offers 01
                        ' to 09, and any other code offers 01 and 51. The first item is
                        ' preselected.
                        ShowCombo(0, 0, "")
                        If KeyCommand = "ZSWA" Then
                            cmb(0).Items.Add("001")
                            cmb(0).Items.Add("051")
                        Else
                            cmb(0).Items.Add("01")
                            Select Case KeyCommand
                                Case "RMUA", "RMUA.r", "IMUA", "IRUA"
                                    For i As Integer = 2 To 9
                                        ' Produces "02" through "09"; this only works because i
                                        ' stays single-digit.
                                        cmb(0).Items.Add("0" & i)
                                    Next
                                Case Else
                                    cmb(0).Items.Add("51")
                            End Select
                        End If
                        cmb(0).SelectedIndex = 0
                        ' The default month is the main form's month, minus one when the
                        ' deklaracje.formermonth setting is true, which is also the default when
                        ' the setting is absent.
                        Dim pryw As Integer = fMain.DateTimePicker1.Value.Date.Month
                        Dim varinfile As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
                        If CBool(varinfile.GetVariable("frmmain", "deklaracje.formermonth", CStr(True))) Then pryw -= 1
                        Dim rok As Integer = fMain.DateTimePicker1.Value.Date.Year
                        'Jeżeli deklaracja za rok to poprzedni miesiąc to standard
                        If pryw = 0 Then
                            pryw = 12
                            rok -= 1
                        End If
                        Select Case KeyCommand
                            ' Yearly codes get no Miesiąc box, which is why the step-4 read uses
                            ' only txt(1) for them.
                            Case "ZSWA", "RMUA.r", "IRUA"
                            Case Else
                                ShowTextBox(0, GetType(Integer), "Miesiąc", 30)
                                txt(0).Value = pryw
                        End Select
                        ShowTextBox(1, GetType(Integer), "Rok", 60)
                        txt(1).Value = rok
                        cmdNext.Focus()
                End Select
                '########################################################################
            Case 5
                '########################################################################

                Dim Path As Integer
                ShowWait()
                Dim iKomunikat As String = ""
                Dim co As New Common
                Dim Sciezka As String = "Utworzone dokumenty zostały zapisane w lokalizacji: " & co.GetExportPath
                Dim ZusLogic As New Lanlerix.Kadry.Logic.ZUS
                ' Path holds an employee ID, not a file path. Scope 3 uses it as the filter, and
                ' the print loops then overwrite it with each row's ID.
                Path = fMain.PracownicyWybor1.CurrentID
                Dim pgi As Integer = fMain.PracownicyWybor1.CurrentGroupID
                Select Case KeyCommand
                    Case "RMUA", "IMUA"
                        ' Print parameters shared by all employees. prac.typ is fixed at 3, and
                        ' only prac.id changes per printout.
                        Dim htTable As New Hashtable
                        htTable.Add("numer.raportu", Identyfikator)
                        htTable.Add("dek.rok", Year(Data))
                        htTable.Add("dek.mies", Month(Data))
                        htTable.Add("prac.typ", 3)
                        htTable.Add("group.id", pgi)
                        Me.Hide()
                        'wywołanie wydruku dla oddzielnych pracowników
                        Dim curr As Lanlerix.Kadry.Logic.Kadry
                        curr = New Lanlerix.Kadry.Logic.Kadry
                        Dim dt As DataTable
                        ' The first argument is -1 for all employees, the current group ID for
                        ' scope 2, or the current employee ID for scope 3. Column 0 of each
                        ' returned row is taken as an employee ID.
                        Select Case PracownicyTyp
                            Case 0, 1
                                dt = curr.PracownicyIDFromGroupFIltr(-1, 0, Data, 0, "")
                            Case 2
                                dt = curr.PracownicyIDFromGroupFIltr(pgi, 0, Data, 0, "")
                            Case 3
                                dt = curr.PracownicyIDFromGroupFIltr(Path, -1, Data, 0, "")
                        End Select
                        For Each dr As DataRow In dt.Rows
                            Path = dr(0)
                            ' Hashtable.Add throws on a duplicate key, so the previous employee's
                            ' ID must be removed first.
                            If htTable.ContainsKey("prac.id") Then
                                htTable.Remove("prac.id")
                            End If
                            htTable.Add("prac.id", Path)
                            ' A fresh WydrukiHashTable is built from the shared table for every
                            ' printout.
                            Dim ht As New WydrukiHashTable(htTable)
                            PrintStart(KeyCommand.ToLower, ht, 0)
                        Next
                    Case "RMUA.r", "IRUA"
                        ' Same as the monthly branch but without dek.mies, because these reports
                        ' cover a whole year.
                        Dim htTable As New Hashtable
                        htTable.Add("numer.raportu", Identyfikator)
                        htTable.Add("dek.rok", Year(Data))
                        htTable.Add("prac.typ", 3)
                        htTable.Add("group.id", pgi)
                        Me.Hide()
                        'wywołanie wydruku dla oddzielnych pracowników
                        Dim curr As Lanlerix.Kadry.Logic.Kadry
                        curr = New Lanlerix.Kadry.Logic.Kadry
                        Dim dt As DataTable
                        Select Case PracownicyTyp
                            Case 0, 1
                                dt = curr.PracownicyIDFromGroupFIltr(-1, 0, Data, 0, "")
                            Case 2
                                dt = curr.PracownicyIDFromGroupFIltr(pgi, 0, Data, 0, "")
                            Case 3
                                dt = curr.PracownicyIDFromGroupFIltr(Path, -1, Data, 0, "")
                        End Select
                        For Each dr As DataRow In dt.Rows
                            Path = dr(0)
                            If htTable.ContainsKey("prac.id") Then
                                htTable.Remove("prac.id")
                            End If
                            htTable.Add("prac.id", Path)
                            Dim ht As New WydrukiHashTable(htTable)
                            PrintStart(KeyCommand.ToLower, ht, 0)
                        Next
                    Case Else
                        Dim Keys() As String = {KeyCommand}
                        ' ALL expands to DRA, RCA, RZA and RSA, generated in that order.
                        ' KeyCommand is overwritten and afterwards holds the last code.
                        If KeyCommand = "ALL" Then
                            ReDim Keys(3)
                            Keys(0) = "DRA"
                            Keys(1) = "RCA"
                            Keys(2) = "RZA"
                            Keys(3) = "RSA"
                        End If
                        Dim Status As Boolean
                        For i As Integer = 0 To Keys.Length - 1
                            KeyCommand = Keys(i)
                            Select Case PracownicyTyp
                                Case 0, 1
                                    ' The call sits on the left of a non-short-circuit Or, so
                                    ' every code is generated. Status ends up true if any call
                                    ' returned true.
                                    Status = ZusLogic.GenerateDeclariationForGroup(KeyCommand, Identyfikator, -1, Data, iKomunikat) Or Status
                                Case 2
                                    Status = ZusLogic.GenerateDeclariationForGroup(KeyCommand, Identyfikator, pgi, Data, iKomunikat) Or Status
                                Case 3
                                    Status = ZusLogic.GenerateDeclariationForPrac(KeyCommand, Identyfikator, Path, Data, iKomunikat) Or Status
                            End Select

                        Next
                        ' A message is shown when any of the declarations was generated.
                        If Status Then
                            ' A non-empty iKomunikat after generation switches to the message
                            ' about skipped documents and shows its text. Both messages append the
                            ' export path.
                            If iKomunikat <> "" Then
                                MsgBox("Pominięto niektóre dokumenty z uwagi na brak danych do przygotowania tych dokumentów." & vbNewLine & "(" & iKomunikat & ")" & vbNewLine & Sciezka, MsgBoxStyle.Information, "Brak danych")
                            Else
                                MsgBox("Eksport zakończony pomyślnie." & vbNewLine & Sciezka, MsgBoxStyle.Information, "Deklaracje")
                            End If
                        End If
                End Select
        End Select
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Deletes .kdu files, then .xml files, from the export path. Each type reports its own
        ' result.
        Dim co As New Common
        Dim Path As String = co.GetExportPath
        usunDeklaracje(Path, "kdu")
        usunDeklaracje(Path, "xml")
    End Sub
    Private Sub usunDeklaracje(ByVal Path As String, ByVal type As String)
        Dim Sciezki() As String
        Try
            ' Backslashes become the platform separator. Any error while listing, such as a
            ' missing directory, shows a message and stops this type only.
            Sciezki = IO.Directory.GetFiles(path.Replace("\"c, IO.Path.DirectorySeparatorChar), "*." & type)
        Catch ex As Exception
            MsgBox("Nie znaleziono katalogu: " & path, MsgBoxStyle.Exclamation, "Usuwanie")
            Exit Sub
        End Try
        ' When no files match, no message is shown.
        If Sciezki.Length > 0 Then
            Dim status As Boolean = True
            For Each sciezka As String In sciezki
                ' A failed delete does not stop the loop; it only turns the final message into the
                ' error one.
                Try
                    IO.File.Delete(sciezka)
                Catch
                    status = False
                End Try
            Next
            If status Then
                MsgBox("Operacja zakończona sukcesem", MsgBoxStyle.Information, "Usuwanie " & type)
            Else
                MsgBox("Operacja zakończona z błędami", MsgBoxStyle.Information, "Usuwanie " & type)
            End If
        End If
    End Sub
End Class
