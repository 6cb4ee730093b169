<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToDoHelp
    Inherits KadryApplication.Controls.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents XPanelCommand1 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents lblOpis As System.Windows.Forms.Label
    Friend WithEvents lblPomoc As System.Windows.Forms.Label
    Friend WithEvents XPanelCommand2 As Lanlerix.Controls.XPanelCommand

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.XPanelCommand1 = New Lanlerix.Controls.XPanelCommand
        Me.lblOpis = New System.Windows.Forms.Label
        Me.lblPomoc = New System.Windows.Forms.Label
        Me.XPanelCommand2 = New Lanlerix.Controls.XPanelCommand
        Me.chkTestDat = New System.Windows.Forms.CheckBox
        Me.XPanelCommand3 = New Lanlerix.Controls.XPanelCommand
        Me.chkTestDat2 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'XPanelCommand1
        '
        Me.XPanelCommand1.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand1.CanToggle = False
        Me.XPanelCommand1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand1.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand1.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand1.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand1.CaptionText = "Polecenia"
        Me.XPanelCommand1.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand1.CurrentIndex = 0
        Me.XPanelCommand1.ExpandAtLoad = True
        Me.XPanelCommand1.Location = New System.Drawing.Point(16, 64)
        Me.XPanelCommand1.Name = "XPanelCommand1"
        Me.XPanelCommand1.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand1.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand1.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand1.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand1.ShowTooltips = True
        Me.XPanelCommand1.Size = New System.Drawing.Size(429, 33)
        Me.XPanelCommand1.TabIndex = 1
        Me.XPanelCommand1.TooltipText = Nothing
        Me.XPanelCommand1.WaterMark = Nothing
        Me.XPanelCommand1.WaterMarkSize = CType(1, Byte)
        '
        'lblOpis
        '
        Me.lblOpis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblOpis.Location = New System.Drawing.Point(16, 40)
        Me.lblOpis.Name = "lblOpis"
        Me.lblOpis.Size = New System.Drawing.Size(704, 24)
        Me.lblOpis.TabIndex = 2
        Me.lblOpis.Text = "Wprowadzono nową firmę."
        '
        'lblPomoc
        '
        Me.lblPomoc.Location = New System.Drawing.Point(488, 88)
        Me.lblPomoc.Name = "lblPomoc"
        Me.lblPomoc.Size = New System.Drawing.Size(304, 264)
        Me.lblPomoc.TabIndex = 3
        '
        'XPanelCommand2
        '
        Me.XPanelCommand2.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand2.CanToggle = False
        Me.XPanelCommand2.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand2.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand2.CaptionText = "W przyszłym miesiącu kończy się ważność:"
        Me.XPanelCommand2.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand2.CurrentIndex = 0
        Me.XPanelCommand2.ExpandAtLoad = True
        Me.XPanelCommand2.Location = New System.Drawing.Point(16, 228)
        Me.XPanelCommand2.Name = "XPanelCommand2"
        Me.XPanelCommand2.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand2.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand2.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand2.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand2.ShowTooltips = True
        Me.XPanelCommand2.Size = New System.Drawing.Size(429, 33)
        Me.XPanelCommand2.TabIndex = 4
        Me.XPanelCommand2.TooltipText = Nothing
        Me.XPanelCommand2.Visible = False
        Me.XPanelCommand2.WaterMark = Nothing
        Me.XPanelCommand2.WaterMarkSize = CType(1, Byte)
        '
        'chkTestDat
        '
        Me.chkTestDat.Location = New System.Drawing.Point(12, 490)
        Me.chkTestDat.Name = "chkTestDat"
        Me.chkTestDat.Size = New System.Drawing.Size(224, 16)
        Me.chkTestDat.TabIndex = 5
        Me.chkTestDat.Text = "Sprawdzać podczas otwierania firmy"
        Me.chkTestDat.Visible = False
        '
        'XPanelCommand3
        '
        Me.XPanelCommand3.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand3.CanToggle = False
        Me.XPanelCommand3.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand3.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand3.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand3.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand3.CaptionText = "W aktualnym miesiącu ..."
        Me.XPanelCommand3.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand3.CurrentIndex = 0
        Me.XPanelCommand3.ExpandAtLoad = True
        Me.XPanelCommand3.Location = New System.Drawing.Point(460, 228)
        Me.XPanelCommand3.Name = "XPanelCommand3"
        Me.XPanelCommand3.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand3.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand3.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand3.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand3.ShowTooltips = True
        Me.XPanelCommand3.Size = New System.Drawing.Size(349, 33)
        Me.XPanelCommand3.TabIndex = 6
        Me.XPanelCommand3.TooltipText = Nothing
        Me.XPanelCommand3.Visible = False
        Me.XPanelCommand3.WaterMark = Nothing
        Me.XPanelCommand3.WaterMarkSize = CType(1, Byte)
        '
        'chkTestDat2
        '
        Me.chkTestDat2.Location = New System.Drawing.Point(12, 575)
        Me.chkTestDat2.Name = "chkTestDat2"
        Me.chkTestDat2.Size = New System.Drawing.Size(650, 24)
        Me.chkTestDat2.TabIndex = 7
        Me.chkTestDat2.Text = "Obliczać staż i sprawdzać podczas otwierania firmy (jeśli zaznaczono pierwszą opcj" & _
            "ę)"
        Me.chkTestDat2.Visible = False
        '
        'frmToDoHelp
        '
        Me.ClientSize = New System.Drawing.Size(826, 544)
        Me.Controls.Add(Me.chkTestDat2)
        Me.Controls.Add(Me.XPanelCommand3)
        Me.Controls.Add(Me.chkTestDat)
        Me.Controls.Add(Me.XPanelCommand2)
        Me.Controls.Add(Me.lblOpis)
        Me.Controls.Add(Me.XPanelCommand1)
        Me.Controls.Add(Me.lblPomoc)
        Me.Name = "frmToDoHelp"
        Me.Text = "Szybka pomoc"
        Me.Controls.SetChildIndex(Me.lblPomoc, 0)
        Me.Controls.SetChildIndex(Me.XPanelCommand1, 0)
        Me.Controls.SetChildIndex(Me.lblOpis, 0)
        Me.Controls.SetChildIndex(Me.XPanelCommand2, 0)
        Me.Controls.SetChildIndex(Me.chkTestDat, 0)
        Me.Controls.SetChildIndex(Me.XPanelCommand3, 0)
        Me.Controls.SetChildIndex(Me.chkTestDat2, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XPanelCommand3 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents chkTestDat2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTestDat As System.Windows.Forms.CheckBox
End Class
