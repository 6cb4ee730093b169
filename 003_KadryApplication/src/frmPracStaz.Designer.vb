Partial Class frmPracStaz

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_FL As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_FM As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsszk_okres As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsSTAZ_D As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsSTAZ_L As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsSTAZ_M As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_FD As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnOblicz As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents dsStazHZ_L As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsStazHZ_M As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsStazHZ_D As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsSTAZ_bL As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_bM As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsSTAZ_bD As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsSTAZ_brL As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_brM As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsSTAZ_brD As Lanlerix.Controls.dsTextBox
    Friend WithEvents btnObliczHZ As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dsSTAZ_FL = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dsSTAZ_FM = New Lanlerix.Controls.dsTextBox
        Me.dsszk_okres = New Lanlerix.Controls.dsTextBox
        Me.dsSTAZ_D = New Lanlerix.Controls.dsTextBox
        Me.dsSTAZ_L = New Lanlerix.Controls.dsTextBox
        Me.dsSTAZ_M = New Lanlerix.Controls.dsTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dsSTAZ_FD = New Lanlerix.Controls.dsTextBox
        Me.dsStazHZ_L = New Lanlerix.Controls.dsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dsStazHZ_M = New Lanlerix.Controls.dsTextBox
        Me.dsStazHZ_D = New Lanlerix.Controls.dsTextBox
        Me.btnOblicz = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnObliczHZ = New System.Windows.Forms.Button
        Me.dsSTAZ_bL = New Lanlerix.Controls.dsTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dsSTAZ_bM = New Lanlerix.Controls.dsTextBox
        Me.dsSTAZ_bD = New Lanlerix.Controls.dsTextBox
        Me.dsSTAZ_brL = New Lanlerix.Controls.dsTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.dsSTAZ_brM = New Lanlerix.Controls.dsTextBox
        Me.dsSTAZ_brD = New Lanlerix.Controls.dsTextBox
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(24, 224)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Staż (szkoła):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(224, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Miesiące"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(296, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Dni"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(152, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Lata"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dsSTAZ_FL
        '
        Me.dsSTAZ_FL.AutoCompleteItems = Nothing
        Me.dsSTAZ_FL.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_FL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_FL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_FL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_FL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_FL.DbFieldName = "STAZ_FL"
        Me.dsSTAZ_FL.DefaultValue = "0"
        Me.dsSTAZ_FL.ErrorMessage = ""
        Me.dsSTAZ_FL.Location = New System.Drawing.Point(152, 136)
        Me.dsSTAZ_FL.MaxLength = 3
        Me.dsSTAZ_FL.Name = "dsSTAZ_FL"
        Me.dsSTAZ_FL.ReadOnly = True
        Me.dsSTAZ_FL.Required = True
        Me.dsSTAZ_FL.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_FL.TabIndex = 21
        Me.dsSTAZ_FL.Text = "0"
        Me.dsSTAZ_FL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_FL.Type = GetType(Byte)
        Me.dsSTAZ_FL.Value = CType(0, Byte)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Staż w firmie:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTAZ_FM
        '
        Me.dsSTAZ_FM.AutoCompleteItems = Nothing
        Me.dsSTAZ_FM.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_FM.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_FM.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_FM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_FM.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_FM.DbFieldName = "STAZ_FM"
        Me.dsSTAZ_FM.DefaultValue = "0"
        Me.dsSTAZ_FM.ErrorMessage = ""
        Me.dsSTAZ_FM.Location = New System.Drawing.Point(224, 136)
        Me.dsSTAZ_FM.MaxLength = 3
        Me.dsSTAZ_FM.Name = "dsSTAZ_FM"
        Me.dsSTAZ_FM.ReadOnly = True
        Me.dsSTAZ_FM.Required = True
        Me.dsSTAZ_FM.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_FM.TabIndex = 22
        Me.dsSTAZ_FM.Text = "0"
        Me.dsSTAZ_FM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_FM.Type = GetType(Byte)
        Me.dsSTAZ_FM.Value = CType(0, Byte)
        '
        'dsszk_okres
        '
        Me.dsszk_okres.AutoCompleteItems = Nothing
        Me.dsszk_okres.BackColor = System.Drawing.Color.White
        Me.dsszk_okres.BorderColorActive = System.Drawing.Color.Blue
        Me.dsszk_okres.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsszk_okres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsszk_okres.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsszk_okres.DbFieldName = "SZK_OKRES"
        Me.dsszk_okres.DefaultValue = "0"
        Me.dsszk_okres.ErrorMessage = ""
        Me.dsszk_okres.Location = New System.Drawing.Point(152, 224)
        Me.dsszk_okres.MaxLength = 3
        Me.dsszk_okres.Name = "dsszk_okres"
        Me.dsszk_okres.ReadOnly = True
        Me.dsszk_okres.Required = True
        Me.dsszk_okres.Size = New System.Drawing.Size(55, 20)
        Me.dsszk_okres.TabIndex = 27
        Me.dsszk_okres.Text = "0"
        Me.dsszk_okres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsszk_okres.Type = GetType(Byte)
        Me.dsszk_okres.Value = CType(0, Byte)
        '
        'dsSTAZ_D
        '
        Me.dsSTAZ_D.AutoCompleteItems = Nothing
        Me.dsSTAZ_D.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_D.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_D.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_D.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_D.DbFieldName = "STAZ_D"
        Me.dsSTAZ_D.DefaultValue = "0"
        Me.dsSTAZ_D.ErrorMessage = ""
        Me.dsSTAZ_D.Location = New System.Drawing.Point(296, 176)
        Me.dsSTAZ_D.MaxLength = 3
        Me.dsSTAZ_D.Name = "dsSTAZ_D"
        Me.dsSTAZ_D.ReadOnly = True
        Me.dsSTAZ_D.Required = True
        Me.dsSTAZ_D.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_D.TabIndex = 26
        Me.dsSTAZ_D.Text = "0"
        Me.dsSTAZ_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_D.Type = GetType(Byte)
        Me.dsSTAZ_D.Value = CType(0, Byte)
        '
        'dsSTAZ_L
        '
        Me.dsSTAZ_L.AutoCompleteItems = Nothing
        Me.dsSTAZ_L.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_L.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_L.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_L.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_L.DbFieldName = "STAZ_L"
        Me.dsSTAZ_L.DefaultValue = "0"
        Me.dsSTAZ_L.ErrorMessage = ""
        Me.dsSTAZ_L.Location = New System.Drawing.Point(152, 176)
        Me.dsSTAZ_L.MaxLength = 3
        Me.dsSTAZ_L.Name = "dsSTAZ_L"
        Me.dsSTAZ_L.ReadOnly = True
        Me.dsSTAZ_L.Required = True
        Me.dsSTAZ_L.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_L.TabIndex = 24
        Me.dsSTAZ_L.Text = "0"
        Me.dsSTAZ_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_L.Type = GetType(Byte)
        Me.dsSTAZ_L.Value = CType(0, Byte)
        '
        'dsSTAZ_M
        '
        Me.dsSTAZ_M.AutoCompleteItems = Nothing
        Me.dsSTAZ_M.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_M.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_M.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_M.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_M.DbFieldName = "STAZ_M"
        Me.dsSTAZ_M.DefaultValue = "0"
        Me.dsSTAZ_M.ErrorMessage = ""
        Me.dsSTAZ_M.Location = New System.Drawing.Point(224, 176)
        Me.dsSTAZ_M.MaxLength = 3
        Me.dsSTAZ_M.Name = "dsSTAZ_M"
        Me.dsSTAZ_M.ReadOnly = True
        Me.dsSTAZ_M.Required = True
        Me.dsSTAZ_M.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_M.TabIndex = 25
        Me.dsSTAZ_M.Text = "0"
        Me.dsSTAZ_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_M.Type = GetType(Byte)
        Me.dsSTAZ_M.Value = CType(0, Byte)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(24, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Staż ogółem:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTAZ_FD
        '
        Me.dsSTAZ_FD.AutoCompleteItems = Nothing
        Me.dsSTAZ_FD.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_FD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_FD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_FD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_FD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_FD.DbFieldName = "STAZ_FD"
        Me.dsSTAZ_FD.DefaultValue = "0"
        Me.dsSTAZ_FD.ErrorMessage = ""
        Me.dsSTAZ_FD.Location = New System.Drawing.Point(296, 136)
        Me.dsSTAZ_FD.MaxLength = 3
        Me.dsSTAZ_FD.Name = "dsSTAZ_FD"
        Me.dsSTAZ_FD.ReadOnly = True
        Me.dsSTAZ_FD.Required = True
        Me.dsSTAZ_FD.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_FD.TabIndex = 23
        Me.dsSTAZ_FD.Text = "0"
        Me.dsSTAZ_FD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_FD.Type = GetType(Byte)
        Me.dsSTAZ_FD.Value = CType(0, Byte)
        '
        'dsStazHZ_L
        '
        Me.dsStazHZ_L.AutoCompleteItems = Nothing
        Me.dsStazHZ_L.BackColor = System.Drawing.Color.White
        Me.dsStazHZ_L.BorderColorActive = System.Drawing.Color.Blue
        Me.dsStazHZ_L.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsStazHZ_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsStazHZ_L.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsStazHZ_L.DbFieldName = "STAZ_HZL"
        Me.dsStazHZ_L.DefaultValue = "0"
        Me.dsStazHZ_L.ErrorMessage = ""
        Me.dsStazHZ_L.Location = New System.Drawing.Point(152, 88)
        Me.dsStazHZ_L.MaxLength = 3
        Me.dsStazHZ_L.Name = "dsStazHZ_L"
        Me.dsStazHZ_L.ReadOnly = True
        Me.dsStazHZ_L.Required = True
        Me.dsStazHZ_L.Size = New System.Drawing.Size(55, 20)
        Me.dsStazHZ_L.TabIndex = 34
        Me.dsStazHZ_L.Text = "0"
        Me.dsStazHZ_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsStazHZ_L.Type = GetType(Byte)
        Me.dsStazHZ_L.Value = CType(0, Byte)
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(24, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Z historii zatrudnienia:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsStazHZ_M
        '
        Me.dsStazHZ_M.AutoCompleteItems = Nothing
        Me.dsStazHZ_M.BackColor = System.Drawing.Color.White
        Me.dsStazHZ_M.BorderColorActive = System.Drawing.Color.Blue
        Me.dsStazHZ_M.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsStazHZ_M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsStazHZ_M.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsStazHZ_M.DbFieldName = "STAZ_HZM"
        Me.dsStazHZ_M.DefaultValue = "0"
        Me.dsStazHZ_M.ErrorMessage = ""
        Me.dsStazHZ_M.Location = New System.Drawing.Point(224, 88)
        Me.dsStazHZ_M.MaxLength = 3
        Me.dsStazHZ_M.Name = "dsStazHZ_M"
        Me.dsStazHZ_M.ReadOnly = True
        Me.dsStazHZ_M.Required = True
        Me.dsStazHZ_M.Size = New System.Drawing.Size(55, 20)
        Me.dsStazHZ_M.TabIndex = 35
        Me.dsStazHZ_M.Text = "0"
        Me.dsStazHZ_M.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsStazHZ_M.Type = GetType(Byte)
        Me.dsStazHZ_M.Value = CType(0, Byte)
        '
        'dsStazHZ_D
        '
        Me.dsStazHZ_D.AutoCompleteItems = Nothing
        Me.dsStazHZ_D.BackColor = System.Drawing.Color.White
        Me.dsStazHZ_D.BorderColorActive = System.Drawing.Color.Blue
        Me.dsStazHZ_D.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsStazHZ_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsStazHZ_D.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsStazHZ_D.DbFieldName = "STAZ_HZD"
        Me.dsStazHZ_D.DefaultValue = "0"
        Me.dsStazHZ_D.ErrorMessage = ""
        Me.dsStazHZ_D.Location = New System.Drawing.Point(296, 88)
        Me.dsStazHZ_D.MaxLength = 3
        Me.dsStazHZ_D.Name = "dsStazHZ_D"
        Me.dsStazHZ_D.ReadOnly = True
        Me.dsStazHZ_D.Required = True
        Me.dsStazHZ_D.Size = New System.Drawing.Size(55, 20)
        Me.dsStazHZ_D.TabIndex = 36
        Me.dsStazHZ_D.Text = "0"
        Me.dsStazHZ_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsStazHZ_D.Type = GetType(Byte)
        Me.dsStazHZ_D.Value = CType(0, Byte)
        '
        'btnOblicz
        '
        Me.btnOblicz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOblicz.Location = New System.Drawing.Point(424, 120)
        Me.btnOblicz.Name = "btnOblicz"
        Me.btnOblicz.Size = New System.Drawing.Size(168, 32)
        Me.btnOblicz.TabIndex = 38
        Me.btnOblicz.Text = "Obli&cz"
        Me.btnOblicz.Visible = False
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClear.Location = New System.Drawing.Point(424, 160)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(168, 32)
        Me.btnClear.TabIndex = 39
        Me.btnClear.Text = "W&yzeruj"
        Me.btnClear.Visible = False
        '
        'btnObliczHZ
        '
        Me.btnObliczHZ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnObliczHZ.Location = New System.Drawing.Point(424, 80)
        Me.btnObliczHZ.Name = "btnObliczHZ"
        Me.btnObliczHZ.Size = New System.Drawing.Size(168, 32)
        Me.btnObliczHZ.TabIndex = 40
        Me.btnObliczHZ.Text = "O&blicz z historii zatrudnienia"
        Me.btnObliczHZ.Visible = False
        '
        'dsSTAZ_bL
        '
        Me.dsSTAZ_bL.AutoCompleteItems = Nothing
        Me.dsSTAZ_bL.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_bL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_bL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_bL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_bL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_bL.DbFieldName = "STAZ_bL"
        Me.dsSTAZ_bL.DefaultValue = "0"
        Me.dsSTAZ_bL.ErrorMessage = ""
        Me.dsSTAZ_bL.Location = New System.Drawing.Point(155, 276)
        Me.dsSTAZ_bL.MaxLength = 3
        Me.dsSTAZ_bL.Name = "dsSTAZ_bL"
        Me.dsSTAZ_bL.ReadOnly = True
        Me.dsSTAZ_bL.Required = True
        Me.dsSTAZ_bL.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_bL.TabIndex = 28
        Me.dsSTAZ_bL.Text = "0"
        Me.dsSTAZ_bL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_bL.Type = GetType(Byte)
        Me.dsSTAZ_bL.Value = CType(0, Byte)
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(27, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Branżowy"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTAZ_bM
        '
        Me.dsSTAZ_bM.AutoCompleteItems = Nothing
        Me.dsSTAZ_bM.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_bM.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_bM.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_bM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_bM.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_bM.DbFieldName = "STAZ_bM"
        Me.dsSTAZ_bM.DefaultValue = "0"
        Me.dsSTAZ_bM.ErrorMessage = ""
        Me.dsSTAZ_bM.Location = New System.Drawing.Point(227, 276)
        Me.dsSTAZ_bM.MaxLength = 3
        Me.dsSTAZ_bM.Name = "dsSTAZ_bM"
        Me.dsSTAZ_bM.ReadOnly = True
        Me.dsSTAZ_bM.Required = True
        Me.dsSTAZ_bM.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_bM.TabIndex = 29
        Me.dsSTAZ_bM.Text = "0"
        Me.dsSTAZ_bM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_bM.Type = GetType(Byte)
        Me.dsSTAZ_bM.Value = CType(0, Byte)
        '
        'dsSTAZ_bD
        '
        Me.dsSTAZ_bD.AutoCompleteItems = Nothing
        Me.dsSTAZ_bD.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_bD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_bD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_bD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_bD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_bD.DbFieldName = "STAZ_bD"
        Me.dsSTAZ_bD.DefaultValue = "0"
        Me.dsSTAZ_bD.ErrorMessage = ""
        Me.dsSTAZ_bD.Location = New System.Drawing.Point(299, 276)
        Me.dsSTAZ_bD.MaxLength = 3
        Me.dsSTAZ_bD.Name = "dsSTAZ_bD"
        Me.dsSTAZ_bD.ReadOnly = True
        Me.dsSTAZ_bD.Required = True
        Me.dsSTAZ_bD.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_bD.TabIndex = 30
        Me.dsSTAZ_bD.Text = "0"
        Me.dsSTAZ_bD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_bD.Type = GetType(Byte)
        Me.dsSTAZ_bD.Value = CType(0, Byte)
        '
        'dsSTAZ_brL
        '
        Me.dsSTAZ_brL.AutoCompleteItems = Nothing
        Me.dsSTAZ_brL.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_brL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_brL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_brL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_brL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_brL.DbFieldName = "STAZ_brL"
        Me.dsSTAZ_brL.DefaultValue = "0"
        Me.dsSTAZ_brL.ErrorMessage = ""
        Me.dsSTAZ_brL.Location = New System.Drawing.Point(155, 316)
        Me.dsSTAZ_brL.MaxLength = 3
        Me.dsSTAZ_brL.Name = "dsSTAZ_brL"
        Me.dsSTAZ_brL.ReadOnly = True
        Me.dsSTAZ_brL.Required = True
        Me.dsSTAZ_brL.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_brL.TabIndex = 31
        Me.dsSTAZ_brL.Text = "0"
        Me.dsSTAZ_brL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_brL.Type = GetType(Byte)
        Me.dsSTAZ_brL.Value = CType(0, Byte)
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(27, 316)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 16)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Branżowy razem:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTAZ_brM
        '
        Me.dsSTAZ_brM.AutoCompleteItems = Nothing
        Me.dsSTAZ_brM.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_brM.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_brM.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_brM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_brM.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_brM.DbFieldName = "STAZ_brM"
        Me.dsSTAZ_brM.DefaultValue = "0"
        Me.dsSTAZ_brM.ErrorMessage = ""
        Me.dsSTAZ_brM.Location = New System.Drawing.Point(227, 316)
        Me.dsSTAZ_brM.MaxLength = 3
        Me.dsSTAZ_brM.Name = "dsSTAZ_brM"
        Me.dsSTAZ_brM.ReadOnly = True
        Me.dsSTAZ_brM.Required = True
        Me.dsSTAZ_brM.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_brM.TabIndex = 32
        Me.dsSTAZ_brM.Text = "0"
        Me.dsSTAZ_brM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_brM.Type = GetType(Byte)
        Me.dsSTAZ_brM.Value = CType(0, Byte)
        '
        'dsSTAZ_brD
        '
        Me.dsSTAZ_brD.AutoCompleteItems = Nothing
        Me.dsSTAZ_brD.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_brD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_brD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_brD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_brD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_brD.DbFieldName = "STAZ_brD"
        Me.dsSTAZ_brD.DefaultValue = "0"
        Me.dsSTAZ_brD.ErrorMessage = ""
        Me.dsSTAZ_brD.Location = New System.Drawing.Point(299, 316)
        Me.dsSTAZ_brD.MaxLength = 3
        Me.dsSTAZ_brD.Name = "dsSTAZ_brD"
        Me.dsSTAZ_brD.ReadOnly = True
        Me.dsSTAZ_brD.Required = True
        Me.dsSTAZ_brD.Size = New System.Drawing.Size(55, 20)
        Me.dsSTAZ_brD.TabIndex = 33
        Me.dsSTAZ_brD.Text = "0"
        Me.dsSTAZ_brD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_brD.Type = GetType(Byte)
        Me.dsSTAZ_brD.Value = CType(0, Byte)
        '
        'frmPracStaz
        '
        Me.ClientSize = New System.Drawing.Size(846, 486)
        Me.Controls.Add(Me.dsSTAZ_brL)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dsSTAZ_brM)
        Me.Controls.Add(Me.dsSTAZ_brD)
        Me.Controls.Add(Me.dsSTAZ_bL)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dsSTAZ_bM)
        Me.Controls.Add(Me.dsSTAZ_bD)
        Me.Controls.Add(Me.btnObliczHZ)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnOblicz)
        Me.Controls.Add(Me.dsStazHZ_L)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dsStazHZ_M)
        Me.Controls.Add(Me.dsStazHZ_D)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dsSTAZ_FL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dsSTAZ_FM)
        Me.Controls.Add(Me.dsszk_okres)
        Me.Controls.Add(Me.dsSTAZ_D)
        Me.Controls.Add(Me.dsSTAZ_L)
        Me.Controls.Add(Me.dsSTAZ_M)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dsSTAZ_FD)
        Me.Name = "frmPracStaz"
        Me.Text = "Pracownicy - staż pracy"
        Me.Controls.SetChildIndex(Me.dsSTAZ_FD, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_M, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_L, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_D, 0)
        Me.Controls.SetChildIndex(Me.dsszk_okres, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_FM, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_FL, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.dsStazHZ_D, 0)
        Me.Controls.SetChildIndex(Me.dsStazHZ_M, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.dsStazHZ_L, 0)
        Me.Controls.SetChildIndex(Me.btnOblicz, 0)
        Me.Controls.SetChildIndex(Me.btnClear, 0)
        Me.Controls.SetChildIndex(Me.btnObliczHZ, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_bD, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_bM, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_bL, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_brD, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_brM, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.dsSTAZ_brL, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
