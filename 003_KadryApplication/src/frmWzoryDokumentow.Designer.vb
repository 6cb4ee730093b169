<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWzoryDokumentow
    Inherits Controls.BaseFormFiltr

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DsGrid1 = New Lanlerix.Controls.dsGrid
        Me.SuspendLayout()
        '
        'DsGrid1
        '
        Me.DsGrid1.BackColor = System.Drawing.Color.White
        Me.DsGrid1.Background2Color = True
        Me.DsGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DsGrid1.FullRowSelect = True
        Me.DsGrid1.GridLines = True
        Me.DsGrid1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Me.DsGrid1.InfoLines = CType(0, Byte)
        Me.DsGrid1.InsertLine = Nothing
        Me.DsGrid1.InsertMode = False
        Me.DsGrid1.ItemImageList = Nothing
        Me.DsGrid1.Location = New System.Drawing.Point(6, 36)
        Me.DsGrid1.Name = "DsGrid1"
        Me.DsGrid1.NoRefresh = False
        Me.DsGrid1.SelectedItemColumnIndex = -1
        Me.DsGrid1.SelectedItemIndex = -1
        Me.DsGrid1.Size = New System.Drawing.Size(998, 444)
        Me.DsGrid1.SortedColumnIndex = -1
        Me.DsGrid1.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.DsGrid1.TabIndex = 1
        '
        'frmWzoryDokumentow
        '
        Me.ClientSize = New System.Drawing.Size(1010, 486)
        Me.Controls.Add(Me.DsGrid1)
        Me.Name = "frmWzoryDokumentow"
        Me.Padding = New System.Windows.Forms.Padding(6, 36, 6, 6)
        Me.Text = "Wzory dokumentów"
        Me.Controls.SetChildIndex(Me.DsGrid1, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DsGrid1 As Lanlerix.Controls.dsGrid
End Class
