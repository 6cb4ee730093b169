Namespace Controls
Partial Class dsGrid
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents picDetail As dsGridPictureBox
    Friend WithEvents picHeader As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.picHeader = New System.Windows.Forms.PictureBox
        Me.picDetail = New dsGridPictureBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.VScrollBar1, Me.HScrollBar1, Me.picHeader, Me.picDetail})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(712, 368)
        Me.Panel1.TabIndex = 16
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.VScrollBar1.Location = New System.Drawing.Point(696, 0)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 352)
        Me.VScrollBar1.TabIndex = 19
        Me.VScrollBar1.Visible = False
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 352)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(712, 16)
        Me.HScrollBar1.TabIndex = 18
        Me.HScrollBar1.Visible = False
        '
        'picHeader
        '
        Me.picHeader.Location = New System.Drawing.Point(16, 32)
        Me.picHeader.Name = "picHeader"
        Me.picHeader.Size = New System.Drawing.Size(344, 24)
        Me.picHeader.TabIndex = 16
        Me.picHeader.TabStop = False
        Me.picHeader.Visible = True
        '
        'picDetail
        '
        Me.picDetail.Location = New System.Drawing.Point(8, 72)
        Me.picDetail.Name = "picDetail"
        Me.picDetail.Size = New System.Drawing.Size(344, 24)
        Me.picDetail.TabIndex = 17
        Me.picDetail.TabStop = False
        '
        'dsGrid
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1})
        Me.Name = "dsGrid"
        Me.Size = New System.Drawing.Size(712, 368)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
