' A reusable dialog for picking one row. The caller passes a DataTable and a caption to SetData,
' shows the form, then reads SelectedValue and SelectedName from the ExtendedList that wraps
' lstSkladniki. Both buttons only hide the form, so its selection can still be read afterwards.
Imports MagicLibrary
Imports Lanlerix

Public Class frmListSimple
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required for Windows Form Designer support
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#End Region

    Private mngr As Lanlerix.Controls.Managers.ExtendedList

    ''' <summary>
    ''' This must be called before the Selected properties are read, because mngr is created only
    ''' here. Each call builds a new manager, and the first row starts out selected.
    ''' </summary>
    Public Sub SetData(ByVal dt As DataTable, ByVal Caption As String)
        mngr = New Lanlerix.Controls.Managers.ExtendedList(lstSkladniki)
        mngr.FillFromDT(dt)
        mngr.CurrentIndex = 0
        Label1.Text = Caption
    End Sub
    Private Sub lstSkladniki_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkladniki.DoubleClick
        ' A double-click acts as OK.
        cmdOK_Click(Nothing, Nothing)
    End Sub
    Public ReadOnly Property SelectedValue() As String
        Get
            Return mngr.CurrentID
        End Get
    End Property
    Public ReadOnly Property SelectedName() As String
        Get
            Return mngr.CurrentText
        End Get
    End Property
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
