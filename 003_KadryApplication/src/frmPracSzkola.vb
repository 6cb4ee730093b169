' Shows school records for the employee chosen in the main form's employee picker. On load it
' fills the school-type and education dropdowns from the dictionary file, lets the Kadry logic set
' up Manager, and binds the form's controls to it. A "show" or "refresh" call passes the chosen
' employee's id to Manager and runs Show.
Imports Lanlerix.Controls
Imports Lanlerix.Common.Xml
Imports Lanlerix.Kadry.Logic

Public Class frmPracSzkola
    Inherits KadryApplication.Controls.BaseFormList

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                With Manager
                    ' The id is read from the picker on each call, so a refresh picks up a change
                    ' of employee.
                    .ParameterCollection("@id").Value = fMain.PracownicyWybor1.CurrentID
                    .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                End With
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Select Case Operation
                ' Only Edit is allowed; every other operation returns False.
                Case Lanlerix.Controls.Stale.Allow.Edit : Return True
                Case Else : Return False
            End Select
        End Get
    End Property

    Private Sub frmPracDane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim slownik As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        dsSZK_TYP_ID.SetData(slownik.GetDictionaryTable("szkola.typ", "string"), False)
        dsSZK_WYKSZTALCENIE_ID.SetData(slownik.GetDictionaryTable("wyksztalcenie", "string"), False)

        Dim K As New Lanlerix.Kadry.Logic.Kadry()
        K.SzkolaFillManager(Manager)
        Manager.AddControls(Me)
        Me.XPanelTryb.Visible = False
    End Sub

    Private Sub dsSZK_TYP_ID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsSZK_TYP_ID.Leave
        Dim o As Integer
        ' Type 1 gives 6, and types 2, 3 and 4 all give 4. Any value outside 0 to 5 leaves o at
        ' its default of 0, so the period is set to 0.
        Select Case dsSZK_TYP_ID.Value
            Case Is = 0
                o = 8
            Case Is = 1
                o = 6
            Case 2, 3
                o = 4
            Case Is = 4
                o = 4
            Case Is = 5
                o = 3
        End Select
        dsSZK_OKRES.Value = o
    End Sub

End Class
