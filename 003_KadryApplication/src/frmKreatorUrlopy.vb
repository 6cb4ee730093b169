' Runs a four-step wizard that applies one of six actions through Kadry.Logic.CzasPracy and
' Kadry.Logic.Kadry. Step 2 sets KeyCommand and step 3 sets the person-selection type. Step 4 asks
' for dates or a day count, or is skipped for commands 1 and 5. StepChange saves the inputs of the
' step being left only on a forward move, disposes that step's controls and builds the next step.
' Step 5, past MaxStep, performs the action using the main form's date picker and current
' employee. For commands 2 and 6 it can act on one employee, a group or everyone, and command 2
' may print a request per employee.
Imports Lanlerix

Partial Public Class frmKreatorUrlopy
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
    ''' Section key used by ShowInfo and ShowChooseItem on steps 1 and 2.
    ''' </summary>
    Const Section As String = "urlopy.definiowanie"
    ''' <summary>
    ''' Command number from step 2; steps 4 and 5 branch on it.
    ''' </summary>
    Dim KeyCommand As Integer
    Dim PracownicyTyp As Kadry.Logic.enTypWyboruOsoby
    Dim DataOd As Date
    Dim DataDO As Date
    Dim IloscDni As Integer
    Protected Overrides Sub Init()
        MaxStep = 4
        ImageFile = "pictures\kreator_obecnosci.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        InitBase()
    End Sub
    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Try
            ' Only single forward moves store values; failures, such as a malformed Key or a box
            ' that was not shown, are swallowed and leave the fields unchanged.
            If OldStep + 1 = NewStep Then
                Select Case OldStep
                    Case 2
                        KeyCommand = CInt(Key.Split(":")(1))
                    Case 3
                        PracownicyTyp = CInt(Key.Split(":")(1))
                    Case 4
                        ' The boxes read here match what step 4 showed: two dates for 2 and 6, a
                        ' date and a day count for 3, a day count alone for 4; commands 1 and 5
                        ' skip the step and store nothing.
                        Select Case KeyCommand
                            Case 2, 6
                                DataOd = txt(0).Value
                                DataDO = txt(1).Value
                            Case 3
                                DataOd = txt(0).Value
                                IloscDni = txt(1).Value
                            Case 4
                                IloscDni = txt(0).Value
                        End Select
                End Select
            End If
        Catch
        End Try
        ' Step 4 always disposes two boxes, although command 4 shows one; the swallowed error
        ' keeps the move going.
        Try
            Select Case OldStep
                Case 1
                    DisposeInfo()
                Case 2
                    DisposeChooseItem()
                Case 3
                    DisposeChooseItem()
                Case 4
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
                ShowChooseItem("pracownicy.wybor")
            Case 4
                Select Case KeyCommand
                    Case 1, 5
                        PominKrok(OldStep, NewStep)
                    Case 2, 3, 4, 6
                        Select Case KeyCommand
                            Case 2, 6
                                ShowTextBox(0, GetType(Date), "Data od", 0)
                                txt(0).Value = fMain.DateTimePicker1.Value.Date
                                ShowTextBox(1, GetType(Date), "Data do", 30)
                                txt(1).Value = fMain.DateTimePicker1.Value.Date
                            Case 3
                                ShowTextBox(0, GetType(Date), "Data (od kiedy przysługuje)", 0)
                                txt(0).Value = fMain.DateTimePicker1.Value.Date
                                ShowTextBox(1, GetType(Integer), "Dni urlopu uzupełniającego", 30)
                                txt(1).Value = 6
                            Case 4
                                ShowTextBox(0, GetType(Integer), "Dni urlopu dodatkowego", 0)
                                txt(0).Value = 2
                        End Select
                End Select
            Case 5
                ShowWait()
                Dim OK As Boolean = True
                ' ID follows the chosen selection type, while CurrentID is the employee selected
                ' on the main form, used by commands 3, 4 and the single-employee branches.
                Dim ID As Int64 = fMain.OsobyGetID(PracownicyTyp)
                Dim CurrentID As Int64 = fMain.PracownicyWybor1.CurrentID
                ' The year and date all come from the main form's date picker, not from the dates
                ' entered in the wizard.
                Dim Rok As Integer = fMain.DateTimePicker1.Value.Year
                Dim Data As Date = fMain.DateTimePicker1.Value
                Dim CzasPracy As New Kadry.Logic.CzasPracy
                Dim Kadry As New Kadry.Logic.Kadry
                Select Case KeyCommand
                    Case 1
                        CzasPracy.UrlopyObliczGrupowo(PracownicyTyp, ID, Data, [Global].SystemGodzinowy)
                    Case 2
                        Dim PrintWniosek As Boolean = False
                        ' Asked once, before any leave is granted, so the answer applies to every
                        ' employee in a group run.
                        If MsgBox("Drukować wniosek(i) o urlop", MsgBoxStyle.SystemModal Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Yes Then PrintWniosek = True
                        Dim Kad As New Kadry.Logic.Kadry
                        Dim Result As Integer
                        Select Case PracownicyTyp
                            Case Lanlerix.Kadry.Logic.enTypWyboruOsoby.Pracownik
                                Result = CzasPracy.UrlopUdziel(CurrentID, Rok, DataOd, DataDO, [Global].SystemGodzinowy)
                                ' A request is printed only when UrlopUdziel returns a positive
                                ' result.
                                If Result > 0 And PrintWniosek Then
                                    ' Keys are removed before adding, each in its own Try, so the
                                    ' Add calls below do not meet keys already present in a new
                                    ' table.
                                    Dim HashTableDoWydrukow As New WydrukiHashTable
                                    Try
                                        HashTableDoWydrukow.Remove("fromcurrentid")
                                    Catch
                                    End Try
                                    Try
                                        HashTableDoWydrukow.Remove("dataod")
                                    Catch
                                    End Try
                                    Try
                                        HashTableDoWydrukow.Remove("datado")
                                    Catch
                                    End Try
                                    HashTableDoWydrukow.Add("kreator", True)
                                    HashTableDoWydrukow.Add("fromcurrentid", False)
                                    HashTableDoWydrukow.Add("dataod", DataOd)
                                    HashTableDoWydrukow.Add("datado", DataDO)
                                    ' The wizard is hidden before printing starts.
                                    Me.Hide()
                                    PrintStart("wniosek.o.urlop", HashTableDoWydrukow, 0)
                                End If
                            Case Else
                                ' Wszystko maps to -1 and Grupa to the resolved ID; any other
                                ' selection type leaves GrupaID at 0.
                                Dim GrupaID As Long
                                Select Case PracownicyTyp
                                    Case Lanlerix.Kadry.Logic.enTypWyboruOsoby.Wszystko : GrupaID = -1
                                    Case Lanlerix.Kadry.Logic.enTypWyboruOsoby.Grupa : GrupaID = ID
                                End Select
                                Dim PracownicyDT As DataTable = Kad.PracownicyNameFromGrup(GrupaID)
                                Dim IDRow As DataRow
                                ' The first column of each row is taken as the employee ID; each
                                ' employee is granted leave separately, and "pracid" marks whose
                                ' request is printed.
                                For Each IDRow In PracownicyDT.Rows
                                    Result = CzasPracy.UrlopUdziel(CLng(IDRow(0)), Rok, DataOd, DataDO, [Global].SystemGodzinowy)
                                    If Result > 0 And PrintWniosek = True Then
                                        Dim HashTableDoWydrukow As New WydrukiHashTable
                                        Try
                                            HashTableDoWydrukow.Remove("pracid")
                                        Catch
                                        End Try
                                        Try
                                            HashTableDoWydrukow.Remove("fromcurrentid")
                                        Catch
                                        End Try
                                        Try
                                            HashTableDoWydrukow.Remove("dataod")
                                        Catch
                                        End Try
                                        Try
                                            HashTableDoWydrukow.Remove("datado")
                                        Catch
                                        End Try
                                        Try
                                            HashTableDoWydrukow.Remove("kreator")
                                        Catch
                                        End Try
                                        HashTableDoWydrukow.Add("kreator", True)
                                        HashTableDoWydrukow.Add("pracid", IDRow(0))
                                        HashTableDoWydrukow.Add("fromcurrentid", False)
                                        HashTableDoWydrukow.Add("dataod", DataOd)
                                        HashTableDoWydrukow.Add("datado", DataDO)
                                        Me.Hide()
                                        PrintStart("wniosek.o.urlop", HashTableDoWydrukow, 0)
                                    End If
                                Next
                        End Select
                        ' OK is cleared so the final confirmation is not shown after this command.
                        OK = False
                    Case 3
                        CzasPracy.UrlopDodatkowyAdd(CurrentID, Rok, DataOd, IloscDni, [Global].SystemGodzinowy)
                    Case 4
                        CzasPracy.UrlopMatkiAdd(CurrentID, Rok, IloscDni)
                    Case 5
                        ' The history is saved before StazOblicz runs, and its Boolean result
                        ' decides whether the confirmation appears.
                        Kadry.HistoriaZatrudnieniaZapiszStaz(PracownicyTyp, ID)
                        OK = Kadry.StazOblicz(PracownicyTyp, ID, fMain.DateTimePicker1.Value.Date, True)
                    Case 6
                        Dim Kad As New Kadry.Logic.Kadry
                        Dim WliczonyID As Integer
                        Select Case PracownicyTyp
                            Case Lanlerix.Kadry.Logic.enTypWyboruOsoby.Pracownik
                                WliczonyID = CzasPracy.UrlopWypoczynkowyPlanowanyAdd(CurrentID, Rok, DataOd, DataDO, [Global].SystemGodzinowy)
                            Case Else
                                Dim GrupaID As Long
                                Select Case PracownicyTyp
                                    Case Lanlerix.Kadry.Logic.enTypWyboruOsoby.Wszystko : GrupaID = -1
                                    Case Lanlerix.Kadry.Logic.enTypWyboruOsoby.Grupa : GrupaID = ID
                                End Select
                                Dim PracownicyDT As DataTable = Kad.PracownicyNameFromGrup(GrupaID)
                                Dim IDRow As DataRow
                                ' The value returned for each employee overwrites the previous one
                                ' and is not used afterwards.
                                For Each IDRow In PracownicyDT.Rows
                                    WliczonyID = CzasPracy.UrlopWypoczynkowyPlanowanyAdd(CLng(IDRow(0)), Rok, DataOd, DataDO, [Global].SystemGodzinowy)
                                Next
                        End Select
                        ' Like command 2, this command ends without the confirmation.
                        OK = False
                End Select

                ' Commands 1, 3 and 4 always confirm; command 5 confirms only when StazOblicz
                ' returns True.
                If OK Then ShowOK()
        End Select
    End Sub

End Class
