' A five-step wizard that attaches a document (Add) or a document set (AddStand) to the selected
' person or group, with a status, an issue date and an expiry date. StepChange stores the values
' of the step being left, disposes its controls and builds the next step. KeyCommand from step 2
' selects which list step 4 shows. It also selects the Kadry call at NewStep 6, MdPracDokWprowadz
' or MdPracZestWprowadz.
Partial Public Class frmKreatorMD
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

    Private Const Section As String = "menadzer.dokumentow"

    Private KeyCommand As String
    Private DokumentID As Long
    Private PracownicyTyp As Lanlerix.Kadry.Logic.enTypWyboruOsoby
    Private Stan As Integer
    Private DataWystawienia As Date
    Private DataWaznosci As Date


#Region " Init "
    Protected Overrides Sub Init()
        '....................................
        MaxStep = 5
        '....................................
        ImageFile = "pictures\kreator_kadry.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        '....................................
        InitBase()
    End Sub
#End Region

    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)

        Dim k As Lanlerix.Kadry.Logic.Kadry


        Try
            ' Values are captured only on a forward move of exactly one step; failed reads keep
            ' the previous value.
            If (OldStep + 1 = NewStep) Then
                Select Case OldStep
                    Case 2 ' step2 => 3

                        KeyCommand = Key.Split(":")(1)

                    Case 3 ' step3 => 4

                        PracownicyTyp = CInt(Key.Split(":")(1))

                    Case 4 ' step4 => 5

                        ' The selected ID is stored as DokumentID whether the list held documents
                        ' or document sets.
                        DokumentID = CLng(lstManager.CurrentID)

                    Case 5 ' step5 => 6
                        ' Stan is one-based: combo index 0 ("W aktach") is stored as 1, and index
                        ' 3 ("Brak") as 4.
                        Stan = cmb(0).SelectedIndex + 1
                        Try
                            ' Each date has its own Try, so a bad issue date does not stop the
                            ' expiry date from being read. On a new form a failed read leaves the
                            ' default Date value.
                            DataWystawienia = CDate(Me.txt(1).Value)

                        Catch
                        End Try
                        Try
                            DataWaznosci = CDate(Me.txt(2).Value)
                        Catch
                        End Try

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
                    DisposeList()

                Case 5
                    DisposeCombo(0)
                    DisposeTextBox(1)
                    DisposeTextBox(2)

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
                    Case 4
                        ' A key of 4 skips person selection.
                        PominKrok(OldStep, NewStep)
                    Case Else
                        ShowChooseItem("pracownicy.wybor")
                End Select
            Case 4
                ShowList()
                k = New Lanlerix.Kadry.Logic.Kadry
                Select Case KeyCommand
                    Case Add
                        ' Documents are listed for Add and document sets for AddStand.
                        lstManager.FillFromDT(k.MD_dokumentyListShort(0))
                    Case AddStand
                        lstManager.FillFromDT(k.MD_zestawyListShort(0))
                End Select
            Case 5
                ShowCombo(0, 0, "Stan")
                cmb(0).Items.AddRange(New String() {"W aktach", "U pracownika do podpisania", "U pracodawcy do podpisania", "Brak"})
                cmb(0).SelectedIndex = 0
                ' DropDownList allows no free text, so SelectedIndex always names one of the four
                ' states.
                cmb(0).DropDownStyle = ComboBoxStyle.DropDownList


                ShowTextBox(1, GetType(System.DateTime), "Data wystawienia", 30)
                txt(1).Value = modMain.fMain.DateTimePicker1.Value.Date
                ShowTextBox(2, GetType(System.DateTime), "Data ważności", 60)
                ' The issue date defaults to the main form's picker date and the expiry date to
                ' twelve months after it.
                txt(2).Value = modMain.fMain.DateTimePicker1.Value.Date.AddMonths(12)


            Case 6
                ShowWait()
                ' The person ID is resolved from PracownicyTyp only at save time, through the main
                ' form.
                Dim OsobaID As Long = modMain.fMain.OsobyGetID(PracownicyTyp)
                Dim kb As New Lanlerix.Kadry.Logic.Kadry
                Select Case KeyCommand
                    Case Add
                        kb.MdPracDokWprowadz(PracownicyTyp, OsobaID, DokumentID, Stan, DataWystawienia, DataWaznosci)
                    Case AddStand
                        kb.MdPracZestWprowadz(PracownicyTyp, OsobaID, DokumentID, Stan, DataWystawienia, DataWaznosci)
                End Select
                ShowOK()



        End Select
    End Sub

End Class
