' Picker dialog over lstSkladniki: the caller passes a DataTable to FillList before showing the
' form. OK, or a double-click, and Cancel set DialogResult and only hide the form, so the caller
' can still read the selected ID and text afterwards.
Imports Lanlerix.Controls.Managers
Public Class frmSlownik

    Dim mngr As ExtendedList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' mngr is created only here, so SelectedValue and SelectedName need FillList to have run
    ''' first.
    ''' </summary>
    Sub FillList(ByVal dt As DataTable)
        mngr = New ExtendedList(lstSkladniki)
        mngr.FillFromDT(dt)
        ' Preselects the first row, so OK with no click returns that row.
        mngr.CurrentIndex = 0
    End Sub

    Private Sub frmZusDictionary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub lstSkladniki_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSkladniki.DoubleClick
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
        Me.DialogResult = DialogResult.OK

        Me.Hide()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
