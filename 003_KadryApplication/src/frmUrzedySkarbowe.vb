''' <summary>
''' Shows records either as a short list (detail view) or as a grid (list view), loading both from
''' CalritixCommon with the numeric key of the selected filter command. The Load handler sets up the
''' manager, the grid and the two filter commands. The code field's button opens a dictionary that
''' fills both the code and the name fields.
''' </summary>
Public Class frmUrzedySkarbowe
    Inherits KadryApplication.Controls.BaseFormSplit

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)

        If EditMode Then
            ' In edit mode, input starts at the code field.
            dsKodUrzedupit.Focus()
        End If

    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        Dim biz As New Lanlerix.Kadry.Logic.CalritixCommon
                        ' CurrentFiltrKey is one of the command keys added in Load ("0" or "1"),
                        ' so CInt turns it into 0 or 1.
                        Me.FillList(biz.UrzedySkarboweListShort(CInt(CurrentFiltrKey)), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Dim biz As New Lanlerix.Kadry.Logic.CalritixCommon
                        Me.DsGridList.Fill(biz.UrzedySkarboweDataForGrid(CInt(CurrentFiltrKey)))
                End Select

                Me.lblKryteria.Text = "Urzędy skarbowe"
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If State = False Then
            ' Only ever raises State to True, when the name field changed; a True passed in stays
            ' True.
            If Me.dsNAZWA.Modified = True Then State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim biz As New Lanlerix.Kadry.Logic.CalritixCommon
        biz.UrzedySkarboweFillManager(Me.Manager)
        ' The manager is filled by the business layer before the form's controls are registered
        ' with it.
        Me.Manager.AddControls(Me)
        biz.UrzedySkarboweInitGrid(Me.DsGridList)

        With Me.XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Brak kodu US dla prac.", "1", 0, True, True)
        End With
    End Sub

    Private Sub dsKodUrzedupit_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsKodUrzedupit.CommandUp
        Dim frmDic As New frmZusDictionary
        frmDic.ZusFileName = CurrentDirectory() & "KodyUrzedowSkarbowych.xml"
        frmDic.ShowDictionary("kodyus", "")
        ' The name field takes the dictionary's description label text, not a separate value.
        dsKodUrzedupit.Value = frmDic.KodZUS
        dsNAZWA.Value = frmDic.lblOpis.Text
        frmDic.Close()
    End Sub

End Class
