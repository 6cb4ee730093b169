' Shows a command panel that Fill loads from a section of an XML file; clicking a command stores
' its name in SelectedKey and hides the control.
Imports Lanlerix.Controls

Namespace Controls
Public Class ChooseOption
    Public SelectedKey As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub Fill(ByVal XmlFIleName As String, ByVal Section As String)
        Dim mcha As New Lanlerix.Controls.Managers.XPanelCommandManager
        mcha.PanelShowSection(Me.ucChoose, XmlFIleName, Section)
    End Sub

    Private Sub ucChoose_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles ucChoose.CommandClick
        SelectedKey = ExecuteName
        Me.Hide()
    End Sub
End Class
End Namespace
