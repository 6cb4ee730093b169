' List form with a filter panel, XPanelFiltr, whose selected view is stored per form in
' KadrySettings.xml under category "Forms" and key FormName & ".widok". OnLoad restores the index
' and OnClosing saves it, so FormName must already be set for each form to get its own key. A
' click on the panel goes to XpanelFiltrClick, which updates the caption and calls
' Execute("refresh"). Alt+PageDown and Alt+PageUp step the index, and OnResize keeps the panel to
' the left of XPanelTryb.
Imports Lanlerix.Controls
Imports Lanlerix.Common.Xml
Imports Lanlerix.Controls.Stale
Imports System.ComponentModel

Namespace Controls
Public Class BaseFormFiltr
    Inherits BaseFormList
    Const Category As String = "Forms"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Filtry "
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Dim Vars As New VariableInFile("KadrySettings.xml")
        Try
            ' A missing value gives the default 0. Any read or conversion failure also falls back
            ' to the first view.
            XPanelFiltr.CurrentIndex = CInt(Vars.GetVariable(Category, Me.FormName & ".widok", 0))
        Catch ex As Exception
            XPanelFiltr.CurrentIndex = 0
        End Try
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

        Dim Vars As New VariableInFile("KadrySettings.xml")
        Try
            ' The base closing logic runs first. The settings file is closed in Finally even when
            ' saving fails.
            Vars.SetVariable(Category, Me.FormName & ".widok", XPanelFiltr.CurrentIndex)
        Catch ex As Exception
            MsgBox("Bład podczas próby zapisu konfiguracji: " & Me.FormName & ".widok", MsgBoxStyle.Critical)
        Finally
            Vars.Close()
        End Try
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)

        ' jeżeli formatka jest w trybie designer'a, funckjonalność jest niepotrzebna
        If Me.DesignMode Then Exit Sub

        Try
            ' With a client width of 1000, XPanelTryb 200 wide and XPanelFiltr 150 wide, the
            ' panel's Left is 1000 - 200 - 12 - 150 - 5 = 633.
            XPanelFiltr.Left = ClientSize.Width - XPanelTryb.Width - 12 - XPanelFiltr.Width - 5
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Zmiana filtra
    ''' </summary>
    Private Sub XPanelFiltr_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelFiltr.CommandClick
        Call XpanelFiltrClick(ExecuteName, Cancel)
    End Sub
    Protected Overridable Sub XpanelFiltrClick(ByVal ExecuteName As String, ByRef Cancel As Boolean)
        ' The caption changes only when the click was not cancelled.
        If Not Cancel Then XPanelFiltr.CaptionText = "Widok: " & XPanelFiltr.CurrentName
        Execute("refresh")
    End Sub
    Protected Overrides Property ViewMode() As enViewMode
        Get
            Return MyBase.ViewMode
        End Get
        Set(ByVal Value As enViewMode)
            MyBase.ViewMode = Value
            ' The panel is brought to the front after each view mode change so it stays above
            ' sibling controls.
            XPanelFiltr.BringToFront()
        End Set
    End Property

    ''' <summary>
    ''' Klucz do aktualnego filtra
    ''' </summary>
    Protected ReadOnly Property CurrentFiltrKey() As String
        Get
            ' With no current selection, the key is the first command's ExecuteText, so the panel
            ' needs at least one command.
            Select Case XPanelFiltr.CurrentExecuteName
                Case ""
                    Return XPanelFiltr.Commands(0).ExecuteText
                Case Else
                    Return XPanelFiltr.CurrentExecuteName
            End Select
        End Get
    End Property
#End Region

#Region " Obsługa klawiatury "
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Alt Then
            Dim Refresh As Boolean = False
            Select Case e.KeyCode
                Case Keys.PageDown
                    ' Alt+PageDown moves to the next view and Alt+PageUp to the previous one.
                    ' Other keys pass through untouched.
                    XPanelFiltr.CurrentIndex += 1
                    e.Handled = True
                Case Keys.PageUp
                    XPanelFiltr.CurrentIndex -= 1
                    e.Handled = True
            End Select
        End If
        ' Base key handling runs afterwards and sees Handled already set for these two keys.
        MyBase.OnKeyDown(e)
    End Sub
#End Region

End Class
End Namespace
