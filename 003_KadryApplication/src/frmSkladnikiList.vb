''' <summary>
''' Selection dialog built around the SkladnikiWybor1 control, which is sent the "show" command with
''' no arguments when the form loads. A double-click in the control does the same as OK. OK and
''' Cancel both set DialogResult and then only hide the form. The caller therefore reads
''' SelectedValue (the control's CurrentID as a string) and SelectedName after the dialog returns.
''' </summary>
Public Class frmSkladnikiList

    Private Sub frmZusDictionary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SkladnikiWybor1.Execute("show", New String() {})
    End Sub

    Private Sub SkladnikiWybor1_DoubleClick(ByVal sender As Object, ByVal ID As Long) Handles SkladnikiWybor1.SklDblClick
        cmdOK_Click(Nothing, Nothing)
    End Sub

    Public ReadOnly Property SelectedValue() As String
        Get
            Return CStr(SkladnikiWybor1.CurrentID)
        End Get
    End Property

    Public ReadOnly Property SelectedName() As String
        Get
            Return Me.SkladnikiWybor1.CurrentName
        End Get
    End Property
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = DialogResult.OK

        Me.Hide()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
