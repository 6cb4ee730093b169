<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObecnosc
    Inherits KadryApplication.Controls.BaseFormList

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsGodzinyNormalne As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGodzinyNormalne As System.Windows.Forms.Label
    Friend WithEvents dsNadgodziny As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNadgodziny As System.Windows.Forms.Label
    Friend WithEvents dsGodzinyNocne As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGodzinyNocne As System.Windows.Forms.Label
    Friend WithEvents lblNadgodzinyNocne As System.Windows.Forms.Label
    Friend WithEvents dsGodzinyRazem As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGodzinyRazem As System.Windows.Forms.Label
    Friend WithEvents dsDniPrzepracowane As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDniPrzepracowane As System.Windows.Forms.Label
    Friend WithEvents dsgKalendarz As Lanlerix.Controls.dsGrid
    Friend WithEvents btnStandard As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents dsNadgodziny2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents DSNadgodziny3 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSuma As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dsNadgodziny0 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dsNadgodzinyOkres As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsodpracowane As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnWyliczNadgodziny As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsGodzinyNormalne = New Lanlerix.Controls.dsTextBox
        Me.lblGodzinyNormalne = New System.Windows.Forms.Label
        Me.dsNadgodziny = New Lanlerix.Controls.dsTextBox
        Me.lblNadgodziny = New System.Windows.Forms.Label
        Me.dsGodzinyNocne = New Lanlerix.Controls.dsTextBox
        Me.lblGodzinyNocne = New System.Windows.Forms.Label
        Me.dsNadgodziny2 = New Lanlerix.Controls.dsTextBox
        Me.lblNadgodzinyNocne = New System.Windows.Forms.Label
        Me.dsGodzinyRazem = New Lanlerix.Controls.dsTextBox
        Me.lblGodzinyRazem = New System.Windows.Forms.Label
        Me.dsDniPrzepracowane = New Lanlerix.Controls.dsTextBox
        Me.lblDniPrzepracowane = New System.Windows.Forms.Label
        Me.dsgKalendarz = New Lanlerix.Controls.dsGrid
        Me.btnStandard = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.DSNadgodziny3 = New Lanlerix.Controls.dsTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSuma = New System.Windows.Forms.Button
        Me.dsNadgodziny0 = New Lanlerix.Controls.dsTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dsNadgodzinyOkres = New Lanlerix.Controls.dsTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnWyliczNadgodziny = New System.Windows.Forms.Button
        Me.dsodpracowane = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsGodzinyNormalne
        '
        Me.dsGodzinyNormalne.AutoCompleteItems = Nothing
        Me.dsGodzinyNormalne.BackColor = System.Drawing.Color.White
        Me.dsGodzinyNormalne.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGodzinyNormalne.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGodzinyNormalne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGodzinyNormalne.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGodzinyNormalne.DbFieldName = "GodzinyNormalne"
        Me.dsGodzinyNormalne.ErrorMessage = ""
        Me.dsGodzinyNormalne.Location = New System.Drawing.Point(248, 48)
        Me.dsGodzinyNormalne.MaxLength = 15
        Me.dsGodzinyNormalne.Name = "dsGodzinyNormalne"
        Me.dsGodzinyNormalne.ReadOnly = True
        Me.dsGodzinyNormalne.Size = New System.Drawing.Size(56, 20)
        Me.dsGodzinyNormalne.TabIndex = 0
        Me.dsGodzinyNormalne.Text = "0,00"
        Me.dsGodzinyNormalne.Type = GetType(Decimal)
        Me.dsGodzinyNormalne.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblGodzinyNormalne
        '
        Me.lblGodzinyNormalne.BackColor = System.Drawing.Color.Transparent
        Me.lblGodzinyNormalne.Location = New System.Drawing.Point(32, 48)
        Me.lblGodzinyNormalne.Name = "lblGodzinyNormalne"
        Me.lblGodzinyNormalne.Size = New System.Drawing.Size(208, 20)
        Me.lblGodzinyNormalne.TabIndex = 11
        Me.lblGodzinyNormalne.Text = "Godziny przepracowane w normie:"
        Me.lblGodzinyNormalne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNadgodziny
        '
        Me.dsNadgodziny.AutoCompleteItems = Nothing
        Me.dsNadgodziny.BackColor = System.Drawing.Color.White
        Me.dsNadgodziny.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNadgodziny.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNadgodziny.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNadgodziny.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNadgodziny.DbFieldName = "Nadgodziny1"
        Me.dsNadgodziny.DefaultValue = "0"
        Me.dsNadgodziny.ErrorMessage = ""
        Me.dsNadgodziny.Location = New System.Drawing.Point(248, 148)
        Me.dsNadgodziny.MaxLength = 15
        Me.dsNadgodziny.Name = "dsNadgodziny"
        Me.dsNadgodziny.ReadOnly = True
        Me.dsNadgodziny.Size = New System.Drawing.Size(56, 20)
        Me.dsNadgodziny.TabIndex = 3
        Me.dsNadgodziny.Text = "0,00"
        Me.dsNadgodziny.Type = GetType(Decimal)
        Me.dsNadgodziny.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblNadgodziny
        '
        Me.lblNadgodziny.BackColor = System.Drawing.Color.Transparent
        Me.lblNadgodziny.Location = New System.Drawing.Point(32, 148)
        Me.lblNadgodziny.Name = "lblNadgodziny"
        Me.lblNadgodziny.Size = New System.Drawing.Size(120, 20)
        Me.lblNadgodziny.TabIndex = 12
        Me.lblNadgodziny.Text = "Nadgodziny (50%):"
        Me.lblNadgodziny.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGodzinyNocne
        '
        Me.dsGodzinyNocne.AutoCompleteItems = Nothing
        Me.dsGodzinyNocne.BackColor = System.Drawing.Color.White
        Me.dsGodzinyNocne.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGodzinyNocne.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGodzinyNocne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGodzinyNocne.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGodzinyNocne.DbFieldName = "GodzinyNocne"
        Me.dsGodzinyNocne.DefaultValue = "0"
        Me.dsGodzinyNocne.ErrorMessage = ""
        Me.dsGodzinyNocne.Location = New System.Drawing.Point(248, 292)
        Me.dsGodzinyNocne.MaxLength = 15
        Me.dsGodzinyNocne.Name = "dsGodzinyNocne"
        Me.dsGodzinyNocne.ReadOnly = True
        Me.dsGodzinyNocne.Size = New System.Drawing.Size(56, 20)
        Me.dsGodzinyNocne.TabIndex = 7
        Me.dsGodzinyNocne.Text = "0,00"
        Me.dsGodzinyNocne.Type = GetType(Decimal)
        Me.dsGodzinyNocne.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblGodzinyNocne
        '
        Me.lblGodzinyNocne.BackColor = System.Drawing.Color.Transparent
        Me.lblGodzinyNocne.Location = New System.Drawing.Point(32, 292)
        Me.lblGodzinyNocne.Name = "lblGodzinyNocne"
        Me.lblGodzinyNocne.Size = New System.Drawing.Size(120, 20)
        Me.lblGodzinyNocne.TabIndex = 13
        Me.lblGodzinyNocne.Text = "Godziny nocne:"
        Me.lblGodzinyNocne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNadgodziny2
        '
        Me.dsNadgodziny2.AutoCompleteItems = Nothing
        Me.dsNadgodziny2.BackColor = System.Drawing.Color.White
        Me.dsNadgodziny2.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNadgodziny2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNadgodziny2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNadgodziny2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNadgodziny2.DbFieldName = "Nadgodziny2"
        Me.dsNadgodziny2.DefaultValue = "0"
        Me.dsNadgodziny2.ErrorMessage = ""
        Me.dsNadgodziny2.Location = New System.Drawing.Point(248, 180)
        Me.dsNadgodziny2.MaxLength = 15
        Me.dsNadgodziny2.Name = "dsNadgodziny2"
        Me.dsNadgodziny2.ReadOnly = True
        Me.dsNadgodziny2.Size = New System.Drawing.Size(56, 20)
        Me.dsNadgodziny2.TabIndex = 4
        Me.dsNadgodziny2.Text = "0,00"
        Me.dsNadgodziny2.Type = GetType(Decimal)
        Me.dsNadgodziny2.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblNadgodzinyNocne
        '
        Me.lblNadgodzinyNocne.BackColor = System.Drawing.Color.Transparent
        Me.lblNadgodzinyNocne.Location = New System.Drawing.Point(32, 180)
        Me.lblNadgodzinyNocne.Name = "lblNadgodzinyNocne"
        Me.lblNadgodzinyNocne.Size = New System.Drawing.Size(120, 20)
        Me.lblNadgodzinyNocne.TabIndex = 14
        Me.lblNadgodzinyNocne.Text = "Nadgodziny (100%)"
        Me.lblNadgodzinyNocne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGodzinyRazem
        '
        Me.dsGodzinyRazem.AutoCompleteItems = Nothing
        Me.dsGodzinyRazem.BackColor = System.Drawing.Color.White
        Me.dsGodzinyRazem.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGodzinyRazem.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGodzinyRazem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGodzinyRazem.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGodzinyRazem.DbFieldName = "GodzinyRazem"
        Me.dsGodzinyRazem.ErrorMessage = ""
        Me.dsGodzinyRazem.Location = New System.Drawing.Point(248, 252)
        Me.dsGodzinyRazem.MaxLength = 15
        Me.dsGodzinyRazem.Name = "dsGodzinyRazem"
        Me.dsGodzinyRazem.ReadOnly = True
        Me.dsGodzinyRazem.Size = New System.Drawing.Size(56, 20)
        Me.dsGodzinyRazem.TabIndex = 6
        Me.dsGodzinyRazem.Text = "0,00"
        Me.dsGodzinyRazem.Type = GetType(Decimal)
        Me.dsGodzinyRazem.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblGodzinyRazem
        '
        Me.lblGodzinyRazem.BackColor = System.Drawing.Color.Transparent
        Me.lblGodzinyRazem.Location = New System.Drawing.Point(32, 252)
        Me.lblGodzinyRazem.Name = "lblGodzinyRazem"
        Me.lblGodzinyRazem.Size = New System.Drawing.Size(176, 20)
        Me.lblGodzinyRazem.TabIndex = 15
        Me.lblGodzinyRazem.Text = "Godziny przepracowane razem:"
        Me.lblGodzinyRazem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDniPrzepracowane
        '
        Me.dsDniPrzepracowane.AutoCompleteItems = Nothing
        Me.dsDniPrzepracowane.BackColor = System.Drawing.Color.White
        Me.dsDniPrzepracowane.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDniPrzepracowane.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDniPrzepracowane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDniPrzepracowane.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDniPrzepracowane.DbFieldName = "DniPrzepracowane"
        Me.dsDniPrzepracowane.ErrorMessage = ""
        Me.dsDniPrzepracowane.Location = New System.Drawing.Point(248, 388)
        Me.dsDniPrzepracowane.MaxLength = 6
        Me.dsDniPrzepracowane.Name = "dsDniPrzepracowane"
        Me.dsDniPrzepracowane.ReadOnly = True
        Me.dsDniPrzepracowane.Size = New System.Drawing.Size(56, 20)
        Me.dsDniPrzepracowane.TabIndex = 9
        Me.dsDniPrzepracowane.Text = "0"
        Me.dsDniPrzepracowane.Type = GetType(Integer)
        Me.dsDniPrzepracowane.Value = 0
        '
        'lblDniPrzepracowane
        '
        Me.lblDniPrzepracowane.BackColor = System.Drawing.Color.Transparent
        Me.lblDniPrzepracowane.Location = New System.Drawing.Point(32, 388)
        Me.lblDniPrzepracowane.Name = "lblDniPrzepracowane"
        Me.lblDniPrzepracowane.Size = New System.Drawing.Size(120, 20)
        Me.lblDniPrzepracowane.TabIndex = 16
        Me.lblDniPrzepracowane.Text = "Dni przepracowane:"
        Me.lblDniPrzepracowane.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsgKalendarz
        '
        Me.dsgKalendarz.BackColor = System.Drawing.Color.White
        Me.dsgKalendarz.Background2Color = False
        Me.dsgKalendarz.ForeColor = System.Drawing.Color.DarkBlue
        Me.dsgKalendarz.FullRowSelect = True
        Me.dsgKalendarz.GridLines = True
        Me.dsgKalendarz.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.dsgKalendarz.InfoLines = CType(0, Byte)
        Me.dsgKalendarz.InsertLine = Nothing
        Me.dsgKalendarz.InsertMode = False
        Me.dsgKalendarz.ItemImageList = Nothing
        Me.dsgKalendarz.Location = New System.Drawing.Point(464, 48)
        Me.dsgKalendarz.Name = "dsgKalendarz"
        Me.dsgKalendarz.NoRefresh = False
        Me.dsgKalendarz.SelectedItemColumnIndex = -1
        Me.dsgKalendarz.SelectedItemIndex = -1
        Me.dsgKalendarz.Size = New System.Drawing.Size(248, 80)
        Me.dsgKalendarz.SortedColumnIndex = -1
        Me.dsgKalendarz.SortOrder = System.Windows.Forms.SortOrder.None
        Me.dsgKalendarz.TabIndex = 17
        '
        'btnStandard
        '
        Me.btnStandard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStandard.Location = New System.Drawing.Point(320, 48)
        Me.btnStandard.Name = "btnStandard"
        Me.btnStandard.Size = New System.Drawing.Size(120, 24)
        Me.btnStandard.TabIndex = 9
        Me.btnStandard.Text = "&Wprowadź standard"
        Me.btnStandard.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(320, 80)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 24)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "W&yzeruj"
        Me.Button2.Visible = False
        '
        'DSNadgodziny3
        '
        Me.DSNadgodziny3.AutoCompleteItems = Nothing
        Me.DSNadgodziny3.BackColor = System.Drawing.Color.White
        Me.DSNadgodziny3.BorderColorActive = System.Drawing.Color.Blue
        Me.DSNadgodziny3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DSNadgodziny3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DSNadgodziny3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DSNadgodziny3.DbFieldName = "Nadgodziny3"
        Me.DSNadgodziny3.DefaultValue = "0"
        Me.DSNadgodziny3.ErrorMessage = ""
        Me.DSNadgodziny3.Location = New System.Drawing.Point(248, 212)
        Me.DSNadgodziny3.MaxLength = 15
        Me.DSNadgodziny3.Name = "DSNadgodziny3"
        Me.DSNadgodziny3.ReadOnly = True
        Me.DSNadgodziny3.Size = New System.Drawing.Size(56, 20)
        Me.DSNadgodziny3.TabIndex = 5
        Me.DSNadgodziny3.Text = "0,00"
        Me.DSNadgodziny3.Type = GetType(Decimal)
        Me.DSNadgodziny3.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(32, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Nadgodziny (200%)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSuma
        '
        Me.btnSuma.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSuma.Location = New System.Drawing.Point(320, 112)
        Me.btnSuma.Name = "btnSuma"
        Me.btnSuma.Size = New System.Drawing.Size(120, 24)
        Me.btnSuma.TabIndex = 11
        Me.btnSuma.Text = "&Sumuj"
        Me.btnSuma.Visible = False
        '
        'dsNadgodziny0
        '
        Me.dsNadgodziny0.AutoCompleteItems = Nothing
        Me.dsNadgodziny0.BackColor = System.Drawing.Color.White
        Me.dsNadgodziny0.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNadgodziny0.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNadgodziny0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNadgodziny0.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNadgodziny0.DbFieldName = "Nadgodziny0"
        Me.dsNadgodziny0.DefaultValue = "0"
        Me.dsNadgodziny0.ErrorMessage = ""
        Me.dsNadgodziny0.Location = New System.Drawing.Point(248, 116)
        Me.dsNadgodziny0.MaxLength = 15
        Me.dsNadgodziny0.Name = "dsNadgodziny0"
        Me.dsNadgodziny0.ReadOnly = True
        Me.dsNadgodziny0.Size = New System.Drawing.Size(56, 20)
        Me.dsNadgodziny0.TabIndex = 2
        Me.dsNadgodziny0.Text = "0,00"
        Me.dsNadgodziny0.Type = GetType(Decimal)
        Me.dsNadgodziny0.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(32, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Nadgodziny (0%):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNadgodzinyOkres
        '
        Me.dsNadgodzinyOkres.AutoCompleteItems = Nothing
        Me.dsNadgodzinyOkres.BackColor = System.Drawing.Color.White
        Me.dsNadgodzinyOkres.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNadgodzinyOkres.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNadgodzinyOkres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNadgodzinyOkres.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNadgodzinyOkres.DbFieldName = "NadgodzinyOkres"
        Me.dsNadgodzinyOkres.DefaultValue = "0"
        Me.dsNadgodzinyOkres.ErrorMessage = ""
        Me.dsNadgodzinyOkres.Location = New System.Drawing.Point(248, 324)
        Me.dsNadgodzinyOkres.MaxLength = 15
        Me.dsNadgodzinyOkres.Name = "dsNadgodzinyOkres"
        Me.dsNadgodzinyOkres.ReadOnly = True
        Me.dsNadgodzinyOkres.Size = New System.Drawing.Size(56, 20)
        Me.dsNadgodzinyOkres.TabIndex = 8
        Me.dsNadgodzinyOkres.Text = "0,00"
        Me.dsNadgodzinyOkres.Type = GetType(Decimal)
        Me.dsNadgodzinyOkres.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(32, 324)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(208, 20)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Nadgodziny w okresie rozliczeniowym:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnWyliczNadgodziny
        '
        Me.btnWyliczNadgodziny.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWyliczNadgodziny.Location = New System.Drawing.Point(321, 316)
        Me.btnWyliczNadgodziny.Name = "btnWyliczNadgodziny"
        Me.btnWyliczNadgodziny.Size = New System.Drawing.Size(120, 24)
        Me.btnWyliczNadgodziny.TabIndex = 27
        Me.btnWyliczNadgodziny.Text = "Wylicz"
        Me.btnWyliczNadgodziny.Visible = False
        '
        'dsodpracowane
        '
        Me.dsodpracowane.AutoCompleteItems = Nothing
        Me.dsodpracowane.BackColor = System.Drawing.Color.White
        Me.dsodpracowane.BorderColorActive = System.Drawing.Color.Blue
        Me.dsodpracowane.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsodpracowane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsodpracowane.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsodpracowane.DbFieldName = "odpracowane"
        Me.dsodpracowane.DefaultValue = "0"
        Me.dsodpracowane.ErrorMessage = ""
        Me.dsodpracowane.Location = New System.Drawing.Point(248, 80)
        Me.dsodpracowane.MaxLength = 15
        Me.dsodpracowane.Name = "dsodpracowane"
        Me.dsodpracowane.ReadOnly = True
        Me.dsodpracowane.Size = New System.Drawing.Size(56, 20)
        Me.dsodpracowane.TabIndex = 1
        Me.dsodpracowane.Text = "0,00"
        Me.dsodpracowane.Type = GetType(Decimal)
        Me.dsodpracowane.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(32, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Odpracowanie wyjść:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmObecnosc
        '
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(762, 486)
        Me.Controls.Add(Me.dsodpracowane)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSuma)
        Me.Controls.Add(Me.dsNadgodziny0)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnWyliczNadgodziny)
        Me.Controls.Add(Me.dsNadgodzinyOkres)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnStandard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dsgKalendarz)
        Me.Controls.Add(Me.DSNadgodziny3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dsGodzinyNormalne)
        Me.Controls.Add(Me.lblGodzinyNormalne)
        Me.Controls.Add(Me.lblGodzinyRazem)
        Me.Controls.Add(Me.lblDniPrzepracowane)
        Me.Controls.Add(Me.dsDniPrzepracowane)
        Me.Controls.Add(Me.dsNadgodziny)
        Me.Controls.Add(Me.lblNadgodziny)
        Me.Controls.Add(Me.dsGodzinyNocne)
        Me.Controls.Add(Me.lblGodzinyNocne)
        Me.Controls.Add(Me.dsNadgodziny2)
        Me.Controls.Add(Me.lblNadgodzinyNocne)
        Me.Controls.Add(Me.dsGodzinyRazem)
        Me.Name = "frmObecnosc"
        Me.Text = "Obecność"
        Me.Controls.SetChildIndex(Me.dsGodzinyRazem, 0)
        Me.Controls.SetChildIndex(Me.lblNadgodzinyNocne, 0)
        Me.Controls.SetChildIndex(Me.dsNadgodziny2, 0)
        Me.Controls.SetChildIndex(Me.lblGodzinyNocne, 0)
        Me.Controls.SetChildIndex(Me.dsGodzinyNocne, 0)
        Me.Controls.SetChildIndex(Me.lblNadgodziny, 0)
        Me.Controls.SetChildIndex(Me.dsNadgodziny, 0)
        Me.Controls.SetChildIndex(Me.dsDniPrzepracowane, 0)
        Me.Controls.SetChildIndex(Me.lblDniPrzepracowane, 0)
        Me.Controls.SetChildIndex(Me.lblGodzinyRazem, 0)
        Me.Controls.SetChildIndex(Me.lblGodzinyNormalne, 0)
        Me.Controls.SetChildIndex(Me.dsGodzinyNormalne, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.DSNadgodziny3, 0)
        Me.Controls.SetChildIndex(Me.dsgKalendarz, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.btnStandard, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.dsNadgodzinyOkres, 0)
        Me.Controls.SetChildIndex(Me.btnWyliczNadgodziny, 0)
        Me.Controls.SetChildIndex(Me.Button2, 0)
        Me.Controls.SetChildIndex(Me.dsNadgodziny0, 0)
        Me.Controls.SetChildIndex(Me.btnSuma, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.dsodpracowane, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
