Imports Lanlerix.Controls

Partial Class frmPlaceDefSkladniki
    Inherits KadryApplication.Controls.BaseFormFiltr

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
        Me.dsSYSTEMOWY = New Lanlerix.Controls.dsComboBoxBool
        Me.lblSYSTEMOWY = New System.Windows.Forms.Label
        Me.dsFOR_ALL = New Lanlerix.Controls.dsComboBoxBool
        Me.lblFOR_ALL = New System.Windows.Forms.Label
        Me.lblSTALY = New System.Windows.Forms.Label
        Me.dsPOZIOM = New Lanlerix.Controls.dsComboBox
        Me.lblPOZIOM = New System.Windows.Forms.Label
        Me.dsTRAKTUJ_JAKO = New Lanlerix.Controls.dsComboBox
        Me.lblTRAKTUJ_JAKO = New System.Windows.Forms.Label
        Me.dsDEC_URLOP = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDEC_URLOP = New System.Windows.Forms.Label
        Me.dsDEC_CHOROBA = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDEC_CHOROBA = New System.Windows.Forms.Label
        Me.dsPOTRACENIE = New Lanlerix.Controls.dsComboBoxBool
        Me.lblPOTRACENIE = New System.Windows.Forms.Label
        Me.dsKONTROLA = New Lanlerix.Controls.dsComboBoxBool
        Me.lblKONTROLA = New System.Windows.Forms.Label
        Me.dsZUS_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblZUS_KOD = New System.Windows.Forms.Label
        Me.lblZAOKR = New System.Windows.Forms.Label
        Me.dssrd_chor_typ = New Lanlerix.Controls.dsComboBox
        Me.lblsrd_chor_typ = New System.Windows.Forms.Label
        Me.dsTyp_zaokres = New Lanlerix.Controls.dsComboBox
        Me.dsDOD_NETTO = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_NETTO = New System.Windows.Forms.Label
        Me.dsDOD_BRUTTO = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_BRUTTO = New System.Windows.Forms.Label
        Me.dsDOD_PODSTOPOD = New Lanlerix.Controls.dsComboBoxBool
        Me.dsDOD_DOWYPLATY = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_DOWYPLATY = New System.Windows.Forms.Label
        Me.dsDOD_ZUS1 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_ZUS1 = New System.Windows.Forms.Label
        Me.dsDOD_ZUS2 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_ZUS2 = New System.Windows.Forms.Label
        Me.dsDOD_ZUS3 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_ZUS3 = New System.Windows.Forms.Label
        Me.dsDOD_ZUS4 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_ZUS4 = New System.Windows.Forms.Label
        Me.dsDOD_SRDURLOP = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_SRDURLOP = New System.Windows.Forms.Label
        Me.dsDOD_SRDDCHOROBA = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_SRDDCHOROBA = New System.Windows.Forms.Label
        Me.dsDOD_Stazpracy = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_Stazpracy = New System.Windows.Forms.Label
        Me.dsDOD_PREMIA = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_PREMIA = New System.Windows.Forms.Label
        Me.dsDOD_POTRWYPLATY = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POTRWYPLATY = New System.Windows.Forms.Label
        Me.dsDOD_POM1 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM1 = New System.Windows.Forms.Label
        Me.dsDOD_POM2 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM2 = New System.Windows.Forms.Label
        Me.dsDOD_POM3 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM3 = New System.Windows.Forms.Label
        Me.dsDOD_POM4 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM4 = New System.Windows.Forms.Label
        Me.dsDOD_POM5 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM5 = New System.Windows.Forms.Label
        Me.dsDOD_POM6 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM6 = New System.Windows.Forms.Label
        Me.dsDOD_POM7 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM7 = New System.Windows.Forms.Label
        Me.dsDOD_POM8 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM8 = New System.Windows.Forms.Label
        Me.dsDOD_POM9 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM9 = New System.Windows.Forms.Label
        Me.dsDOD_POM10 = New Lanlerix.Controls.dsComboBoxBool
        Me.lblDOD_POM10 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dscbGrupaID = New Lanlerix.Controls.dsComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblOpis = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblZaokraglanie = New System.Windows.Forms.Label
        Me.dsZaokr = New Lanlerix.Controls.dsComboBox
        Me.lblOBLICZANY_PROG = New System.Windows.Forms.Label
        Me.dsOBLICZANY_PROG = New Lanlerix.Controls.dsComboBoxBool
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnKreator = New System.Windows.Forms.Button
        Me.btnTest = New System.Windows.Forms.Button
        Me.dstbWartosc = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dsStaly = New Lanlerix.Controls.dsComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dsDOD_PODSTdo13 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label23 = New System.Windows.Forms.Label
        Me.DsComboBoxBool7 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.DsComboBoxBool2 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label17 = New System.Windows.Forms.Label
        Me.DsComboBoxBool3 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label18 = New System.Windows.Forms.Label
        Me.DsComboBoxBool4 = New Lanlerix.Controls.dsComboBoxBool
        Me.DsComboBoxBool5 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.DsComboBoxBool6 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dsrozdysp_spec = New Lanlerix.Controls.dsComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.llLoad = New System.Windows.Forms.LinkLabel
        Me.llSave = New System.Windows.Forms.LinkLabel
        Me.Label24 = New System.Windows.Forms.Label
        Me.DsComboBoxBool8 = New Lanlerix.Controls.dsComboBoxBool
        Me.DsComboBoxBool1 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label22 = New System.Windows.Forms.Label
        Me.dskontokosztow = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label15 = New System.Windows.Forms.Label
        Me.ucSkladnikiWybor = New KadryApplication.Controls.SkladnikiWybor
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.dsrozdysp_rp7 = New Lanlerix.Controls.dsComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsNAZWA
        '
        Me.dsNAZWA.AutoCompleteItems = Nothing
        Me.dsNAZWA.BackColor = System.Drawing.Color.White
        Me.dsNAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWA.DbFieldName = "NAZWA"
        Me.dsNAZWA.ErrorMessage = "To pole jest wymagane!"
        Me.dsNAZWA.Location = New System.Drawing.Point(152, 16)
        Me.dsNAZWA.MaxLength = 200
        Me.dsNAZWA.Multiline = True
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Required = True
        Me.dsNAZWA.Size = New System.Drawing.Size(384, 48)
        Me.dsNAZWA.TabIndex = 1
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(8, 16)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(120, 20)
        Me.lblNAZWA.TabIndex = 11
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSYSTEMOWY
        '
        Me.dsSYSTEMOWY.BackColor = System.Drawing.Color.White
        Me.dsSYSTEMOWY.DbFieldName = "SYSTEMOWY"
        Me.dsSYSTEMOWY.DefaultValue = "0"
        Me.dsSYSTEMOWY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsSYSTEMOWY.EditMode = False
        Me.dsSYSTEMOWY.ErrorMessage = ""
        Me.dsSYSTEMOWY.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsSYSTEMOWY.Location = New System.Drawing.Point(152, 120)
        Me.dsSYSTEMOWY.MaxLength = 3
        Me.dsSYSTEMOWY.Modified = False
        Me.dsSYSTEMOWY.Name = "dsSYSTEMOWY"
        Me.dsSYSTEMOWY.Required = True
        Me.dsSYSTEMOWY.Size = New System.Drawing.Size(55, 21)
        Me.dsSYSTEMOWY.TabIndex = 3
        Me.dsSYSTEMOWY.Type = GetType(Boolean)
        Me.dsSYSTEMOWY.Value = False
        '
        'lblSYSTEMOWY
        '
        Me.lblSYSTEMOWY.BackColor = System.Drawing.Color.Transparent
        Me.lblSYSTEMOWY.Location = New System.Drawing.Point(8, 120)
        Me.lblSYSTEMOWY.Name = "lblSYSTEMOWY"
        Me.lblSYSTEMOWY.Size = New System.Drawing.Size(136, 20)
        Me.lblSYSTEMOWY.TabIndex = 12
        Me.lblSYSTEMOWY.Text = "Dołączany automatycznie:"
        Me.lblSYSTEMOWY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsFOR_ALL
        '
        Me.dsFOR_ALL.BackColor = System.Drawing.Color.White
        Me.dsFOR_ALL.DbFieldName = "FOR_ALL"
        Me.dsFOR_ALL.DefaultValue = "0"
        Me.dsFOR_ALL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsFOR_ALL.EditMode = False
        Me.dsFOR_ALL.ErrorMessage = ""
        Me.dsFOR_ALL.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsFOR_ALL.Location = New System.Drawing.Point(152, 152)
        Me.dsFOR_ALL.MaxLength = 3
        Me.dsFOR_ALL.Modified = False
        Me.dsFOR_ALL.Name = "dsFOR_ALL"
        Me.dsFOR_ALL.Size = New System.Drawing.Size(55, 21)
        Me.dsFOR_ALL.TabIndex = 4
        Me.dsFOR_ALL.Type = GetType(Boolean)
        Me.dsFOR_ALL.Value = False
        '
        'lblFOR_ALL
        '
        Me.lblFOR_ALL.BackColor = System.Drawing.Color.Transparent
        Me.lblFOR_ALL.Location = New System.Drawing.Point(8, 152)
        Me.lblFOR_ALL.Name = "lblFOR_ALL"
        Me.lblFOR_ALL.Size = New System.Drawing.Size(136, 20)
        Me.lblFOR_ALL.TabIndex = 14
        Me.lblFOR_ALL.Text = "Wspólny:"
        Me.lblFOR_ALL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSTALY
        '
        Me.lblSTALY.BackColor = System.Drawing.Color.Transparent
        Me.lblSTALY.Location = New System.Drawing.Point(16, 16)
        Me.lblSTALY.Name = "lblSTALY"
        Me.lblSTALY.Size = New System.Drawing.Size(202, 20)
        Me.lblSTALY.TabIndex = 16
        Me.lblSTALY.Text = "Zmienność składnika:"
        Me.lblSTALY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPOZIOM
        '
        Me.dsPOZIOM.BackColor = System.Drawing.Color.White
        Me.dsPOZIOM.DbFieldName = "POZIOM"
        Me.dsPOZIOM.DefaultValue = "10"
        Me.dsPOZIOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPOZIOM.EditMode = False
        Me.dsPOZIOM.ErrorMessage = ""
        Me.dsPOZIOM.Location = New System.Drawing.Point(152, 200)
        Me.dsPOZIOM.MaxLength = 3
        Me.dsPOZIOM.Modified = False
        Me.dsPOZIOM.Name = "dsPOZIOM"
        Me.dsPOZIOM.Required = True
        Me.dsPOZIOM.Size = New System.Drawing.Size(160, 21)
        Me.dsPOZIOM.TabIndex = 5
        Me.dsPOZIOM.Type = GetType(Long)
        Me.dsPOZIOM.Value = Nothing
        '
        'lblPOZIOM
        '
        Me.lblPOZIOM.BackColor = System.Drawing.Color.Transparent
        Me.lblPOZIOM.Location = New System.Drawing.Point(8, 200)
        Me.lblPOZIOM.Name = "lblPOZIOM"
        Me.lblPOZIOM.Size = New System.Drawing.Size(120, 20)
        Me.lblPOZIOM.TabIndex = 17
        Me.lblPOZIOM.Text = "Poziom naliczania:"
        Me.lblPOZIOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTRAKTUJ_JAKO
        '
        Me.dsTRAKTUJ_JAKO.BackColor = System.Drawing.Color.White
        Me.dsTRAKTUJ_JAKO.DbFieldName = "TRAKTUJ_JAKO"
        Me.dsTRAKTUJ_JAKO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsTRAKTUJ_JAKO.EditMode = False
        Me.dsTRAKTUJ_JAKO.ErrorMessage = ""
        Me.dsTRAKTUJ_JAKO.Location = New System.Drawing.Point(152, 80)
        Me.dsTRAKTUJ_JAKO.MaxLength = 6
        Me.dsTRAKTUJ_JAKO.Modified = False
        Me.dsTRAKTUJ_JAKO.Name = "dsTRAKTUJ_JAKO"
        Me.dsTRAKTUJ_JAKO.Required = True
        Me.dsTRAKTUJ_JAKO.Size = New System.Drawing.Size(384, 21)
        Me.dsTRAKTUJ_JAKO.TabIndex = 2
        Me.dsTRAKTUJ_JAKO.Type = GetType(Integer)
        Me.dsTRAKTUJ_JAKO.Value = Nothing
        '
        'lblTRAKTUJ_JAKO
        '
        Me.lblTRAKTUJ_JAKO.BackColor = System.Drawing.Color.Transparent
        Me.lblTRAKTUJ_JAKO.Location = New System.Drawing.Point(8, 80)
        Me.lblTRAKTUJ_JAKO.Name = "lblTRAKTUJ_JAKO"
        Me.lblTRAKTUJ_JAKO.Size = New System.Drawing.Size(120, 20)
        Me.lblTRAKTUJ_JAKO.TabIndex = 18
        Me.lblTRAKTUJ_JAKO.Text = "Traktuj jako:"
        Me.lblTRAKTUJ_JAKO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDEC_URLOP
        '
        Me.dsDEC_URLOP.BackColor = System.Drawing.Color.White
        Me.dsDEC_URLOP.DbFieldName = "DEC_URLOP"
        Me.dsDEC_URLOP.DefaultValue = "1"
        Me.dsDEC_URLOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDEC_URLOP.EditMode = False
        Me.dsDEC_URLOP.ErrorMessage = ""
        Me.dsDEC_URLOP.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDEC_URLOP.Location = New System.Drawing.Point(224, 88)
        Me.dsDEC_URLOP.MaxLength = 3
        Me.dsDEC_URLOP.Modified = False
        Me.dsDEC_URLOP.Name = "dsDEC_URLOP"
        Me.dsDEC_URLOP.Size = New System.Drawing.Size(55, 21)
        Me.dsDEC_URLOP.TabIndex = 1
        Me.dsDEC_URLOP.Type = GetType(Boolean)
        Me.dsDEC_URLOP.Value = False
        '
        'lblDEC_URLOP
        '
        Me.lblDEC_URLOP.BackColor = System.Drawing.Color.Transparent
        Me.lblDEC_URLOP.Location = New System.Drawing.Point(16, 88)
        Me.lblDEC_URLOP.Name = "lblDEC_URLOP"
        Me.lblDEC_URLOP.Size = New System.Drawing.Size(192, 20)
        Me.lblDEC_URLOP.TabIndex = 19
        Me.lblDEC_URLOP.Text = "Obniżany przez urlop:"
        Me.lblDEC_URLOP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDEC_CHOROBA
        '
        Me.dsDEC_CHOROBA.BackColor = System.Drawing.Color.White
        Me.dsDEC_CHOROBA.DbFieldName = "DEC_CHOROBA"
        Me.dsDEC_CHOROBA.DefaultValue = "1"
        Me.dsDEC_CHOROBA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDEC_CHOROBA.EditMode = False
        Me.dsDEC_CHOROBA.ErrorMessage = ""
        Me.dsDEC_CHOROBA.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDEC_CHOROBA.Location = New System.Drawing.Point(224, 232)
        Me.dsDEC_CHOROBA.MaxLength = 3
        Me.dsDEC_CHOROBA.Modified = False
        Me.dsDEC_CHOROBA.Name = "dsDEC_CHOROBA"
        Me.dsDEC_CHOROBA.Size = New System.Drawing.Size(55, 21)
        Me.dsDEC_CHOROBA.TabIndex = 4
        Me.dsDEC_CHOROBA.Type = GetType(Boolean)
        Me.dsDEC_CHOROBA.Value = False
        '
        'lblDEC_CHOROBA
        '
        Me.lblDEC_CHOROBA.BackColor = System.Drawing.Color.Transparent
        Me.lblDEC_CHOROBA.Location = New System.Drawing.Point(16, 232)
        Me.lblDEC_CHOROBA.Name = "lblDEC_CHOROBA"
        Me.lblDEC_CHOROBA.Size = New System.Drawing.Size(192, 20)
        Me.lblDEC_CHOROBA.TabIndex = 20
        Me.lblDEC_CHOROBA.Text = "Obniżany przez chorobę:"
        Me.lblDEC_CHOROBA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPOTRACENIE
        '
        Me.dsPOTRACENIE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dsPOTRACENIE.BackColor = System.Drawing.Color.White
        Me.dsPOTRACENIE.DbFieldName = "POTRACENIE"
        Me.dsPOTRACENIE.DefaultValue = "0"
        Me.dsPOTRACENIE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPOTRACENIE.EditMode = False
        Me.dsPOTRACENIE.ErrorMessage = ""
        Me.dsPOTRACENIE.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsPOTRACENIE.Location = New System.Drawing.Point(192, 416)
        Me.dsPOTRACENIE.MaxLength = 3
        Me.dsPOTRACENIE.Modified = False
        Me.dsPOTRACENIE.Name = "dsPOTRACENIE"
        Me.dsPOTRACENIE.Size = New System.Drawing.Size(55, 21)
        Me.dsPOTRACENIE.TabIndex = 3
        Me.dsPOTRACENIE.Type = GetType(Boolean)
        Me.dsPOTRACENIE.Value = False
        '
        'lblPOTRACENIE
        '
        Me.lblPOTRACENIE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPOTRACENIE.BackColor = System.Drawing.Color.Transparent
        Me.lblPOTRACENIE.Location = New System.Drawing.Point(16, 416)
        Me.lblPOTRACENIE.Name = "lblPOTRACENIE"
        Me.lblPOTRACENIE.Size = New System.Drawing.Size(136, 20)
        Me.lblPOTRACENIE.TabIndex = 21
        Me.lblPOTRACENIE.Text = "Potracenie:"
        Me.lblPOTRACENIE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKONTROLA
        '
        Me.dsKONTROLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dsKONTROLA.BackColor = System.Drawing.Color.White
        Me.dsKONTROLA.DbFieldName = "KONTROLA"
        Me.dsKONTROLA.DefaultValue = "0"
        Me.dsKONTROLA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsKONTROLA.EditMode = False
        Me.dsKONTROLA.ErrorMessage = ""
        Me.dsKONTROLA.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsKONTROLA.Location = New System.Drawing.Point(192, 448)
        Me.dsKONTROLA.MaxLength = 3
        Me.dsKONTROLA.Modified = False
        Me.dsKONTROLA.Name = "dsKONTROLA"
        Me.dsKONTROLA.Size = New System.Drawing.Size(55, 21)
        Me.dsKONTROLA.TabIndex = 4
        Me.dsKONTROLA.Type = GetType(Boolean)
        Me.dsKONTROLA.Value = False
        '
        'lblKONTROLA
        '
        Me.lblKONTROLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblKONTROLA.BackColor = System.Drawing.Color.Transparent
        Me.lblKONTROLA.Location = New System.Drawing.Point(16, 448)
        Me.lblKONTROLA.Name = "lblKONTROLA"
        Me.lblKONTROLA.Size = New System.Drawing.Size(168, 20)
        Me.lblKONTROLA.TabIndex = 22
        Me.lblKONTROLA.Text = "Kontrola wartości składnika:"
        Me.lblKONTROLA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZUS_KOD
        '
        Me.dsZUS_KOD.AutoCompleteItems = Nothing
        Me.dsZUS_KOD.BackColor = System.Drawing.Color.White
        Me.dsZUS_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZUS_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZUS_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZUS_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsZUS_KOD.DbFieldName = "ZUS_KOD"
        Me.dsZUS_KOD.ErrorMessage = ""
        Me.dsZUS_KOD.Location = New System.Drawing.Point(224, 424)
        Me.dsZUS_KOD.MaxLength = 2
        Me.dsZUS_KOD.Name = "dsZUS_KOD"
        Me.dsZUS_KOD.ReadOnly = True
        Me.dsZUS_KOD.Size = New System.Drawing.Size(104, 20)
        Me.dsZUS_KOD.TabIndex = 13
        Me.dsZUS_KOD.Type = GetType(String)
        Me.dsZUS_KOD.Visible = False
        '
        'lblZUS_KOD
        '
        Me.lblZUS_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblZUS_KOD.Location = New System.Drawing.Point(96, 424)
        Me.lblZUS_KOD.Name = "lblZUS_KOD"
        Me.lblZUS_KOD.Size = New System.Drawing.Size(120, 20)
        Me.lblZUS_KOD.TabIndex = 23
        Me.lblZUS_KOD.Text = "Kod ZUS:"
        Me.lblZUS_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblZUS_KOD.Visible = False
        '
        'lblZAOKR
        '
        Me.lblZAOKR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblZAOKR.BackColor = System.Drawing.Color.Transparent
        Me.lblZAOKR.Location = New System.Drawing.Point(16, 384)
        Me.lblZAOKR.Name = "lblZAOKR"
        Me.lblZAOKR.Size = New System.Drawing.Size(144, 20)
        Me.lblZAOKR.TabIndex = 25
        Me.lblZAOKR.Text = "Zaokrąglenie wartości:"
        Me.lblZAOKR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dssrd_chor_typ
        '
        Me.dssrd_chor_typ.BackColor = System.Drawing.Color.White
        Me.dssrd_chor_typ.DbFieldName = "srd_chor_typ"
        Me.dssrd_chor_typ.DefaultValue = "0"
        Me.dssrd_chor_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dssrd_chor_typ.EditMode = False
        Me.dssrd_chor_typ.ErrorMessage = ""
        Me.dssrd_chor_typ.Location = New System.Drawing.Point(224, 296)
        Me.dssrd_chor_typ.MaxLength = 6
        Me.dssrd_chor_typ.Modified = False
        Me.dssrd_chor_typ.Name = "dssrd_chor_typ"
        Me.dssrd_chor_typ.Size = New System.Drawing.Size(288, 21)
        Me.dssrd_chor_typ.TabIndex = 6
        Me.dssrd_chor_typ.Type = GetType(Integer)
        Me.dssrd_chor_typ.Value = Nothing
        '
        'lblsrd_chor_typ
        '
        Me.lblsrd_chor_typ.BackColor = System.Drawing.Color.Transparent
        Me.lblsrd_chor_typ.Location = New System.Drawing.Point(16, 296)
        Me.lblsrd_chor_typ.Name = "lblsrd_chor_typ"
        Me.lblsrd_chor_typ.Size = New System.Drawing.Size(222, 20)
        Me.lblsrd_chor_typ.TabIndex = 26
        Me.lblsrd_chor_typ.Text = "Uwzględnianie w  średniej chorobowej:"
        Me.lblsrd_chor_typ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTyp_zaokres
        '
        Me.dsTyp_zaokres.BackColor = System.Drawing.Color.White
        Me.dsTyp_zaokres.DbFieldName = "Typ_zaokres"
        Me.dsTyp_zaokres.DefaultValue = "0"
        Me.dsTyp_zaokres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsTyp_zaokres.EditMode = False
        Me.dsTyp_zaokres.ErrorMessage = ""
        Me.dsTyp_zaokres.Location = New System.Drawing.Point(224, 152)
        Me.dsTyp_zaokres.MaxLength = 6
        Me.dsTyp_zaokres.Modified = False
        Me.dsTyp_zaokres.Name = "dsTyp_zaokres"
        Me.dsTyp_zaokres.Size = New System.Drawing.Size(288, 21)
        Me.dsTyp_zaokres.TabIndex = 3
        Me.dsTyp_zaokres.Type = GetType(Integer)
        Me.dsTyp_zaokres.Value = Nothing
        '
        'dsDOD_NETTO
        '
        Me.dsDOD_NETTO.BackColor = System.Drawing.Color.White
        Me.dsDOD_NETTO.DbFieldName = "DOD_NETTO"
        Me.dsDOD_NETTO.DefaultValue = "1"
        Me.dsDOD_NETTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_NETTO.EditMode = False
        Me.dsDOD_NETTO.ErrorMessage = ""
        Me.dsDOD_NETTO.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_NETTO.Location = New System.Drawing.Point(208, 32)
        Me.dsDOD_NETTO.MaxLength = 3
        Me.dsDOD_NETTO.Modified = False
        Me.dsDOD_NETTO.Name = "dsDOD_NETTO"
        Me.dsDOD_NETTO.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_NETTO.TabIndex = 1
        Me.dsDOD_NETTO.Type = GetType(Boolean)
        Me.dsDOD_NETTO.Value = False
        '
        'lblDOD_NETTO
        '
        Me.lblDOD_NETTO.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_NETTO.Location = New System.Drawing.Point(8, 32)
        Me.lblDOD_NETTO.Name = "lblDOD_NETTO"
        Me.lblDOD_NETTO.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_NETTO.TabIndex = 11
        Me.lblDOD_NETTO.Text = "Netto"
        Me.lblDOD_NETTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_BRUTTO
        '
        Me.dsDOD_BRUTTO.BackColor = System.Drawing.Color.White
        Me.dsDOD_BRUTTO.DbFieldName = "DOD_BRUTTO"
        Me.dsDOD_BRUTTO.DefaultValue = "1"
        Me.dsDOD_BRUTTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_BRUTTO.EditMode = False
        Me.dsDOD_BRUTTO.ErrorMessage = ""
        Me.dsDOD_BRUTTO.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_BRUTTO.Location = New System.Drawing.Point(208, 64)
        Me.dsDOD_BRUTTO.MaxLength = 3
        Me.dsDOD_BRUTTO.Modified = False
        Me.dsDOD_BRUTTO.Name = "dsDOD_BRUTTO"
        Me.dsDOD_BRUTTO.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_BRUTTO.TabIndex = 2
        Me.dsDOD_BRUTTO.Type = GetType(Boolean)
        Me.dsDOD_BRUTTO.Value = False
        '
        'lblDOD_BRUTTO
        '
        Me.lblDOD_BRUTTO.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_BRUTTO.Location = New System.Drawing.Point(8, 64)
        Me.lblDOD_BRUTTO.Name = "lblDOD_BRUTTO"
        Me.lblDOD_BRUTTO.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_BRUTTO.TabIndex = 12
        Me.lblDOD_BRUTTO.Text = "Brutto:"
        Me.lblDOD_BRUTTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_PODSTOPOD
        '
        Me.dsDOD_PODSTOPOD.BackColor = System.Drawing.Color.White
        Me.dsDOD_PODSTOPOD.DbFieldName = "DOD_PODSTOPOD"
        Me.dsDOD_PODSTOPOD.DefaultValue = "1"
        Me.dsDOD_PODSTOPOD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_PODSTOPOD.EditMode = False
        Me.dsDOD_PODSTOPOD.ErrorMessage = ""
        Me.dsDOD_PODSTOPOD.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_PODSTOPOD.Location = New System.Drawing.Point(208, 96)
        Me.dsDOD_PODSTOPOD.MaxLength = 3
        Me.dsDOD_PODSTOPOD.Modified = False
        Me.dsDOD_PODSTOPOD.Name = "dsDOD_PODSTOPOD"
        Me.dsDOD_PODSTOPOD.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_PODSTOPOD.TabIndex = 3
        Me.dsDOD_PODSTOPOD.Type = GetType(Boolean)
        Me.dsDOD_PODSTOPOD.Value = False
        '
        'dsDOD_DOWYPLATY
        '
        Me.dsDOD_DOWYPLATY.BackColor = System.Drawing.Color.White
        Me.dsDOD_DOWYPLATY.DbFieldName = "DOD_DOWYPLATY"
        Me.dsDOD_DOWYPLATY.DefaultValue = "1"
        Me.dsDOD_DOWYPLATY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_DOWYPLATY.EditMode = False
        Me.dsDOD_DOWYPLATY.ErrorMessage = ""
        Me.dsDOD_DOWYPLATY.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_DOWYPLATY.Location = New System.Drawing.Point(208, 128)
        Me.dsDOD_DOWYPLATY.MaxLength = 3
        Me.dsDOD_DOWYPLATY.Modified = False
        Me.dsDOD_DOWYPLATY.Name = "dsDOD_DOWYPLATY"
        Me.dsDOD_DOWYPLATY.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_DOWYPLATY.TabIndex = 4
        Me.dsDOD_DOWYPLATY.Type = GetType(Boolean)
        Me.dsDOD_DOWYPLATY.Value = False
        '
        'lblDOD_DOWYPLATY
        '
        Me.lblDOD_DOWYPLATY.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_DOWYPLATY.Location = New System.Drawing.Point(8, 128)
        Me.lblDOD_DOWYPLATY.Name = "lblDOD_DOWYPLATY"
        Me.lblDOD_DOWYPLATY.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_DOWYPLATY.TabIndex = 14
        Me.lblDOD_DOWYPLATY.Text = "Do wypłaty:"
        Me.lblDOD_DOWYPLATY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_ZUS1
        '
        Me.dsDOD_ZUS1.BackColor = System.Drawing.Color.White
        Me.dsDOD_ZUS1.DbFieldName = "DOD_ZUS1"
        Me.dsDOD_ZUS1.DefaultValue = "1"
        Me.dsDOD_ZUS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_ZUS1.EditMode = False
        Me.dsDOD_ZUS1.ErrorMessage = ""
        Me.dsDOD_ZUS1.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_ZUS1.Location = New System.Drawing.Point(208, 168)
        Me.dsDOD_ZUS1.MaxLength = 3
        Me.dsDOD_ZUS1.Modified = False
        Me.dsDOD_ZUS1.Name = "dsDOD_ZUS1"
        Me.dsDOD_ZUS1.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_ZUS1.TabIndex = 5
        Me.dsDOD_ZUS1.Type = GetType(Boolean)
        Me.dsDOD_ZUS1.Value = False
        '
        'lblDOD_ZUS1
        '
        Me.lblDOD_ZUS1.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_ZUS1.Location = New System.Drawing.Point(8, 168)
        Me.lblDOD_ZUS1.Name = "lblDOD_ZUS1"
        Me.lblDOD_ZUS1.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_ZUS1.TabIndex = 15
        Me.lblDOD_ZUS1.Text = "Podstawa emerytalno-rentowa:"
        Me.lblDOD_ZUS1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_ZUS2
        '
        Me.dsDOD_ZUS2.BackColor = System.Drawing.Color.White
        Me.dsDOD_ZUS2.DbFieldName = "DOD_ZUS2"
        Me.dsDOD_ZUS2.DefaultValue = "1"
        Me.dsDOD_ZUS2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_ZUS2.EditMode = False
        Me.dsDOD_ZUS2.ErrorMessage = ""
        Me.dsDOD_ZUS2.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_ZUS2.Location = New System.Drawing.Point(208, 200)
        Me.dsDOD_ZUS2.MaxLength = 3
        Me.dsDOD_ZUS2.Modified = False
        Me.dsDOD_ZUS2.Name = "dsDOD_ZUS2"
        Me.dsDOD_ZUS2.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_ZUS2.TabIndex = 6
        Me.dsDOD_ZUS2.Type = GetType(Boolean)
        Me.dsDOD_ZUS2.Value = False
        '
        'lblDOD_ZUS2
        '
        Me.lblDOD_ZUS2.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_ZUS2.Location = New System.Drawing.Point(8, 200)
        Me.lblDOD_ZUS2.Name = "lblDOD_ZUS2"
        Me.lblDOD_ZUS2.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_ZUS2.TabIndex = 16
        Me.lblDOD_ZUS2.Text = "Podstawa chorobowo-wypadkowa:"
        Me.lblDOD_ZUS2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_ZUS3
        '
        Me.dsDOD_ZUS3.BackColor = System.Drawing.Color.White
        Me.dsDOD_ZUS3.DbFieldName = "DOD_ZUS3"
        Me.dsDOD_ZUS3.DefaultValue = "1"
        Me.dsDOD_ZUS3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_ZUS3.EditMode = False
        Me.dsDOD_ZUS3.ErrorMessage = ""
        Me.dsDOD_ZUS3.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_ZUS3.Location = New System.Drawing.Point(208, 232)
        Me.dsDOD_ZUS3.MaxLength = 3
        Me.dsDOD_ZUS3.Modified = False
        Me.dsDOD_ZUS3.Name = "dsDOD_ZUS3"
        Me.dsDOD_ZUS3.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_ZUS3.TabIndex = 7
        Me.dsDOD_ZUS3.Type = GetType(Boolean)
        Me.dsDOD_ZUS3.Value = False
        '
        'lblDOD_ZUS3
        '
        Me.lblDOD_ZUS3.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_ZUS3.Location = New System.Drawing.Point(8, 232)
        Me.lblDOD_ZUS3.Name = "lblDOD_ZUS3"
        Me.lblDOD_ZUS3.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_ZUS3.TabIndex = 17
        Me.lblDOD_ZUS3.Text = "Podstawa zdrowotna:"
        Me.lblDOD_ZUS3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_ZUS4
        '
        Me.dsDOD_ZUS4.BackColor = System.Drawing.Color.White
        Me.dsDOD_ZUS4.DbFieldName = "DOD_ZUS4"
        Me.dsDOD_ZUS4.DefaultValue = "1"
        Me.dsDOD_ZUS4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_ZUS4.EditMode = False
        Me.dsDOD_ZUS4.ErrorMessage = ""
        Me.dsDOD_ZUS4.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_ZUS4.Location = New System.Drawing.Point(208, 264)
        Me.dsDOD_ZUS4.MaxLength = 3
        Me.dsDOD_ZUS4.Modified = False
        Me.dsDOD_ZUS4.Name = "dsDOD_ZUS4"
        Me.dsDOD_ZUS4.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_ZUS4.TabIndex = 8
        Me.dsDOD_ZUS4.Type = GetType(Boolean)
        Me.dsDOD_ZUS4.Value = False
        '
        'lblDOD_ZUS4
        '
        Me.lblDOD_ZUS4.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_ZUS4.Location = New System.Drawing.Point(8, 264)
        Me.lblDOD_ZUS4.Name = "lblDOD_ZUS4"
        Me.lblDOD_ZUS4.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_ZUS4.TabIndex = 18
        Me.lblDOD_ZUS4.Text = "Podstawa FP i FGSP:"
        Me.lblDOD_ZUS4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_SRDURLOP
        '
        Me.dsDOD_SRDURLOP.BackColor = System.Drawing.Color.White
        Me.dsDOD_SRDURLOP.DbFieldName = "DOD_SRDURLOP"
        Me.dsDOD_SRDURLOP.DefaultValue = "1"
        Me.dsDOD_SRDURLOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_SRDURLOP.EditMode = False
        Me.dsDOD_SRDURLOP.ErrorMessage = ""
        Me.dsDOD_SRDURLOP.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_SRDURLOP.Location = New System.Drawing.Point(224, 120)
        Me.dsDOD_SRDURLOP.MaxLength = 3
        Me.dsDOD_SRDURLOP.Modified = False
        Me.dsDOD_SRDURLOP.Name = "dsDOD_SRDURLOP"
        Me.dsDOD_SRDURLOP.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_SRDURLOP.TabIndex = 2
        Me.dsDOD_SRDURLOP.Type = GetType(Boolean)
        Me.dsDOD_SRDURLOP.Value = False
        '
        'lblDOD_SRDURLOP
        '
        Me.lblDOD_SRDURLOP.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_SRDURLOP.Location = New System.Drawing.Point(16, 120)
        Me.lblDOD_SRDURLOP.Name = "lblDOD_SRDURLOP"
        Me.lblDOD_SRDURLOP.Size = New System.Drawing.Size(202, 20)
        Me.lblDOD_SRDURLOP.TabIndex = 19
        Me.lblDOD_SRDURLOP.Text = "Dodawany do średniej urlopowej:"
        Me.lblDOD_SRDURLOP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_SRDDCHOROBA
        '
        Me.dsDOD_SRDDCHOROBA.BackColor = System.Drawing.Color.White
        Me.dsDOD_SRDDCHOROBA.DbFieldName = "DOD_SRDDCHOROBA"
        Me.dsDOD_SRDDCHOROBA.DefaultValue = "1"
        Me.dsDOD_SRDDCHOROBA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_SRDDCHOROBA.EditMode = False
        Me.dsDOD_SRDDCHOROBA.ErrorMessage = ""
        Me.dsDOD_SRDDCHOROBA.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_SRDDCHOROBA.Location = New System.Drawing.Point(224, 264)
        Me.dsDOD_SRDDCHOROBA.MaxLength = 3
        Me.dsDOD_SRDDCHOROBA.Modified = False
        Me.dsDOD_SRDDCHOROBA.Name = "dsDOD_SRDDCHOROBA"
        Me.dsDOD_SRDDCHOROBA.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_SRDDCHOROBA.TabIndex = 5
        Me.dsDOD_SRDDCHOROBA.Type = GetType(Boolean)
        Me.dsDOD_SRDDCHOROBA.Value = False
        '
        'lblDOD_SRDDCHOROBA
        '
        Me.lblDOD_SRDDCHOROBA.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_SRDDCHOROBA.Location = New System.Drawing.Point(16, 264)
        Me.lblDOD_SRDDCHOROBA.Name = "lblDOD_SRDDCHOROBA"
        Me.lblDOD_SRDDCHOROBA.Size = New System.Drawing.Size(216, 20)
        Me.lblDOD_SRDDCHOROBA.TabIndex = 20
        Me.lblDOD_SRDDCHOROBA.Text = "Dodawany do średniej chorobowej:"
        Me.lblDOD_SRDDCHOROBA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_Stazpracy
        '
        Me.dsDOD_Stazpracy.BackColor = System.Drawing.Color.White
        Me.dsDOD_Stazpracy.DbFieldName = "DOD_Stazpracy"
        Me.dsDOD_Stazpracy.DefaultValue = "1"
        Me.dsDOD_Stazpracy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_Stazpracy.EditMode = False
        Me.dsDOD_Stazpracy.ErrorMessage = ""
        Me.dsDOD_Stazpracy.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_Stazpracy.Location = New System.Drawing.Point(208, 312)
        Me.dsDOD_Stazpracy.MaxLength = 3
        Me.dsDOD_Stazpracy.Modified = False
        Me.dsDOD_Stazpracy.Name = "dsDOD_Stazpracy"
        Me.dsDOD_Stazpracy.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_Stazpracy.TabIndex = 11
        Me.dsDOD_Stazpracy.Type = GetType(Boolean)
        Me.dsDOD_Stazpracy.Value = False
        '
        'lblDOD_Stazpracy
        '
        Me.lblDOD_Stazpracy.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_Stazpracy.Location = New System.Drawing.Point(8, 312)
        Me.lblDOD_Stazpracy.Name = "lblDOD_Stazpracy"
        Me.lblDOD_Stazpracy.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_Stazpracy.TabIndex = 21
        Me.lblDOD_Stazpracy.Text = "Podstawa stażu pracy:"
        Me.lblDOD_Stazpracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_PREMIA
        '
        Me.dsDOD_PREMIA.BackColor = System.Drawing.Color.White
        Me.dsDOD_PREMIA.DbFieldName = "DOD_PREMIA"
        Me.dsDOD_PREMIA.DefaultValue = "1"
        Me.dsDOD_PREMIA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_PREMIA.EditMode = False
        Me.dsDOD_PREMIA.ErrorMessage = ""
        Me.dsDOD_PREMIA.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_PREMIA.Location = New System.Drawing.Point(208, 344)
        Me.dsDOD_PREMIA.MaxLength = 3
        Me.dsDOD_PREMIA.Modified = False
        Me.dsDOD_PREMIA.Name = "dsDOD_PREMIA"
        Me.dsDOD_PREMIA.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_PREMIA.TabIndex = 12
        Me.dsDOD_PREMIA.Type = GetType(Boolean)
        Me.dsDOD_PREMIA.Value = False
        '
        'lblDOD_PREMIA
        '
        Me.lblDOD_PREMIA.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_PREMIA.Location = New System.Drawing.Point(8, 344)
        Me.lblDOD_PREMIA.Name = "lblDOD_PREMIA"
        Me.lblDOD_PREMIA.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_PREMIA.TabIndex = 22
        Me.lblDOD_PREMIA.Text = "Podstawa premi:"
        Me.lblDOD_PREMIA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POTRWYPLATY
        '
        Me.dsDOD_POTRWYPLATY.BackColor = System.Drawing.Color.White
        Me.dsDOD_POTRWYPLATY.DbFieldName = "DOD_POTRWYPLATY"
        Me.dsDOD_POTRWYPLATY.DefaultValue = "0"
        Me.dsDOD_POTRWYPLATY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POTRWYPLATY.EditMode = False
        Me.dsDOD_POTRWYPLATY.ErrorMessage = ""
        Me.dsDOD_POTRWYPLATY.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POTRWYPLATY.Location = New System.Drawing.Point(208, 381)
        Me.dsDOD_POTRWYPLATY.MaxLength = 3
        Me.dsDOD_POTRWYPLATY.Modified = False
        Me.dsDOD_POTRWYPLATY.Name = "dsDOD_POTRWYPLATY"
        Me.dsDOD_POTRWYPLATY.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POTRWYPLATY.TabIndex = 13
        Me.dsDOD_POTRWYPLATY.Type = GetType(Boolean)
        Me.dsDOD_POTRWYPLATY.Value = False
        '
        'lblDOD_POTRWYPLATY
        '
        Me.lblDOD_POTRWYPLATY.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POTRWYPLATY.Location = New System.Drawing.Point(8, 381)
        Me.lblDOD_POTRWYPLATY.Name = "lblDOD_POTRWYPLATY"
        Me.lblDOD_POTRWYPLATY.Size = New System.Drawing.Size(192, 20)
        Me.lblDOD_POTRWYPLATY.TabIndex = 23
        Me.lblDOD_POTRWYPLATY.Text = "Potrącenia:"
        Me.lblDOD_POTRWYPLATY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM1
        '
        Me.dsDOD_POM1.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM1.DbFieldName = "DOD_POM1"
        Me.dsDOD_POM1.DefaultValue = "0"
        Me.dsDOD_POM1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM1.EditMode = False
        Me.dsDOD_POM1.ErrorMessage = ""
        Me.dsDOD_POM1.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM1.Location = New System.Drawing.Point(456, 8)
        Me.dsDOD_POM1.MaxLength = 3
        Me.dsDOD_POM1.Modified = False
        Me.dsDOD_POM1.Name = "dsDOD_POM1"
        Me.dsDOD_POM1.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM1.TabIndex = 16
        Me.dsDOD_POM1.Type = GetType(Boolean)
        Me.dsDOD_POM1.Value = False
        '
        'lblDOD_POM1
        '
        Me.lblDOD_POM1.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM1.Location = New System.Drawing.Point(296, 8)
        Me.lblDOD_POM1.Name = "lblDOD_POM1"
        Me.lblDOD_POM1.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM1.TabIndex = 24
        Me.lblDOD_POM1.Text = "Podstawa pomocnicza 1:"
        Me.lblDOD_POM1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM2
        '
        Me.dsDOD_POM2.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM2.DbFieldName = "DOD_POM2"
        Me.dsDOD_POM2.DefaultValue = "0"
        Me.dsDOD_POM2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM2.EditMode = False
        Me.dsDOD_POM2.ErrorMessage = ""
        Me.dsDOD_POM2.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM2.Location = New System.Drawing.Point(456, 40)
        Me.dsDOD_POM2.MaxLength = 3
        Me.dsDOD_POM2.Modified = False
        Me.dsDOD_POM2.Name = "dsDOD_POM2"
        Me.dsDOD_POM2.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM2.TabIndex = 17
        Me.dsDOD_POM2.Type = GetType(Boolean)
        Me.dsDOD_POM2.Value = False
        '
        'lblDOD_POM2
        '
        Me.lblDOD_POM2.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM2.Location = New System.Drawing.Point(296, 40)
        Me.lblDOD_POM2.Name = "lblDOD_POM2"
        Me.lblDOD_POM2.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM2.TabIndex = 25
        Me.lblDOD_POM2.Text = "Podstawa pomocnicza 2:"
        Me.lblDOD_POM2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM3
        '
        Me.dsDOD_POM3.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM3.DbFieldName = "DOD_POM3"
        Me.dsDOD_POM3.DefaultValue = "0"
        Me.dsDOD_POM3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM3.EditMode = False
        Me.dsDOD_POM3.ErrorMessage = ""
        Me.dsDOD_POM3.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM3.Location = New System.Drawing.Point(456, 72)
        Me.dsDOD_POM3.MaxLength = 3
        Me.dsDOD_POM3.Modified = False
        Me.dsDOD_POM3.Name = "dsDOD_POM3"
        Me.dsDOD_POM3.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM3.TabIndex = 18
        Me.dsDOD_POM3.Type = GetType(Boolean)
        Me.dsDOD_POM3.Value = False
        '
        'lblDOD_POM3
        '
        Me.lblDOD_POM3.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM3.Location = New System.Drawing.Point(296, 72)
        Me.lblDOD_POM3.Name = "lblDOD_POM3"
        Me.lblDOD_POM3.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM3.TabIndex = 26
        Me.lblDOD_POM3.Text = "Podstawa pomocnicza 3:"
        Me.lblDOD_POM3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM4
        '
        Me.dsDOD_POM4.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM4.DbFieldName = "DOD_POM4"
        Me.dsDOD_POM4.DefaultValue = "0"
        Me.dsDOD_POM4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM4.EditMode = False
        Me.dsDOD_POM4.ErrorMessage = ""
        Me.dsDOD_POM4.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM4.Location = New System.Drawing.Point(456, 104)
        Me.dsDOD_POM4.MaxLength = 3
        Me.dsDOD_POM4.Modified = False
        Me.dsDOD_POM4.Name = "dsDOD_POM4"
        Me.dsDOD_POM4.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM4.TabIndex = 19
        Me.dsDOD_POM4.Type = GetType(Boolean)
        Me.dsDOD_POM4.Value = False
        '
        'lblDOD_POM4
        '
        Me.lblDOD_POM4.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM4.Location = New System.Drawing.Point(296, 104)
        Me.lblDOD_POM4.Name = "lblDOD_POM4"
        Me.lblDOD_POM4.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM4.TabIndex = 27
        Me.lblDOD_POM4.Text = "Podstawa pomocnicza 4:"
        Me.lblDOD_POM4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM5
        '
        Me.dsDOD_POM5.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM5.DbFieldName = "DOD_POM5"
        Me.dsDOD_POM5.DefaultValue = "0"
        Me.dsDOD_POM5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM5.EditMode = False
        Me.dsDOD_POM5.ErrorMessage = ""
        Me.dsDOD_POM5.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM5.Location = New System.Drawing.Point(456, 136)
        Me.dsDOD_POM5.MaxLength = 3
        Me.dsDOD_POM5.Modified = False
        Me.dsDOD_POM5.Name = "dsDOD_POM5"
        Me.dsDOD_POM5.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM5.TabIndex = 20
        Me.dsDOD_POM5.Type = GetType(Boolean)
        Me.dsDOD_POM5.Value = False
        '
        'lblDOD_POM5
        '
        Me.lblDOD_POM5.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM5.Location = New System.Drawing.Point(296, 136)
        Me.lblDOD_POM5.Name = "lblDOD_POM5"
        Me.lblDOD_POM5.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM5.TabIndex = 28
        Me.lblDOD_POM5.Text = "Podstawa pomocnicza 5:"
        Me.lblDOD_POM5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM6
        '
        Me.dsDOD_POM6.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM6.DbFieldName = "DOD_POM6"
        Me.dsDOD_POM6.DefaultValue = "0"
        Me.dsDOD_POM6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM6.EditMode = False
        Me.dsDOD_POM6.ErrorMessage = ""
        Me.dsDOD_POM6.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM6.Location = New System.Drawing.Point(456, 168)
        Me.dsDOD_POM6.MaxLength = 3
        Me.dsDOD_POM6.Modified = False
        Me.dsDOD_POM6.Name = "dsDOD_POM6"
        Me.dsDOD_POM6.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM6.TabIndex = 21
        Me.dsDOD_POM6.Type = GetType(Boolean)
        Me.dsDOD_POM6.Value = False
        '
        'lblDOD_POM6
        '
        Me.lblDOD_POM6.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM6.Location = New System.Drawing.Point(296, 168)
        Me.lblDOD_POM6.Name = "lblDOD_POM6"
        Me.lblDOD_POM6.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM6.TabIndex = 29
        Me.lblDOD_POM6.Text = "Podstawa pomocnicza 6:"
        Me.lblDOD_POM6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM7
        '
        Me.dsDOD_POM7.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM7.DbFieldName = "DOD_POM7"
        Me.dsDOD_POM7.DefaultValue = "0"
        Me.dsDOD_POM7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM7.EditMode = False
        Me.dsDOD_POM7.ErrorMessage = ""
        Me.dsDOD_POM7.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM7.Location = New System.Drawing.Point(456, 200)
        Me.dsDOD_POM7.MaxLength = 3
        Me.dsDOD_POM7.Modified = False
        Me.dsDOD_POM7.Name = "dsDOD_POM7"
        Me.dsDOD_POM7.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM7.TabIndex = 22
        Me.dsDOD_POM7.Type = GetType(Boolean)
        Me.dsDOD_POM7.Value = False
        '
        'lblDOD_POM7
        '
        Me.lblDOD_POM7.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM7.Location = New System.Drawing.Point(296, 200)
        Me.lblDOD_POM7.Name = "lblDOD_POM7"
        Me.lblDOD_POM7.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM7.TabIndex = 30
        Me.lblDOD_POM7.Text = "Podstawa pomocnicza 7:"
        Me.lblDOD_POM7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM8
        '
        Me.dsDOD_POM8.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM8.DbFieldName = "DOD_POM8"
        Me.dsDOD_POM8.DefaultValue = "0"
        Me.dsDOD_POM8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM8.EditMode = False
        Me.dsDOD_POM8.ErrorMessage = ""
        Me.dsDOD_POM8.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM8.Location = New System.Drawing.Point(456, 232)
        Me.dsDOD_POM8.MaxLength = 3
        Me.dsDOD_POM8.Modified = False
        Me.dsDOD_POM8.Name = "dsDOD_POM8"
        Me.dsDOD_POM8.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM8.TabIndex = 23
        Me.dsDOD_POM8.Type = GetType(Boolean)
        Me.dsDOD_POM8.Value = False
        '
        'lblDOD_POM8
        '
        Me.lblDOD_POM8.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM8.Location = New System.Drawing.Point(296, 232)
        Me.lblDOD_POM8.Name = "lblDOD_POM8"
        Me.lblDOD_POM8.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM8.TabIndex = 31
        Me.lblDOD_POM8.Text = "Podstawa pomocnicza 8:"
        Me.lblDOD_POM8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM9
        '
        Me.dsDOD_POM9.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM9.DbFieldName = "DOD_POM9"
        Me.dsDOD_POM9.DefaultValue = "0"
        Me.dsDOD_POM9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM9.EditMode = False
        Me.dsDOD_POM9.ErrorMessage = ""
        Me.dsDOD_POM9.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM9.Location = New System.Drawing.Point(456, 264)
        Me.dsDOD_POM9.MaxLength = 3
        Me.dsDOD_POM9.Modified = False
        Me.dsDOD_POM9.Name = "dsDOD_POM9"
        Me.dsDOD_POM9.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM9.TabIndex = 24
        Me.dsDOD_POM9.Type = GetType(Boolean)
        Me.dsDOD_POM9.Value = False
        '
        'lblDOD_POM9
        '
        Me.lblDOD_POM9.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM9.Location = New System.Drawing.Point(296, 264)
        Me.lblDOD_POM9.Name = "lblDOD_POM9"
        Me.lblDOD_POM9.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM9.TabIndex = 32
        Me.lblDOD_POM9.Text = "Podstawa pomocnicza 9:"
        Me.lblDOD_POM9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOD_POM10
        '
        Me.dsDOD_POM10.BackColor = System.Drawing.Color.White
        Me.dsDOD_POM10.DbFieldName = "DOD_POM10"
        Me.dsDOD_POM10.DefaultValue = "0"
        Me.dsDOD_POM10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_POM10.EditMode = False
        Me.dsDOD_POM10.ErrorMessage = ""
        Me.dsDOD_POM10.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_POM10.Location = New System.Drawing.Point(456, 296)
        Me.dsDOD_POM10.MaxLength = 3
        Me.dsDOD_POM10.Modified = False
        Me.dsDOD_POM10.Name = "dsDOD_POM10"
        Me.dsDOD_POM10.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_POM10.TabIndex = 25
        Me.dsDOD_POM10.Type = GetType(Boolean)
        Me.dsDOD_POM10.Value = False
        '
        'lblDOD_POM10
        '
        Me.lblDOD_POM10.BackColor = System.Drawing.Color.Transparent
        Me.lblDOD_POM10.Location = New System.Drawing.Point(296, 296)
        Me.lblDOD_POM10.Name = "lblDOD_POM10"
        Me.lblDOD_POM10.Size = New System.Drawing.Size(152, 20)
        Me.lblDOD_POM10.TabIndex = 33
        Me.lblDOD_POM10.Text = "Podstawa pomocnicza 10:"
        Me.lblDOD_POM10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(248, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(592, 512)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.dsNAZWA)
        Me.TabPage1.Controls.Add(Me.dscbGrupaID)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.lblNAZWA)
        Me.TabPage1.Controls.Add(Me.lblSYSTEMOWY)
        Me.TabPage1.Controls.Add(Me.dsSYSTEMOWY)
        Me.TabPage1.Controls.Add(Me.lblPOZIOM)
        Me.TabPage1.Controls.Add(Me.dsPOZIOM)
        Me.TabPage1.Controls.Add(Me.dsTRAKTUJ_JAKO)
        Me.TabPage1.Controls.Add(Me.lblTRAKTUJ_JAKO)
        Me.TabPage1.Controls.Add(Me.lblFOR_ALL)
        Me.TabPage1.Controls.Add(Me.dsFOR_ALL)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(584, 486)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Podstawowe dane"
        '
        'dscbGrupaID
        '
        Me.dscbGrupaID.BackColor = System.Drawing.Color.White
        Me.dscbGrupaID.DbFieldName = "GRUPA_ID"
        Me.dscbGrupaID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbGrupaID.EditMode = False
        Me.dscbGrupaID.ErrorMessage = ""
        Me.dscbGrupaID.Location = New System.Drawing.Point(152, 240)
        Me.dscbGrupaID.MaxLength = 6
        Me.dscbGrupaID.Modified = False
        Me.dscbGrupaID.Name = "dscbGrupaID"
        Me.dscbGrupaID.Required = True
        Me.dscbGrupaID.Size = New System.Drawing.Size(384, 21)
        Me.dscbGrupaID.TabIndex = 6
        Me.dscbGrupaID.Type = GetType(Integer)
        Me.dscbGrupaID.Value = Nothing
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(8, 240)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Grupa:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(320, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 20)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "składniki naliczane w kolejności rosnącej"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(232, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(240, 20)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Jedna wartość dla wszystkich: pracowników"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(232, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(208, 20)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "do definicji płacy każdego pracownika"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblOpis)
        Me.Panel1.Location = New System.Drawing.Point(16, 288)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 192)
        Me.Panel1.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Opis:"
        '
        'lblOpis
        '
        Me.lblOpis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOpis.Location = New System.Drawing.Point(8, 32)
        Me.lblOpis.Name = "lblOpis"
        Me.lblOpis.Size = New System.Drawing.Size(544, 152)
        Me.lblOpis.TabIndex = 19
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.lblZaokraglanie)
        Me.TabPage2.Controls.Add(Me.dsZaokr)
        Me.TabPage2.Controls.Add(Me.lblOBLICZANY_PROG)
        Me.TabPage2.Controls.Add(Me.dsOBLICZANY_PROG)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.btnKreator)
        Me.TabPage2.Controls.Add(Me.btnTest)
        Me.TabPage2.Controls.Add(Me.dstbWartosc)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.lblZAOKR)
        Me.TabPage2.Controls.Add(Me.dsPOTRACENIE)
        Me.TabPage2.Controls.Add(Me.lblPOTRACENIE)
        Me.TabPage2.Controls.Add(Me.dsKONTROLA)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.lblKONTROLA)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(584, 486)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Wartość"
        '
        'lblZaokraglanie
        '
        Me.lblZaokraglanie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblZaokraglanie.BackColor = System.Drawing.Color.Transparent
        Me.lblZaokraglanie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZaokraglanie.ForeColor = System.Drawing.Color.Gray
        Me.lblZaokraglanie.Location = New System.Drawing.Point(316, 384)
        Me.lblZaokraglanie.Name = "lblZaokraglanie"
        Me.lblZaokraglanie.Size = New System.Drawing.Size(64, 20)
        Me.lblZaokraglanie.TabIndex = 33
        Me.lblZaokraglanie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZaokr
        '
        Me.dsZaokr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dsZaokr.BackColor = System.Drawing.Color.White
        Me.dsZaokr.DbFieldName = "ZAOKR"
        Me.dsZaokr.DefaultValue = "0,0100"
        Me.dsZaokr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZaokr.EditMode = False
        Me.dsZaokr.ErrorMessage = ""
        Me.dsZaokr.Location = New System.Drawing.Point(192, 384)
        Me.dsZaokr.MaxLength = 8
        Me.dsZaokr.Modified = False
        Me.dsZaokr.Name = "dsZaokr"
        Me.dsZaokr.Size = New System.Drawing.Size(116, 21)
        Me.dsZaokr.TabIndex = 2
        Me.dsZaokr.Type = GetType(Decimal)
        Me.dsZaokr.Value = Nothing
        '
        'lblOBLICZANY_PROG
        '
        Me.lblOBLICZANY_PROG.BackColor = System.Drawing.Color.Transparent
        Me.lblOBLICZANY_PROG.Location = New System.Drawing.Point(16, 8)
        Me.lblOBLICZANY_PROG.Name = "lblOBLICZANY_PROG"
        Me.lblOBLICZANY_PROG.Size = New System.Drawing.Size(184, 20)
        Me.lblOBLICZANY_PROG.TabIndex = 32
        Me.lblOBLICZANY_PROG.Text = "Algorytm naliczania wewnętrzny:"
        Me.lblOBLICZANY_PROG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOBLICZANY_PROG
        '
        Me.dsOBLICZANY_PROG.BackColor = System.Drawing.Color.White
        Me.dsOBLICZANY_PROG.DbFieldName = "OBLICZANY_PROG"
        Me.dsOBLICZANY_PROG.DefaultValue = "0"
        Me.dsOBLICZANY_PROG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsOBLICZANY_PROG.EditMode = False
        Me.dsOBLICZANY_PROG.ErrorMessage = ""
        Me.dsOBLICZANY_PROG.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsOBLICZANY_PROG.Location = New System.Drawing.Point(208, 8)
        Me.dsOBLICZANY_PROG.MaxLength = 3
        Me.dsOBLICZANY_PROG.Modified = False
        Me.dsOBLICZANY_PROG.Name = "dsOBLICZANY_PROG"
        Me.dsOBLICZANY_PROG.Size = New System.Drawing.Size(55, 21)
        Me.dsOBLICZANY_PROG.TabIndex = 0
        Me.dsOBLICZANY_PROG.Type = GetType(Boolean)
        Me.dsOBLICZANY_PROG.Value = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(264, 416)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 20)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "wartość jest traktowana jako ujemna"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnKreator
        '
        Me.btnKreator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKreator.Enabled = False
        Me.btnKreator.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKreator.Location = New System.Drawing.Point(200, 336)
        Me.btnKreator.Name = "btnKreator"
        Me.btnKreator.Size = New System.Drawing.Size(176, 24)
        Me.btnKreator.TabIndex = 29
        Me.btnKreator.Text = "Kreator definicji"
        '
        'btnTest
        '
        Me.btnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTest.Enabled = False
        Me.btnTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTest.Location = New System.Drawing.Point(384, 336)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(176, 24)
        Me.btnTest.TabIndex = 28
        Me.btnTest.Text = "Test poprawności definicji"
        '
        'dstbWartosc
        '
        Me.dstbWartosc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dstbWartosc.AutoCompleteItems = Nothing
        Me.dstbWartosc.BackColor = System.Drawing.Color.White
        Me.dstbWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dstbWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstbWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstbWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstbWartosc.DbFieldName = "WARTOSC"
        Me.dstbWartosc.ErrorMessage = ""
        Me.dstbWartosc.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.dstbWartosc.Location = New System.Drawing.Point(16, 64)
        Me.dstbWartosc.MaxLength = 2000
        Me.dstbWartosc.Multiline = True
        Me.dstbWartosc.Name = "dstbWartosc"
        Me.dstbWartosc.ReadOnly = True
        Me.dstbWartosc.Size = New System.Drawing.Size(544, 256)
        Me.dstbWartosc.TabIndex = 1
        Me.dstbWartosc.Type = GetType(String)
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(208, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Wartość / definicja składnika:"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(264, 448)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(208, 20)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "podczas obliczania płac"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dsStaly)
        Me.TabPage3.Controls.Add(Me.dsDEC_URLOP)
        Me.TabPage3.Controls.Add(Me.dsDEC_CHOROBA)
        Me.TabPage3.Controls.Add(Me.dsTyp_zaokres)
        Me.TabPage3.Controls.Add(Me.dssrd_chor_typ)
        Me.TabPage3.Controls.Add(Me.dsDOD_SRDURLOP)
        Me.TabPage3.Controls.Add(Me.dsDOD_SRDDCHOROBA)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.lblDEC_CHOROBA)
        Me.TabPage3.Controls.Add(Me.lblZUS_KOD)
        Me.TabPage3.Controls.Add(Me.lblDEC_URLOP)
        Me.TabPage3.Controls.Add(Me.dsZUS_KOD)
        Me.TabPage3.Controls.Add(Me.lblsrd_chor_typ)
        Me.TabPage3.Controls.Add(Me.lblSTALY)
        Me.TabPage3.Controls.Add(Me.lblDOD_SRDURLOP)
        Me.TabPage3.Controls.Add(Me.lblDOD_SRDDCHOROBA)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(584, 486)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Urlop / choroba"
        '
        'dsStaly
        '
        Me.dsStaly.BackColor = System.Drawing.Color.White
        Me.dsStaly.DbFieldName = "STALY"
        Me.dsStaly.DefaultValue = "0"
        Me.dsStaly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsStaly.EditMode = False
        Me.dsStaly.ErrorMessage = ""
        Me.dsStaly.Location = New System.Drawing.Point(224, 17)
        Me.dsStaly.MaxLength = 6
        Me.dsStaly.Modified = False
        Me.dsStaly.Name = "dsStaly"
        Me.dsStaly.Size = New System.Drawing.Size(288, 21)
        Me.dsStaly.TabIndex = 0
        Me.dsStaly.Type = GetType(Integer)
        Me.dsStaly.Value = Nothing
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(224, 16)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Uwzględnianie składnika przy urlopie:"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(224, 16)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Uwzględnianie składnika przy chorobie:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 20)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Wypłacany za okres:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.dsDOD_PODSTdo13)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.DsComboBoxBool7)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.DsComboBoxBool2)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.DsComboBoxBool3)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.DsComboBoxBool4)
        Me.TabPage4.Controls.Add(Me.DsComboBoxBool5)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.DsComboBoxBool6)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.dsDOD_DOWYPLATY)
        Me.TabPage4.Controls.Add(Me.dsDOD_ZUS2)
        Me.TabPage4.Controls.Add(Me.dsDOD_PODSTOPOD)
        Me.TabPage4.Controls.Add(Me.dsDOD_ZUS3)
        Me.TabPage4.Controls.Add(Me.dsDOD_PREMIA)
        Me.TabPage4.Controls.Add(Me.dsDOD_ZUS4)
        Me.TabPage4.Controls.Add(Me.dsDOD_Stazpracy)
        Me.TabPage4.Controls.Add(Me.dsDOD_POTRWYPLATY)
        Me.TabPage4.Controls.Add(Me.dsDOD_NETTO)
        Me.TabPage4.Controls.Add(Me.dsDOD_BRUTTO)
        Me.TabPage4.Controls.Add(Me.dsDOD_ZUS1)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM7)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM8)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM5)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM1)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM8)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM4)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM1)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM9)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM2)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM9)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM10)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM6)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM4)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM6)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM5)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM2)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM10)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM3)
        Me.TabPage4.Controls.Add(Me.dsDOD_POM7)
        Me.TabPage4.Controls.Add(Me.lblDOD_POM3)
        Me.TabPage4.Controls.Add(Me.lblDOD_ZUS4)
        Me.TabPage4.Controls.Add(Me.lblDOD_ZUS1)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.lblDOD_POTRWYPLATY)
        Me.TabPage4.Controls.Add(Me.lblDOD_BRUTTO)
        Me.TabPage4.Controls.Add(Me.lblDOD_ZUS2)
        Me.TabPage4.Controls.Add(Me.lblDOD_ZUS3)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.lblDOD_Stazpracy)
        Me.TabPage4.Controls.Add(Me.lblDOD_NETTO)
        Me.TabPage4.Controls.Add(Me.lblDOD_PREMIA)
        Me.TabPage4.Controls.Add(Me.lblDOD_DOWYPLATY)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(584, 486)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Rozdysponowanie"
        '
        'dsDOD_PODSTdo13
        '
        Me.dsDOD_PODSTdo13.BackColor = System.Drawing.Color.White
        Me.dsDOD_PODSTdo13.DbFieldName = "DOD_PODSTdo13"
        Me.dsDOD_PODSTdo13.DefaultValue = "0"
        Me.dsDOD_PODSTdo13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOD_PODSTdo13.EditMode = False
        Me.dsDOD_PODSTdo13.ErrorMessage = ""
        Me.dsDOD_PODSTdo13.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsDOD_PODSTdo13.Location = New System.Drawing.Point(208, 455)
        Me.dsDOD_PODSTdo13.MaxLength = 3
        Me.dsDOD_PODSTdo13.Modified = False
        Me.dsDOD_PODSTdo13.Name = "dsDOD_PODSTdo13"
        Me.dsDOD_PODSTdo13.Size = New System.Drawing.Size(55, 21)
        Me.dsDOD_PODSTdo13.TabIndex = 15
        Me.dsDOD_PODSTdo13.Type = GetType(Boolean)
        Me.dsDOD_PODSTdo13.Value = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(8, 456)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(152, 20)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Podstawa do 13-tki:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool7
        '
        Me.DsComboBoxBool7.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool7.DbFieldName = "DOD_PrzychAut"
        Me.DsComboBoxBool7.DefaultValue = "0"
        Me.DsComboBoxBool7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool7.EditMode = False
        Me.DsComboBoxBool7.ErrorMessage = ""
        Me.DsComboBoxBool7.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool7.Location = New System.Drawing.Point(208, 418)
        Me.DsComboBoxBool7.MaxLength = 3
        Me.DsComboBoxBool7.Modified = False
        Me.DsComboBoxBool7.Name = "DsComboBoxBool7"
        Me.DsComboBoxBool7.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool7.TabIndex = 14
        Me.DsComboBoxBool7.Type = GetType(Boolean)
        Me.DsComboBoxBool7.Value = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(8, 419)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(152, 20)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "Przychód autorski"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(296, 360)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(152, 20)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Podstawa pomocnicza 12:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool2
        '
        Me.DsComboBoxBool2.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool2.DbFieldName = "DOD_POM13"
        Me.DsComboBoxBool2.DefaultValue = "0"
        Me.DsComboBoxBool2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool2.EditMode = False
        Me.DsComboBoxBool2.ErrorMessage = ""
        Me.DsComboBoxBool2.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool2.Location = New System.Drawing.Point(456, 392)
        Me.DsComboBoxBool2.MaxLength = 3
        Me.DsComboBoxBool2.Modified = False
        Me.DsComboBoxBool2.Name = "DsComboBoxBool2"
        Me.DsComboBoxBool2.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool2.TabIndex = 28
        Me.DsComboBoxBool2.Type = GetType(Boolean)
        Me.DsComboBoxBool2.Value = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(296, 392)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(152, 20)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Podstawa pomocnicza 13:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool3
        '
        Me.DsComboBoxBool3.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool3.DbFieldName = "DOD_POM14"
        Me.DsComboBoxBool3.DefaultValue = "0"
        Me.DsComboBoxBool3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool3.EditMode = False
        Me.DsComboBoxBool3.ErrorMessage = ""
        Me.DsComboBoxBool3.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool3.Location = New System.Drawing.Point(456, 424)
        Me.DsComboBoxBool3.MaxLength = 3
        Me.DsComboBoxBool3.Modified = False
        Me.DsComboBoxBool3.Name = "DsComboBoxBool3"
        Me.DsComboBoxBool3.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool3.TabIndex = 29
        Me.DsComboBoxBool3.Type = GetType(Boolean)
        Me.DsComboBoxBool3.Value = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(296, 424)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(152, 20)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Podstawa pomocnicza 14:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool4
        '
        Me.DsComboBoxBool4.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool4.DbFieldName = "DOD_POM15"
        Me.DsComboBoxBool4.DefaultValue = "0"
        Me.DsComboBoxBool4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool4.EditMode = False
        Me.DsComboBoxBool4.ErrorMessage = ""
        Me.DsComboBoxBool4.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool4.Location = New System.Drawing.Point(456, 456)
        Me.DsComboBoxBool4.MaxLength = 3
        Me.DsComboBoxBool4.Modified = False
        Me.DsComboBoxBool4.Name = "DsComboBoxBool4"
        Me.DsComboBoxBool4.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool4.TabIndex = 30
        Me.DsComboBoxBool4.Type = GetType(Boolean)
        Me.DsComboBoxBool4.Value = False
        '
        'DsComboBoxBool5
        '
        Me.DsComboBoxBool5.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool5.DbFieldName = "DOD_POM11"
        Me.DsComboBoxBool5.DefaultValue = "0"
        Me.DsComboBoxBool5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool5.EditMode = False
        Me.DsComboBoxBool5.ErrorMessage = ""
        Me.DsComboBoxBool5.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool5.Location = New System.Drawing.Point(456, 328)
        Me.DsComboBoxBool5.MaxLength = 3
        Me.DsComboBoxBool5.Modified = False
        Me.DsComboBoxBool5.Name = "DsComboBoxBool5"
        Me.DsComboBoxBool5.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool5.TabIndex = 26
        Me.DsComboBoxBool5.Type = GetType(Boolean)
        Me.DsComboBoxBool5.Value = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(296, 328)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(152, 20)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Podstawa pomocnicza 11:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(296, 456)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(152, 20)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Podstawa pomocnicza 15:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool6
        '
        Me.DsComboBoxBool6.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool6.DbFieldName = "DOD_POM12"
        Me.DsComboBoxBool6.DefaultValue = "0"
        Me.DsComboBoxBool6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool6.EditMode = False
        Me.DsComboBoxBool6.ErrorMessage = ""
        Me.DsComboBoxBool6.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool6.Location = New System.Drawing.Point(456, 360)
        Me.DsComboBoxBool6.MaxLength = 3
        Me.DsComboBoxBool6.Modified = False
        Me.DsComboBoxBool6.Name = "DsComboBoxBool6"
        Me.DsComboBoxBool6.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool6.TabIndex = 27
        Me.DsComboBoxBool6.Type = GetType(Boolean)
        Me.DsComboBoxBool6.Value = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 16)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Składnik dodawany do:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 24)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Podstawy opodatkowania:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 20)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Dod_brutto:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.dsrozdysp_rp7)
        Me.TabPage5.Controls.Add(Me.Label26)
        Me.TabPage5.Controls.Add(Me.dsrozdysp_spec)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Controls.Add(Me.llLoad)
        Me.TabPage5.Controls.Add(Me.llSave)
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Controls.Add(Me.DsComboBoxBool8)
        Me.TabPage5.Controls.Add(Me.DsComboBoxBool1)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.dskontokosztow)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(584, 486)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Inne/Rozdysponowanie Spec"
        '
        'dsrozdysp_spec
        '
        Me.dsrozdysp_spec.BackColor = System.Drawing.Color.White
        Me.dsrozdysp_spec.DbFieldName = "rozdysp_spec"
        Me.dsrozdysp_spec.DefaultValue = "0"
        Me.dsrozdysp_spec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsrozdysp_spec.EditMode = False
        Me.dsrozdysp_spec.ErrorMessage = ""
        Me.dsrozdysp_spec.Location = New System.Drawing.Point(200, 140)
        Me.dsrozdysp_spec.MaxLength = 6
        Me.dsrozdysp_spec.Modified = False
        Me.dsrozdysp_spec.Name = "dsrozdysp_spec"
        Me.dsrozdysp_spec.Size = New System.Drawing.Size(369, 21)
        Me.dsrozdysp_spec.TabIndex = 4
        Me.dsrozdysp_spec.Type = GetType(Integer)
        Me.dsrozdysp_spec.Value = Nothing
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(8, 139)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(202, 20)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "PIT-11/40 – rozliczenie specjalne"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'llLoad
        '
        Me.llLoad.AutoSize = True
        Me.llLoad.Enabled = False
        Me.llLoad.Location = New System.Drawing.Point(406, 328)
        Me.llLoad.Name = "llLoad"
        Me.llLoad.Size = New System.Drawing.Size(149, 13)
        Me.llLoad.TabIndex = 40
        Me.llLoad.TabStop = True
        Me.llLoad.Text = "Wczytaj definicję składnika ..."
        '
        'llSave
        '
        Me.llSave.AutoSize = True
        Me.llSave.Location = New System.Drawing.Point(406, 300)
        Me.llSave.Name = "llSave"
        Me.llSave.Size = New System.Drawing.Size(142, 13)
        Me.llSave.TabIndex = 39
        Me.llSave.TabStop = True
        Me.llSave.Text = "Zapisz definicję składnika ..."
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(11, 91)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(183, 41)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "Składnik dodawaj nowemu pracownikowi:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool8
        '
        Me.DsComboBoxBool8.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool8.DbFieldName = "DEF_FOR_PRAC"
        Me.DsComboBoxBool8.DefaultValue = "0"
        Me.DsComboBoxBool8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool8.EditMode = False
        Me.DsComboBoxBool8.ErrorMessage = ""
        Me.DsComboBoxBool8.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool8.Location = New System.Drawing.Point(200, 91)
        Me.DsComboBoxBool8.MaxLength = 3
        Me.DsComboBoxBool8.Modified = False
        Me.DsComboBoxBool8.Name = "DsComboBoxBool8"
        Me.DsComboBoxBool8.Required = True
        Me.DsComboBoxBool8.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool8.TabIndex = 3
        Me.DsComboBoxBool8.Type = GetType(Boolean)
        Me.DsComboBoxBool8.Value = False
        '
        'DsComboBoxBool1
        '
        Me.DsComboBoxBool1.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool1.DbFieldName = "visiblelistaskladnikow"
        Me.DsComboBoxBool1.DefaultValue = "1"
        Me.DsComboBoxBool1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool1.EditMode = False
        Me.DsComboBoxBool1.ErrorMessage = ""
        Me.DsComboBoxBool1.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool1.Location = New System.Drawing.Point(200, 8)
        Me.DsComboBoxBool1.MaxLength = 3
        Me.DsComboBoxBool1.Modified = False
        Me.DsComboBoxBool1.Name = "DsComboBoxBool1"
        Me.DsComboBoxBool1.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool1.TabIndex = 1
        Me.DsComboBoxBool1.Type = GetType(Boolean)
        Me.DsComboBoxBool1.Value = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(8, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 20)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Konto kosztów:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dskontokosztow
        '
        Me.dskontokosztow.AutoCompleteItems = Nothing
        Me.dskontokosztow.BackColor = System.Drawing.Color.White
        Me.dskontokosztow.BorderColorActive = System.Drawing.Color.Blue
        Me.dskontokosztow.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dskontokosztow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskontokosztow.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dskontokosztow.DbFieldName = "kontokosztow"
        Me.dskontokosztow.ErrorMessage = ""
        Me.dskontokosztow.Location = New System.Drawing.Point(200, 46)
        Me.dskontokosztow.MaxLength = 20
        Me.dskontokosztow.Name = "dskontokosztow"
        Me.dskontokosztow.ReadOnly = True
        Me.dskontokosztow.Size = New System.Drawing.Size(369, 20)
        Me.dskontokosztow.TabIndex = 2
        Me.dskontokosztow.Type = GetType(String)
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(199, 20)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Widoczny w karcie składników płac:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucSkladnikiWybor
        '
        Me.ucSkladnikiWybor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucSkladnikiWybor.CurrentGroupID = -1
        Me.ucSkladnikiWybor.CurrentID = -1
        Me.ucSkladnikiWybor.Location = New System.Drawing.Point(8, 40)
        Me.ucSkladnikiWybor.Name = "ucSkladnikiWybor"
        Me.ucSkladnikiWybor.Size = New System.Drawing.Size(232, 506)
        Me.ucSkladnikiWybor.TabIndex = 4
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'dsrozdysp_rp7
        '
        Me.dsrozdysp_rp7.BackColor = System.Drawing.Color.White
        Me.dsrozdysp_rp7.DbFieldName = "rozdysp_rp7"
        Me.dsrozdysp_rp7.DefaultValue = "0"
        Me.dsrozdysp_rp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsrozdysp_rp7.EditMode = False
        Me.dsrozdysp_rp7.ErrorMessage = ""
        Me.dsrozdysp_rp7.Location = New System.Drawing.Point(200, 184)
        Me.dsrozdysp_rp7.MaxLength = 6
        Me.dsrozdysp_rp7.Modified = False
        Me.dsrozdysp_rp7.Name = "dsrozdysp_rp7"
        Me.dsrozdysp_rp7.Size = New System.Drawing.Size(369, 21)
        Me.dsrozdysp_rp7.TabIndex = 5
        Me.dsrozdysp_rp7.Type = GetType(Integer)
        Me.dsrozdysp_rp7.Value = Nothing
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(8, 183)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(202, 20)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "RP7:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPlaceDefSkladniki
        '
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(850, 560)
        Me.Controls.Add(Me.ucSkladnikiWybor)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmPlaceDefSkladniki"
        Me.Text = "Składniki płacowe"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.ucSkladnikiWybor, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
