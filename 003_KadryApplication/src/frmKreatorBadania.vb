' A six-step wizard that records a medical examination (badanie) for the person or group selected
' through PracownicyTyp. On every StepChange it first stores what the step being left collected,
' then disposes that step's controls, and then builds the controls for the new step. The choice
' made at step 2 is kept in KeyCommand. KeyCommand decides which later steps PominKrok skips and
' which fields are shown. Reaching NewStep 7 resolves the person ID and sends the collected name,
' dates, validity or examination ID to either Kadry.BadanieWprowadz or BadanieWprowadzRealizacje.
Partial Public Class frmKreatorBadania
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

#Region " Sekcja deklaracji "

    ''' <summary>
    ''' Section key passed to ShowInfo and ShowChooseItem to select the texts for steps 1 and 2.
    ''' </summary>
    Private Const Section As String = "pracownicy.badania"

    ''' <summary>
    ''' Number after the colon of the step 2 key. Codes 10–12 and 20–22 carry a fixed examination
    ''' name, 1 and 2 ask for a name at step 3, and 3–5 pick an existing examination from the list
    ''' at step 4.
    ''' </summary>
    Private KeyCommand As Integer
    Private BadanieID As Long
    Private BadanieNazwa As String
    Private PracownicyTyp As Lanlerix.Kadry.Logic.enTypWyboruOsoby
    Private DataRozpoczecia As Date
    Private DataWykonania As Date
    Private Waznosc As Integer
#End Region

#Region " Init "

    ''' <summary>
    ''' Sets the step count, the picture and the two XML files holding step descriptions and choice
    ''' lists, and only then calls InitBase.
    ''' </summary>
    Protected Overrides Sub Init()
        '....................................
        MaxStep = 6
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


        ' Values are captured only when moving forward by exactly one step; going back keeps the
        ' fields as they were. A failed conversion leaves the field with its previous value.
        Try
            If (OldStep + 1 = NewStep) Then
                Select Case OldStep
                    Case 2 ' step2 => 3

                        ' The key has the form prefix:number, so a key ending in ":11" sets
                        ' KeyCommand to 11, which step 3→4 names "Badanie okresowe".
                        KeyCommand = CInt(Key.Split(":")(1))

                    Case 3 ' step3 => 4

                        Select Case KeyCommand
                            Case 10, 20 ' Badanie wstępne
                                BadanieNazwa = "Badanie wstępne"
                            Case 11, 21 ' Badanie okresowe
                                BadanieNazwa = "Badanie okresowe"
                            Case 12, 22 ' Badanie kontrolne
                                BadanieNazwa = "Badanie kontrolne"
                            Case Else
                                ' Codes without a fixed name (1 and 2) take the name typed into
                                ' the step 3 box.
                                BadanieNazwa = CStr(Me.txt(0).Value)
                        End Select


                    Case 4 ' step4 => 5

                        BadanieID = CLng(lstManager.CurrentID)

                    Case 5 ' step5 => 6
                        ' The chosen number is stored as the enTypWyboruOsoby value that step 7
                        ' passes to OsobyGetID and to Kadry.
                        PracownicyTyp = CInt(Key.Split(":")(1))
                    Case 6 ' step6 => 7

                        ' Start date and validity share one Try, so a bad start date also leaves
                        ' Waznosc unchanged. The execution date is read in its own Try because
                        ' codes 3 and 4 show only txt(2) and codes 1 and 10–12 show no txt(2).
                        Try
                            DataRozpoczecia = CDate(Me.txt(0).Value)
                            Waznosc = CInt(Me.txt(1).Value)

                        Catch
                        End Try
                        Try
                            DataWykonania = CDate(Me.txt(2).Value)
                        Catch
                        End Try

                End Select
            End If
        Catch
        End Try

        Try
            ' Each step's controls are removed whenever it is left, in either direction. The
            ' indices here must match those created for that step below.
            Select Case OldStep
                Case 1
                    DisposeInfo()

                Case 2
                    DisposeChooseItem()

                Case 3
                    DisposeTextBox(0)

                Case 4
                    DisposeList()
                Case 5
                    DisposeChooseItem()
                Case 6
                    DisposeTextBox(0)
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
                ' Only codes 1 and 2 ask for a name; every other code skips step 3.
                Select Case KeyCommand
                    Case 1, 2 ' Kontrola i okres
                        ShowTextBox(0, GetType(System.String), "Nazwa badania", 0)
                        txt(0).Value = "Bez nazwy 1"
                    Case Else
                        PominKrok(OldStep, NewStep)
                End Select

            Case 4
                Select Case KeyCommand
                    ' Only codes 3–5 reach the list of defined examinations, filled from
                    ' Kadry.BadaniaList. Its selected ID becomes BadanieID when step 4 is left.
                    Case 1, 2, 10, 11, 12, 20, 21, 22 ' Kontrola i okres
                        PominKrok(OldStep, NewStep)
                    Case 3, 4, 5
                        ShowList()
                        k = New Lanlerix.Kadry.Logic.Kadry
                        lstManager.FillFromDT(k.BadaniaList)
                End Select

            Case 5
                Select Case KeyCommand
                    ' Code 4 skips person selection; at step 7 it is saved for
                    ' enTypWyboruOsoby.Wszystkie instead of a chosen type.
                    Case 4
                        PominKrok(OldStep, NewStep)
                    Case Else
                        ShowChooseItem("pracownicy.wybor")
                End Select

            Case 6
                If KeyCommand = 5 Then PominKrok(OldStep, NewStep)

                ' Data rozpoczecia
                Select Case KeyCommand
                    Case 1, 2, 10, 11, 12, 20, 21, 22
                        ShowTextBox(0, GetType(System.DateTime), "Data rozpoczęcia badania", 0)
                        txt(0).Value = modMain.fMain.DateTimePicker1.Value.Date

                        ' Default validity is 36 months for codes 10, 11, 20 and 21, and 12 months
                        ' for 1, 2, 12 and 22.
                        ShowTextBox(1, GetType(System.Int32), "Ważność badania (mies.)", 30)
                        Select Case KeyCommand
                            Case 10, 11, 20, 21
                                txt(1).Value = CInt(36)
                            Case Else
                                txt(1).Value = CInt(12)
                        End Select

                End Select

                ' Data wykonania
                Select Case KeyCommand
                    Case 2, 3, 4, 20, 21, 22
                        ' The last ShowTextBox argument is 0 for codes 3 and 4, which show only
                        ' this box, and 60 otherwise, following the 0 and 30 used for the two
                        ' boxes above.
                        ShowTextBox(2, GetType(System.DateTime), "Data wykonania badania", IIf(KeyCommand = 3 Or KeyCommand = 4, 0, 60))
                        txt(2).Value = modMain.fMain.DateTimePicker1.Value.Date
                End Select

            Case 7
                ShowWait()
                ' Codes 1 and 10–12 are saved with the fixed date 1 January 2000 where codes 2 and
                ' 20–22 pass the entered DataWykonania. Code 5 passes BadanieID with that fixed
                ' date.
                Dim OsobaID As Long = modMain.fMain.OsobyGetID(PracownicyTyp)
                Dim kb As New Lanlerix.Kadry.Logic.Kadry
                Select Case KeyCommand
                    Case 1, 10, 11, 12
                        kb.BadanieWprowadz(PracownicyTyp, OsobaID, BadanieNazwa, DataRozpoczecia, Waznosc, New Date(2000, 1, 1))
                    Case 2, 20, 21, 22
                        kb.BadanieWprowadz(PracownicyTyp, OsobaID, BadanieNazwa, DataRozpoczecia, Waznosc, DataWykonania)
                    Case 5
                        kb.BadanieWprowadz(PracownicyTyp, OsobaID, BadanieID, New Date(2000, 1, 1))
                    Case 3
                        kb.BadanieWprowadzRealizacje(PracownicyTyp, OsobaID, BadanieID, DataWykonania)
                    Case 4
                        kb.BadanieWprowadzRealizacje(Lanlerix.Kadry.Logic.enTypWyboruOsoby.Wszystkie, BadanieID, DataWykonania)

                End Select
                ShowOK()

        End Select
    End Sub

End Class
