Partial Class frmPracDane
	Inherits KadryApplication.Controls.BaseFormFiltr

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsNumerKartoteki = New Lanlerix.Controls.dsTextBox
        Me.lblNumerKartoteki = New System.Windows.Forms.Label
        Me.dsNAZWISKO = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWISKO = New System.Windows.Forms.Label
        Me.dsIMIE1 = New Lanlerix.Controls.dsTextBox
        Me.lblIMIE1 = New System.Windows.Forms.Label
        Me.dsPLEC = New Lanlerix.Controls.dsComboBox
        Me.lblPLEC = New System.Windows.Forms.Label
        Me.dsDATAURODZ = New Lanlerix.Controls.dsTextBox
        Me.lblDATAURODZ = New System.Windows.Forms.Label
        Me.dsMIEJSCEURODZ = New Lanlerix.Controls.dsTextBox
        Me.lblMIEJSCEURODZ = New System.Windows.Forms.Label
        Me.dsPESEL = New Lanlerix.Controls.dsTextBox
        Me.lblPESEL = New System.Windows.Forms.Label
        Me.dsNIP = New Lanlerix.Controls.dsTextBox
        Me.lblNIP = New System.Windows.Forms.Label
        Me.lblNAZWPANMATKI = New System.Windows.Forms.Label
        Me.dsNAZWPANMATKI = New Lanlerix.Controls.dsTextBox
        Me.dsIMIE2 = New Lanlerix.Controls.dsTextBox
        Me.lblIMIE2 = New System.Windows.Forms.Label
        Me.dsIMIEOJCA = New Lanlerix.Controls.dsTextBox
        Me.lblIMIEOJCA = New System.Windows.Forms.Label
        Me.dsIMIEMATKI = New Lanlerix.Controls.dsTextBox
        Me.lblIMIEMATKI = New System.Windows.Forms.Label
        Me.lblDOWODWYDANY = New System.Windows.Forms.Label
        Me.dsDOWODWYDANY = New Lanlerix.Controls.dsTextBox
        Me.dsNAZWISKOPAN = New Lanlerix.Controls.dsTextBox
        Me.lblDOKRODZ = New System.Windows.Forms.Label
        Me.dsDOKRODZ = New Lanlerix.Controls.dsComboBox
        Me.dsDokNumer = New Lanlerix.Controls.dsTextBox
        Me.lblDokNumer = New System.Windows.Forms.Label
        Me.lblNAZWISKOPAN = New System.Windows.Forms.Label
        Me.dsSTANCYWILNY = New Lanlerix.Controls.dsComboBox
        Me.lblSTANCYWILNY = New System.Windows.Forms.Label
        Me.dsDATASLUBU = New Lanlerix.Controls.dsTextBox
        Me.lblDATASLUBU = New System.Windows.Forms.Label
        Me.dsNARODOWOSC = New Lanlerix.Controls.dsTextBox
        Me.lblNARODOWOSC = New System.Windows.Forms.Label
        Me.dsOBYWATELSTWO = New Lanlerix.Controls.dsTextBox
        Me.lblOBYWATELSTWO = New System.Windows.Forms.Label
        Me.dsKOD = New Lanlerix.Controls.dsTextBox
        Me.lblKOD = New System.Windows.Forms.Label
        Me.dsMIASTO = New Lanlerix.Controls.dsTextBox
        Me.lblMIASTO = New System.Windows.Forms.Label
        Me.dsGMINADZIELNICA = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblGMINADZIELNICA = New System.Windows.Forms.Label
        Me.dsPOWIAT = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblPOWIAT = New System.Windows.Forms.Label
        Me.dsULICA = New Lanlerix.Controls.dsTextBox
        Me.lblULICA = New System.Windows.Forms.Label
        Me.dsNRDOMU = New Lanlerix.Controls.dsTextBox
        Me.lblNRDOMU = New System.Windows.Forms.Label
        Me.dsNRMIESZKANIA = New Lanlerix.Controls.dsTextBox
        Me.lblNRMIESZKANIA = New System.Windows.Forms.Label
        Me.dsTELEFON1 = New Lanlerix.Controls.dsTextBox
        Me.lblTELEFON1 = New System.Windows.Forms.Label
        Me.dsTELEFON2 = New Lanlerix.Controls.dsTextBox
        Me.lblTELEFON2 = New System.Windows.Forms.Label
        Me.dsWOJEWODZTWO = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblWOJEWODZTWO = New System.Windows.Forms.Label
        Me.dsPOCZTA = New Lanlerix.Controls.dsTextBox
        Me.lblPOCZTA = New System.Windows.Forms.Label
        Me.DsTextBox1 = New Lanlerix.Controls.dsTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.DsTextBox2 = New Lanlerix.Controls.dsTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DsTextBox3 = New Lanlerix.Controls.dsTextBox
        Me.DsTextBox4 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label4 = New System.Windows.Forms.Label
        Me.DsTextBox5 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DsTextBox6 = New Lanlerix.Controls.dsTextBox
        Me.DsTextBox7 = New Lanlerix.Controls.dsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.DsTextBox8 = New Lanlerix.Controls.dsTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.DsTextBox9 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label9 = New System.Windows.Forms.Label
        Me.DsTextBox10 = New Lanlerix.Controls.dsTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.DsTextBox11 = New Lanlerix.Controls.dsTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dsdo_termin = New Lanlerix.Controls.dsTextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.DsTextBox23 = New Lanlerix.Controls.dsTextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.DsTypZawodowy = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.DsPracodawca_typ = New Lanlerix.Controls.dsComboBox
        Me.dsSTANOWISKO = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblETAT1 = New System.Windows.Forms.Label
        Me.DsPrac_typ = New Lanlerix.Controls.dsComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.dsDATAZWOLNIENIA = New Lanlerix.Controls.dsTextBox
        Me.dsETAT1 = New Lanlerix.Controls.dsTextBox
        Me.lblDATAPRZYJECIA = New System.Windows.Forms.Label
        Me.DsPracodawca_typ_dla = New Lanlerix.Controls.dsComboBox
        Me.Dsgrupa_id = New Lanlerix.Controls.dsComboBox
        Me.lblSTANOWISKO = New System.Windows.Forms.Label
        Me.dsDATAPRZYJECIA = New Lanlerix.Controls.dsTextBox
        Me.dsETAT = New Lanlerix.Controls.dsTextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblDATAZWOLNIENIA = New System.Windows.Forms.Label
        Me.lblETAT = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Dssad_pracy_ind = New Lanlerix.Controls.dsTextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.DsComboBoxBool1 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label49 = New System.Windows.Forms.Label
        Me.Dsszczegolnewarunki = New Lanlerix.Controls.dsComboBoxBool
        Me.Label48 = New System.Windows.Forms.Label
        Me.dsstanowisko_robotnicze = New Lanlerix.Controls.dsComboBoxBool
        Me.Label46 = New System.Windows.Forms.Label
        Me.dspierwsza_praca = New Lanlerix.Controls.dsComboBoxBool
        Me.Label45 = New System.Windows.Forms.Label
        Me.dslegitymacja_datawaznosci = New Lanlerix.Controls.dsTextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.dslegitymacja_numer = New Lanlerix.Controls.dsTextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.dslegitymacja_datawydania = New Lanlerix.Controls.dsTextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.DsTextBox24 = New Lanlerix.Controls.dsTextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Dsdataprawozawodu = New Lanlerix.Controls.dsTextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblZUS_PPE = New System.Windows.Forms.Label
        Me.dsdziennanormaczp = New Lanlerix.Controls.dsTextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.dsCUDZ_KARTASTALA = New Lanlerix.Controls.dsComboBoxBool
        Me.dsCUDZ_KARTACZAS = New Lanlerix.Controls.dsComboBoxBool
        Me.lblCUDZ_KARTASTALA = New System.Windows.Forms.Label
        Me.lblCUDZ_KARTACZAS = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dsMiastoWies = New Lanlerix.Controls.dsComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.DsTextBoxDictionary1 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label33 = New System.Windows.Forms.Label
        Me.dsGminaKod = New Lanlerix.Controls.dsTextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.DsTextBoxDictionary2 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.DsTextBoxDictionary3 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.DsTextBox12 = New Lanlerix.Controls.dsTextBox
        Me.DsTextBox13 = New Lanlerix.Controls.dsTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.DsTextBox14 = New Lanlerix.Controls.dsTextBox
        Me.DsTextBox15 = New Lanlerix.Controls.dsTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.DsTextBox16 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.DsTextBox17 = New Lanlerix.Controls.dsTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.DsTextBox18 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.DsTextBox19 = New Lanlerix.Controls.dsTextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.DsTextBox20 = New Lanlerix.Controls.dsTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.DsTextBox21 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.DsTextBox22 = New Lanlerix.Controls.dsTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.dsAK_EMAIL = New Lanlerix.Controls.dsTextBox
        Me.lblAK_EMAIL = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.dsOchr_Add_user = New Lanlerix.Controls.dsTextBox
        Me.lblOchr_Add_user = New System.Windows.Forms.Label
        Me.dsOchr_Edit_user = New Lanlerix.Controls.dsTextBox
        Me.lblOchr_Edit_user = New System.Windows.Forms.Label
        Me.dsOchr_Add_date = New Lanlerix.Controls.dsTextBox
        Me.lblOchr_Add_date = New System.Windows.Forms.Label
        Me.dsOchr_edit_date = New Lanlerix.Controls.dsTextBox
        Me.lblOchr_edit_date = New System.Windows.Forms.Label
        Me.dsOchr_zrodlo_danych = New Lanlerix.Controls.dsTextBox
        Me.lblOchr_zrodlo_danych = New System.Windows.Forms.Label
        Me.dsOchr_sprzeciw = New Lanlerix.Controls.dsTextBox
        Me.lblOchr_sprzeciw = New System.Windows.Forms.Label
        Me.dsOchr_udostepniono = New Lanlerix.Controls.dsTextBox
        Me.lblOchr_udostepniono = New System.Windows.Forms.Label
        Me.dsKrajKod_AZ = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblPracaSpec_KOD = New System.Windows.Forms.Label
        Me.dskrajkod_AM = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label52 = New System.Windows.Forms.Label
        Me.dskrajkod_ak = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label53 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsNumerKartoteki
        '
        Me.dsNumerKartoteki.AutoCompleteItems = Nothing
        Me.dsNumerKartoteki.BackColor = System.Drawing.Color.White
        Me.dsNumerKartoteki.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNumerKartoteki.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNumerKartoteki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNumerKartoteki.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNumerKartoteki.DbFieldName = "NUMERKARTOTEKI"
        Me.dsNumerKartoteki.ErrorMessage = ""
        Me.dsNumerKartoteki.Location = New System.Drawing.Point(136, 8)
        Me.dsNumerKartoteki.MaxLength = 6
        Me.dsNumerKartoteki.Name = "dsNumerKartoteki"
        Me.dsNumerKartoteki.ReadOnly = True
        Me.dsNumerKartoteki.Required = True
        Me.dsNumerKartoteki.Size = New System.Drawing.Size(56, 20)
        Me.dsNumerKartoteki.TabIndex = 22
        Me.dsNumerKartoteki.Text = "0"
        Me.dsNumerKartoteki.Type = GetType(Integer)
        Me.dsNumerKartoteki.Value = 0
        '
        'lblNumerKartoteki
        '
        Me.lblNumerKartoteki.BackColor = System.Drawing.Color.Transparent
        Me.lblNumerKartoteki.ForeColor = System.Drawing.Color.Black
        Me.lblNumerKartoteki.Location = New System.Drawing.Point(16, 8)
        Me.lblNumerKartoteki.Name = "lblNumerKartoteki"
        Me.lblNumerKartoteki.Size = New System.Drawing.Size(110, 21)
        Me.lblNumerKartoteki.TabIndex = 2
        Me.lblNumerKartoteki.Text = "Numer kartoteki:"
        Me.lblNumerKartoteki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNAZWISKO
        '
        Me.dsNAZWISKO.AutoCompleteItems = Nothing
        Me.dsNAZWISKO.BackColor = System.Drawing.Color.White
        Me.dsNAZWISKO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWISKO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWISKO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWISKO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWISKO.DbFieldName = "NAZWISKO"
        Me.dsNAZWISKO.ErrorMessage = "To pole jest wymagane!"
        Me.dsNAZWISKO.Location = New System.Drawing.Point(136, 40)
        Me.dsNAZWISKO.MaxLength = 31
        Me.dsNAZWISKO.Name = "dsNAZWISKO"
        Me.dsNAZWISKO.ReadOnly = True
        Me.dsNAZWISKO.Required = True
        Me.dsNAZWISKO.Size = New System.Drawing.Size(256, 20)
        Me.dsNAZWISKO.TabIndex = 0
        Me.dsNAZWISKO.Type = GetType(String)
        '
        'lblNAZWISKO
        '
        Me.lblNAZWISKO.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWISKO.ForeColor = System.Drawing.Color.Black
        Me.lblNAZWISKO.Location = New System.Drawing.Point(16, 40)
        Me.lblNAZWISKO.Name = "lblNAZWISKO"
        Me.lblNAZWISKO.Size = New System.Drawing.Size(110, 21)
        Me.lblNAZWISKO.TabIndex = 3
        Me.lblNAZWISKO.Text = "Nazwisko:"
        Me.lblNAZWISKO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsIMIE1
        '
        Me.dsIMIE1.AutoCompleteItems = Nothing
        Me.dsIMIE1.BackColor = System.Drawing.Color.White
        Me.dsIMIE1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsIMIE1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsIMIE1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsIMIE1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsIMIE1.DbFieldName = "IMIE1"
        Me.dsIMIE1.ErrorMessage = ""
        Me.dsIMIE1.Location = New System.Drawing.Point(472, 40)
        Me.dsIMIE1.MaxLength = 22
        Me.dsIMIE1.Name = "dsIMIE1"
        Me.dsIMIE1.ReadOnly = True
        Me.dsIMIE1.Required = True
        Me.dsIMIE1.Size = New System.Drawing.Size(120, 20)
        Me.dsIMIE1.TabIndex = 1
        Me.dsIMIE1.Type = GetType(String)
        '
        'lblIMIE1
        '
        Me.lblIMIE1.BackColor = System.Drawing.Color.Transparent
        Me.lblIMIE1.ForeColor = System.Drawing.Color.Black
        Me.lblIMIE1.Location = New System.Drawing.Point(400, 40)
        Me.lblIMIE1.Name = "lblIMIE1"
        Me.lblIMIE1.Size = New System.Drawing.Size(64, 21)
        Me.lblIMIE1.TabIndex = 4
        Me.lblIMIE1.Text = "Imię:"
        Me.lblIMIE1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPLEC
        '
        Me.dsPLEC.BackColor = System.Drawing.Color.White
        Me.dsPLEC.DbFieldName = "PLEC"
        Me.dsPLEC.DefaultValue = "0"
        Me.dsPLEC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPLEC.EditMode = False
        Me.dsPLEC.ErrorMessage = "To pole jest wymagane!"
        Me.dsPLEC.Location = New System.Drawing.Point(144, 80)
        Me.dsPLEC.MaxLength = 6
        Me.dsPLEC.Modified = False
        Me.dsPLEC.Name = "dsPLEC"
        Me.dsPLEC.Required = True
        Me.dsPLEC.Size = New System.Drawing.Size(110, 21)
        Me.dsPLEC.TabIndex = 25
        Me.dsPLEC.Type = GetType(String)
        Me.dsPLEC.Value = Nothing
        '
        'lblPLEC
        '
        Me.lblPLEC.BackColor = System.Drawing.Color.Transparent
        Me.lblPLEC.ForeColor = System.Drawing.Color.Black
        Me.lblPLEC.Location = New System.Drawing.Point(24, 80)
        Me.lblPLEC.Name = "lblPLEC"
        Me.lblPLEC.Size = New System.Drawing.Size(110, 20)
        Me.lblPLEC.TabIndex = 5
        Me.lblPLEC.Text = "Płeć:"
        Me.lblPLEC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAURODZ
        '
        Me.dsDATAURODZ.AutoCompleteItems = Nothing
        Me.dsDATAURODZ.BackColor = System.Drawing.Color.White
        Me.dsDATAURODZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAURODZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAURODZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAURODZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAURODZ.DbFieldName = "dataurodz"
        Me.dsDATAURODZ.ErrorMessage = ""
        Me.dsDATAURODZ.Location = New System.Drawing.Point(136, 154)
        Me.dsDATAURODZ.Name = "dsDATAURODZ"
        Me.dsDATAURODZ.ReadOnly = True
        Me.dsDATAURODZ.Size = New System.Drawing.Size(100, 20)
        Me.dsDATAURODZ.TabIndex = 6
        Me.dsDATAURODZ.Type = GetType(Date)
        Me.dsDATAURODZ.Value = Nothing
        '
        'lblDATAURODZ
        '
        Me.lblDATAURODZ.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAURODZ.ForeColor = System.Drawing.Color.Black
        Me.lblDATAURODZ.Location = New System.Drawing.Point(16, 152)
        Me.lblDATAURODZ.Name = "lblDATAURODZ"
        Me.lblDATAURODZ.Size = New System.Drawing.Size(110, 21)
        Me.lblDATAURODZ.TabIndex = 6
        Me.lblDATAURODZ.Text = "Data urodzenia:"
        Me.lblDATAURODZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsMIEJSCEURODZ
        '
        Me.dsMIEJSCEURODZ.AutoCompleteItems = Nothing
        Me.dsMIEJSCEURODZ.BackColor = System.Drawing.Color.White
        Me.dsMIEJSCEURODZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMIEJSCEURODZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMIEJSCEURODZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMIEJSCEURODZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMIEJSCEURODZ.DbFieldName = "MIEJSCEURODZ"
        Me.dsMIEJSCEURODZ.ErrorMessage = ""
        Me.dsMIEJSCEURODZ.Location = New System.Drawing.Point(392, 152)
        Me.dsMIEJSCEURODZ.MaxLength = 40
        Me.dsMIEJSCEURODZ.Name = "dsMIEJSCEURODZ"
        Me.dsMIEJSCEURODZ.ReadOnly = True
        Me.dsMIEJSCEURODZ.Size = New System.Drawing.Size(256, 20)
        Me.dsMIEJSCEURODZ.TabIndex = 7
        Me.dsMIEJSCEURODZ.Type = GetType(String)
        '
        'lblMIEJSCEURODZ
        '
        Me.lblMIEJSCEURODZ.BackColor = System.Drawing.Color.Transparent
        Me.lblMIEJSCEURODZ.Location = New System.Drawing.Point(264, 152)
        Me.lblMIEJSCEURODZ.Name = "lblMIEJSCEURODZ"
        Me.lblMIEJSCEURODZ.Size = New System.Drawing.Size(120, 21)
        Me.lblMIEJSCEURODZ.TabIndex = 16
        Me.lblMIEJSCEURODZ.Text = "Miejsce urodzenia:"
        Me.lblMIEJSCEURODZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPESEL
        '
        Me.dsPESEL.AutoCompleteItems = Nothing
        Me.dsPESEL.BackColor = System.Drawing.Color.White
        Me.dsPESEL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPESEL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPESEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPESEL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPESEL.DbFieldName = "PESEL"
        Me.dsPESEL.ErrorMessage = ""
        Me.dsPESEL.Location = New System.Drawing.Point(136, 112)
        Me.dsPESEL.MaxLength = 15
        Me.dsPESEL.Name = "dsPESEL"
        Me.dsPESEL.ReadOnly = True
        Me.dsPESEL.Size = New System.Drawing.Size(184, 20)
        Me.dsPESEL.TabIndex = 4
        Me.dsPESEL.Type = GetType(String)
        '
        'lblPESEL
        '
        Me.lblPESEL.BackColor = System.Drawing.Color.Transparent
        Me.lblPESEL.Location = New System.Drawing.Point(16, 112)
        Me.lblPESEL.Name = "lblPESEL"
        Me.lblPESEL.Size = New System.Drawing.Size(110, 21)
        Me.lblPESEL.TabIndex = 22
        Me.lblPESEL.Text = "Pesel:"
        Me.lblPESEL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNIP
        '
        Me.dsNIP.AutoCompleteItems = Nothing
        Me.dsNIP.BackColor = System.Drawing.Color.White
        Me.dsNIP.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNIP.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNIP.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNIP.DbFieldName = "NIP"
        Me.dsNIP.ErrorMessage = ""
        Me.dsNIP.Location = New System.Drawing.Point(392, 112)
        Me.dsNIP.MaxLength = 15
        Me.dsNIP.Name = "dsNIP"
        Me.dsNIP.ReadOnly = True
        Me.dsNIP.Size = New System.Drawing.Size(200, 20)
        Me.dsNIP.TabIndex = 5
        Me.dsNIP.Type = GetType(String)
        '
        'lblNIP
        '
        Me.lblNIP.BackColor = System.Drawing.Color.Transparent
        Me.lblNIP.Location = New System.Drawing.Point(344, 112)
        Me.lblNIP.Name = "lblNIP"
        Me.lblNIP.Size = New System.Drawing.Size(32, 21)
        Me.lblNIP.TabIndex = 23
        Me.lblNIP.Text = "Nip:"
        Me.lblNIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNAZWPANMATKI
        '
        Me.lblNAZWPANMATKI.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWPANMATKI.Location = New System.Drawing.Point(272, 40)
        Me.lblNAZWPANMATKI.Name = "lblNAZWPANMATKI"
        Me.lblNAZWPANMATKI.Size = New System.Drawing.Size(128, 21)
        Me.lblNAZWPANMATKI.TabIndex = 15
        Me.lblNAZWPANMATKI.Text = "Nazwisko rodowe matki:"
        Me.lblNAZWPANMATKI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNAZWPANMATKI
        '
        Me.dsNAZWPANMATKI.AutoCompleteItems = Nothing
        Me.dsNAZWPANMATKI.BackColor = System.Drawing.Color.White
        Me.dsNAZWPANMATKI.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWPANMATKI.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWPANMATKI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWPANMATKI.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWPANMATKI.DbFieldName = "NAZWPANMATKI"
        Me.dsNAZWPANMATKI.ErrorMessage = ""
        Me.dsNAZWPANMATKI.Location = New System.Drawing.Point(400, 40)
        Me.dsNAZWPANMATKI.MaxLength = 30
        Me.dsNAZWPANMATKI.Name = "dsNAZWPANMATKI"
        Me.dsNAZWPANMATKI.ReadOnly = True
        Me.dsNAZWPANMATKI.Size = New System.Drawing.Size(200, 20)
        Me.dsNAZWPANMATKI.TabIndex = 24
        Me.dsNAZWPANMATKI.Type = GetType(String)
        '
        'dsIMIE2
        '
        Me.dsIMIE2.AutoCompleteItems = Nothing
        Me.dsIMIE2.BackColor = System.Drawing.Color.White
        Me.dsIMIE2.BorderColorActive = System.Drawing.Color.Blue
        Me.dsIMIE2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsIMIE2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsIMIE2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsIMIE2.DbFieldName = "IMIE2"
        Me.dsIMIE2.ErrorMessage = ""
        Me.dsIMIE2.Location = New System.Drawing.Point(472, 72)
        Me.dsIMIE2.MaxLength = 22
        Me.dsIMIE2.Name = "dsIMIE2"
        Me.dsIMIE2.ReadOnly = True
        Me.dsIMIE2.Size = New System.Drawing.Size(120, 20)
        Me.dsIMIE2.TabIndex = 3
        Me.dsIMIE2.Type = GetType(String)
        '
        'lblIMIE2
        '
        Me.lblIMIE2.BackColor = System.Drawing.Color.Transparent
        Me.lblIMIE2.Location = New System.Drawing.Point(400, 72)
        Me.lblIMIE2.Name = "lblIMIE2"
        Me.lblIMIE2.Size = New System.Drawing.Size(72, 21)
        Me.lblIMIE2.TabIndex = 12
        Me.lblIMIE2.Text = "Imię drugie:"
        Me.lblIMIE2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsIMIEOJCA
        '
        Me.dsIMIEOJCA.AutoCompleteItems = Nothing
        Me.dsIMIEOJCA.BackColor = System.Drawing.Color.White
        Me.dsIMIEOJCA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsIMIEOJCA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsIMIEOJCA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsIMIEOJCA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsIMIEOJCA.DbFieldName = "IMIEOJCA"
        Me.dsIMIEOJCA.ErrorMessage = ""
        Me.dsIMIEOJCA.Location = New System.Drawing.Point(144, 8)
        Me.dsIMIEOJCA.MaxLength = 20
        Me.dsIMIEOJCA.Name = "dsIMIEOJCA"
        Me.dsIMIEOJCA.ReadOnly = True
        Me.dsIMIEOJCA.Size = New System.Drawing.Size(120, 20)
        Me.dsIMIEOJCA.TabIndex = 22
        Me.dsIMIEOJCA.Type = GetType(String)
        '
        'lblIMIEOJCA
        '
        Me.lblIMIEOJCA.BackColor = System.Drawing.Color.Transparent
        Me.lblIMIEOJCA.Location = New System.Drawing.Point(24, 8)
        Me.lblIMIEOJCA.Name = "lblIMIEOJCA"
        Me.lblIMIEOJCA.Size = New System.Drawing.Size(120, 21)
        Me.lblIMIEOJCA.TabIndex = 13
        Me.lblIMIEOJCA.Text = "Imię ojca:"
        Me.lblIMIEOJCA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsIMIEMATKI
        '
        Me.dsIMIEMATKI.AutoCompleteItems = Nothing
        Me.dsIMIEMATKI.BackColor = System.Drawing.Color.White
        Me.dsIMIEMATKI.BorderColorActive = System.Drawing.Color.Blue
        Me.dsIMIEMATKI.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsIMIEMATKI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsIMIEMATKI.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsIMIEMATKI.DbFieldName = "IMIEMATKI"
        Me.dsIMIEMATKI.ErrorMessage = ""
        Me.dsIMIEMATKI.Location = New System.Drawing.Point(144, 40)
        Me.dsIMIEMATKI.MaxLength = 20
        Me.dsIMIEMATKI.Name = "dsIMIEMATKI"
        Me.dsIMIEMATKI.ReadOnly = True
        Me.dsIMIEMATKI.Size = New System.Drawing.Size(120, 20)
        Me.dsIMIEMATKI.TabIndex = 23
        Me.dsIMIEMATKI.Type = GetType(String)
        '
        'lblIMIEMATKI
        '
        Me.lblIMIEMATKI.BackColor = System.Drawing.Color.Transparent
        Me.lblIMIEMATKI.Location = New System.Drawing.Point(24, 40)
        Me.lblIMIEMATKI.Name = "lblIMIEMATKI"
        Me.lblIMIEMATKI.Size = New System.Drawing.Size(64, 21)
        Me.lblIMIEMATKI.TabIndex = 14
        Me.lblIMIEMATKI.Text = "Imię matki:"
        Me.lblIMIEMATKI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDOWODWYDANY
        '
        Me.lblDOWODWYDANY.BackColor = System.Drawing.Color.Transparent
        Me.lblDOWODWYDANY.Location = New System.Drawing.Point(16, 224)
        Me.lblDOWODWYDANY.Name = "lblDOWODWYDANY"
        Me.lblDOWODWYDANY.Size = New System.Drawing.Size(110, 20)
        Me.lblDOWODWYDANY.TabIndex = 21
        Me.lblDOWODWYDANY.Text = "Wydany przez:"
        Me.lblDOWODWYDANY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOWODWYDANY
        '
        Me.dsDOWODWYDANY.AutoCompleteItems = Nothing
        Me.dsDOWODWYDANY.BackColor = System.Drawing.Color.White
        Me.dsDOWODWYDANY.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDOWODWYDANY.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDOWODWYDANY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDOWODWYDANY.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDOWODWYDANY.DbFieldName = "DOWODWYDANY"
        Me.dsDOWODWYDANY.ErrorMessage = ""
        Me.dsDOWODWYDANY.Location = New System.Drawing.Point(136, 224)
        Me.dsDOWODWYDANY.MaxLength = 100
        Me.dsDOWODWYDANY.Name = "dsDOWODWYDANY"
        Me.dsDOWODWYDANY.ReadOnly = True
        Me.dsDOWODWYDANY.Size = New System.Drawing.Size(328, 20)
        Me.dsDOWODWYDANY.TabIndex = 11
        Me.dsDOWODWYDANY.Type = GetType(String)
        '
        'dsNAZWISKOPAN
        '
        Me.dsNAZWISKOPAN.AutoCompleteItems = Nothing
        Me.dsNAZWISKOPAN.BackColor = System.Drawing.Color.White
        Me.dsNAZWISKOPAN.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWISKOPAN.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWISKOPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWISKOPAN.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWISKOPAN.DbFieldName = "NAZWISKOPAN"
        Me.dsNAZWISKOPAN.ErrorMessage = ""
        Me.dsNAZWISKOPAN.Location = New System.Drawing.Point(136, 72)
        Me.dsNAZWISKOPAN.MaxLength = 31
        Me.dsNAZWISKOPAN.Name = "dsNAZWISKOPAN"
        Me.dsNAZWISKOPAN.ReadOnly = True
        Me.dsNAZWISKOPAN.Size = New System.Drawing.Size(256, 20)
        Me.dsNAZWISKOPAN.TabIndex = 2
        Me.dsNAZWISKOPAN.Type = GetType(String)
        '
        'lblDOKRODZ
        '
        Me.lblDOKRODZ.BackColor = System.Drawing.Color.Transparent
        Me.lblDOKRODZ.Location = New System.Drawing.Point(16, 192)
        Me.lblDOKRODZ.Name = "lblDOKRODZ"
        Me.lblDOKRODZ.Size = New System.Drawing.Size(110, 20)
        Me.lblDOKRODZ.TabIndex = 11
        Me.lblDOKRODZ.Text = "Rodzaj dokumentu:"
        Me.lblDOKRODZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDOKRODZ
        '
        Me.dsDOKRODZ.BackColor = System.Drawing.Color.White
        Me.dsDOKRODZ.DbFieldName = "DOKRODZ"
        Me.dsDOKRODZ.DefaultValue = "1"
        Me.dsDOKRODZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDOKRODZ.EditMode = False
        Me.dsDOKRODZ.ErrorMessage = ""
        Me.dsDOKRODZ.Location = New System.Drawing.Point(136, 192)
        Me.dsDOKRODZ.MaxLength = 6
        Me.dsDOKRODZ.Modified = False
        Me.dsDOKRODZ.Name = "dsDOKRODZ"
        Me.dsDOKRODZ.Required = True
        Me.dsDOKRODZ.Size = New System.Drawing.Size(120, 21)
        Me.dsDOKRODZ.TabIndex = 8
        Me.dsDOKRODZ.Type = GetType(String)
        Me.dsDOKRODZ.Value = Nothing
        '
        'dsDokNumer
        '
        Me.dsDokNumer.AutoCompleteItems = Nothing
        Me.dsDokNumer.BackColor = System.Drawing.Color.White
        Me.dsDokNumer.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDokNumer.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDokNumer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDokNumer.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDokNumer.DbFieldName = "DokNumer"
        Me.dsDokNumer.ErrorMessage = ""
        Me.dsDokNumer.Location = New System.Drawing.Point(365, 192)
        Me.dsDokNumer.MaxLength = 9
        Me.dsDokNumer.Name = "dsDokNumer"
        Me.dsDokNumer.ReadOnly = True
        Me.dsDokNumer.Size = New System.Drawing.Size(99, 20)
        Me.dsDokNumer.TabIndex = 9
        Me.dsDokNumer.Type = GetType(String)
        '
        'lblDokNumer
        '
        Me.lblDokNumer.BackColor = System.Drawing.Color.Transparent
        Me.lblDokNumer.Location = New System.Drawing.Point(264, 193)
        Me.lblDokNumer.Name = "lblDokNumer"
        Me.lblDokNumer.Size = New System.Drawing.Size(120, 20)
        Me.lblDokNumer.TabIndex = 12
        Me.lblDokNumer.Text = "Numer dokumentu:"
        Me.lblDokNumer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNAZWISKOPAN
        '
        Me.lblNAZWISKOPAN.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWISKOPAN.Location = New System.Drawing.Point(16, 72)
        Me.lblNAZWISKOPAN.Name = "lblNAZWISKOPAN"
        Me.lblNAZWISKOPAN.Size = New System.Drawing.Size(128, 21)
        Me.lblNAZWISKOPAN.TabIndex = 11
        Me.lblNAZWISKOPAN.Text = "Nazwisko rodowe:"
        Me.lblNAZWISKOPAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTANCYWILNY
        '
        Me.dsSTANCYWILNY.BackColor = System.Drawing.Color.White
        Me.dsSTANCYWILNY.DbFieldName = "STANCYWILNY"
        Me.dsSTANCYWILNY.DefaultValue = "6"
        Me.dsSTANCYWILNY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsSTANCYWILNY.EditMode = False
        Me.dsSTANCYWILNY.ErrorMessage = ""
        Me.dsSTANCYWILNY.Location = New System.Drawing.Point(144, 112)
        Me.dsSTANCYWILNY.MaxLength = 6
        Me.dsSTANCYWILNY.Modified = False
        Me.dsSTANCYWILNY.Name = "dsSTANCYWILNY"
        Me.dsSTANCYWILNY.Required = True
        Me.dsSTANCYWILNY.Size = New System.Drawing.Size(144, 21)
        Me.dsSTANCYWILNY.TabIndex = 26
        Me.dsSTANCYWILNY.Type = GetType(String)
        Me.dsSTANCYWILNY.Value = Nothing
        '
        'lblSTANCYWILNY
        '
        Me.lblSTANCYWILNY.BackColor = System.Drawing.Color.Transparent
        Me.lblSTANCYWILNY.Location = New System.Drawing.Point(24, 112)
        Me.lblSTANCYWILNY.Name = "lblSTANCYWILNY"
        Me.lblSTANCYWILNY.Size = New System.Drawing.Size(120, 20)
        Me.lblSTANCYWILNY.TabIndex = 19
        Me.lblSTANCYWILNY.Text = "Stan cywilny:"
        Me.lblSTANCYWILNY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATASLUBU
        '
        Me.dsDATASLUBU.AutoCompleteItems = Nothing
        Me.dsDATASLUBU.BackColor = System.Drawing.Color.White
        Me.dsDATASLUBU.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATASLUBU.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATASLUBU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATASLUBU.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATASLUBU.DbFieldName = "dataslubu"
        Me.dsDATASLUBU.ErrorMessage = ""
        Me.dsDATASLUBU.Location = New System.Drawing.Point(400, 112)
        Me.dsDATASLUBU.Name = "dsDATASLUBU"
        Me.dsDATASLUBU.ReadOnly = True
        Me.dsDATASLUBU.Size = New System.Drawing.Size(100, 20)
        Me.dsDATASLUBU.TabIndex = 27
        Me.dsDATASLUBU.Type = GetType(Date)
        Me.dsDATASLUBU.Value = Nothing
        '
        'lblDATASLUBU
        '
        Me.lblDATASLUBU.BackColor = System.Drawing.Color.Transparent
        Me.lblDATASLUBU.Location = New System.Drawing.Point(304, 112)
        Me.lblDATASLUBU.Name = "lblDATASLUBU"
        Me.lblDATASLUBU.Size = New System.Drawing.Size(64, 20)
        Me.lblDATASLUBU.TabIndex = 20
        Me.lblDATASLUBU.Text = "Data ślubu:"
        Me.lblDATASLUBU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNARODOWOSC
        '
        Me.dsNARODOWOSC.AutoCompleteItems = Nothing
        Me.dsNARODOWOSC.BackColor = System.Drawing.Color.White
        Me.dsNARODOWOSC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNARODOWOSC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNARODOWOSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNARODOWOSC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNARODOWOSC.DbFieldName = "NARODOWOSC"
        Me.dsNARODOWOSC.DefaultValue = "Polska"
        Me.dsNARODOWOSC.ErrorMessage = ""
        Me.dsNARODOWOSC.Location = New System.Drawing.Point(144, 144)
        Me.dsNARODOWOSC.MaxLength = 20
        Me.dsNARODOWOSC.Name = "dsNARODOWOSC"
        Me.dsNARODOWOSC.ReadOnly = True
        Me.dsNARODOWOSC.Size = New System.Drawing.Size(144, 20)
        Me.dsNARODOWOSC.TabIndex = 28
        Me.dsNARODOWOSC.Text = "Polska"
        Me.dsNARODOWOSC.Type = GetType(String)
        Me.dsNARODOWOSC.Value = "Polska"
        '
        'lblNARODOWOSC
        '
        Me.lblNARODOWOSC.BackColor = System.Drawing.Color.Transparent
        Me.lblNARODOWOSC.Location = New System.Drawing.Point(24, 144)
        Me.lblNARODOWOSC.Name = "lblNARODOWOSC"
        Me.lblNARODOWOSC.Size = New System.Drawing.Size(120, 20)
        Me.lblNARODOWOSC.TabIndex = 17
        Me.lblNARODOWOSC.Text = "Narodowość:"
        Me.lblNARODOWOSC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOBYWATELSTWO
        '
        Me.dsOBYWATELSTWO.AutoCompleteItems = Nothing
        Me.dsOBYWATELSTWO.BackColor = System.Drawing.Color.White
        Me.dsOBYWATELSTWO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOBYWATELSTWO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOBYWATELSTWO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOBYWATELSTWO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOBYWATELSTWO.DbFieldName = "OBYWATELSTWO"
        Me.dsOBYWATELSTWO.DefaultValue = "Polskie"
        Me.dsOBYWATELSTWO.ErrorMessage = ""
        Me.dsOBYWATELSTWO.Location = New System.Drawing.Point(400, 144)
        Me.dsOBYWATELSTWO.MaxLength = 22
        Me.dsOBYWATELSTWO.Name = "dsOBYWATELSTWO"
        Me.dsOBYWATELSTWO.ReadOnly = True
        Me.dsOBYWATELSTWO.Size = New System.Drawing.Size(184, 20)
        Me.dsOBYWATELSTWO.TabIndex = 29
        Me.dsOBYWATELSTWO.Text = "Polskie"
        Me.dsOBYWATELSTWO.Type = GetType(String)
        Me.dsOBYWATELSTWO.Value = "Polskie"
        '
        'lblOBYWATELSTWO
        '
        Me.lblOBYWATELSTWO.BackColor = System.Drawing.Color.Transparent
        Me.lblOBYWATELSTWO.Location = New System.Drawing.Point(304, 144)
        Me.lblOBYWATELSTWO.Name = "lblOBYWATELSTWO"
        Me.lblOBYWATELSTWO.Size = New System.Drawing.Size(88, 20)
        Me.lblOBYWATELSTWO.TabIndex = 18
        Me.lblOBYWATELSTWO.Text = "Obywatelstwo:"
        Me.lblOBYWATELSTWO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKOD
        '
        Me.dsKOD.AutoCompleteItems = Nothing
        Me.dsKOD.BackColor = System.Drawing.Color.White
        Me.dsKOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKOD.DbFieldName = "KOD"
        Me.dsKOD.ErrorMessage = ""
        Me.dsKOD.Location = New System.Drawing.Point(136, 112)
        Me.dsKOD.MaxLength = 8
        Me.dsKOD.Name = "dsKOD"
        Me.dsKOD.ReadOnly = True
        Me.dsKOD.Size = New System.Drawing.Size(110, 20)
        Me.dsKOD.TabIndex = 5
        Me.dsKOD.Type = GetType(String)
        '
        'lblKOD
        '
        Me.lblKOD.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD.Location = New System.Drawing.Point(24, 112)
        Me.lblKOD.Name = "lblKOD"
        Me.lblKOD.Size = New System.Drawing.Size(96, 20)
        Me.lblKOD.TabIndex = 11
        Me.lblKOD.Text = "Kod:"
        Me.lblKOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsMIASTO
        '
        Me.dsMIASTO.AutoCompleteItems = Nothing
        Me.dsMIASTO.BackColor = System.Drawing.Color.White
        Me.dsMIASTO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMIASTO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMIASTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMIASTO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMIASTO.DbFieldName = "MIASTO"
        Me.dsMIASTO.ErrorMessage = ""
        Me.dsMIASTO.Location = New System.Drawing.Point(136, 80)
        Me.dsMIASTO.MaxLength = 30
        Me.dsMIASTO.Name = "dsMIASTO"
        Me.dsMIASTO.ReadOnly = True
        Me.dsMIASTO.Size = New System.Drawing.Size(344, 20)
        Me.dsMIASTO.TabIndex = 4
        Me.dsMIASTO.Type = GetType(String)
        '
        'lblMIASTO
        '
        Me.lblMIASTO.BackColor = System.Drawing.Color.Transparent
        Me.lblMIASTO.Location = New System.Drawing.Point(24, 80)
        Me.lblMIASTO.Name = "lblMIASTO"
        Me.lblMIASTO.Size = New System.Drawing.Size(96, 20)
        Me.lblMIASTO.TabIndex = 12
        Me.lblMIASTO.Text = "Miasto:"
        Me.lblMIASTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGMINADZIELNICA
        '
        Me.dsGMINADZIELNICA.AutoCompleteItems = Nothing
        Me.dsGMINADZIELNICA.BackColor = System.Drawing.Color.White
        Me.dsGMINADZIELNICA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGMINADZIELNICA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGMINADZIELNICA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGMINADZIELNICA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsGMINADZIELNICA.DbDictionaryName = "Pracownicy"
        Me.dsGMINADZIELNICA.DbFieldName = "GMINADZIELNICA"
        Me.dsGMINADZIELNICA.ErrorMessage = ""
        Me.dsGMINADZIELNICA.Location = New System.Drawing.Point(136, 245)
        Me.dsGMINADZIELNICA.MaxLength = 30
        Me.dsGMINADZIELNICA.Name = "dsGMINADZIELNICA"
        Me.dsGMINADZIELNICA.ReadOnly = True
        Me.dsGMINADZIELNICA.Size = New System.Drawing.Size(344, 20)
        Me.dsGMINADZIELNICA.TabIndex = 10
        Me.dsGMINADZIELNICA.Type = GetType(String)
        '
        'lblGMINADZIELNICA
        '
        Me.lblGMINADZIELNICA.BackColor = System.Drawing.Color.Transparent
        Me.lblGMINADZIELNICA.Location = New System.Drawing.Point(24, 245)
        Me.lblGMINADZIELNICA.Name = "lblGMINADZIELNICA"
        Me.lblGMINADZIELNICA.Size = New System.Drawing.Size(96, 20)
        Me.lblGMINADZIELNICA.TabIndex = 13
        Me.lblGMINADZIELNICA.Text = "Gmina/dzielnica:"
        Me.lblGMINADZIELNICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPOWIAT
        '
        Me.dsPOWIAT.AutoCompleteItems = Nothing
        Me.dsPOWIAT.BackColor = System.Drawing.Color.White
        Me.dsPOWIAT.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPOWIAT.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPOWIAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPOWIAT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsPOWIAT.DbDictionaryName = "Pracownicy"
        Me.dsPOWIAT.DbFieldName = "POWIAT"
        Me.dsPOWIAT.ErrorMessage = ""
        Me.dsPOWIAT.Location = New System.Drawing.Point(136, 213)
        Me.dsPOWIAT.MaxLength = 50
        Me.dsPOWIAT.Name = "dsPOWIAT"
        Me.dsPOWIAT.ReadOnly = True
        Me.dsPOWIAT.Size = New System.Drawing.Size(344, 20)
        Me.dsPOWIAT.TabIndex = 9
        Me.dsPOWIAT.Type = GetType(String)
        '
        'lblPOWIAT
        '
        Me.lblPOWIAT.BackColor = System.Drawing.Color.Transparent
        Me.lblPOWIAT.Location = New System.Drawing.Point(24, 213)
        Me.lblPOWIAT.Name = "lblPOWIAT"
        Me.lblPOWIAT.Size = New System.Drawing.Size(96, 20)
        Me.lblPOWIAT.TabIndex = 14
        Me.lblPOWIAT.Text = "Powiat:"
        Me.lblPOWIAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsULICA
        '
        Me.dsULICA.AutoCompleteItems = Nothing
        Me.dsULICA.BackColor = System.Drawing.Color.White
        Me.dsULICA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsULICA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsULICA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsULICA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsULICA.DbFieldName = "ULICA"
        Me.dsULICA.ErrorMessage = ""
        Me.dsULICA.Location = New System.Drawing.Point(136, 16)
        Me.dsULICA.MaxLength = 50
        Me.dsULICA.Name = "dsULICA"
        Me.dsULICA.ReadOnly = True
        Me.dsULICA.Size = New System.Drawing.Size(456, 20)
        Me.dsULICA.TabIndex = 1
        Me.dsULICA.Type = GetType(String)
        '
        'lblULICA
        '
        Me.lblULICA.BackColor = System.Drawing.Color.Transparent
        Me.lblULICA.Location = New System.Drawing.Point(24, 16)
        Me.lblULICA.Name = "lblULICA"
        Me.lblULICA.Size = New System.Drawing.Size(96, 20)
        Me.lblULICA.TabIndex = 15
        Me.lblULICA.Text = "Ulica:"
        Me.lblULICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNRDOMU
        '
        Me.dsNRDOMU.AutoCompleteItems = Nothing
        Me.dsNRDOMU.BackColor = System.Drawing.Color.White
        Me.dsNRDOMU.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNRDOMU.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNRDOMU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNRDOMU.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

#End Region

End Class
