Partial Public Class FrmPlaceDeklaracjePIT
    Inherits KadryApplication.Controls.BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.panWybor = New System.Windows.Forms.Panel()
        Me.chkEdEklaracjeInfor = New System.Windows.Forms.CheckBox()
        Me.chkEdeklaracje = New System.Windows.Forms.CheckBox()
        Me.chkPrefiksNaczelnik = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frmDodatki = New System.Windows.Forms.GroupBox()
        Me.dsPobracWyn = New Lanlerix.Controls.dsComboBoxBool()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dsDataPrzekazaniaZaliczki = New Lanlerix.Controls.dsTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dsRodzajFormularza = New Lanlerix.Controls.dsComboBox()
        Me.dscbNIP3 = New Lanlerix.Controls.dsComboBoxBool()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lstInfOKosztach = New Lanlerix.Controls.dsComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lstPitR = New Lanlerix.Controls.dsComboBoxBool()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.fraOkres = New System.Windows.Forms.GroupBox()
        Me.panDaty = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDataDo = New Lanlerix.Controls.dsTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDataOd = New Lanlerix.Controls.dsTextBox()
        Me.lblMies = New System.Windows.Forms.Label()
        Me.txtMiesiac = New Lanlerix.Controls.dsTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRok = New Lanlerix.Controls.dsTextBox()
        Me.fraOswiadczenie = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNazwisko = New Lanlerix.Controls.dsTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtImie = New Lanlerix.Controls.dsTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optIFT1r = New System.Windows.Forms.RadioButton()
        Me.optPIT8C = New System.Windows.Forms.RadioButton()
        Me.optPit8AR = New System.Windows.Forms.RadioButton()
        Me.optPit4R = New System.Windows.Forms.RadioButton()
        Me.optPit2 = New System.Windows.Forms.RadioButton()
        Me.lstWersja = New System.Windows.Forms.ListBox()
        Me.optpit40 = New System.Windows.Forms.RadioButton()
        Me.optpit11 = New System.Windows.Forms.RadioButton()
        Me.optpit4 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lstPrac = New Lanlerix.Controls.dsComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DsgEdit = New Lanlerix.Controls.dsGrid()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dsprzegladDeklaracjiType = New Lanlerix.Controls.dsComboBox()
        Me.dsDeklaracjiList = New Lanlerix.Controls.dsGrid()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.XPanelCommand2 = New Lanlerix.Controls.XPanelCommand()
        Me.panWybor.SuspendLayout()
        Me.frmDodatki.SuspendLayout()
        Me.fraOkres.SuspendLayout()
        Me.panDaty.SuspendLayout()
        Me.fraOswiadczenie.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'panWybor
        '
        Me.panWybor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panWybor.Controls.Add(Me.chkEdEklaracjeInfor)
        Me.panWybor.Controls.Add(Me.chkEdeklaracje)
        Me.panWybor.Controls.Add(Me.chkPrefiksNaczelnik)
        Me.panWybor.Controls.Add(Me.Label1)
        Me.panWybor.Controls.Add(Me.frmDodatki)
        Me.panWybor.Controls.Add(Me.fraOkres)
        Me.panWybor.Controls.Add(Me.fraOswiadczenie)
        Me.panWybor.Controls.Add(Me.GroupBox1)
        Me.panWybor.Location = New System.Drawing.Point(8, 8)
        Me.panWybor.Name = "panWybor"
        Me.panWybor.Size = New System.Drawing.Size(528, 403)
        Me.panWybor.TabIndex = 2
        '
        'chkEdEklaracjeInfor
        '
        Me.chkEdEklaracjeInfor.Enabled = False
        Me.chkEdEklaracjeInfor.Location = New System.Drawing.Point(112, 375)
        Me.chkEdEklaracjeInfor.Name = "chkEdEklaracjeInfor"
        Me.chkEdEklaracjeInfor.Size = New System.Drawing.Size(404, 16)
        Me.chkEdEklaracjeInfor.TabIndex = 10
        Me.chkEdEklaracjeInfor.Text = "Eksport do 'e-Deklaracje' zbiorcze' (wysyłanie wielu deklaracji)"
        '
        'chkEdeklaracje
        '
        Me.chkEdeklaracje.Enabled = False
        Me.chkEdeklaracje.Location = New System.Drawing.Point(112, 355)
        Me.chkEdeklaracje.Name = "chkEdeklaracje"
        Me.chkEdeklaracje.Size = New System.Drawing.Size(404, 16)
        Me.chkEdeklaracje.TabIndex = 9
        Me.chkEdeklaracje.Text = "Eksport e-Deklaracji do PDF (pojedyncze wysyłanie)"
        '
        'chkPrefiksNaczelnik
        '
        Me.chkPrefiksNaczelnik.Checked = True
        Me.chkPrefiksNaczelnik.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrefiksNaczelnik.Location = New System.Drawing.Point(112, 336)
        Me.chkPrefiksNaczelnik.Name = "chkPrefiksNaczelnik"
        Me.chkPrefiksNaczelnik.Size = New System.Drawing.Size(404, 16)
        Me.chkPrefiksNaczelnik.TabIndex = 7
        Me.chkPrefiksNaczelnik.Text = "Dodawać prefiks „Naczelnik"" w nazwie urzędu skarbowego"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Deklaracja:"
        '
        'frmDodatki
        '
        Me.frmDodatki.Controls.Add(Me.dsPobracWyn)
        Me.frmDodatki.Controls.Add(Me.Label15)
        Me.frmDodatki.Controls.Add(Me.dsDataPrzekazaniaZaliczki)
        Me.frmDodatki.Controls.Add(Me.Label6)
        Me.frmDodatki.Controls.Add(Me.dsRodzajFormularza)
        Me.frmDodatki.Controls.Add(Me.dscbNIP3)
        Me.frmDodatki.Controls.Add(Me.Label13)
        Me.frmDodatki.Controls.Add(Me.lstInfOKosztach)
        Me.frmDodatki.Controls.Add(Me.Label10)
        Me.frmDodatki.Controls.Add(Me.lstPitR)
        Me.frmDodatki.Controls.Add(Me.Label9)
        Me.frmDodatki.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.frmDodatki.Location = New System.Drawing.Point(113, 94)
        Me.frmDodatki.Name = "frmDodatki"
        Me.frmDodatki.Size = New System.Drawing.Size(408, 152)
        Me.frmDodatki.TabIndex = 5
        Me.frmDodatki.TabStop = False
        Me.frmDodatki.Text = "Elementy dodatkowe"
        Me.frmDodatki.Visible = False
        '
        'dsPobracWyn
        '
        Me.dsPobracWyn.BackColor = System.Drawing.Color.White
        Me.dsPobracWyn.DefaultValue = "0"
        Me.dsPobracWyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPobracWyn.ErrorMessage = ""
        Me.dsPobracWyn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dsPobracWyn.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsPobracWyn.Location = New System.Drawing.Point(320, 120)
        Me.dsPobracWyn.Modified = False
        Me.dsPobracWyn.Name = "dsPobracWyn"
        Me.dsPobracWyn.Required = True
        Me.dsPobracWyn.Size = New System.Drawing.Size(80, 21)
        Me.dsPobracWyn.TabIndex = 22
        Me.dsPobracWyn.Type = GetType(Boolean)
        Me.dsPobracWyn.Value = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(188, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 29)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Pobrać wynagrodzenie dla płatnika:"
        '
        'dsDataPrzekazaniaZaliczki
        '
        Me.dsDataPrzekazaniaZaliczki.AutoCompleteItems = Nothing
        Me.dsDataPrzekazaniaZaliczki.BackColor = System.Drawing.Color.White
        Me.dsDataPrzekazaniaZaliczki.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataPrzekazaniaZaliczki.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataPrzekazaniaZaliczki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataPrzekazaniaZaliczki.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataPrzekazaniaZaliczki.EditMode = True
        Me.dsDataPrzekazaniaZaliczki.ErrorMessage = ""
        Me.dsDataPrzekazaniaZaliczki.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dsDataPrzekazaniaZaliczki.Location = New System.Drawing.Point(320, 86)
        Me.dsDataPrzekazaniaZaliczki.Name = "dsDataPrzekazaniaZaliczki"
        Me.dsDataPrzekazaniaZaliczki.Size = New System.Drawing.Size(80, 20)
        Me.dsDataPrzekazaniaZaliczki.TabIndex = 14
        Me.dsDataPrzekazaniaZaliczki.Type = GetType(Date)
        Me.dsDataPrzekazaniaZaliczki.Value = Nothing
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(188, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 18)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Data przekazania zaliczki:"
        '
        'dsRodzajFormularza
        '
        Me.dsRodzajFormularza.BackColor = System.Drawing.Color.White
        Me.dsRodzajFormularza.DefaultValue = "0"
        Me.dsRodzajFormularza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsRodzajFormularza.ErrorMessage = ""
        Me.dsRodzajFormularza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dsRodzajFormularza.Items.AddRange(New Object() {"Złożenie formularza", "Korekta formularza"})
        Me.dsRodzajFormularza.Location = New System.Drawing.Point(104, 24)
        Me.dsRodzajFormularza.Modified = False
        Me.dsRodzajFormularza.Name = "dsRodzajFormularza"
        Me.dsRodzajFormularza.Required = True
        Me.dsRodzajFormularza.Size = New System.Drawing.Size(296, 21)
        Me.dsRodzajFormularza.TabIndex = 21
        Me.dsRodzajFormularza.Type = GetType(String)
        Me.dsRodzajFormularza.Value = Nothing
        '
        'dscbNIP3
        '
        Me.dscbNIP3.BackColor = System.Drawing.Color.White
        Me.dscbNIP3.DefaultValue = "0"
        Me.dscbNIP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbNIP3.ErrorMessage = ""
        Me.dscbNIP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dscbNIP3.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dscbNIP3.Location = New System.Drawing.Point(104, 120)
        Me.dscbNIP3.Modified = False
        Me.dscbNIP3.Name = "dscbNIP3"
        Me.dscbNIP3.Required = True
        Me.dscbNIP3.Size = New System.Drawing.Size(80, 21)
        Me.dscbNIP3.TabIndex = 20
        Me.dscbNIP3.Type = GetType(Boolean)
        Me.dscbNIP3.Value = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "NIP-3"
        '
        'lstInfOKosztach
        '
        Me.lstInfOKosztach.BackColor = System.Drawing.Color.White
        Me.lstInfOKosztach.DefaultValue = "0"
        Me.lstInfOKosztach.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstInfOKosztach.ErrorMessage = ""
        Me.lstInfOKosztach.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstInfOKosztach.Location = New System.Drawing.Point(104, 56)
        Me.lstInfOKosztach.Modified = False
        Me.lstInfOKosztach.Name = "lstInfOKosztach"
        Me.lstInfOKosztach.Required = True
        Me.lstInfOKosztach.Size = New System.Drawing.Size(296, 21)
        Me.lstInfOKosztach.TabIndex = 9
        Me.lstInfOKosztach.Type = GetType(String)
        Me.lstInfOKosztach.Value = Nothing
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Inf. o Kosztach"
        '
        'lstPitR
        '
        Me.lstPitR.BackColor = System.Drawing.Color.White
        Me.lstPitR.DefaultValue = "0"
        Me.lstPitR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPitR.ErrorMessage = ""
        Me.lstPitR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstPitR.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.lstPitR.Location = New System.Drawing.Point(104, 88)
        Me.lstPitR.Modified = False
        Me.lstPitR.Name = "lstPitR"
        Me.lstPitR.Required = True
        Me.lstPitR.Size = New System.Drawing.Size(80, 21)
        Me.lstPitR.TabIndex = 7
        Me.lstPitR.Type = GetType(Boolean)
        Me.lstPitR.Value = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "PIT R:"
        '
        'fraOkres
        '
        Me.fraOkres.Controls.Add(Me.panDaty)
        Me.fraOkres.Controls.Add(Me.lblMies)
        Me.fraOkres.Controls.Add(Me.txtMiesiac)
        Me.fraOkres.Controls.Add(Me.Label8)
        Me.fraOkres.Controls.Add(Me.txtRok)
        Me.fraOkres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fraOkres.Location = New System.Drawing.Point(112, 32)
        Me.fraOkres.Name = "fraOkres"
        Me.fraOkres.Size = New System.Drawing.Size(408, 56)
        Me.fraOkres.TabIndex = 4
        Me.fraOkres.TabStop = False
        Me.fraOkres.Text = "Okres"
        '
        'panDaty
        '
        Me.panDaty.Controls.Add(Me.Label11)
        Me.panDaty.Controls.Add(Me.txtDataDo)
        Me.panDaty.Controls.Add(Me.Label12)
        Me.panDaty.Controls.Add(Me.txtDataOd)
        Me.panDaty.Location = New System.Drawing.Point(0, 24)
        Me.panDaty.Name = "panDaty"
        Me.panDaty.Size = New System.Drawing.Size(384, 24)
        Me.panDaty.TabIndex = 12
        Me.panDaty.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(216, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Data do:"
        '
        'txtDataDo
        '
        Me.txtDataDo.AutoCompleteItems = Nothing
        Me.txtDataDo.BackColor = System.Drawing.Color.White
        Me.txtDataDo.BorderColorActive = System.Drawing.Color.Blue
        Me.txtDataDo.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtDataDo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDataDo.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtDataDo.EditMode = True
        Me.txtDataDo.ErrorMessage = ""
        Me.txtDataDo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDataDo.Location = New System.Drawing.Point(304, 0)
        Me.txtDataDo.Name = "txtDataDo"
        Me.txtDataDo.Size = New System.Drawing.Size(80, 20)
        Me.txtDataDo.TabIndex = 14
        Me.txtDataDo.Type = GetType(Date)
        Me.txtDataDo.Value = Nothing
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Data od:"
        '
        'txtDataOd
        '
        Me.txtDataOd.AutoCompleteItems = Nothing
        Me.txtDataOd.BackColor = System.Drawing.Color.White
        Me.txtDataOd.BorderColorActive = System.Drawing.Color.Blue
        Me.txtDataOd.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtDataOd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDataOd.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtDataOd.EditMode = True
        Me.txtDataOd.ErrorMessage = ""
        Me.txtDataOd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtDataOd.Location = New System.Drawing.Point(104, 0)
        Me.txtDataOd.Name = "txtDataOd"
        Me.txtDataOd.Size = New System.Drawing.Size(80, 20)
        Me.txtDataOd.TabIndex = 12
        Me.txtDataOd.Type = GetType(Date)
        Me.txtDataOd.Value = Nothing
        '
        'lblMies
        '
        Me.lblMies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMies.Location = New System.Drawing.Point(216, 24)
        Me.lblMies.Name = "lblMies"
        Me.lblMies.Size = New System.Drawing.Size(64, 16)
        Me.lblMies.TabIndex = 7
        Me.lblMies.Text = "Miesiąc:"
        '
        'txtMiesiac
        '
        Me.txtMiesiac.AutoCompleteItems = Nothing
        Me.txtMiesiac.BackColor = System.Drawing.Color.White
        Me.txtMiesiac.BorderColorActive = System.Drawing.Color.Blue
        Me.txtMiesiac.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtMiesiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiesiac.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtMiesiac.EditMode = True
        Me.txtMiesiac.ErrorMessage = ""
        Me.txtMiesiac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtMiesiac.Location = New System.Drawing.Point(304, 24)
        Me.txtMiesiac.Name = "txtMiesiac"
        Me.txtMiesiac.Size = New System.Drawing.Size(80, 20)
        Me.txtMiesiac.TabIndex = 6
        Me.txtMiesiac.Text = "0"
        Me.txtMiesiac.Type = GetType(Integer)
        Me.txtMiesiac.Value = 0
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Rok:"
        '
        'txtRok
        '
        Me.txtRok.AutoCompleteItems = Nothing
        Me.txtRok.BackColor = System.Drawing.Color.White
        Me.txtRok.BorderColorActive = System.Drawing.Color.Blue
        Me.txtRok.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtRok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRok.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtRok.EditMode = True
        Me.txtRok.ErrorMessage = ""
        Me.txtRok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtRok.Location = New System.Drawing.Point(104, 24)
        Me.txtRok.Name = "txtRok"
        Me.txtRok.Size = New System.Drawing.Size(80, 20)
        Me.txtRok.TabIndex = 4
        Me.txtRok.Text = "0"
        Me.txtRok.Type = GetType(Short)
        Me.txtRok.Value = CType(0, Short)
        '
        'fraOswiadczenie
        '
        Me.fraOswiadczenie.Controls.Add(Me.Label5)
        Me.fraOswiadczenie.Controls.Add(Me.txtNazwisko)
        Me.fraOswiadczenie.Controls.Add(Me.Label3)
        Me.fraOswiadczenie.Controls.Add(Me.txtImie)
        Me.fraOswiadczenie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fraOswiadczenie.Location = New System.Drawing.Point(112, 256)
        Me.fraOswiadczenie.Name = "fraOswiadczenie"
        Me.fraOswiadczenie.Size = New System.Drawing.Size(408, 72)
        Me.fraOswiadczenie.TabIndex = 3
        Me.fraOswiadczenie.TabStop = False
        Me.fraOswiadczenie.Text = "Oświadczenie płatnika"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Nazwisko:"
        '
        'txtNazwisko
        '
        Me.txtNazwisko.AutoCompleteItems = Nothing
        Me.txtNazwisko.BackColor = System.Drawing.Color.White
        Me.txtNazwisko.BorderColorActive = System.Drawing.Color.Blue
        Me.txtNazwisko.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtNazwisko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNazwisko.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtNazwisko.EditMode = True
        Me.txtNazwisko.ErrorMessage = ""
        Me.txtNazwisko.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtNazwisko.Location = New System.Drawing.Point(104, 40)
        Me.txtNazwisko.Name = "txtNazwisko"
        Me.txtNazwisko.Size = New System.Drawing.Size(248, 20)
        Me.txtNazwisko.TabIndex = 2
        Me.txtNazwisko.Type = GetType(String)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Imię:"
        '
        'txtImie
        '
        Me.txtImie.AutoCompleteItems = Nothing
        Me.txtImie.BackColor = System.Drawing.Color.White
        Me.txtImie.BorderColorActive = System.Drawing.Color.Blue
        Me.txtImie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtImie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtImie.EditMode = True
        Me.txtImie.ErrorMessage = ""
        Me.txtImie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtImie.Location = New System.Drawing.Point(104, 16)
        Me.txtImie.Name = "txtImie"
        Me.txtImie.Size = New System.Drawing.Size(176, 20)
        Me.txtImie.TabIndex = 0
        Me.txtImie.Type = GetType(String)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optIFT1r)
        Me.GroupBox1.Controls.Add(Me.optPIT8C)
        Me.GroupBox1.Controls.Add(Me.optPit8AR)
        Me.GroupBox1.Controls.Add(Me.optPit4R)
        Me.GroupBox1.Controls.Add(Me.optPit2)
        Me.GroupBox1.Controls.Add(Me.lstWersja)
        Me.GroupBox1.Controls.Add(Me.optpit40)
        Me.GroupBox1.Controls.Add(Me.optpit11)
        Me.GroupBox1.Controls.Add(Me.optpit4)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(96, 339)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rodzaj:"
        '
        'optIFT1r
        '
        Me.optIFT1r.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optIFT1r.Location = New System.Drawing.Point(16, 178)
        Me.optIFT1r.Name = "optIFT1r"
        Me.optIFT1r.Size = New System.Drawing.Size(64, 16)
        Me.optIFT1r.TabIndex = 12
        Me.optIFT1r.Text = "IFT-1R"
        '
        'optPIT8C
        '
        Me.optPIT8C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPIT8C.Location = New System.Drawing.Point(16, 156)
        Me.optPIT8C.Name = "optPIT8C"
        Me.optPIT8C.Size = New System.Drawing.Size(64, 16)
        Me.optPIT8C.TabIndex = 11
        Me.optPIT8C.Text = "PIT 8C"
        '
        'optPit8AR
        '
        Me.optPit8AR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPit8AR.Location = New System.Drawing.Point(16, 134)
        Me.optPit8AR.Name = "optPit8AR"
        Me.optPit8AR.Size = New System.Drawing.Size(64, 16)
        Me.optPit8AR.TabIndex = 10
        Me.optPit8AR.Text = "PIT 8ar"
        '
        'optPit4R
        '
        Me.optPit4R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPit4R.Location = New System.Drawing.Point(16, 112)
        Me.optPit4R.Name = "optPit4R"
        Me.optPit4R.Size = New System.Drawing.Size(64, 16)
        Me.optPit4R.TabIndex = 10
        Me.optPit4R.Text = "PIT 4r"
        '
        'optPit2
        '
        Me.optPit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optPit2.Location = New System.Drawing.Point(16, 88)
        Me.optPit2.Name = "optPit2"
        Me.optPit2.Size = New System.Drawing.Size(64, 16)
        Me.optPit2.TabIndex = 9
        Me.optPit2.Text = "PIT 2"
        '
        'lstWersja
        '
        Me.lstWersja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lstWersja.Location = New System.Drawing.Point(6, 243)
        Me.lstWersja.Name = "lstWersja"
        Me.lstWersja.Size = New System.Drawing.Size(72, 69)
        Me.lstWersja.TabIndex = 8
        '
        'optpit40
        '
        Me.optpit40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optpit40.Location = New System.Drawing.Point(16, 64)
        Me.optpit40.Name = "optpit40"
        Me.optpit40.Size = New System.Drawing.Size(64, 16)
        Me.optpit40.TabIndex = 7
        Me.optpit40.Text = "PIT 40"
        '
        'optpit11
        '
        Me.optpit11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optpit11.Location = New System.Drawing.Point(16, 40)
        Me.optpit11.Name = "optpit11"
        Me.optpit11.Size = New System.Drawing.Size(64, 16)
        Me.optpit11.TabIndex = 6
        Me.optpit11.Text = "PIT 11"
        '
        'optpit4
        '
        Me.optpit4.Checked = True
        Me.optpit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optpit4.Location = New System.Drawing.Point(16, 16)
        Me.optpit4.Name = "optpit4"
        Me.optpit4.Size = New System.Drawing.Size(64, 16)
        Me.optpit4.TabIndex = 3
        Me.optpit4.TabStop = True
        Me.optpit4.Text = "PIT 4"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Wersja:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lstPrac)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(8, 405)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(528, 72)
        Me.Panel2.TabIndex = 3
        '
        'lstPrac
        '
        Me.lstPrac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPrac.ErrorMessage = ""
        Me.lstPrac.Items.AddRange(New Object() {"Wybrana grupa:", "Wybrany pracownik: "})
        Me.lstPrac.Location = New System.Drawing.Point(224, 32)
        Me.lstPrac.Modified = False
        Me.lstPrac.Name = "lstPrac"
        Me.lstPrac.Size = New System.Drawing.Size(296, 21)
        Me.lstPrac.TabIndex = 2
        Me.lstPrac.Type = GetType(String)
        Me.lstPrac.Value = Nothing
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(136, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Rodzaj:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Dla pracowników:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(4, 33)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(898, 507)
        Me.TabControl1.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.panWybor)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(890, 481)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generowanie deklaracji"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.DsgEdit)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(890, 481)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Korekta deklaracji"
        '
        'DsgEdit
        '
        Me.DsgEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DsgEdit.BackColor = System.Drawing.Color.White
        Me.DsgEdit.Background2Color = True
        Me.DsgEdit.FullRowSelect = True
        Me.DsgEdit.GridLines = True
        Me.DsgEdit.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Me.DsgEdit.InfoLines = CType(0, Byte)
        Me.DsgEdit.InsertLine = Nothing
        Me.DsgEdit.InsertMode = False
        Me.DsgEdit.ItemImageList = Nothing
        Me.DsgEdit.Location = New System.Drawing.Point(8, 8)
        Me.DsgEdit.Name = "DsgEdit"
        Me.DsgEdit.NoRefresh = False
        Me.DsgEdit.SelectedItemColumnIndex = -1
        Me.DsgEdit.SelectedItemIndex = -1
        Me.DsgEdit.Size = New System.Drawing.Size(528, 464)
        Me.DsgEdit.SortedColumnIndex = -1
        Me.DsgEdit.SortOrder = System.Windows.Forms.SortOrder.None
        Me.DsgEdit.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dsprzegladDeklaracjiType)
        Me.TabPage3.Controls.Add(Me.dsDeklaracjiList)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(890, 481)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Przegląd deklaracji"
        '
        'dsprzegladDeklaracjiType
        '
        Me.dsprzegladDeklaracjiType.BackColor = System.Drawing.Color.White
        Me.dsprzegladDeklaracjiType.DbFieldName = "TYPE"
        Me.dsprzegladDeklaracjiType.DefaultValue = "0"
        Me.dsprzegladDeklaracjiType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsprzegladDeklaracjiType.ErrorMessage = ""
        Me.dsprzegladDeklaracjiType.Items.AddRange(New Object() {"Wszystkie", "PIT 4", "PIT 11", "PIT 40", "PIT 2", "PIT 4r", "PIT 8ar", "PIT 8C", "IFT 1R"})
        Me.dsprzegladDeklaracjiType.Location = New System.Drawing.Point(128, 4)
        Me.dsprzegladDeklaracjiType.MaxLength = 6
        Me.dsprzegladDeklaracjiType.Modified = False
        Me.dsprzegladDeklaracjiType.Name = "dsprzegladDeklaracjiType"
        Me.dsprzegladDeklaracjiType.Size = New System.Drawing.Size(148, 21)
        Me.dsprzegladDeklaracjiType.TabIndex = 11
        Me.dsprzegladDeklaracjiType.Type = GetType(Integer)
        Me.dsprzegladDeklaracjiType.Value = Nothing
        '
        'dsDeklaracjiList
        '
        Me.dsDeklaracjiList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dsDeklaracjiList.BackColor = System.Drawing.Color.White
        Me.dsDeklaracjiList.Background2Color = True
        Me.dsDeklaracjiList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDeklaracjiList.FullRowSelect = True
        Me.dsDeklaracjiList.GridLines = True
        Me.dsDeklaracjiList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Me.dsDeklaracjiList.InfoLines = CType(0, Byte)
        Me.dsDeklaracjiList.InsertLine = Nothing
        Me.dsDeklaracjiList.InsertMode = False
        Me.dsDeklaracjiList.ItemImageList = Nothing
        Me.dsDeklaracjiList.Location = New System.Drawing.Point(12, 28)
        Me.dsDeklaracjiList.Name = "dsDeklaracjiList"
        Me.dsDeklaracjiList.NoRefresh = False
        Me.dsDeklaracjiList.SelectedItemColumnIndex = -1
        Me.dsDeklaracjiList.SelectedItemIndex = -1
        Me.dsDeklaracjiList.Size = New System.Drawing.Size(528, 448)
        Me.dsDeklaracjiList.SortedColumnIndex = -1
        Me.dsDeklaracjiList.SortOrder = System.Windows.Forms.SortOrder.None
        Me.dsDeklaracjiList.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 20)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Rodzaj deklaracji:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XPanelCommand2
        '
        Me.XPanelCommand2.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand2.CanToggle = False
        Me.XPanelCommand2.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand2.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand2.CaptionText = "Generuj deklaracje"
        Me.XPanelCommand2.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand2.CurrentIndex = 0
        Me.XPanelCommand2.ExpandAtLoad = True
        Me.XPanelCommand2.Location = New System.Drawing.Point(560, 64)
        Me.XPanelCommand2.Name = "XPanelCommand2"
        Me.XPanelCommand2.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand2.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand2.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand2.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand2.ShowTooltips = True
        Me.XPanelCommand2.Size = New System.Drawing.Size(224, 33)
        Me.XPanelCommand2.TabIndex = 19
        Me.XPanelCommand2.TooltipText = Nothing
        Me.XPanelCommand2.WaterMark = Nothing
        Me.XPanelCommand2.WaterMarkSize = 1
        '
        'FrmPlaceDeklaracjePIT
        '
        Me.ClientSize = New System.Drawing.Size(906, 544)
        Me.Controls.Add(Me.XPanelCommand2)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "FrmPlaceDeklaracjePIT"
        Me.Padding = New System.Windows.Forms.Padding(4, 33, 4, 4)
        Me.Text = "Deklaracje PIT"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.XPanelCommand2, 0)
        Me.panWybor.ResumeLayout(False)
        Me.frmDodatki.ResumeLayout(False)
        Me.frmDodatki.PerformLayout()
        Me.fraOkres.ResumeLayout(False)
        Me.fraOkres.PerformLayout()
        Me.panDaty.ResumeLayout(False)
        Me.panDaty.PerformLayout()
        Me.fraOswiadczenie.ResumeLayout(False)
        Me.fraOswiadczenie.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
