' Runs a stepped wizard that adds pay components to employees of a chosen type, deletes them,
' imports a template or fills a tab of standard settings. StepChange handles each step change in
' three phases: it stores the choice made on the step being left, disposes that step's controls,
' then builds the new step. It skips steps the chosen command does not use, and step 7 carries the
' command out. The choices are held in shared fields (KeyCommand, PracownicyTyp, NumerWyplaty), so
' step 7 relies on steps 2 to 4 having each been left by moving forward. Double-click handlers
' move items between the component picker and the list that Add sends.
Imports Lanlerix
Imports Lanlerix.Kadry
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Place

Partial Public Class frmKreatorPlacPrac
    Inherits KadryApplication.Controls.BaseKreator

    ''' <summary>
    ''' Stores the forced employee id, then sends keys in the "prefix:value" form that StepChange
    ''' splits on the colon. "C:" &amp; AddStand matches the command read at step 2, and "C:3"
    ''' matches the employee type read at step 3. The payroll number is preset to 1 before the last
    ''' update.
    ''' </summary>
    Public Sub ShowForPrac(ByVal PracID As Long)
        PracForcedID = PracID
        UpdateStep(1, "")
        UpdateStep(1, "C:" & AddStand)
        UpdateStep(1, "C:3")

        NumerWyplaty = 1
        DefPlacNum = 1
        UpdateStep(1, "")
    End Sub

    ''' <summary>
    ''' MaxStep is 6 even though StepChange also has a case for step 7.
    ''' </summary>
    Protected Overrides Sub Init()
        MaxStep = 6
        ImageFile = "pictures\kreator_currency.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        InitBase()
    End Sub

    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Dim cbItems As String()
        Dim LogicPlace As Lanlerix.Kadry.Logic.Place
        Dim PracID As Long

        Try
            ' A choice is stored only on a single forward move, so going back or jumping keeps the
            ' earlier values. A key with no colon makes index 1 out of range, and the empty Catch
            ' then leaves the field unchanged.
            If OldStep + 1 = NewStep Then 'tylko gdy idziemy do przodu
                Select Case OldStep
                    Case 2 : KeyCommand = Key.Split(":")(1)
                    Case 3 : PracownicyTyp = Key.Split(":")(1)
                    ' DefPlacNum follows the payroll number typed or picked at step 4, for example
                    ' "3".
                    Case 4 : NumerWyplaty = cmb(0).Text
                        DefPlacNum = NumerWyplaty
                End Select

            End If
        Catch

        End Try

        ' Disposal errors are swallowed, for example when the step's control was never created.
        Try
            Select Case OldStep
                Case 1 : DisposeInfo()
                Case 2 : DisposeChooseItem()
                Case 3 : DisposeChooseItem()
                Case 4 : DisposeCombo(0)
                Case 5 : TabControl1.Visible = False
                Case 6
            End Select
        Catch

        End Try

        Select Case NewStep
            Case 1 : ShowInfo(Section)
            Case 2 : ShowChooseItem(Section)
                ' Commands 2 and 3 are hidden when the main form uses the simple menu.
                ucChooseItem.Commands(2).Visible = Not fMain.MenuSimple
                ucChooseItem.Commands(3).Visible = Not fMain.MenuSimple


            Case 3 : ShowChooseItem("pracownicy.wybor")
            Case 4 : ShowCombo(0, 0, "")
                ' Offers payroll numbers 1 to 20. The DropDown style below also lets the user type
                ' a number that is not listed.
                cbItems = New String() {CStr(1), CStr(2), CStr(3), CStr(4), CStr(5), CStr(6), CStr(7), CStr(8), CStr(9), CStr(10), CStr(11), CStr(12), CStr(13), CStr(14), CStr(15), CStr(16), CStr(17), CStr(18), CStr(19), CStr(20)}

                cmb(0).Items.AddRange(cbItems)
                cmb(0).DropDownStyle = ComboBoxStyle.DropDown
                ' A preset number n selects index n - 1, so 3 selects the item "3". Otherwise the
                ' first item, "1", is selected.
                If CallNumerDefPlacy <> Nothing Then
                    cmb(0).SelectedIndex = CallNumerDefPlacy - 1
                Else
                    cmb(0).SelectedIndex = 0
                End If

            Case 5
                ' Only the standard-setup command uses the tab page. Every other command skips
                ' this step.
                Select Case KeyCommand
                    Case AddStand : InitStandard()
                        TabControl1.Visible = True
                    Case Else
                        PominKrok(OldStep, NewStep)

                End Select


            Case 6

                Select Case KeyCommand
                    ' These commands need no component list, so only Add reaches the list and
                    ' picker.
                    Case Delete, AddStand, "add.szablon"
                        PominKrok(OldStep, NewStep)
                    Case Else : ShowList(New Point(10, TopMargin), New Size(300, 280))
                        lst.ValueMember = "id"

                        lst.DisplayMember = "name"


                        ShowButton("Kreator składników", New Point(470, TopMargin), New Size(150, 25))

                        ' A new picker control is created on each entry to step 6. Its SklDblClick
                        ' event feeds lstDblClick.
                        SklWybor = New KadryApplication.Controls.SkladnikiWybor
                        With SklWybor
                            .Location = New Point(320, TopMargin + 30)
                            .Size = New Size(300, 250)
                            .Execute("show")
                        End With
                        Me.Controls.Add(SklWybor)

                End Select
            Case 7
                ShowWait()
                LogicPlace = New Lanlerix.Kadry.Logic.Place
                ' The employee id comes from the type chosen at step 3, not from PracForcedID.
                PracID = fMain.OsobyGetID(PracownicyTyp)

                Select Case KeyCommand
                    Case Add
                        ' The values of the items in lst are collected into a Collection and sent
                        ' with the payroll number chosen at step 4.
                        Dim ext As New Lanlerix.Controls.Managers.ExtendedList(lst)
                        Dim Kolekcja As Collection = ext.GetValuesColection
                        ext.Dispose()
                        LogicPlace.SkladnikAddToPrac(PracownicyTyp, PracID, Kolekcja, NumerWyplaty, 0, 0)
                    Case AddStand : UpdateStandard()
                    Case Delete : LogicPlace.SkladnikPracDelete(PracownicyTyp, PracID, NumerWyplaty, 0)
                    Case "add.szablon" : Import()
                End Select
                ' The success message appears after the Select whatever KeyCommand held. Any
                ' exception from the calls above is not caught here.
                MsgBox("Operacja została zakończona pomyślnie.", MsgBoxStyle.Information, "Kreator")


        End Select

    End Sub

    Private Sub lstDblClick(ByVal Sender As Object, ByVal ID As Long) Handles SklWybor.SklDblClick
        ' Copies the picker's selected item into lst. Nothing here prevents the same component
        ' from being added twice.
        lst.Items.Add(SklWybor.SelectedItem)
    End Sub

    Private Sub lstPracDblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst.DoubleClick
        ' Double-clicking an entry in lst removes it again, so the list holds exactly what Add
        ' will send.
        lst.Items.Remove(lst.SelectedItem)
    End Sub

    ''' <summary>
    ''' Opens the component creator modally, then refreshes the picker so that components created
    ''' there become selectable.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd.Click
        Dim frmS As New frmKreatorPlacSkladniki("place.skladniki")
        frmS.IsCallingFromKreator = True
        frmS.ShowDialog()
        frmS.Dispose()

        SklWybor.Execute("REFRESH")

    End Sub

    Private Sub InitStandard()
        ' The cursor shows loading while each combo is filled.
        Me.Cursor = Cursors.AppStarting
        With dscbPodstawa
            ' Each combo starts with fixed entries: id 0 means none, and negative ids mean "create
            ' new", with -2 as a second kind. The loaded standard components are added after them,
            ' and index 0 selects "Brak".
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(0, "Brak"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-1, "Nowy składnik"))
            .SetData(LogicPlace.SkladnikiStandardoweGet(enSkladnikiStandardowe.PodstawaWynagodzenia, -1), False)
            .SelectedIndex = 0
            .EditMode = True

        End With
        SetIndex0(dscbPodstawaTyp)

        With dscbDodatek
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(0, "Brak"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-1, "Nowy dodatek"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-2, "Nowy dodatek (pytanie w trakcie obliczania)"))
            .SetData(LogicPlace.SkladnikiStandardoweGet(enSkladnikiStandardowe.Dodatek, -1), False)
            .SelectedIndex = 0
            .EditMode = True
        End With
        With dscbPremia
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(0, "Brak"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-1, "Nowy składnik - premia regulaminowa"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-2, "Nowy składnik - premia stała"))
            .SetData(LogicPlace.SkladnikiStandardoweGet(enSkladnikiStandardowe.Premia, -1), False)
            .SelectedIndex = 0
            .EditMode = True
        End With

        With dscbNadgodziny
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(0, "Brak"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-1, "Nowy składnik - od stawki miesięcznej"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-2, "Nowy składnik - od stawki godzinowej"))


            ' The overtime combo receives two lists, one based on the monthly rate and one based
            ' on the hourly rate.
            .SetData(LogicPlace.SkladnikiStandardoweGet(enSkladnikiStandardowe.NadgodzinyOdStawkiMiesiecznej, -1), False)
            .SetData(LogicPlace.SkladnikiStandardoweGet(enSkladnikiStandardowe.NadgodzinyOdStawkiGodzinowej, -1), False)
            .SelectedIndex = 0
            .EditMode = True
        End With
        With dscbPotracenie
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(0, "Brak"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-1, "Nowy składnik"))
            .SetData(LogicPlace.SkladnikiStandardoweGet(enSkladnikiStandardowe.Potracenie, -1), False)
            .SelectedIndex = 0
            .EditMode = True

        End With

        With dsPotracenieInne
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(0, "Brak"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-1, "Nowy składnik"))
            .Items.Add(New Lanlerix.Controls.dsComboBox.WindowListBoxItem(-2, "Nowy Komornik"))
            ' This combo reads the same deduction source as dscbPotracenie and also offers "Nowy
            ' Komornik" with id -2.
            .SetData(LogicPlace.SkladnikiStandardoweGet(enSkladnikiStandardowe.Potracenie, -1), False)
            .SelectedIndex = 0
            .EditMode = True

        End With
        SetIndex0(dscbUlgapodatkowa)
        SetIndex0(dscbKUP)
        SetIndex0(dscbProgPodatkowy)
        SetIndex0(dscbROR)
        SetIndex0(dscbZasilekRodzinny)
        SetIndex0(dscbZasilekPielegnacyjny)
        SetIndex0(dsCBZasilekWychowawczy)
        SetIndex0(dscbDRNauka)
        SetIndex0(dscbDRNauka2)
        SetIndex0(dscbDRReabilitacja)
        SetIndex0(dscbDRrozpoczecieroku)
        SetIndex0(dscbDRRehabilitacja2)
        SetIndex0(dscbUrodzenieDziecka)

        SetIndex0(dsPodstawaChorobowaMies)
        SetIndex0(dsPodstawaUrlopowaMies)
        SetIndex0(dsWlascPOdstZdrowMnoz)
        SetIndex0(dsZasilkiWyplacaZus)
        SetIndex0(dsOddelegowanieZaGranice)
        SetIndex0(dsZerowaniePodstawyFPFGSP)

        ' Both additional-leave values start at 1 rather than being chosen from a list.
        dsMacierzynskiDodatkowy.Value = 1
        dsRodzicielskiDodatkowy.Value = 1
        SetIndex0(dsEkwiwalentZaUrlop)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 on an empty ComboBox throws, so the first item is selected only
    ''' when there is one.
    ''' </summary>
    Private Sub SetIndex0(ByVal kontr As System.Windows.Forms.ComboBox)
        If kontr.Items.Count > 0 Then
            kontr.SelectedIndex = 0
        End If
    End Sub

End Class
