''' <summary>
''' Payroll list wizard (K:place.lista): picks a list layout and makes the payroll list of the
''' current period for the group chosen in the main window, through the payroll lists form.
''' </summary>
Partial Public Class frmKreatorPlacLista
    Inherits Controls.BaseKreator

    Private Const Section As String = "place.lista"

    Private DefListaID As Integer = -1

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
        MaxStep = 2
        '....................................
        ImageFile = "pictures\kreator_place.bmp"
        XmlFileDescription = "Kadrykreatordescription.xml"
        XmlFileChoose = "Kadrykreatorchoose.xml"
        '....................................
        InitBase()
    End Sub

    Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
        Try
            If (OldStep + 1 = NewStep) AndAlso OldStep = 2 Then
                DefListaID = CInt(lstManager.CurrentID)
            End If
        Catch
        End Try

        Try
            Select Case OldStep
                Case 1
                    DisposeInfo()
                Case 2
                    DisposeList()
            End Select
        Catch
        End Try

        Select Case NewStep
            Case 1
                ShowInfo(Section)
            Case 2
                ShowList()
                Dim p As New Lanlerix.Kadry.Logic.Place
                lstManager.FillFromDT(p.WzoryList())
            Case 3
                If DefListaID < 0 Then
                    MsgBox("Nie wybrano rodzaju listy płac", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                If modMain.fMain.CurrentOkresID <= 0 Then
                    MsgBox("Konieczne jest wybranie okresu rozliczeniowego", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                ShowWait()
                modMain.fMain.ShowForm("place.listyplac", "", True)
                CType(modMain.fMain.CurrentForm, frmPlaceListyPlac).NowaLista(DefListaID)
        End Select
    End Sub
End Class

Partial Public Class frmPlaceListyPlac
    ''' <summary>
    ''' Adds a payroll list of the given layout in the current period and saves it, which
    ''' generates its rows as saving from the form does. Called by the payroll list wizard.
    ''' </summary>
    Public Sub NowaLista(ByVal DefListaID As Integer)
        Dim Cancel As Boolean = False
        ViewMode = KadryApplication.Controls.BaseFormList.enViewMode.Detail
        Me.CommandClick(Lanlerix.Controls.Stale.CommandType.Add, "", Cancel)
        If Cancel Then Exit Sub
        Me.dsDEFLISTA_ID.Value = DefListaID
        dsDEFLISTA_ID_SelectionChangeCommitted(Me, EventArgs.Empty)
        Me.CommandClick(Lanlerix.Controls.Stale.CommandType.OK, "", Cancel)
    End Sub
End Class
