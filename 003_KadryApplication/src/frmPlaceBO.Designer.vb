Partial Class frmPlaceBO
    Inherits KadryApplication.Controls.BaseFormFiltr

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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SkladnikiWybor1 As KadryApplication.Controls.SkladnikiWybor
    Friend WithEvents lstWybrane As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents XPanelCommand2 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.XPanelCommand2 = New Lanlerix.Controls.XPanelCommand
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstWybrane = New System.Windows.Forms.ListBox
        Me.SkladnikiWybor1 = New KadryApplication.Controls.SkladnikiWybor
        Me.Label3 = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1})
        Me.TabControl1.Location = New System.Drawing.Point(8, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(860, 368)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.XPanelCommand2, Me.btnDel, Me.btnAdd, Me.Label2, Me.Label1, Me.lstWybrane, Me.SkladnikiWybor1})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(852, 342)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Definiowanie"
        '
        'XPanelCommand2
        '
        Me.XPanelCommand2.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand2.CanToggle = False
        Me.XPanelCommand2.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand2.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand2.CaptionText = "Polecenia"
        Me.XPanelCommand2.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand2.CurrentIndex = 0
        Me.XPanelCommand2.DockPadding.Top = 25
        Me.XPanelCommand2.ExpandAtLoad = True
        Me.XPanelCommand2.Location = New System.Drawing.Point(592, 32)
        Me.XPanelCommand2.Name = "XPanelCommand2"
        Me.XPanelCommand2.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand2.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand2.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand2.ShowTooltips = True
        Me.XPanelCommand2.Size = New System.Drawing.Size(160, 33)
        Me.XPanelCommand2.TabIndex = 21
        Me.XPanelCommand2.TooltipText = Nothing
        Me.XPanelCommand2.WaterMark = Nothing
        Me.XPanelCommand2.WaterMarkSize = 1
        '
        'btnDel
        '
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDel.Location = New System.Drawing.Point(276, 152)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(28, 28)
        Me.btnDel.TabIndex = 5
        Me.btnDel.Text = ">>"
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(276, 120)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(28, 28)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "<<"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(312, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Składniki dostępne:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Składniki wybrane:"
        '
        'lstWybrane
        '
        Me.lstWybrane.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstWybrane.Location = New System.Drawing.Point(12, 28)
        Me.lstWybrane.Name = "lstWybrane"
        Me.lstWybrane.Size = New System.Drawing.Size(256, 303)
        Me.lstWybrane.TabIndex = 1
        '
        'SkladnikiWybor1
        '
        Me.SkladnikiWybor1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SkladnikiWybor1.CurrentGroupID = -1
        Me.SkladnikiWybor1.CurrentID = -1
        Me.SkladnikiWybor1.Location = New System.Drawing.Point(312, 32)
        Me.SkladnikiWybor1.Name = "SkladnikiWybor1"
        Me.SkladnikiWybor1.Size = New System.Drawing.Size(264, 296)
        Me.SkladnikiWybor1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(324, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Kryteria okresu:"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'frmPlaceBO
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(898, 436)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.TabControl1})
        Me.Name = "frmPlaceBO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bilans otwarcia"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
