' Runs a six-step wizard for entering records through Kadry.Logic.Kadry, driven by the base wizard
' through Init and StepChange. On each move, StepChange first saves what the user entered on the
' step being left, if the move is one step forward. It then disposes that step's controls and
' builds the controls for the new step. KeyCommand, chosen on step 2, decides which later steps
' are skipped with PominKrok and which write call runs. Step 7 lies past MaxStep, so it runs once
' after the last page and writes the collected values.
Imports Lanlerix

Partial Public Class frmKreatorSzkolenia
    Inherits KadryApplication.Controls.BaseKreator

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByVal FormName As String)
        MyBase.New(FormName)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Section key passed to ShowInfo and ShowChooseItem for the first two steps.
    ''' </summary>
    Const Section As String = "szkolenia.definiowanie"
    ''' <summary>
    ''' Command number picked on step 2; every later step and the final write branch on it.
    ''' </summary>
    Dim KeyCommand As Integer
    Dim SzkolenieID As Int64
    Dim SzkolenieNazwa As String
    Dim PracownicyTyp As Kadry.Logic.enTypWyboruOsoby
    Dim DataWykonania As Date
    Dim DataRozpoczecia As Date
    Dim Ocena As String
    Dim Waznosc As Integer
    Dim Prowadzacy As String
    Protected Overrides Sub Init()
        MaxStep = 6
        ImageFile = "pictures\kreator_kadry.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        InitBase()
    End Sub
    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Try
            ' Values are captured only on a single forward move, so going back keeps the earlier
            ' values; any failure here, such as a Key without a colon, is swallowed and the fields
            ' stay unchanged.
            If OldStep + 1 = NewStep Then
                Select Case OldStep
                    Case 2
                        ' Takes the text after the first colon of the chosen item's key, e.g.
                        ' "x:12" gives 12.
                        KeyCommand = CInt(Key.Split(":")(1))
                    Case 3
                        SzkolenieID = lstManager.CurrentID
                    Case 4
                        ' Commands 10 to 13 and 20 to 23 use a fixed name, paired by their last
                        ' digit; the other commands take the name typed on step 4.
                        Select Case KeyCommand
                            Case 10, 20
                                SzkolenieNazwa = "BHP - wstępne stanowiskowe"
                            Case 11, 21
                                SzkolenieNazwa = "BHP - wstępne ogólne"
                            Case 12, 22
                                SzkolenieNazwa = "BHP - podstawowe"
                            Case 13, 23
                                SzkolenieNazwa = "BHP - okresowe"
                            Case Else
                                SzkolenieNazwa = txt(0).Value
                        End Select
                    Case 5
                        PracownicyTyp = CInt(Key.Split(":")(1))
                    Case 6
                        ' Two separate Try blocks, so that if only three boxes were shown
                        ' (commands 1 and 10 to 13), the failing read of txt(3) leaves
                        ' DataWykonania and Ocena unchanged without losing the first three values.
                        Try
                            Prowadzacy = txt(0).Value
                            DataRozpoczecia = txt(1).Value
                            Waznosc = txt(2).Value
                        Catch
                        End Try
                        Try
                            DataWykonania = txt(3).Value
                            Ocena = txt(4).Value
                        Catch
                        End Try
                End Select
            End If
        Catch
        End Try
        ' Disposal errors are swallowed so that freeing boxes that were never shown on a skipped
        ' or shorter step does not block building the next step.
        Try
            Select Case OldStep
                Case 1
                    DisposeInfo()
                Case 2
                    DisposeChooseItem()
                Case 3
                    DisposeList()
                Case 4
                    DisposeTextBox(0)
                Case 5
                    DisposeChooseItem()
                Case 6
                    DisposeTextBox(0)
                    DisposeTextBox(1)
                    DisposeTextBox(2)
                    DisposeTextBox(3)
                    DisposeTextBox(4)
            End Select
        Catch
        End Try
        Select Case NewStep
            Case 1
                ShowInfo(Section)
            Case 2
                ShowChooseItem(Section)
            Case 3
                Dim Kadry As Kadry.Logic.Kadry
                Select Case KeyCommand
                    ' Only commands 3, 4 and 5 pick an existing entry from this list; its
                    ' CurrentID is stored when step 3 is left.
                    Case 1, 2, 10, 11, 12, 13, 20, 21, 22, 23
                        PominKrok(OldStep, NewStep)
                    Case 3, 4, 5
                        ShowList()
                        Kadry = New Kadry.Logic.Kadry
                        lstManager.FillFromDT(Kadry.SzkoleniaList)
                End Select
            Case 4
                Select Case KeyCommand
                    ' Only commands 1 and 2 ask for a free-text name.
                    Case 1, 2
                        ShowTextBox(0, GetType(String), "Nazwa szkolenia", 0)
                        txt(0).Value = "Bez nazwy 1"
                    Case Else
                        PominKrok(OldStep, NewStep)
                End Select
            Case 5
                ' Command 4 skips choosing people; its final write passes the Szkolenie selection
                ' type with SzkolenieID instead of a person.
                If KeyCommand = 4 Then
                    PominKrok(OldStep, NewStep)
                Else
                    ShowChooseItem("pracownicy.wybor")
                End If
            Case 6
                ' Command 5 skips the details step and is written with the fixed date #1/1/2000#
                ' and an empty assessment.
                If KeyCommand = 5 Then
                    PominKrok(OldStep, NewStep)
                Else
                    Select Case KeyCommand
                        Case 1, 2, 10, 11, 12, 13, 20, 21, 22, 23
                            ShowTextBox(0, GetType(String), "Prowadzący", 0)
                            txt(0).Value = "Nazwisko i imię"
                            ShowTextBox(1, GetType(Date), "Data rozpoczęcia szkolenia", 30)
                            txt(1).Value = fMain.DateTimePicker1.Value.Date
                            ShowTextBox(2, GetType(Integer), "Ważność szkolenia (mies.)", 60)
                            ' Default validity in months is 36 for commands 12, 13, 22 and 23, and
                            ' 12 for all the others that reach this point.
                            Select Case KeyCommand
                                Case 10, 11, 20, 21
                                    txt(2).Value = 12
                                Case 12, 13, 22, 23
                                    txt(2).Value = 36
                                Case Else
                                    txt(2).Value = 12
                            End Select
                    End Select
                    ' Only commands 2, 3, 4 and 20 to 23 get the two completion boxes; the rest
                    ' stop after the first three boxes.
                    Select Case KeyCommand
                        Case 2, 3, 4, 20, 21, 22, 23
                        Case Else
                            Exit Sub
                    End Select
                    ' The last ShowTextBox argument grows by 30 per box; commands 3 and 4 show no
                    ' first three boxes, so their two boxes start at 0 instead of 90.
                    Dim Odstep As Integer = IIf(KeyCommand = 3 Or KeyCommand = 4, 0, 90)
                    ShowTextBox(3, GetType(Date), "Data wykonania szkolenia", Odstep)
                    txt(3).Value = fMain.DateTimePicker1.Value.Date
                    ShowTextBox(4, GetType(String), "Ocena", Odstep + 30)
                    txt(4).Value = "zaliczone"
                End If
            Case 7
                ShowWait()
                ' ID depends on the person-selection type saved on step 5.
                Dim ID As Int64 = fMain.OsobyGetID(PracownicyTyp)
                Dim Kadry As New Kadry.Logic.Kadry
                Select Case KeyCommand
                    Case 1, 10, 11, 12, 13
                        Kadry.SzkoleniaWprowadz(PracownicyTyp, ID, SzkolenieNazwa, Prowadzacy, DataRozpoczecia, Waznosc, #1/1/2000#, "")
                    Case 2, 20, 21, 22, 23
                        Kadry.SzkoleniaWprowadz(PracownicyTyp, ID, SzkolenieNazwa, Prowadzacy, DataRozpoczecia, Waznosc, DataWykonania, Ocena)
                    Case 5
                        Kadry.SzkoleniaWprowadz(PracownicyTyp, ID, SzkolenieID, #1/1/2000#, "")
                    Case 3
                        Kadry.SzkoleniaWprowadzRealizacje(PracownicyTyp, ID, SzkolenieID, DataWykonania, Ocena)
                    Case 4
                        Kadry.SzkoleniaWprowadzRealizacje(Lanlerix.Kadry.Logic.enTypWyboruOsoby.Szkolenie, SzkolenieID, DataWykonania, Ocena)
                End Select
                ShowOK()
        End Select
    End Sub

End Class
