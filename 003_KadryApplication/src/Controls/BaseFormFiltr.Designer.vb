Namespace Controls
Partial Class BaseFormFiltr

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents XPanelFiltr As Lanlerix.Controls.XPanelCommand
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.XPanelFiltr = New Lanlerix.Controls.XPanelCommand
        Me.SuspendLayout()
        '
        'XPanelFiltr
        '
        Me.XPanelFiltr.Animated = False
        Me.XPanelFiltr.AutoCollapse = True
        Me.XPanelFiltr.AutoExpand = True
        Me.XPanelFiltr.BackColor = System.Drawing.Color.Transparent
        Me.XPanelFiltr.CanToggle = True
        Me.XPanelFiltr.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XPanelFiltr.CaptionLeftColor = System.Drawing.Color.PowderBlue
        Me.XPanelFiltr.CaptionRightColor = System.Drawing.Color.PowderBlue
        Me.XPanelFiltr.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelFiltr.CaptionText = "Filtr"
        Me.XPanelFiltr.CaptionTextColor = System.Drawing.Color.DarkBlue
        Me.XPanelFiltr.CaptionHeight = 22
        Me.XPanelFiltr.DockPadding.Top = 22
        Me.XPanelFiltr.ExpandAtLoad = False
        Me.XPanelFiltr.Location = New System.Drawing.Point(650, 13)
        Me.XPanelFiltr.Name = "XPanelFiltr"
        Me.XPanelFiltr.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelFiltr.PaneOutlineColor = System.Drawing.Color.PowderBlue
        Me.XPanelFiltr.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelFiltr.ShowTooltips = True
        Me.XPanelFiltr.Size = New System.Drawing.Size(200, 22)
        Me.XPanelFiltr.TabIndex = 8
        Me.XPanelFiltr.TooltipText = Nothing
        Me.XPanelFiltr.WaterMark = Nothing
        Me.XPanelFiltr.WaterMarkSize = 1
        '
        'BaseFormFiltr
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(604, 486)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.XPanelFiltr})
        Me.Name = "BaseFormFiltr"
        Me.Text = "BaseFormFiltr"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
