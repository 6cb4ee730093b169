' A four-step wizard that either assigns a work calendar to the selected person or group (Add) or
' sets their overtime limit (Change). Step 2 picks PracownicyTyp, step 3 the command, and step 4
' shows a calendar list or a limit box. NewStep 5 resolves the person ID through the main form and
' saves through CzasPracy. From the list step the user can open frmKreatorKalendarza to define a
' calendar; the list is reloaded after that dialog closes.
Partial Public Class frmKreatorKalendarzaOsoby
    Inherits Controls.BaseKreator

    Private Const Section As String = "kalendarz.osoby"

    ''' <summary>
    ''' Compared with Add and Change to choose the step 4 controls and the save call.
    ''' </summary>
    Private KeyCommand As String
    Private PracownicyTyp As Lanlerix.Kadry.Logic.enTypWyboruOsoby
    Private KalendarzID As Long
    ''' <summary>
    ''' Starts at 0 and is replaced by the typed value only for Change.
    ''' </summary>
    Private LimitNadgodzin As Decimal = 0

    Public Sub New()
    End Sub

    Public Sub New(ByVal FormName As String)
        MyBase.New(FormName, False)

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

                        ' Step 4 held different controls per command, so the value read differs
                        ' too: the selected list ID for Add, the entered limit for Change.
                        Select Case KeyCommand
                            Case Add
                                KalendarzID = CLng(lstManager.CurrentID)
                            Case Change
                                LimitNadgodzin = txt(0).Value

                        End Select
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
                    DisposeChooseItem()
                Case 4

                    ' Disposal mirrors what NewStep 4 created: list plus button for Add, the text
                    ' box for Change.
                    Select Case KeyCommand
                        Case Add
                            DisposeList()
                            DisposeButton()
                        Case Change
                            DisposeTextBox(0)
                    End Select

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

                Select Case KeyCommand

                    Case Add
                        ShowList()
                        Dim k As New Lanlerix.Kadry.Logic.CzasPracy
                        lstManager.FillFromDT(k.KalendarzList)
                        ' The list is shortened by 10 pixels. The 200×30 button is placed 5 pixels
                        ' below it, with its right edge at the list's right edge.
                        lst.Height -= 10
                        Me.ShowButton("Kreator kalendarza", New System.Drawing.Point(lst.Left + lst.Width - 200, lst.Top + lst.Height + 5), New System.Drawing.Size(200, 30))
                    Case Change
                        ShowTextBox(0, GetType(Decimal), "limit nadgodzin:", 0)
                        ' Default overtime limit offered to the user is 150.
                        txt(0).Value = 150

                End Select

            Case 5
                ShowWait()
                Dim k As New Lanlerix.Kadry.Logic.CzasPracy

                Dim OsobaID As Long = modMain.fMain.OsobyGetID(PracownicyTyp)

                Select Case KeyCommand
                    Case Add
                        ' No calendar selected on the list (CurrentID -1): nothing is saved and no
                        ' OK is shown.
                        If KalendarzID = -1 Then Exit Sub
                        k.SetKalID(PracownicyTyp, OsobaID, KalendarzID)
                    Case Change
                        k.SetLimitNagdzin(PracownicyTyp, OsobaID, LimitNadgodzin)
                End Select

                ShowOK()


        End Select
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd.Click

        ' Shown modally with IsCallingFromKreator set, so that wizard shows no OK of its own.
        ' Afterwards the list is refilled from KalendarzList so a newly created calendar can be
        ' selected.
        Using kfk As New frmKreatorKalendarza("kalendarz.definiowanie")
            kfk.IsCallingFromKreator = True
            kfk.ShowDialog()
        End Using

        Dim k As New Lanlerix.Kadry.Logic.CzasPracy
        lstManager.FillFromDT(k.KalendarzList)
    End Sub
End Class
