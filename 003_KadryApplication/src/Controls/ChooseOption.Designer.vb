Namespace Controls
Partial Class ChooseOption
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ucChoose As Lanlerix.Controls.XPanelCommand

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ucChoose = New Lanlerix.Controls.XPanelCommand
        Me.SuspendLayout()
        '
        'ucChoose
        '
        Me.ucChoose.BackColor = System.Drawing.Color.Transparent
        Me.ucChoose.PaneBottomRightColor = System.Drawing.Color.White
        Me.ucChoose.PaneTopLeftColor = System.Drawing.Color.White
        Me.ucChoose.PaneOutlineColor = System.Drawing.Color.CornflowerBlue
        Me.ucChoose.CanToggle = True
        Me.ucChoose.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ucChoose.CaptionHeight = 0
        Me.ucChoose.CaptionLeftColor = System.Drawing.Color.White
        Me.ucChoose.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ucChoose.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Flat
        Me.ucChoose.CaptionText = "Xpanel"
        Me.ucChoose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucChoose.DockPadding.Top = 25
        Me.ucChoose.Location = New System.Drawing.Point(20, 20)
        Me.ucChoose.Name = "ucChoose"
        Me.ucChoose.ShowTooltips = False
        Me.ucChoose.Size = New System.Drawing.Size(454, 246)
        Me.ucChoose.TabIndex = 0
        Me.ucChoose.TooltipText = Nothing
        Me.ucChoose.WaterMark = Nothing
        Me.ucChoose.WaterMarkSize = 1
        '
        'ChooseOption
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(494, 286)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ucChoose})
        Me.DockPadding.All = 20
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChooseOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokonaj wyboru opcji ..."
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
