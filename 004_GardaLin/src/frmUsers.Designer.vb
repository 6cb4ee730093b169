<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmUsers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents XPanelCommand1 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents dsNAZWISKO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblIMIE2 As System.Windows.Forms.Label
    Friend WithEvents lblNAZWISKO As System.Windows.Forms.Label
    Friend WithEvents dsIMIE1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblIMIE1 As System.Windows.Forms.Label
    Friend WithEvents lblNAZWISKOPAN As System.Windows.Forms.Label
    Friend WithEvents ddPSWD As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsLogin As Lanlerix.Controls.dsTextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkView As System.Windows.Forms.CheckBox
    Friend WithEvents lblView As System.Windows.Forms.Label
    Friend WithEvents lblAdd As System.Windows.Forms.Label
    Friend WithEvents lblEdit As System.Windows.Forms.Label
    Friend WithEvents lblDelete As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents chkAdd As System.Windows.Forms.CheckBox
    Friend WithEvents chkEdit As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelete As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstUsers = New System.Windows.Forms.ListBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dsNAZWISKO = New Lanlerix.Controls.dsTextBox
        Me.ddPSWD = New Lanlerix.Controls.dsTextBox
        Me.dsLogin = New Lanlerix.Controls.dsTextBox
        Me.lblIMIE2 = New System.Windows.Forms.Label
        Me.lblNAZWISKO = New System.Windows.Forms.Label
        Me.dsIMIE1 = New Lanlerix.Controls.dsTextBox
        Me.lblIMIE1 = New System.Windows.Forms.Label
        Me.lblNAZWISKOPAN = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkDelete = New System.Windows.Forms.CheckBox
        Me.chkEdit = New System.Windows.Forms.CheckBox
        Me.chkAdd = New System.Windows.Forms.CheckBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblDelete = New System.Windows.Forms.Label
        Me.lblEdit = New System.Windows.Forms.Label
        Me.lblAdd = New System.Windows.Forms.Label
        Me.lblView = New System.Windows.Forms.Label
        Me.chkView = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.XPanelCommand1 = New Lanlerix.Controls.XPanelCommand
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(372, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lista użytkowników"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstUsers
        '
        Me.lstUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstUsers.Location = New System.Drawing.Point(8, 32)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.Size = New System.Drawing.Size(372, 147)
        Me.lstUsers.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, 188)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(476, 250)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.dsNAZWISKO)
        Me.TabPage1.Controls.Add(Me.ddPSWD)
        Me.TabPage1.Controls.Add(Me.dsLogin)
        Me.TabPage1.Controls.Add(Me.lblIMIE2)
        Me.TabPage1.Controls.Add(Me.lblNAZWISKO)
        Me.TabPage1.Controls.Add(Me.dsIMIE1)
        Me.TabPage1.Controls.Add(Me.lblIMIE1)
        Me.TabPage1.Controls.Add(Me.lblNAZWISKOPAN)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(468, 224)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane użytkownika"
        '
        'dsNAZWISKO
        '
        Me.dsNAZWISKO.AutoCompleteItems = CType(Nothing, String())
        Me.dsNAZWISKO.BackColor = System.Drawing.Color.White
        Me.dsNAZWISKO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWISKO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWISKO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWISKO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWISKO.DbFieldName = "NAZWISKO"
        Me.dsNAZWISKO.ErrorMessage = ""
        Me.dsNAZWISKO.Location = New System.Drawing.Point(132, 44)
        Me.dsNAZWISKO.MaxLength = 31
        Me.dsNAZWISKO.Name = "dsNAZWISKO"
        Me.dsNAZWISKO.ReadOnly = True
        Me.dsNAZWISKO.Size = New System.Drawing.Size(256, 20)
        Me.dsNAZWISKO.TabIndex = 2
        Me.dsNAZWISKO.Type = GetType(String)
        '
        'ddPSWD
        '
        Me.ddPSWD.AutoCompleteItems = CType(Nothing, String())
        Me.ddPSWD.BackColor = System.Drawing.Color.White
        Me.ddPSWD.BorderColorActive = System.Drawing.Color.Blue
        Me.ddPSWD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.ddPSWD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ddPSWD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.ddPSWD.DbFieldName = "PSWD"
        Me.ddPSWD.ErrorMessage = ""
        Me.ddPSWD.Location = New System.Drawing.Point(132, 135)
        Me.ddPSWD.MaxLength = 31
        Me.ddPSWD.Name = "ddPSWD"
        Me.ddPSWD.ReadOnly = True
        Me.ddPSWD.Size = New System.Drawing.Size(120, 20)
        Me.ddPSWD.TabIndex = 4
        Me.ddPSWD.Type = GetType(String)
        Me.ddPSWD.Visible = False
        '
        'dsLogin
        '
        Me.dsLogin.AutoCompleteItems = CType(Nothing, String())
        Me.dsLogin.BackColor = System.Drawing.Color.White
        Me.dsLogin.BorderColorActive = System.Drawing.Color.Blue
        Me.dsLogin.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsLogin.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsLogin.DbFieldName = "LOGIN"
        Me.dsLogin.ErrorMessage = ""
        Me.dsLogin.Location = New System.Drawing.Point(132, 12)
        Me.dsLogin.MaxLength = 22
        Me.dsLogin.Name = "dsLogin"
        Me.dsLogin.ReadOnly = True
        Me.dsLogin.Required = True
        Me.dsLogin.Size = New System.Drawing.Size(120, 20)
        Me.dsLogin.TabIndex = 1
        Me.dsLogin.Type = GetType(String)
        '
        'lblIMIE2
        '
        Me.lblIMIE2.BackColor = System.Drawing.Color.Transparent
        Me.lblIMIE2.Location = New System.Drawing.Point(12, 12)
        Me.lblIMIE2.Name = "lblIMIE2"
        Me.lblIMIE2.Size = New System.Drawing.Size(72, 21)
        Me.lblIMIE2.TabIndex = 20
        Me.lblIMIE2.Text = "Login:"
        Me.lblIMIE2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNAZWISKO
        '
        Me.lblNAZWISKO.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWISKO.ForeColor = System.Drawing.Color.Black
        Me.lblNAZWISKO.Location = New System.Drawing.Point(12, 44)
        Me.lblNAZWISKO.Name = "lblNAZWISKO"
        Me.lblNAZWISKO.Size = New System.Drawing.Size(110, 21)
        Me.lblNAZWISKO.TabIndex = 14
        Me.lblNAZWISKO.Text = "Nazwisko:"
        Me.lblNAZWISKO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsIMIE1
        '
        Me.dsIMIE1.AutoCompleteItems = CType(Nothing, String())
        Me.dsIMIE1.BackColor = System.Drawing.Color.White
        Me.dsIMIE1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsIMIE1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsIMIE1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsIMIE1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsIMIE1.DbFieldName = "IMIE1"
        Me.dsIMIE1.ErrorMessage = ""
        Me.dsIMIE1.Location = New System.Drawing.Point(132, 76)
        Me.dsIMIE1.MaxLength = 22
        Me.dsIMIE1.Name = "dsIMIE1"
        Me.dsIMIE1.ReadOnly = True
        Me.dsIMIE1.Size = New System.Drawing.Size(120, 20)
        Me.dsIMIE1.TabIndex = 3
        Me.dsIMIE1.Type = GetType(String)
        '
        'lblIMIE1
        '
        Me.lblIMIE1.BackColor = System.Drawing.Color.Transparent
        Me.lblIMIE1.ForeColor = System.Drawing.Color.Black
        Me.lblIMIE1.Location = New System.Drawing.Point(12, 76)
        Me.lblIMIE1.Name = "lblIMIE1"
        Me.lblIMIE1.Size = New System.Drawing.Size(64, 21)
        Me.lblIMIE1.TabIndex = 17
        Me.lblIMIE1.Text = "Imię:"
        Me.lblIMIE1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNAZWISKOPAN
        '
        Me.lblNAZWISKOPAN.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWISKOPAN.Location = New System.Drawing.Point(12, 135)
        Me.lblNAZWISKOPAN.Name = "lblNAZWISKOPAN"
        Me.lblNAZWISKOPAN.Size = New System.Drawing.Size(128, 21)
        Me.lblNAZWISKOPAN.TabIndex = 19
        Me.lblNAZWISKOPAN.Text = "Nazwisko panieńskie:"
        Me.lblNAZWISKOPAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNAZWISKOPAN.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.chkDelete)
        Me.TabPage2.Controls.Add(Me.chkEdit)
        Me.TabPage2.Controls.Add(Me.chkAdd)
        Me.TabPage2.Controls.Add(Me.lblDescription)
        Me.TabPage2.Controls.Add(Me.lblDelete)
        Me.TabPage2.Controls.Add(Me.lblEdit)
        Me.TabPage2.Controls.Add(Me.lblAdd)
        Me.TabPage2.Controls.Add(Me.lblView)
        Me.TabPage2.Controls.Add(Me.chkView)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(468, 174)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Prawa dostępu"
        '
        'chkDelete
        '
        Me.chkDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDelete.Location = New System.Drawing.Point(432, 32)
        Me.chkDelete.Name = "chkDelete"
        Me.chkDelete.Size = New System.Drawing.Size(16, 16)
        Me.chkDelete.TabIndex = 30
        '
        'chkEdit
        '
        Me.chkEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEdit.Checked = True
        Me.chkEdit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEdit.Location = New System.Drawing.Point(368, 32)
        Me.chkEdit.Name = "chkEdit"
        Me.chkEdit.Size = New System.Drawing.Size(16, 16)
        Me.chkEdit.TabIndex = 29
        '
        'chkAdd
        '
        Me.chkAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAdd.Location = New System.Drawing.Point(312, 32)
        Me.chkAdd.Name = "chkAdd"
        Me.chkAdd.Size = New System.Drawing.Size(16, 16)
        Me.chkAdd.TabIndex = 28
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Location = New System.Drawing.Point(12, 32)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(204, 21)
        Me.lblDescription.TabIndex = 27
        Me.lblDescription.Text = "Przegląd dokumentów płatności"
        '
        'lblDelete
        '
        Me.lblDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDelete.BackColor = System.Drawing.Color.Transparent
        Me.lblDelete.Location = New System.Drawing.Point(408, 4)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(56, 21)
        Me.lblDelete.TabIndex = 26
        Me.lblDelete.Text = "Usuwanie"
        Me.lblDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEdit
        '
        Me.lblEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEdit.BackColor = System.Drawing.Color.Transparent
        Me.lblEdit.Location = New System.Drawing.Point(352, 4)
        Me.lblEdit.Name = "lblEdit"
        Me.lblEdit.Size = New System.Drawing.Size(48, 21)
        Me.lblEdit.TabIndex = 25
        Me.lblEdit.Text = "Zmiana"
        Me.lblEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAdd
        '
        Me.lblAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblAdd.Location = New System.Drawing.Point(280, 4)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(72, 21)
        Me.lblAdd.TabIndex = 24
        Me.lblAdd.Text = "Wystawianie"
        Me.lblAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblView
        '
        Me.lblView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblView.BackColor = System.Drawing.Color.Transparent
        Me.lblView.Location = New System.Drawing.Point(224, 4)
        Me.lblView.Name = "lblView"
        Me.lblView.Size = New System.Drawing.Size(56, 21)
        Me.lblView.TabIndex = 23
        Me.lblView.Text = "Przegląd"
        Me.lblView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkView
        '
        Me.chkView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkView.Location = New System.Drawing.Point(240, 32)
        Me.chkView.Name = "chkView"
        Me.chkView.Size = New System.Drawing.Size(16, 16)
        Me.chkView.TabIndex = 22
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.XPanelCommand1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(504, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 444)
        Me.Panel1.TabIndex = 3
        '
        'XPanelCommand1
        '
        Me.XPanelCommand1.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand1.CanToggle = True
        Me.XPanelCommand1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand1.CaptionLeftColor = System.Drawing.Color.White
        Me.XPanelCommand1.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand1.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand1.CaptionText = "Polecenia"
        Me.XPanelCommand1.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand1.CurrentIndex = 0
        Me.XPanelCommand1.ExpandAtLoad = True
        Me.XPanelCommand1.Location = New System.Drawing.Point(8, 12)
        Me.XPanelCommand1.Name = "XPanelCommand1"
        Me.XPanelCommand1.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand1.ShowTooltips = True
        Me.XPanelCommand1.Size = New System.Drawing.Size(204, 33)
        Me.XPanelCommand1.TabIndex = 0
        Me.XPanelCommand1.TooltipText = Nothing
        Me.XPanelCommand1.WaterMark = Nothing
        Me.XPanelCommand1.WaterMarkSize = 1
        '
        'frmUsers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(724, 444)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lstUsers)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zarządzanie użytkownikami"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
