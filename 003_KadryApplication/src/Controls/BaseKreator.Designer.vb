Namespace Controls
Partial Class BaseKreator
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Protected Friend WithEvents cmdNext As System.Windows.Forms.Button
    Protected Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Protected Friend WithEvents cmdBack As System.Windows.Forms.Button
    Protected Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Protected Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Protected Friend WithEvents lblInfoMsg As System.Windows.Forms.Label
    Protected Friend WithEvents lblHeaderMessage As System.Windows.Forms.Label
    Protected Friend WithEvents panelHeader As System.Windows.Forms.Panel
    Protected Friend WithEvents lblStep As System.Windows.Forms.Label
    Protected Friend WithEvents chkShow1 As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdAnuluj = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.PanelInfo = New System.Windows.Forms.Panel
        Me.lblInfoMsg = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.panelHeader = New System.Windows.Forms.Panel
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblHeaderMessage = New System.Windows.Forms.Label
        Me.chkShow1 = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.panelHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdBack, Me.cmdAnuluj, Me.cmdNext})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 334)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(628, 40)
        Me.Panel1.TabIndex = 0
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.Enabled = False
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBack.Location = New System.Drawing.Point(264, 6)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(116, 25)
        Me.cmdBack.TabIndex = 2
        Me.cmdBack.Text = "< Wstecz"
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAnuluj.Location = New System.Drawing.Point(516, 6)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(108, 25)
        Me.cmdAnuluj.TabIndex = 1
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'cmdNext
        '
        Me.cmdNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNext.Location = New System.Drawing.Point(388, 6)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(116, 25)
        Me.cmdNext.TabIndex = 0
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.White
        Me.PanelInfo.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblInfoMsg, Me.PictureBox2})
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelInfo.Location = New System.Drawing.Point(0, 266)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(628, 68)
        Me.PanelInfo.TabIndex = 8
        Me.PanelInfo.Visible = False
        '
        'lblInfoMsg
        '
        Me.lblInfoMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblInfoMsg.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfoMsg.Location = New System.Drawing.Point(56, 6)
        Me.lblInfoMsg.Name = "lblInfoMsg"
        Me.lblInfoMsg.Size = New System.Drawing.Size(568, 58)
        Me.lblInfoMsg.TabIndex = 1
        Me.lblInfoMsg.Text = "Label1"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'panelHeader
        '
        Me.panelHeader.BackColor = System.Drawing.Color.White
        Me.panelHeader.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblStep, Me.lblHeaderMessage})
        Me.panelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelHeader.Name = "panelHeader"
        Me.panelHeader.Size = New System.Drawing.Size(628, 52)
        Me.panelHeader.TabIndex = 9
        Me.panelHeader.Visible = False
        '
        'lblStep
        '
        Me.lblStep.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStep.Location = New System.Drawing.Point(16, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(508, 20)
        Me.lblStep.TabIndex = 8
        Me.lblStep.Text = "Label1"
        '
        'lblHeaderMessage
        '
        Me.lblHeaderMessage.Location = New System.Drawing.Point(40, 28)
        Me.lblHeaderMessage.Name = "lblHeaderMessage"
        Me.lblHeaderMessage.Size = New System.Drawing.Size(484, 20)
        Me.lblHeaderMessage.TabIndex = 7
        Me.lblHeaderMessage.Text = "Label1"
        '
        'chkShow1
        '
        Me.chkShow1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShow1.Location = New System.Drawing.Point(120, 304)
        Me.chkShow1.Name = "chkShow1"
        Me.chkShow1.Size = New System.Drawing.Size(320, 16)
        Me.chkShow1.TabIndex = 10
        Me.chkShow1.Text = "Następnym razem nie pokazuj tego kroku (ekran z opisem)"
        '
        'BaseKreator
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(628, 374)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkShow1, Me.panelHeader, Me.PanelInfo, Me.Panel1})
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 225)
        Me.Name = "BaseKreator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kreator"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.PanelInfo.ResumeLayout(False)
        Me.panelHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
