Option Strict Off
Option Explicit On
Public Class frmMessage
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal Message As String)
        MyBase.New()
        InitializeComponent()
        ShowMessage(Message)
    End Sub

    ''' <summary>
    ''' An empty message does nothing. Otherwise the form is shown and the bar reset to 0, though
    ''' the previous percent text stays.
    ''' </summary>
    Public Sub ShowMessage(ByVal Message As String)
        If Message = "" Then Exit Sub
        If Not Me.Visible = True Then
            Me.Show()
            Me.Refresh()
        End If
        Label1.Text = Message
        Label1.Refresh()
        ShowStatus(0)

    End Sub

    ''' <summary>Mono ignores Close while another form that is modal is the active one (the main window
    ''' itself is shown modal), so the window is closed by disposing it, for every caller.</summary>
    Public Shadows Sub Close()
        Dispose()
    End Sub

    Public Sub ShowMessage(ByVal Message As String, ByVal StatusPercent As Integer)
        ShowMessage(Message)
        ShowStatus(StatusPercent)
    End Sub

    ''' <summary>
    ''' Only values above Maximum are clamped; Percent must be at least Minimum.
    ''' </summary>
    Public Sub ShowStatus(ByVal Percent As Integer)
        If Percent > ProgressBar1.Maximum Then
            Percent = ProgressBar1.Maximum
        End If
        ProgressBar1.Value = Percent
        If Percent > 0 Then
            lblPercent.Text = Percent & " %"
            lblPercent.Refresh()
        End If
        If ProgressBar1.Visible = False Then
            ProgressBar1.Visible = True
        Else
            ProgressBar1.Refresh()
        End If


    End Sub

End Class
