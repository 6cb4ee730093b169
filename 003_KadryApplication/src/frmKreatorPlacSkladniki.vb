' A five-step wizard for defining payroll components. Init fixes the step count, picture and XML
' description files. StepChange then runs on each move in three phases: it saves what the left
' step produced, frees that step's controls, and builds the controls of the new step. The step-2
' choice becomes KeyCommand, which decides later step counts, which steps are passed to PominKrok,
' and which Place call step 5 makes. The private fields carry KeyCommand, TypID, Nazwa and Wartosc
' from one call to the next.
Imports Lanlerix.Kadry.Logic.Place

Partial Public Class frmKreatorPlacSkladniki

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal FormName As String)
        MyBase.New(FormName, False)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Const Section As String = "place.skladniki"

    Protected Overrides Sub Init()
        MaxStep = 5
        ImageFile = "pictures\kreator_currency.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        InitBase()
    End Sub

    Private KeyCommand As String
    Private TypID As Long
    Private TypNazwa As String
    Private Wartosc As String
    Private Nazwa As String

    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Dim QueryLog As Lanlerix.Kadry.Logic.Place
        Try
            'Klucz z poprzedniego kroku
            If OldStep + 1 = NewStep Then
                Select Case OldStep
                    Case 2
                        ' Index 1 is the text between the first and second colon. A key with no
                        ' colon throws, and the empty Catch below swallows it, leaving KeyCommand
                        ' unchanged.
                        KeyCommand = Key.Split(":"c)(1) 'Obielibył bym słownik, ale bez przesady.
                    Case 3 'Wybierz typ definicji
                        TypID = CLng(LstManager.CurrentID)
                    Case 4
                        Select Case KeyCommand
                            ' For change.1 only the value is kept and the name is cleared. Every
                            ' other command takes both boxes.
                            Case "change.1"
                                Nazwa = ""
                                Wartosc = txt(0).Value
                            Case Else
                                Nazwa = txt(1).Value
                                Wartosc = txt(0).Value
                        End Select
                End Select
            End If ' poprzedni krok
        Catch
        End Try
        Try
            'Zwalnianie starego był opisany
            Select Case OldStep
                Case 1 : DisposeInfo()
                Case 2 : DisposeChooseItem()
                Case 3 : DisposeList()
                ' Step 4 may create two text boxes, so both are disposed. An error here is also
                ' swallowed, so the new step is still built.
                Case 4 : DisposeTextBox(0) : DisposeTextBox(1)
            End Select
        Catch
        End Try
        'Tworznie nowego widoku 
        'Nowy krok
        Select Case NewStep
            Case 1 : ShowInfo(Section)
            Case 2 : ShowChooseItem(Section)
            Case 3 'Wybierz typ definicji 
                Select Case KeyCommand
                    ' Add and AddCopy are matched by this first Case. Of the commands listed in
                    ' these two Case lines, only Change falls to the second one and keeps MaxStep
                    ' at 5.
                    Case Add, AddCopy, "change.1", "add.stand.1", "add.stand.2", "add.stand.3", "add.stand.4", "add.stand.5", "add.stand.8", "add.stand.9"
                        MaxStep = 4 : UpdateView()
                    Case Change, Add
                        MaxStep = 5 : UpdateView() 'Dodanie
                End Select
                Select Case KeyCommand
                    ' Only Change, Delete and AddCopy show the component list for picking TypID.
                    ' Every other command hands the step to MyBase.PominKrok.
                    Case Change, Delete, AddCopy
                        ShowList()
                        QueryLog = New Lanlerix.Kadry.Logic.Place
                        LstManager.FillFromDT(QueryLog.SkladnikiList)
                    Case Else
                        MyBase.PominKrok(OldStep, NewStep)
                End Select
            Case 4
                Select Case KeyCommand
                    Case AddCopy, "add.stand.1", "add.stand.2", "add.stand.3", "add.stand.4", "add.stand.5", "add.stand.8", "add.stand.9", "add.stand.10"
                        Select Case KeyCommand
                            Case "add.stand.4"
                                ' For add.stand.4 the box holds a percentage, so an entry of 10
                                ' means 10%. The other standard commands start at 100.
                                ShowTextBox(0, GetType(Decimal), "Procent (10=10%)", 30)
                                txt(0).Value = 10
                            Case AddCopy
                                ShowTextBox(0, GetType(String), "Wartość", 30)
                                txt(0).Value = 100
                            Case Else
                                ShowTextBox(0, GetType(Decimal), "Wartość", 30)
                                txt(0).Value = 100
                        End Select
                        ShowTextBox(1, GetType(String), "Nazwa", 60)
                        QueryLog = New Lanlerix.Kadry.Logic.Place
                        Select Case KeyCommand
                            Case AddCopy
                                Dim DR As DataRow
                                Try
                                    ' AddCopy prefills both boxes from the component picked in
                                    ' step 3. A failed lookup leaves the defaults 100 and an empty
                                    ' name.
                                    DR = QueryLog.Skladnik(TypID)
                                    txt(0).Value = DR.Item("wartosc")
                                    txt(1).Value = DR.Item("nazwa")
                                Catch
                                End Try
                            Case Else
                                ' SL takes only the last character of KeyCommand, so add.stand.9
                                ' gives 9. For add.stand.10 this would give 0, but that command
                                ' has its own Case below and never uses SL.
                                Dim SL As enSkladnikiStandardowe = CType(KeyCommand.Substring(KeyCommand.Length - 1, 1), enSkladnikiStandardowe)
                                Select Case KeyCommand
                                    ' The third argument differs by command: 1 for add.stand.4, 2
                                    ' for add.stand.10, and -1 for the rest. The name is built
                                    ' from the value as it was prefilled, not as the user will
                                    ' edit it.
                                    Case "add.stand.4" : txt(1).Value = QueryLog.SkladnikStandardGetNazwa(enSkladnikiStandardowe.NagrodaRoczna, txt(0).Value, 1)
                                    Case "add.stand.10" : txt(1).Value = QueryLog.SkladnikStandardGetNazwa(enSkladnikiStandardowe.NagrodaZUmowyOZlecenie, txt(0).Value, 2)
                                    Case Else : txt(1).Value = QueryLog.SkladnikStandardGetNazwa(SL, txt(0).Value, -1)
                                End Select
                        End Select
                    Case Else
                        MyBase.PominKrok(OldStep, NewStep)
                End Select

            Case 5
                ShowWait()
                QueryLog = New Lanlerix.Kadry.Logic.Place
                Select Case KeyCommand
                    Case AddCopy
                        QueryLog.SkladnikAddCopy(TypID, Nazwa, Wartosc)
                    Case "add.stand.1", "add.stand.2", "add.stand.3", "add.stand.4", "add.stand.5", "add.stand.8", "add.stand.9", "add.stand.10"
                        ' Here the whole suffix after the last dot is used, so add.stand.10 maps
                        ' to enum value 10. Wartosc must convert with CDbl, or this step throws.
                        Dim SL As enSkladnikiStandardowe = CType(KeyCommand.Substring(KeyCommand.LastIndexOf(".") + 1), enSkladnikiStandardowe)
                        QueryLog.SkladnikStandardAdd(SL, Nazwa, CDbl(Wartosc), False)
                End Select
                ' The wizard is hidden before ShowOK, whichever command ran. Commands other than
                ' AddCopy and the add.stand ones write nothing in this step.
                Visible = False

                ShowOK()
        End Select
    End Sub

End Class
