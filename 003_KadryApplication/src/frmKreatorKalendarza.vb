' A five-step wizard that creates a work calendar, either from a weekly schema (AddStand and
' "add.copy.1") or as a copy of an existing calendar (AddCopy). StepChange stores the values of
' the step being left, disposes its controls and builds the next step. KeyCommand, the text after
' the colon of the step 2 choice, decides which steps are skipped. NewStep 6 calls
' CzasPracy.KalendarzCreate or KalendarzCreateCopy. CreateDefaultKalendarz creates a calendar
' named "Standard" for the main form's year without going through the steps.
Partial Public Class frmKreatorKalendarza
    Inherits Controls.BaseKreator

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New(ByVal FormName As String)
        MyBase.New(FormName, False)

        InitializeComponent()
    End Sub

    Private Const Section As String = "kalendarz.definiowanie"

    ''' <summary>
    ''' Kept as text and compared with AddStand, AddCopy and the literal "add.copy.1".
    ''' </summary>
    Private KeyCommand As String
    Private KalendarzID As Long
    Private KalendarzRok As Integer
    Private KalendarzNazwa As String
    Private SchematTygodnia As Integer
    Private schematStr As String


#Region " Init "
    Protected Overrides Sub Init()
        '....................................
        MaxStep = 5
        '....................................
        ImageFile = "pictures\kreator_obecnosci.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        '....................................
        InitBase()
    End Sub
#End Region

    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Try
            ' Values are read only on a forward move of exactly one step; a failed read keeps the
            ' field's previous value.
            If (OldStep + 1 = NewStep) Then
                Select Case OldStep
                    Case 2 ' step2 => 3

                        KeyCommand = Key.Split(":")(1)

                    Case 3 ' step3 => 4

                        KalendarzID = CLng(lstManager.CurrentID)

                    Case 4 ' step4 => 5

                        SchematTygodnia = CInt(Key.Split(":")(1))
                        ' The schema's display name is kept so that step 5 can build the default
                        ' calendar name "Standard - " plus that name.
                        schematStr = ucChooseItem.CurrentName

                    Case 5 ' step5 => 6

                        ' Step 5 leads to the save step, so year and name are read here, right
                        ' before NewStep 6 uses them.
                        KalendarzRok = txt(0).Value
                        KalendarzNazwa = CType(txt(1), TextBox).Text

                End Select
            End If

        Catch
        End Try


        Try

            Select Case OldStep
                Case 1
                    DisposeInfo()
                Case 2
                    DisposeChooseItem()
                Case 3
                    DisposeList()
                Case 4
                    DisposeChooseItem()
                Case 5
                    DisposeTextBox(0)
                    DisposeTextBox(1)

            End Select
        Catch
        End Try

        Select Case NewStep
            Case 1
                ShowInfo(Section)
            Case 2
                ShowChooseItem(Section)
            Case 3
                Select Case KeyCommand
                    ' "add.copy.1" skips the list just like AddStand, and at step 6 it is created
                    ' the same way.
                    Case AddStand, "add.copy.1"
                        PominKrok(OldStep, NewStep)
                    Case AddCopy
                        ' Only AddCopy shows the calendar list; its current ID becomes KalendarzID
                        ' when step 3 is left.
                        ShowList()
                        Dim k As New Lanlerix.Kadry.Logic.CzasPracy
                        lstManager.FillFromDT(k.KalendarzList)

                End Select
            Case 4
                Select Case KeyCommand
                    ' Only AddStand chooses a weekly schema. For "add.copy.1" SchematTygodnia
                    ' keeps its previous value, which is 0 on a new form.
                    Case AddStand
                        ShowChooseItem("kalendarz.tydzien")
                    Case Else
                        PominKrok(OldStep, NewStep)
                End Select

            Case 5
                ShowTextBox(0, GetType(System.Int32), "Rok", 0)
                ' The year is also stored in KalendarzRok, so it keeps this value if reading the
                ' box on leaving step 5 fails.
                KalendarzRok = modMain.fMain.DateTimePicker1.Value.Year
                CType(txt(0), TextBox).Text = KalendarzRok
                ShowTextBox(1, GetType(System.String), "Nazwa", 30)
                Select Case KeyCommand
                    Case AddStand, "add.copy.1"
                        CType(txt(1), TextBox).Text = "Standard - " & schematStr
                    Case AddCopy
                        ' The year in this default name comes from the system clock, not from the
                        ' main form's date picker used for "Rok".
                        CType(txt(1), TextBox).Text = "Kopia ... na " & Year(Now())
                End Select

            Case 6
                ShowWait()
                Dim k As New Lanlerix.Kadry.Logic.CzasPracy
                ' pom stays False for any other command, so no OK is shown.
                Dim pom As Boolean = False

                Select Case KeyCommand
                    Case AddStand, "add.copy.1"
                        pom = k.KalendarzCreate(KalendarzNazwa, KalendarzRok, SchematTygodnia, False)
                    Case AddCopy
                        pom = k.KalendarzCreateCopy(KalendarzID, KalendarzNazwa)
                    Case Else
                        ' moze byc calling from kreator

                End Select
                ' When opened from another wizard, success is not announced here;
                ' frmKreatorKalendarzaOsoby refills its own list after the dialog closes.
                If Not IsCallingFromKreator Then
                    If pom Then ShowOK()
                End If


        End Select
    End Sub

    Public Sub CreateDefaultKalendarz()
        Dim k As New Lanlerix.Kadry.Logic.CzasPracy
        Dim pom As Boolean = False


        KalendarzRok = modMain.fMain.DateTimePicker1.Value.Year
        KalendarzNazwa = "Standard"
        SchematTygodnia = 0

        ' A positive result of KalendarzCreate counts as success. The year is the main form's
        ' picker year and the schema is 0.
        pom = IIf(k.KalendarzCreate(KalendarzNazwa, KalendarzRok, SchematTygodnia, True) > 0, True, False)
        If pom Then ShowOK()
    End Sub
End Class
