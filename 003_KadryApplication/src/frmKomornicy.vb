''' <summary>
''' Shows the Komornicy records, filtered by CurrentFiltrKey, in a layout chosen by ViewMode. On
''' "show" or "refresh", Execute gets a short list (Detail mode) or grid data (List mode) from a new
''' CalritixCommon instance and ignores other procedure names. Loading the form fills the Manager,
''' registers the form's controls, sets up the grid and adds one "Wszystkie" filter command.
''' </summary>
Public Class frmKomornicy
    'HEREDA PROPIEDADES

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case enViewMode.Detail
                        Dim KomornikyBiz As New Lanlerix.Kadry.Logic.CalritixCommon
                        FillList(KomornikyBiz.KomornicyListShort(CurrentFiltrKey), False)
                    Case enViewMode.List
                        Dim KomornicyBiz As New Lanlerix.Kadry.Logic.CalritixCommon
                        DsGridList.Fill(KomornicyBiz.KomornicyDataForGrid(CurrentFiltrKey))
                End Select
                Me.lblKryteria.Text = "Komornicy"
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If State = False Then
            ' A false State becomes true only when dsNAZWA has changes, and a true State passes
            ' through unchanged.
            If Me.dsNAZWA.Modified Then
                State = True
            End If
        End If
        'CZY WYWOLUJE ZDARZENIA POTOMKOW ?
        MyBase.Manager_ParentRefresh(State)
    End Sub


    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim KomornikyBiz As New Lanlerix.Kadry.Logic.CalritixCommon
        'LADUJE PARAMETY
        KomornikyBiz.KomornicyFillManager(Manager)
        ' The Manager's parameters are loaded first, then the controls are registered.
        Me.Manager.AddControls(Me)
        KomornikyBiz.KomornicyInitGrid(Me.DsGridList)
        With Me.XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
        End With

    End Sub
End Class
