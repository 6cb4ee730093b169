''' <summary>
''' Attendance wizard (K:obecnosc.definiowanie): fills the monthly attendance of all employees, the
''' chosen group or the chosen person, either as standard attendance from each one's calendar or
''' from the attendance details entered day by day.
''' Choices in Kadrykreatorchoose.xml, section "obecnosc.definiowanie": "C:add.stand" (standard
''' attendance from the calendar) and "C:import" (from the attendance details).
''' </summary>
Partial Public Class frmKreatorObecnosci
    Inherits Controls.BaseKreator

    Private Const Section As String = "obecnosc.definiowanie"
    Private Const Import As String = "import"

    Private KeyCommand As String
    Private PracownicyTyp As Lanlerix.Kadry.Logic.enTypWyboruOsoby
    Private Miesiac As Date

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal FormName As String)
        MyBase.New(FormName, False)
        InitializeComponent()
    End Sub

    Protected Overrides Sub Init()
        '....................................
        MaxStep = 4
        '....................................
        ImageFile = "pictures\kreator_obecnosci.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        '....................................
        InitBase()
    End Sub

    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Try
            If (OldStep + 1 = NewStep) Then
                Select Case OldStep
                    Case 2 ' step2 => 3
                        PracownicyTyp = CInt(Key.Split(":")(1))
                    Case 3 ' step3 => 4
                        KeyCommand = Key.Split(":")(1)
                    Case 4 ' step4 => 5
                        ' Any day of the month will do; only its month and year are used.
                        Miesiac = CDate(txt(0).Value)
                End Select
            End If
        Catch
        End Try

        Try
            Select Case OldStep
                Case 1
                    DisposeInfo()
                Case 2, 3
                    DisposeChooseItem()
                Case 4
                    DisposeTextBox(0)
            End Select
        Catch
        End Try

        Select Case NewStep
            Case 1
                ShowInfo(Section)
            Case 2
                ShowChooseItem("pracownicy.wybor")
            Case 3
                ShowChooseItem(Section)
            Case 4
                ShowTextBox(0, GetType(Date), "Dowolny dzień miesiąca:", 0)
                txt(0).Value = modMain.fMain.DateTimePicker1.Value.ToShortDateString
            Case 5
                ShowWait()
                Dim k As New Lanlerix.Kadry.Logic.CzasPracy
                Dim OsobaID As Long = modMain.fMain.OsobyGetID(PracownicyTyp)

                Select Case KeyCommand
                    Case AddStand
                        k.ObecnoscStandardSetInMonth(PracownicyTyp, OsobaID, Miesiac.Year, Miesiac.Month, [Global].SystemGodzinowy)
                    Case Import
                        k.ObecnoscSetImport(PracownicyTyp, OsobaID, Miesiac.Year, Miesiac.Month, [Global].SystemGodzinowy)
                End Select

                ShowOK()
        End Select
    End Sub
End Class
