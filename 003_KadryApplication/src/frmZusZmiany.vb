Public Class frmZusZmiany

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmZusZmiany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to the last item. That is the extra one when ShowTrybZmian adds it before
        ' showing the form.
        lstWybor.SelectedIndex = lstWybor.Items.Count - 1
    End Sub

    Public ReadOnly Property SelectedIndex() As Integer
        Get
            Return lstWybor.SelectedIndex
        End Get
    End Property

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
