' Shows set-document links either as a detail list or as a grid, depending on ViewMode, with data
' from Kadry filtered by CurrentFiltrKey. On load, Kadry sets up the Manager and grid, one
' "Wszystkie" filter is added, and both pickers are filled; "refresh" also reloads the pickers,
' while "show" reloads only the data.
Imports Lanlerix
Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic
Imports KadryApplication.Controls

Public Class frmMD_DokumentyZestawy
    Inherits BaseFormSplit

#Region "Deklaracje"
    Dim KL As New Kadry
#End Region

#Region "Odświezanie formatki"
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)

        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case enViewMode.Detail : FillList(KL.MD_ZestawydokumentyListShort(CurrentFiltrKey), False)
                    Case enViewMode.List : DsGridList.Fill(KL.MD_ZestawydokumentyDataForGrid(CurrentFiltrKey))
                End Select
                lblKryteria.Text = "Zestawy - dokumenty"
        End Select

        ' Only "refresh" reloads the pickers, and each one's Items is cleared before SetData is
        ' called again.
        Select Case ProcedureName
            Case "refresh"
                Me.dsname1.Items.Clear()
                Me.dsname1.SetData(KL.MD_zestawyListShort(0), False)
                Me.Dsname2.Items.Clear()
                Me.Dsname2.SetData(KL.MD_dokumentyListShort(0), False)
        End Select

    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)

        ' State changes only from False to True, when either picker is modified; a State that is
        ' already True passes through unchanged.
        If State = False AndAlso (Me.dsname1.Modified Or Me.Dsname2.Modified) Then State = True

        MyBase.Manager_ParentRefresh(State)

    End Sub
#End Region

#Region "Formatka"
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        KL.MD_ZestawydokumentyFillManager(Manager)
        Manager.AddControls(Me)
        KL.MD_ZestawydokumentyInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
        End With

        Me.dsname1.SetData(KL.MD_zestawyListShort(0), False)
        Me.Dsname2.SetData(KL.MD_dokumentyListShort(0), False)

    End Sub

#End Region

End Class
