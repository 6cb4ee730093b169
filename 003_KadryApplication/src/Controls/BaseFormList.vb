' A base form that switches between a detail view and a grid list view using a two-command mode
' panel, and passes command clicks on to a text box manager. The manager is created in the
' constructor and holds the "@id" parameter that CurrentID reads. After each command the manager's
' edit mode decides whether the mode panel stays usable. The Alt+D and Alt+L keys and the panel
' buttons all go through the same handler. On resize the panel and grid are laid out again.
Option Strict On
Option Explicit On 

Namespace Controls
Public Class BaseFormList
    Inherits BaseForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        MyNew()
    End Sub

    ''' <summary>
    ''' The ViewMode setter enables and disables Commands(0) and Commands(1) by index, so "details"
    ''' must be added before "list".
    ''' </summary>
    Private Sub XPanelCommand1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPanelTryb.Load
        If Me.DesignMode Then Exit Sub
        With Me.XPanelTryb
            .ImageList.Images.Add(modMain.fMain(frmMain.enImagesList.detail))
            .ImageList.Images.Add(modMain.fMain(frmMain.enImagesList.table))
            .ImageList.TransparentColor = Color.Pink
            .Commands.Add("Detale", "details", 1, True, False)
            .Commands.Add("Lista", "list", 2, True, True)
        End With
    End Sub
    Protected WithEvents Manager As Lanlerix.Controls.dsTextBoxManager

    Private Sub MyNew()
        'Initialize tutaj elementow Manager
        Manager = New Lanlerix.Controls.dsTextBoxManager
    End Sub
    Private Sub MyDispose()
        'dispose Manager
        Manager.Dispose()
    End Sub
    ''' <summary>
    ''' Only a true State marks the list for refresh; false leaves ListMustRefresh as it was.
    ''' </summary>
    Public Overridable Sub Manager_ParentRefresh(ByRef State As Boolean) Handles Manager.ParentRefresh
        If State Then ListMustRefresh = True
    End Sub

    Public Overrides ReadOnly Property CurrentID() As Long
        Get
            Try
                Return CType(Manager.ParameterCollection.Item("@id").Value, Long)
            Catch
                Return 0
            End Try
        End Get
    End Property

    ''' <summary>
    ''' In list mode a command first opens the selected grid row through DsGridItemDblCLick, or
    ''' switches to detail when nothing is selected. The base form and the manager then handle it,
    ''' and the panel is locked or unlocked to match the manager's edit mode afterwards.
    ''' </summary>
    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        If Me.ViewMode = enViewMode.List Then
            If Not DsGridList.SelectedItem Is Nothing Then
                Me.DsGridItemDblCLick(DsGridList.SelectedItem)
            Else
                Me.ViewMode = enViewMode.Detail
            End If
        End If
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        Manager.CommandClick(Command, OptionalParameter, Cancel)
        Me.ChangeEditMode(Manager.EditMode)
    End Sub

    ''' <summary>
    ''' Disabling the mode panel while editing stops the view from being switched; when editing
    ''' ends, focus returns to the panel.
    ''' </summary>
    Protected Overridable Sub ChangeEditMode(ByVal EditMode As Boolean)
        If EditMode Then
            XPanelTryb.Enabled = False
        Else
            XPanelTryb.Enabled = True
            XPanelTryb.Select()
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Any exception from the layout code is ignored, so resizing itself never fails.
        Try
            Me.ControlMove()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Both cases set the view mode before running "refresh". Switching to the list is refused with
    ''' a message in Edit mode only; View and any other mode go through.
    ''' </summary>
    Private Sub XPanelCommand1_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelTryb.CommandClick
        Select Case ExecuteName
            Case "details"
                Me.ViewMode = enViewMode.Detail
                Call Me.Execute("refresh")
            Case "list"
                Select Case Manager.CurrentCommandMode
                    Case Lanlerix.Controls.Stale.CommandMode.View
                    Case Lanlerix.Controls.Stale.CommandMode.Edit
                        MsgBox("Niedozwolone w trybie edycji", MsgBoxStyle.Critical, "Uwaga")
                        Exit Sub
                End Select
                Me.ViewMode = enViewMode.List
                Call Me.Execute("refresh")
        End Select
    End Sub

    Protected Enum enViewMode
        Detail
        List
    End Enum

    Protected priv_ViewMode As enViewMode = enViewMode.Detail
    ''' <summary>
    ''' The setter shows the grid only in list mode. It enables only the button for the other mode,
    ''' so the current mode's button stays disabled.
    ''' </summary>
    Protected Overridable Property ViewMode() As enViewMode
        Get
            Return priv_ViewMode
        End Get
        Set(ByVal Value As enViewMode)
            priv_ViewMode = Value
            If priv_ViewMode = enViewMode.Detail Then
                DsGridList.Visible = False
                With Me.XPanelTryb
                    .CaptionText = "Tryb: detale"
                    .Commands(0).Enabled = False
                    .Commands(1).Enabled = True
                End With
            Else
                DsGridList.Visible = True
                With Me.XPanelTryb
                    .CaptionText = "Tryb: lista"
                    .Commands(0).Enabled = True
                    .Commands(1).Enabled = False
                    .BringToFront()
                End With
            End If
        End Set
    End Property

    Private Sub DsGridList_ItemDblClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsGridList.ItemDblClick
        If Not DsGridList.SelectedItem Is Nothing Then Me.DsGridItemDblCLick(DsGridList.SelectedItem)
    End Sub
    ''' <summary>
    ''' The default does nothing; derived forms override it to open the chosen item.
    ''' </summary>
    Protected Overridable Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        'Do Nothing !!!
    End Sub

    ''' <summary>
    ''' Keeps the panel 12 pixels from the right edge and stretches the grid with equal side margins
    ''' and 4 pixels at the bottom, e.g. client width 800 and grid left 8 give width 784. In the
    ''' designer the grid is shrunk to 10x10.
    ''' </summary>
    Private Sub ControlMove()
        XPanelTryb.Left = Me.ClientSize.Width - XPanelTryb.Width - 12
        If Me.DesignMode Then
            DsGridList.Size = New Size(10, 10)
        Else
            DsGridList.Size = New Size(Me.ClientSize.Width - 2 * DsGridList.Left, Me.ClientSize.Height - DsGridList.Top - 4)
        End If
    End Sub
    ''' <summary>
    ''' The throwaway cancel flag is ignored. The key is still passed to the base form after the
    ''' shortcut is handled.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Alt Then
            Dim tmp As Boolean = False
            If e.KeyCode = Keys.D Then
                Call XPanelCommand1_CommandClick("details", tmp)
                e.Handled = True
            ElseIf e.KeyCode = Keys.L Then
                Call XPanelCommand1_CommandClick("list", tmp)
                e.Handled = True
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub
End Class
End Namespace
