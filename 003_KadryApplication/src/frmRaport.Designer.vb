<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRaport
    Inherits KadryApplication.Controls.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DsGrid1 As Lanlerix.Controls.dsGrid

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
        Me.DsGrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DsGrid1.FullRowSelect = True
        Me.DsGrid1.GridLines = True
        Me.DsGrid1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Me.DsGrid1.ItemImageList = Nothing
        Me.DsGrid1.Location = New System.Drawing.Point(6, 34)
        Me.DsGrid1.Name = "DsGrid1"
        Me.DsGrid1.NoRefresh = False
        Me.DsGrid1.SelectedItemColumnIndex = -1
        Me.DsGrid1.SelectedItemIndex = -1
        Me.DsGrid1.Size = New System.Drawing.Size(616, 224)
        Me.DsGrid1.SortedColumnIndex = -1
        Me.DsGrid1.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.DsGrid1.TabIndex = 0
        '
        'frmRaport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(632, 302)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DsGrid1})
        Me.Name = "frmRaport"
        Me.Text = "Raport"
        Me.ResumeLayout(False)

    End Sub

End Class
