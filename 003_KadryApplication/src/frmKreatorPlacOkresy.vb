''' <summary>
''' Settlement periods wizard (K:place.okresy): creates the pay and contract periods of all twelve
''' months of a year in one of the standard layouts of Place.OkresyStandCreate.
''' Choices in Kadrykreatorchoose.xml, section "place.okresy": "C:1" (one pay period and one
''' contract period a month), "C:2" (two pay periods and one contract period), "C:3" (pay on the
''' 15th and at the month end, contracts at the month end).
''' </summary>
Partial Public Class frmKreatorPlacOkresy
    Inherits Controls.BaseKreator

    Private Const Section As String = "place.okresy"

    Private Typ As Integer
    Private Rok As Integer
    Private RozliczwNast As Boolean
    Private RozliczwNast2 As Boolean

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
        MaxStep = 3
        '....................................
        ImageFile = "pictures\kreator_place.bmp"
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
                        Typ = CInt(Key.Split(":")(1))
                    Case 3 ' step3 => 4
                        Rok = CInt(txt(0).Value)
                        ' Item 1 of each list is "Tak": pay in the month after the period.
                        RozliczwNast = (cmb(1).SelectedIndex = 1)
                        If Typ = 2 Then RozliczwNast2 = (cmb(2).SelectedIndex = 1)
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
                    DisposeTextBox(0)
                    ' Both lists share one list manager, so each is removed on its own.
                    For i As Integer = 2 To 1 Step -1
                        Try
                            DisposeCombo(i)
                        Catch
                        End Try
                    Next
            End Select
        Catch
        End Try

        Select Case NewStep
            Case 1
                ShowInfo(Section)
            Case 2
                ShowChooseItem(Section)
            Case 3
                ShowTextBox(0, GetType(Integer), "Rok:", 0)
                txt(0).Value = modMain.fMain.DateTimePicker1.Value.Year
                ShowCombo(1, 30, "Wypłata w następnym miesiącu:")
                cmb(1).DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
                cmb(1).Items.AddRange(New Object() {"Nie", "Tak"})
                cmb(1).SelectedIndex = 0
                If Typ = 2 Then
                    ShowCombo(2, 60, "Druga wypłata w następnym miesiącu:")
                    cmb(2).DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
                    cmb(2).Items.AddRange(New Object() {"Nie", "Tak"})
                    cmb(2).SelectedIndex = 0
                End If
            Case 4
                Dim p As New Lanlerix.Kadry.Logic.Place
                ' A second run would add every period again, so the open periods of the year go
                ' first; closed ones stay.
                If p.OkresyList(Rok).Rows.Count > 0 Then
                    If MsgBox("Okresy rozliczeniowe roku " & Rok & " już istnieją." & vbNewLine & _
                              "Usunąć nie zamknięte okresy i utworzyć je od nowa?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                    p.OkresyDelete(Rok)
                End If

                ShowWait()
                p.OkresyStandCreate(Typ, Rok, RozliczwNast, RozliczwNast2)
                ShowOK()
        End Select
    End Sub
End Class
