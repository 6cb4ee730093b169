' Shows the rows for the employee currently selected on fMain. On load, Kadry configures Manager
' and the form's controls are added to it; Execute then reloads the rows for that employee.
Imports Lanlerix.Common.Xml
Imports Lanlerix.Kadry.Logic
Public Class frmPracWojsko
    Inherits KadryApplication.Controls.BaseFormList

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                With Manager
                    ' The @id parameter is set before CommandClick so that the Show command reads
                    ' the current selection's ID.
                    .ParameterCollection("@id").Value = fMain.PracownicyWybor1.CurrentID
                    .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                End With
                ' The caption is built from the selector's visible text, prefixed with "Dla: ".
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Only Edit is permitted; every other operation returns False.
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Private Sub frmPracDane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XPanelTryb.Visible = False
        Dim dict As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim kad As New Kadry
        kad.WojskoFillManager(Manager)
        Manager.AddControls(Me)
    End Sub

End Class
