' Lists and guards the groups of pay components on a split list/detail form. Execute reloads
' either view using the current filter key, and CommandClick blocks editing or deleting the first
' fifteen ids and deleting groups that still contain components before passing control to the base
' form.
Imports Lanlerix.Kadry.Logic

Public Class frmPlaceGrupySkl
    Inherits KadryApplication.Controls.BaseFormSplit

    ''' <summary>
    ''' Detail view fills the short list, and list view fills DsGridList. Both views filter by
    ''' CurrentFiltrKey cast to Integer, which takes the "0", "1" or "2" keys added to XPanelFiltr
    ''' on load.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Dim k As Place
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        k = New Place
                        FillList(k.GrupySklListShort(CType(CurrentFiltrKey, Integer)), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        k = New Place
                        DsGridList.Fill(k.GrupySklDataForGrid(CType(CurrentFiltrKey, Integer)))
                End Select
                lblKryteria.Text = "Grupy składników"
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If Not State Then
            ' A modified dsname field forces State to True before the base refresh runs. A State
            ' that is already True is passed on unchanged.
            If dsname.Modified Then State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Edit, Lanlerix.Controls.Stale.CommandType.Delete
                ' Ids below 16 are refused for both Edit and Delete with a message, and Cancel
                ' stops the base command.
                If Manager.ParameterCollection("@id").Value < 16 Then
                    MsgBox("Operacja niedozwolona", MsgBoxStyle.Information, "Składnik systemowy")
                    Cancel = True
                    Exit Sub
                End If
        End Select

        Dim Obj As Place = New Place
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Delete
                ' Delete is also refused while GrupaSklPusta reports that the group is not empty.
                If Not Obj.GrupaSklPusta(CType(Manager.ParameterCollection("@id").Value, Long)) Then
                    MsgBox("Operacja niedozwolona - grupa zawiera składniki", MsgBoxStyle.Information, "Operacja niedozwolona")
                    Cancel = True
                    Exit Sub
                End If
        End Select
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Obj As Place = New Place

        ' The manager is filled before AddControls binds it to this form's controls.
        Obj.GrupySklFillManager(Manager)
        Manager.AddControls(Me)

        Obj.GrupySklInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Systemowe", "1", 0, True, True)
            .Commands.Add("Własne", "2", 0, True, True)
        End With
    End Sub
End Class
