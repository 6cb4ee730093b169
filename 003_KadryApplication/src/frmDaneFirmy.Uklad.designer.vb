Partial Class frmDaneFirmy
    Inherits KadryApplication.Controls.BaseFormList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblWlasciciel = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.dsNIP = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
        Me.dsNAZWASKR = New Lanlerix.Controls.dsTextBox
        Me.lblNIP = New System.Windows.Forms.Label
        Me.dsREGON = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWASKR = New System.Windows.Forms.Label
        Me.lblREGON = New System.Windows.Forms.Label
        Me.lblRODZAJ = New System.Windows.Forms.Label
        Me.dsRODZAJ = New Lanlerix.Controls.dsComboBox
        Me.lblsymbol = New System.Windows.Forms.Label
        Me.dssymbol = New Lanlerix.Controls.dsTextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.panFizyczna = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblUprawnienieNumer = New System.Windows.Forms.Label
        Me.lblUprawnienieData = New System.Windows.Forms.Label
        Me.dsUprawnienieOrgan = New Lanlerix.Controls.dsTextBox
        Me.lblUprawnienieOrgan = New System.Windows.Forms.Label
        Me.dsUprawnienieKod = New Lanlerix.Controls.dsTextBox
        Me.dsUprawnienieData = New Lanlerix.Controls.dsTextBox
        Me.lblUprawnienieKod = New System.Windows.Forms.Label
        Me.dsUprawnienieNumer = New Lanlerix.Controls.dsTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dsOrganZalozycielski = New Lanlerix.Controls.dsTextBox
        Me.lblOrganZalozycielski = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dsJednBudzet = New Lanlerix.Controls.dsComboBoxBool
        Me.dsJednPozaBudzet = New Lanlerix.Controls.dsComboBoxBool
        Me.lblJednBudzet = New System.Windows.Forms.Label
        Me.lblJednPozaBudzet = New System.Windows.Forms.Label
        Me.lblDATAROZPDZIAL = New System.Windows.Forms.Label
        Me.dsPodlegaRejestr = New Lanlerix.Controls.dsComboBoxBool
        Me.lblREJESTR_NAZWA = New System.Windows.Forms.Label
        Me.lblPodlegaRejestr = New System.Windows.Forms.Label
        Me.dsREJESTR_NAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblREJESTR_DATA = New System.Windows.Forms.Label
        Me.lblREJESTR_ORGAN = New System.Windows.Forms.Label
        Me.dsREJESTR_DATA = New Lanlerix.Controls.dsTextBox
        Me.dsREJESTR_ORGAN = New Lanlerix.Controls.dsTextBox
        Me.dsDATAROZPDZIAL = New Lanlerix.Controls.dsTextBox
        Me.dsREJESTR_NUMER = New Lanlerix.Controls.dsTextBox
        Me.lblREJESTR_NUMER = New System.Windows.Forms.Label
        Me.lblDataObowZus = New System.Windows.Forms.Label
        Me.dsDataObowZus = New Lanlerix.Controls.dsTextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dskodwielokoscpracodawcy = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label18 = New System.Windows.Forms.Label
        Me.dskodformawlasnosci = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label17 = New System.Windows.Forms.Label
        Me.Dskodszczegolowaformaprawna = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label16 = New System.Windows.Forms.Label
        Me.ddskodformaprawna = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblPracaSpec_KOD = New System.Windows.Forms.Label
        Me.lblKasaCH_KOD = New System.Windows.Forms.Label
        Me.dsZPCHR_TYP = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.dsREPREZENTANT = New Lanlerix.Controls.dsTextBox
        Me.lblREPREZENTANT = New System.Windows.Forms.Label
        Me.dsKOMISJA = New Lanlerix.Controls.dsTextBox
        Me.lblKOMISJA = New System.Windows.Forms.Label
        Me.lblSAD = New System.Windows.Forms.Label
        Me.dsSAD = New Lanlerix.Controls.dsTextBox
        Me.lblBiurRach_Regon = New System.Windows.Forms.Label
        Me.dsBiurRach_Nazwaskr = New Lanlerix.Controls.dsTextBox
        Me.lblBiurRach_Nazwaskr = New System.Windows.Forms.Label
        Me.dsBiurRach_Nip = New Lanlerix.Controls.dsTextBox
        Me.lblBiurRach_Nip = New System.Windows.Forms.Label
        Me.dsBiurRach_Regon = New Lanlerix.Controls.dsTextBox
        Me.dsPracChron_DataOtrzym = New Lanlerix.Controls.dsTextBox
        Me.lblPracChron_DataOtrzym = New System.Windows.Forms.Label
        Me.dsPracChron_DataUtraty = New Lanlerix.Controls.dsTextBox
        Me.dsPracChron_Status = New Lanlerix.Controls.dsComboBoxBool
        Me.lblPracChron_DataUtraty = New System.Windows.Forms.Label
        Me.lblPracChron_Status = New System.Windows.Forms.Label
        Me.dsUprawnionaChorobowe = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUprawnionaChorobowe = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTelefonTrans = New System.Windows.Forms.Label
        Me.dsTelefonTrans = New Lanlerix.Controls.dsTextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dsgAdresy = New Lanlerix.Controls.dsGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblAdresDelete = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.dsULICA = New Lanlerix.Controls.dsTextBox
        Me.dsKOD = New Lanlerix.Controls.dsTextBox
        Me.dsMIASTO = New Lanlerix.Controls.dsTextBox
        Me.dsPOCZTA = New Lanlerix.Controls.dsTextBox
        Me.dsNRDOMU = New Lanlerix.Controls.dsTextBox
        Me.dsNRMIESZKANIA = New Lanlerix.Controls.dsTextBox
        Me.dsGminakod = New Lanlerix.Controls.dsTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblAdresTyp = New System.Windows.Forms.Label
        Me.lblPOCZTA = New System.Windows.Forms.Label
        Me.dsTELEFON1 = New Lanlerix.Controls.dsTextBox
        Me.lblTELEFON1 = New System.Windows.Forms.Label
        Me.dsTELEFON2 = New Lanlerix.Controls.dsTextBox
        Me.dsGMINADZIELNICA = New KadryApplication.Controls.DsTextBoxDictionary
        Me.dsWOJEWODZTWO = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblMIASTO = New System.Windows.Forms.Label
        Me.dsPOWIAT = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblGMINADZIELNICA = New System.Windows.Forms.Label
        Me.lblKOD = New System.Windows.Forms.Label
        Me.lblPOWIAT = New System.Windows.Forms.Label
        Me.lblTELEFON2 = New System.Windows.Forms.Label
        Me.lblWOJEWODZTWO = New System.Windows.Forms.Label
        Me.lblULICA = New System.Windows.Forms.Label
        Me.lblNRDOMU = New System.Windows.Forms.Label
        Me.DsTextBoxDictionary1 = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblNRMIESZKANIA = New System.Windows.Forms.Label
        Me.TabPageRachunki = New System.Windows.Forms.TabPage
        Me.xpOperacje = New Lanlerix.Controls.XPanelCommand
        Me.dsgRachunki = New Lanlerix.Controls.dsGrid
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.dsPFRONRej = New Lanlerix.Controls.dsTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblEKD = New System.Windows.Forms.Label
        Me.dsNFZ = New Lanlerix.Controls.dsTextBox
        Me.lblNKP = New System.Windows.Forms.Label
        Me.dsEKD = New Lanlerix.Controls.dsTextBox
        Me.dsUS_ID = New Lanlerix.Controls.dsComboBox
        Me.lblUS_ID = New System.Windows.Forms.Label
        Me.dspit_imie = New Lanlerix.Controls.dsTextBox
        Me.lblpit_imie = New System.Windows.Forms.Label
        Me.dspit_nazwisko = New Lanlerix.Controls.dsTextBox
        Me.lblpit_nazwisko = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label12 = New System.Windows.Forms.Label
        Me.dsDZIALALSC = New Lanlerix.Controls.dsTextBox
        Me.lblDZIALALSC = New System.Windows.Forms.Label
        Me.dsWYREJ_KOD = New Lanlerix.Controls.dsTextBox
        Me.dsWYREJ_DATA = New Lanlerix.Controls.dsTextBox
        Me.lblWYREJ_DATA = New System.Windows.Forms.Label
        Me.lblWYREJ_KOD = New System.Windows.Forms.Label
        Me.dsKOD_PRZES_DEK = New Lanlerix.Controls.dsTextBox
        Me.lblKOD_PRZES_DEK = New System.Windows.Forms.Label
        Me.dsnaglowek_dok = New Lanlerix.Controls.dsTextBox
        Me.lblnaglowek_dok = New System.Windows.Forms.Label
        Me.dsKRS_NUMER = New Lanlerix.Controls.dsTextBox
        Me.lblKRS_NUMER = New System.Windows.Forms.Label
        Me.lblAdresyDzialalnosci = New System.Windows.Forms.Label
        Me.dsAdresyDzialalnosci = New Lanlerix.Controls.dsTextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.panFizyczna.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPageRachunki.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPageRachunki)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(8, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 508)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.lblWlasciciel)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.dsNAZWA)
        Me.TabPage1.Controls.Add(Me.dsNIP)
        Me.TabPage1.Controls.Add(Me.lblNAZWA)
        Me.TabPage1.Controls.Add(Me.dsNAZWASKR)
        Me.TabPage1.Controls.Add(Me.lblNIP)
        Me.TabPage1.Controls.Add(Me.dsREGON)
        Me.TabPage1.Controls.Add(Me.lblNAZWASKR)
        Me.TabPage1.Controls.Add(Me.lblREGON)
        Me.TabPage1.Controls.Add(Me.lblRODZAJ)
        Me.TabPage1.Controls.Add(Me.dsRODZAJ)
        Me.TabPage1.Controls.Add(Me.lblsymbol)
        Me.TabPage1.Controls.Add(Me.dssymbol)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 482)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane identyfikacyjne"
        '
        'lblWlasciciel
        '
        Me.lblWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWlasciciel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblWlasciciel.Location = New System.Drawing.Point(184, 212)
        Me.lblWlasciciel.Name = "lblWlasciciel"
        Me.lblWlasciciel.Size = New System.Drawing.Size(568, 136)
        Me.lblWlasciciel.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(24, 212)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 20)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Właściciel:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNAZWA
        '
        Me.dsNAZWA.AutoCompleteItems = Nothing
        Me.dsNAZWA.BackColor = System.Drawing.Color.White
        Me.dsNAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsNAZWA.DbFieldName = "NAZWA"
        Me.dsNAZWA.ErrorMessage = ""
        Me.dsNAZWA.Location = New System.Drawing.Point(184, 40)
        Me.dsNAZWA.MaxLength = 200
        Me.dsNAZWA.Multiline = True
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Size = New System.Drawing.Size(568, 48)
        Me.dsNAZWA.TabIndex = 2
        Me.dsNAZWA.Type = GetType(String)
        '
        'dsNIP
        '
        Me.dsNIP.AutoCompleteItems = Nothing
        Me.dsNIP.BackColor = System.Drawing.Color.White
        Me.dsNIP.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNIP.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNIP.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsNIP.DbFieldName = "NIP"
        Me.dsNIP.ErrorMessage = ""
        Me.dsNIP.Location = New System.Drawing.Point(184, 128)
        Me.dsNIP.MaxLength = 20
        Me.dsNIP.Name = "dsNIP"
        Me.dsNIP.ReadOnly = True
        Me.dsNIP.Size = New System.Drawing.Size(168, 20)
        Me.dsNIP.TabIndex = 4
        Me.dsNIP.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(24, 40)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(128, 20)
        Me.lblNAZWA.TabIndex = 3
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNAZWASKR
        '
        Me.dsNAZWASKR.AutoCompleteItems = Nothing
        Me.dsNAZWASKR.BackColor = System.Drawing.Color.White
        Me.dsNAZWASKR.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWASKR.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWASKR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWASKR.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsNAZWASKR.DbFieldName = "NAZWA_SKROCONA"
        Me.dsNAZWASKR.ErrorMessage = ""
        Me.dsNAZWASKR.Location = New System.Drawing.Point(184, 96)
        Me.dsNAZWASKR.MaxLength = 31
        Me.dsNAZWASKR.Name = "dsNAZWASKR"
        Me.dsNAZWASKR.ReadOnly = True
        Me.dsNAZWASKR.Size = New System.Drawing.Size(568, 20)
        Me.dsNAZWASKR.TabIndex = 3
        Me.dsNAZWASKR.Type = GetType(String)
        '
        'lblNIP
        '
        Me.lblNIP.BackColor = System.Drawing.Color.Transparent
        Me.lblNIP.Location = New System.Drawing.Point(24, 128)
        Me.lblNIP.Name = "lblNIP"
        Me.lblNIP.Size = New System.Drawing.Size(128, 20)
        Me.lblNIP.TabIndex = 7
        Me.lblNIP.Text = "NIP:"
        Me.lblNIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsREGON
        '
        Me.dsREGON.AutoCompleteItems = Nothing
        Me.dsREGON.BackColor = System.Drawing.Color.White
        Me.dsREGON.BorderColorActive = System.Drawing.Color.Blue
        Me.dsREGON.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsREGON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsREGON.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsREGON.DbFieldName = "REGON"
        Me.dsREGON.ErrorMessage = ""
        Me.dsREGON.Location = New System.Drawing.Point(184, 160)
        Me.dsREGON.MaxLength = 14
        Me.dsREGON.Name = "dsREGON"
        Me.dsREGON.ReadOnly = True
        Me.dsREGON.Size = New System.Drawing.Size(165, 20)
        Me.dsREGON.TabIndex = 5
        Me.dsREGON.Type = GetType(String)
        '
        'lblNAZWASKR
        '
        Me.lblNAZWASKR.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWASKR.Location = New System.Drawing.Point(24, 96)
        Me.lblNAZWASKR.Name = "lblNAZWASKR"
        Me.lblNAZWASKR.Size = New System.Drawing.Size(128, 20)
        Me.lblNAZWASKR.TabIndex = 4
        Me.lblNAZWASKR.Text = "Nazwa skrócona:"
        Me.lblNAZWASKR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblREGON
        '
        Me.lblREGON.BackColor = System.Drawing.Color.Transparent
        Me.lblREGON.Location = New System.Drawing.Point(24, 160)
        Me.lblREGON.Name = "lblREGON"
        Me.lblREGON.Size = New System.Drawing.Size(128, 20)
        Me.lblREGON.TabIndex = 8
        Me.lblREGON.Text = "REGON:"
        Me.lblREGON.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRODZAJ
        '
        Me.lblRODZAJ.BackColor = System.Drawing.Color.Transparent
        Me.lblRODZAJ.Location = New System.Drawing.Point(24, 8)
        Me.lblRODZAJ.Name = "lblRODZAJ"
        Me.lblRODZAJ.Size = New System.Drawing.Size(128, 20)
        Me.lblRODZAJ.TabIndex = 2
        Me.lblRODZAJ.Text = "Osoba fizyczna:"
        Me.lblRODZAJ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsRODZAJ
        '
        Me.dsRODZAJ.BackColor = System.Drawing.Color.White
        Me.dsRODZAJ.DbFieldName = "RODZAJ"
        Me.dsRODZAJ.DefaultValue = "0"
        Me.dsRODZAJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsRODZAJ.EditMode = False
        Me.dsRODZAJ.ErrorMessage = ""
        Me.dsRODZAJ.Location = New System.Drawing.Point(184, 8)
        Me.dsRODZAJ.MaxLength = 6
        Me.dsRODZAJ.Modified = False
        Me.dsRODZAJ.Name = "dsRODZAJ"
        Me.dsRODZAJ.Required = True
        Me.dsRODZAJ.Size = New System.Drawing.Size(56, 21)
        Me.dsRODZAJ.TabIndex = 1
        Me.dsRODZAJ.Type = GetType(String)
        Me.dsRODZAJ.Value = Nothing
        '
        'lblsymbol
        '
        Me.lblsymbol.BackColor = System.Drawing.Color.Transparent
        Me.lblsymbol.Location = New System.Drawing.Point(24, 388)
        Me.lblsymbol.Name = "lblsymbol"
        Me.lblsymbol.Size = New System.Drawing.Size(128, 20)
        Me.lblsymbol.TabIndex = 50
        Me.lblsymbol.Text = "Symbol firmy:"
        Me.lblsymbol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblsymbol.Visible = False
        '
        'dssymbol
        '
        Me.dssymbol.AutoCompleteItems = Nothing
        Me.dssymbol.BackColor = System.Drawing.Color.White
        Me.dssymbol.BorderColorActive = System.Drawing.Color.Blue
        Me.dssymbol.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dssymbol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dssymbol.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dssymbol.DbFieldName = "symbol"
        Me.dssymbol.ErrorMessage = ""
        Me.dssymbol.Location = New System.Drawing.Point(184, 388)
        Me.dssymbol.MaxLength = 151
        Me.dssymbol.Name = "dssymbol"
        Me.dssymbol.ReadOnly = True
        Me.dssymbol.Size = New System.Drawing.Size(568, 20)
        Me.dssymbol.TabIndex = 6
        Me.dssymbol.Type = GetType(String)
        Me.dssymbol.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.panFizyczna)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.dsOrganZalozycielski)
        Me.TabPage2.Controls.Add(Me.lblOrganZalozycielski)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.dsJednBudzet)
        Me.TabPage2.Controls.Add(Me.dsJednPozaBudzet)
        Me.TabPage2.Controls.Add(Me.lblJednBudzet)
        Me.TabPage2.Controls.Add(Me.lblJednPozaBudzet)
        Me.TabPage2.Controls.Add(Me.lblDATAROZPDZIAL)
        Me.TabPage2.Controls.Add(Me.dsPodlegaRejestr)
        Me.TabPage2.Controls.Add(Me.lblREJESTR_NAZWA)
        Me.TabPage2.Controls.Add(Me.lblPodlegaRejestr)
        Me.TabPage2.Controls.Add(Me.dsREJESTR_NAZWA)
        Me.TabPage2.Controls.Add(Me.lblREJESTR_DATA)
        Me.TabPage2.Controls.Add(Me.lblREJESTR_ORGAN)
        Me.TabPage2.Controls.Add(Me.dsREJESTR_DATA)
        Me.TabPage2.Controls.Add(Me.dsREJESTR_ORGAN)
        Me.TabPage2.Controls.Add(Me.dsDATAROZPDZIAL)
        Me.TabPage2.Controls.Add(Me.dsREJESTR_NUMER)
        Me.TabPage2.Controls.Add(Me.lblREJESTR_NUMER)
        Me.TabPage2.Controls.Add(Me.lblDataObowZus)
        Me.TabPage2.Controls.Add(Me.dsDataObowZus)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 482)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dane ewidencyjne"
        '
        'panFizyczna
        '
        Me.panFizyczna.Controls.Add(Me.Label2)
        Me.panFizyczna.Controls.Add(Me.lblUprawnienieNumer)
        Me.panFizyczna.Controls.Add(Me.lblUprawnienieData)
        Me.panFizyczna.Controls.Add(Me.dsUprawnienieOrgan)
        Me.panFizyczna.Controls.Add(Me.lblUprawnienieOrgan)
        Me.panFizyczna.Controls.Add(Me.dsUprawnienieKod)
        Me.panFizyczna.Controls.Add(Me.dsUprawnienieData)
        Me.panFizyczna.Controls.Add(Me.lblUprawnienieKod)
        Me.panFizyczna.Controls.Add(Me.dsUprawnienieNumer)
        Me.panFizyczna.Location = New System.Drawing.Point(11, 4)
        Me.panFizyczna.Name = "panFizyczna"
        Me.panFizyczna.Size = New System.Drawing.Size(744, 272)
        Me.panFizyczna.TabIndex = 43
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 16)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Podstawa do prowadzenia pozarolniczej działalności:"
        '
        'lblUprawnienieNumer
        '
        Me.lblUprawnienieNumer.BackColor = System.Drawing.Color.Transparent
        Me.lblUprawnienieNumer.Location = New System.Drawing.Point(32, 64)
        Me.lblUprawnienieNumer.Name = "lblUprawnienieNumer"
        Me.lblUprawnienieNumer.Size = New System.Drawing.Size(120, 20)
        Me.lblUprawnienieNumer.TabIndex = 40
        Me.lblUprawnienieNumer.Text = "Numer uprawnienia:"
        Me.lblUprawnienieNumer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUprawnienieData
        '
        Me.lblUprawnienieData.BackColor = System.Drawing.Color.Transparent
        Me.lblUprawnienieData.Location = New System.Drawing.Point(32, 128)
        Me.lblUprawnienieData.Name = "lblUprawnienieData"
        Me.lblUprawnienieData.Size = New System.Drawing.Size(120, 20)
        Me.lblUprawnienieData.TabIndex = 42
        Me.lblUprawnienieData.Text = "Data wydania:"
        Me.lblUprawnienieData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUprawnienieOrgan
        '
        Me.dsUprawnienieOrgan.AutoCompleteItems = Nothing
        Me.dsUprawnienieOrgan.BackColor = System.Drawing.Color.White
        Me.dsUprawnienieOrgan.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUprawnienieOrgan.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUprawnienieOrgan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUprawnienieOrgan.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsUprawnienieOrgan.DbFieldName = "UprawnienieOrgan"
        Me.dsUprawnienieOrgan.ErrorMessage = ""
        Me.dsUprawnienieOrgan.Location = New System.Drawing.Point(160, 96)
        Me.dsUprawnienieOrgan.MaxLength = 72
        Me.dsUprawnienieOrgan.Name = "dsUprawnienieOrgan"
        Me.dsUprawnienieOrgan.ReadOnly = True
        Me.dsUprawnienieOrgan.Size = New System.Drawing.Size(384, 20)
        Me.dsUprawnienieOrgan.TabIndex = 11
        Me.dsUprawnienieOrgan.Type = GetType(String)
        '
        'lblUprawnienieOrgan
        '
        Me.lblUprawnienieOrgan.BackColor = System.Drawing.Color.Transparent
        Me.lblUprawnienieOrgan.Location = New System.Drawing.Point(32, 96)
        Me.lblUprawnienieOrgan.Name = "lblUprawnienieOrgan"
        Me.lblUprawnienieOrgan.Size = New System.Drawing.Size(120, 20)
        Me.lblUprawnienieOrgan.TabIndex = 41
        Me.lblUprawnienieOrgan.Text = "Organ wydający:"
        Me.lblUprawnienieOrgan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUprawnienieKod
        '
        Me.dsUprawnienieKod.AutoCompleteItems = Nothing
        Me.dsUprawnienieKod.BackColor = System.Drawing.Color.White
        Me.dsUprawnienieKod.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUprawnienieKod.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUprawnienieKod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUprawnienieKod.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsUprawnienieKod.DbFieldName = "UprawnienieKod"
        Me.dsUprawnienieKod.ErrorMessage = ""
        Me.dsUprawnienieKod.Location = New System.Drawing.Point(160, 32)
        Me.dsUprawnienieKod.MaxLength = 2
        Me.dsUprawnienieKod.Name = "dsUprawnienieKod"
        Me.dsUprawnienieKod.ReadOnly = True
        Me.dsUprawnienieKod.Size = New System.Drawing.Size(184, 20)
        Me.dsUprawnienieKod.TabIndex = 9
        Me.dsUprawnienieKod.Type = GetType(String)
        '
        'dsUprawnienieData
        '
        Me.dsUprawnienieData.AutoCompleteItems = Nothing
        Me.dsUprawnienieData.BackColor = System.Drawing.Color.White
        Me.dsUprawnienieData.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUprawnienieData.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUprawnienieData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUprawnienieData.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsUprawnienieData.DbFieldName = "UprawnienieData"
        Me.dsUprawnienieData.ErrorMessage = ""
        Me.dsUprawnienieData.Location = New System.Drawing.Point(160, 130)
        Me.dsUprawnienieData.MaxLength = 10
        Me.dsUprawnienieData.Name = "dsUprawnienieData"
        Me.dsUprawnienieData.ReadOnly = True
        Me.dsUprawnienieData.Size = New System.Drawing.Size(100, 20)
        Me.dsUprawnienieData.TabIndex = 43
        Me.dsUprawnienieData.Type = GetType(Date)
        Me.dsUprawnienieData.Value = Nothing
        '
        'lblUprawnienieKod
        '
        Me.lblUprawnienieKod.BackColor = System.Drawing.Color.Transparent
        Me.lblUprawnienieKod.Location = New System.Drawing.Point(32, 32)
        Me.lblUprawnienieKod.Name = "lblUprawnienieKod"
        Me.lblUprawnienieKod.Size = New System.Drawing.Size(120, 20)
        Me.lblUprawnienieKod.TabIndex = 39
        Me.lblUprawnienieKod.Text = "Kod rodzaju uprawn.:"
        Me.lblUprawnienieKod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUprawnienieNumer
        '
        Me.dsUprawnienieNumer.AutoCompleteItems = Nothing
        Me.dsUprawnienieNumer.BackColor = System.Drawing.Color.White
        Me.dsUprawnienieNumer.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUprawnienieNumer.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUprawnienieNumer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUprawnienieNumer.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsUprawnienieNumer.DbFieldName = "UprawnienieNumer"
        Me.dsUprawnienieNumer.ErrorMessage = ""
        Me.dsUprawnienieNumer.Location = New System.Drawing.Point(160, 64)
        Me.dsUprawnienieNumer.MaxLength = 15
        Me.dsUprawnienieNumer.Name = "dsUprawnienieNumer"
        Me.dsUprawnienieNumer.ReadOnly = True
        Me.dsUprawnienieNumer.Size = New System.Drawing.Size(184, 20)
        Me.dsUprawnienieNumer.TabIndex = 10
        Me.dsUprawnienieNumer.Type = GetType(String)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 288)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 16)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Daty:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 16)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Rejestr / Ewidencja:"
        '
        'dsOrganZalozycielski
        '
        Me.dsOrganZalozycielski.AutoCompleteItems = Nothing
        Me.dsOrganZalozycielski.BackColor = System.Drawing.Color.White
        Me.dsOrganZalozycielski.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOrganZalozycielski.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOrganZalozycielski.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOrganZalozycielski.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsOrganZalozycielski.DbFieldName = "OrganZalozycielski"
        Me.dsOrganZalozycielski.ErrorMessage = ""
        Me.dsOrganZalozycielski.Location = New System.Drawing.Point(168, 64)
        Me.dsOrganZalozycielski.MaxLength = 31
        Me.dsOrganZalozycielski.Name = "dsOrganZalozycielski"
        Me.dsOrganZalozycielski.ReadOnly = True
        Me.dsOrganZalozycielski.Size = New System.Drawing.Size(385, 20)
        Me.dsOrganZalozycielski.TabIndex = 3
        Me.dsOrganZalozycielski.Type = GetType(String)
        '
        'lblOrganZalozycielski
        '
        Me.lblOrganZalozycielski.BackColor = System.Drawing.Color.Transparent
        Me.lblOrganZalozycielski.Location = New System.Drawing.Point(24, 64)
        Me.lblOrganZalozycielski.Name = "lblOrganZalozycielski"
        Me.lblOrganZalozycielski.Size = New System.Drawing.Size(152, 20)
        Me.lblOrganZalozycielski.TabIndex = 50
        Me.lblOrganZalozycielski.Text = "Organ założycielski:"
        Me.lblOrganZalozycielski.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(232, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(296, 20)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "w rozumieniu ustawy 'Prawo o finansach publicznych'"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsJednBudzet
        '
        Me.dsJednBudzet.BackColor = System.Drawing.Color.White
        Me.dsJednBudzet.DbFieldName = "JednBudzet"
        Me.dsJednBudzet.DefaultValue = "0"
        Me.dsJednBudzet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsJednBudzet.EditMode = False
        Me.dsJednBudzet.ErrorMessage = ""
        Me.dsJednBudzet.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsJednBudzet.Location = New System.Drawing.Point(168, 8)
        Me.dsJednBudzet.MaxLength = 3
        Me.dsJednBudzet.Modified = False
        Me.dsJednBudzet.Name = "dsJednBudzet"
        Me.dsJednBudzet.Size = New System.Drawing.Size(55, 21)
        Me.dsJednBudzet.TabIndex = 1
        Me.dsJednBudzet.Type = GetType(Boolean)
        Me.dsJednBudzet.Value = False
        '
        'dsJednPozaBudzet
        '
        Me.dsJednPozaBudzet.BackColor = System.Drawing.Color.White
        Me.dsJednPozaBudzet.DbFieldName = "JednPozaBudzet"
        Me.dsJednPozaBudzet.DefaultValue = "0"
        Me.dsJednPozaBudzet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsJednPozaBudzet.EditMode = False
        Me.dsJednPozaBudzet.ErrorMessage = ""
        Me.dsJednPozaBudzet.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsJednPozaBudzet.Location = New System.Drawing.Point(168, 32)
        Me.dsJednPozaBudzet.MaxLength = 3
        Me.dsJednPozaBudzet.Modified = False
        Me.dsJednPozaBudzet.Name = "dsJednPozaBudzet"
        Me.dsJednPozaBudzet.Size = New System.Drawing.Size(55, 21)
        Me.dsJednPozaBudzet.TabIndex = 2
        Me.dsJednPozaBudzet.Type = GetType(Boolean)
        Me.dsJednPozaBudzet.Value = False
        '
        'lblJednBudzet
        '
        Me.lblJednBudzet.BackColor = System.Drawing.Color.Transparent
        Me.lblJednBudzet.Location = New System.Drawing.Point(24, 8)
        Me.lblJednBudzet.Name = "lblJednBudzet"
        Me.lblJednBudzet.Size = New System.Drawing.Size(120, 20)
        Me.lblJednBudzet.TabIndex = 45
        Me.lblJednBudzet.Text = "Jednostka budżetowa:"
        Me.lblJednBudzet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJednPozaBudzet
        '
        Me.lblJednPozaBudzet.BackColor = System.Drawing.Color.Transparent
        Me.lblJednPozaBudzet.Location = New System.Drawing.Point(24, 32)
        Me.lblJednPozaBudzet.Name = "lblJednPozaBudzet"
        Me.lblJednPozaBudzet.Size = New System.Drawing.Size(144, 20)
        Me.lblJednPozaBudzet.TabIndex = 47
        Me.lblJednPozaBudzet.Text = "Jednostka pozabudżetowa:"
        Me.lblJednPozaBudzet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDATAROZPDZIAL
        '
        Me.lblDATAROZPDZIAL.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAROZPDZIAL.Location = New System.Drawing.Point(24, 312)
        Me.lblDATAROZPDZIAL.Name = "lblDATAROZPDZIAL"
        Me.lblDATAROZPDZIAL.Size = New System.Drawing.Size(136, 20)
        Me.lblDATAROZPDZIAL.TabIndex = 12
        Me.lblDATAROZPDZIAL.Text = "Data rozp. działalności::"
        Me.lblDATAROZPDZIAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPodlegaRejestr
        '
        Me.dsPodlegaRejestr.BackColor = System.Drawing.Color.White
        Me.dsPodlegaRejestr.DbFieldName = "PodlegaRejestr"
        Me.dsPodlegaRejestr.DefaultValue = "0"
        Me.dsPodlegaRejestr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPodlegaRejestr.EditMode = False
        Me.dsPodlegaRejestr.ErrorMessage = ""
        Me.dsPodlegaRejestr.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsPodlegaRejestr.Location = New System.Drawing.Point(168, 128)
        Me.dsPodlegaRejestr.MaxLength = 3
        Me.dsPodlegaRejestr.Modified = False
        Me.dsPodlegaRejestr.Name = "dsPodlegaRejestr"
        Me.dsPodlegaRejestr.Size = New System.Drawing.Size(55, 21)
        Me.dsPodlegaRejestr.TabIndex = 4
        Me.dsPodlegaRejestr.Type = GetType(Boolean)
        Me.dsPodlegaRejestr.Value = False
        '
        'lblREJESTR_NAZWA
        '
        Me.lblREJESTR_NAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblREJESTR_NAZWA.Location = New System.Drawing.Point(24, 160)
        Me.lblREJESTR_NAZWA.Name = "lblREJESTR_NAZWA"
        Me.lblREJESTR_NAZWA.Size = New System.Drawing.Size(120, 20)
        Me.lblREJESTR_NAZWA.TabIndex = 14
        Me.lblREJESTR_NAZWA.Text = "Nazwa rejestru:"
        Me.lblREJESTR_NAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPodlegaRejestr
        '
        Me.lblPodlegaRejestr.BackColor = System.Drawing.Color.Transparent
        Me.lblPodlegaRejestr.Location = New System.Drawing.Point(24, 128)
        Me.lblPodlegaRejestr.Name = "lblPodlegaRejestr"
        Me.lblPodlegaRejestr.Size = New System.Drawing.Size(120, 20)
        Me.lblPodlegaRejestr.TabIndex = 13
        Me.lblPodlegaRejestr.Text = "Podlega rejestracji:"
        Me.lblPodlegaRejestr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsREJESTR_NAZWA
        '
        Me.dsREJESTR_NAZWA.AutoCompleteItems = Nothing
        Me.dsREJESTR_NAZWA.BackColor = System.Drawing.Color.White
        Me.dsREJESTR_NAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsREJESTR_NAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsREJESTR_NAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsREJESTR_NAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsREJESTR_NAZWA.DbFieldName = "REJESTR_NAZWA"
        Me.dsREJESTR_NAZWA.ErrorMessage = ""
        Me.dsREJESTR_NAZWA.Location = New System.Drawing.Point(168, 160)
        Me.dsREJESTR_NAZWA.MaxLength = 70
        Me.dsREJESTR_NAZWA.Name = "dsREJESTR_NAZWA"
        Me.dsREJESTR_NAZWA.ReadOnly = True
        Me.dsREJESTR_NAZWA.Size = New System.Drawing.Size(568, 20)
        Me.dsREJESTR_NAZWA.TabIndex = 5
        Me.dsREJESTR_NAZWA.Type = GetType(String)
        '
        'lblREJESTR_DATA
        '
        Me.lblREJESTR_DATA.BackColor = System.Drawing.Color.Transparent
        Me.lblREJESTR_DATA.Location = New System.Drawing.Point(24, 224)
        Me.lblREJESTR_DATA.Name = "lblREJESTR_DATA"
        Me.lblREJESTR_DATA.Size = New System.Drawing.Size(120, 20)
        Me.lblREJESTR_DATA.TabIndex = 16
        Me.lblREJESTR_DATA.Text = "Data wpisu:"
        Me.lblREJESTR_DATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblREJESTR_ORGAN
        '
        Me.lblREJESTR_ORGAN.BackColor = System.Drawing.Color.Transparent
        Me.lblREJESTR_ORGAN.Location = New System.Drawing.Point(24, 192)
        Me.lblREJESTR_ORGAN.Name = "lblREJESTR_ORGAN"
        Me.lblREJESTR_ORGAN.Size = New System.Drawing.Size(120, 20)
        Me.lblREJESTR_ORGAN.TabIndex = 15
        Me.lblREJESTR_ORGAN.Text = "Nazwa organu:"
        Me.lblREJESTR_ORGAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsREJESTR_DATA
        '
        Me.dsREJESTR_DATA.AutoCompleteItems = Nothing
        Me.dsREJESTR_DATA.BackColor = System.Drawing.Color.White
        Me.dsREJESTR_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsREJESTR_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsREJESTR_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsREJESTR_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsREJESTR_DATA.DbFieldName = "rejestr_data"
        Me.dsREJESTR_DATA.ErrorMessage = ""
        Me.dsREJESTR_DATA.Location = New System.Drawing.Point(168, 230)
        Me.dsREJESTR_DATA.MaxLength = 10
        Me.dsREJESTR_DATA.Name = "dsREJESTR_DATA"
        Me.dsREJESTR_DATA.ReadOnly = True
        Me.dsREJESTR_DATA.Size = New System.Drawing.Size(100, 20)
        Me.dsREJESTR_DATA.TabIndex = 53
        Me.dsREJESTR_DATA.Type = GetType(Date)
        Me.dsREJESTR_DATA.Value = Nothing
        '
        'dsREJESTR_ORGAN
        '
        Me.dsREJESTR_ORGAN.AutoCompleteItems = Nothing
        Me.dsREJESTR_ORGAN.BackColor = System.Drawing.Color.White
        Me.dsREJESTR_ORGAN.BorderColorActive = System.Drawing.Color.Blue
        Me.dsREJESTR_ORGAN.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsREJESTR_ORGAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsREJESTR_ORGAN.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsREJESTR_ORGAN.DbFieldName = "REJESTR_ORGAN"
        Me.dsREJESTR_ORGAN.ErrorMessage = ""
        Me.dsREJESTR_ORGAN.Location = New System.Drawing.Point(168, 192)
        Me.dsREJESTR_ORGAN.MaxLength = 70
        Me.dsREJESTR_ORGAN.Name = "dsREJESTR_ORGAN"
        Me.dsREJESTR_ORGAN.ReadOnly = True
        Me.dsREJESTR_ORGAN.Size = New System.Drawing.Size(568, 20)
        Me.dsREJESTR_ORGAN.TabIndex = 6
        Me.dsREJESTR_ORGAN.Type = GetType(String)
        '
        'dsDATAROZPDZIAL
        '
        Me.dsDATAROZPDZIAL.AutoCompleteItems = Nothing
        Me.dsDATAROZPDZIAL.BackColor = System.Drawing.Color.White
        Me.dsDATAROZPDZIAL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAROZPDZIAL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAROZPDZIAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAROZPDZIAL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsDATAROZPDZIAL.DbFieldName = "DATAROZPDZIAL"
        Me.dsDATAROZPDZIAL.ErrorMessage = ""
        Me.dsDATAROZPDZIAL.Location = New System.Drawing.Point(168, 314)
        Me.dsDATAROZPDZIAL.Name = "dsDATAROZPDZIAL"
        Me.dsDATAROZPDZIAL.ReadOnly = True
        Me.dsDATAROZPDZIAL.Size = New System.Drawing.Size(100, 20)
        Me.dsDATAROZPDZIAL.TabIndex = 54
        Me.dsDATAROZPDZIAL.Type = GetType(Date)
        Me.dsDATAROZPDZIAL.Value = Nothing
        '
        'dsREJESTR_NUMER
        '
        Me.dsREJESTR_NUMER.AutoCompleteItems = Nothing
        Me.dsREJESTR_NUMER.BackColor = System.Drawing.Color.White
        Me.dsREJESTR_NUMER.BorderColorActive = System.Drawing.Color.Blue
        Me.dsREJESTR_NUMER.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsREJESTR_NUMER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsREJESTR_NUMER.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsREJESTR_NUMER.DbFieldName = "REJESTR_NUMER"
        Me.dsREJESTR_NUMER.ErrorMessage = ""
        Me.dsREJESTR_NUMER.Location = New System.Drawing.Point(168, 256)
        Me.dsREJESTR_NUMER.MaxLength = 20
        Me.dsREJESTR_NUMER.Name = "dsREJESTR_NUMER"
        Me.dsREJESTR_NUMER.ReadOnly = True
        Me.dsREJESTR_NUMER.Size = New System.Drawing.Size(220, 20)
        Me.dsREJESTR_NUMER.TabIndex = 8
        Me.dsREJESTR_NUMER.Type = GetType(String)
        '
        'lblREJESTR_NUMER
        '
        Me.lblREJESTR_NUMER.BackColor = System.Drawing.Color.Transparent
        Me.lblREJESTR_NUMER.Location = New System.Drawing.Point(24, 256)
        Me.lblREJESTR_NUMER.Name = "lblREJESTR_NUMER"
        Me.lblREJESTR_NUMER.Size = New System.Drawing.Size(120, 20)
        Me.lblREJESTR_NUMER.TabIndex = 17
        Me.lblREJESTR_NUMER.Text = "Numer wpisu:"
        Me.lblREJESTR_NUMER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDataObowZus
        '
        Me.lblDataObowZus.BackColor = System.Drawing.Color.Transparent
        Me.lblDataObowZus.Location = New System.Drawing.Point(24, 344)
        Me.lblDataObowZus.Name = "lblDataObowZus"
        Me.lblDataObowZus.Size = New System.Drawing.Size(120, 20)
        Me.lblDataObowZus.TabIndex = 26
        Me.lblDataObowZus.Text = "Data obowiązku ZUS:"
        Me.lblDataObowZus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataObowZus
        '
        Me.dsDataObowZus.AutoCompleteItems = Nothing
        Me.dsDataObowZus.BackColor = System.Drawing.Color.White
        Me.dsDataObowZus.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataObowZus.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataObowZus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataObowZus.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsDataObowZus.DbFieldName = "DataObowZus"
        Me.dsDataObowZus.ErrorMessage = ""
        Me.dsDataObowZus.Location = New System.Drawing.Point(168, 346)
        Me.dsDataObowZus.MaxLength = 10
        Me.dsDataObowZus.Name = "dsDataObowZus"
        Me.dsDataObowZus.ReadOnly = True
        Me.dsDataObowZus.Size = New System.Drawing.Size(100, 20)
        Me.dsDataObowZus.TabIndex = 55
        Me.dsDataObowZus.Type = GetType(Date)
        Me.dsDataObowZus.Value = Nothing
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dskodwielokoscpracodawcy)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.dskodformawlasnosci)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Dskodszczegolowaformaprawna)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.ddskodformaprawna)
        Me.TabPage3.Controls.Add(Me.lblPracaSpec_KOD)
        Me.TabPage3.Controls.Add(Me.lblKasaCH_KOD)
        Me.TabPage3.Controls.Add(Me.dsZPCHR_TYP)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.dsREPREZENTANT)
        Me.TabPage3.Controls.Add(Me.lblREPREZENTANT)
        Me.TabPage3.Controls.Add(Me.dsKOMISJA)
        Me.TabPage3.Controls.Add(Me.lblKOMISJA)
        Me.TabPage3.Controls.Add(Me.lblSAD)
        Me.TabPage3.Controls.Add(Me.dsSAD)
        Me.TabPage3.Controls.Add(Me.lblBiurRach_Regon)
        Me.TabPage3.Controls.Add(Me.dsBiurRach_Nazwaskr)
        Me.TabPage3.Controls.Add(Me.lblBiurRach_Nazwaskr)
        Me.TabPage3.Controls.Add(Me.dsBiurRach_Nip)
        Me.TabPage3.Controls.Add(Me.lblBiurRach_Nip)
        Me.TabPage3.Controls.Add(Me.dsBiurRach_Regon)
        Me.TabPage3.Controls.Add(Me.dsPracChron_DataOtrzym)
        Me.TabPage3.Controls.Add(Me.lblPracChron_DataOtrzym)
        Me.TabPage3.Controls.Add(Me.dsPracChron_DataUtraty)
        Me.TabPage3.Controls.Add(Me.dsPracChron_Status)
        Me.TabPage3.Controls.Add(Me.lblPracChron_DataUtraty)
        Me.TabPage3.Controls.Add(Me.lblPracChron_Status)
        Me.TabPage3.Controls.Add(Me.dsUprawnionaChorobowe)
        Me.TabPage3.Controls.Add(Me.lblUprawnionaChorobowe)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.lblTelefonTrans)
        Me.TabPage3.Controls.Add(Me.dsTelefonTrans)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(776, 482)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Inne"
        '
        'dskodwielokoscpracodawcy
        '
        Me.dskodwielokoscpracodawcy.AutoCompleteItems = Nothing
        Me.dskodwielokoscpracodawcy.BackColor = System.Drawing.Color.White
        Me.dskodwielokoscpracodawcy.BorderColorActive = System.Drawing.Color.Blue
        Me.dskodwielokoscpracodawcy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dskodwielokoscpracodawcy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskodwielokoscpracodawcy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dskodwielokoscpracodawcy.DbFieldName = "kodwielkoscpracodawcy"
        Me.dskodwielokoscpracodawcy.ErrorMessage = ""
        Me.dskodwielokoscpracodawcy.Location = New System.Drawing.Point(663, 218)
        Me.dskodwielokoscpracodawcy.MaxLength = 9
        Me.dskodwielokoscpracodawcy.Name = "dskodwielokoscpracodawcy"
        Me.dskodwielokoscpracodawcy.ReadOnly = True
        Me.dskodwielokoscpracodawcy.Size = New System.Drawing.Size(59, 20)
        Me.dskodwielokoscpracodawcy.TabIndex = 10
        Me.dskodwielokoscpracodawcy.Type = GetType(String)
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(479, 218)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(204, 20)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Wielkość pracodawcy (Kod):"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dskodformawlasnosci
        '
        Me.dskodformawlasnosci.AutoCompleteItems = Nothing
        Me.dskodformawlasnosci.BackColor = System.Drawing.Color.White
        Me.dskodformawlasnosci.BorderColorActive = System.Drawing.Color.Blue
        Me.dskodformawlasnosci.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dskodformawlasnosci.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskodformawlasnosci.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dskodformawlasnosci.DbFieldName = "kodformawlasnosci"
        Me.dskodformawlasnosci.ErrorMessage = ""
        Me.dskodformawlasnosci.Location = New System.Drawing.Point(663, 186)
        Me.dskodformawlasnosci.MaxLength = 9
        Me.dskodformawlasnosci.Name = "dskodformawlasnosci"
        Me.dskodformawlasnosci.ReadOnly = True
        Me.dskodformawlasnosci.Size = New System.Drawing.Size(59, 20)
        Me.dskodformawlasnosci.TabIndex = 9
        Me.dskodformawlasnosci.Type = GetType(String)
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(479, 186)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(204, 20)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "Forma własności (Kod):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dskodszczegolowaformaprawna
        '
        Me.Dskodszczegolowaformaprawna.AutoCompleteItems = Nothing
        Me.Dskodszczegolowaformaprawna.BackColor = System.Drawing.Color.White
        Me.Dskodszczegolowaformaprawna.BorderColorActive = System.Drawing.Color.Blue
        Me.Dskodszczegolowaformaprawna.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.Dskodszczegolowaformaprawna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dskodszczegolowaformaprawna.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.Dskodszczegolowaformaprawna.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Dskodszczegolowaformaprawna.DbFieldName = "kodszczegolowaformaprawna"
        Me.Dskodszczegolowaformaprawna.ErrorMessage = ""
        Me.Dskodszczegolowaformaprawna.Location = New System.Drawing.Point(663, 154)
        Me.Dskodszczegolowaformaprawna.MaxLength = 9
        Me.Dskodszczegolowaformaprawna.Name = "Dskodszczegolowaformaprawna"
        Me.Dskodszczegolowaformaprawna.ReadOnly = True
        Me.Dskodszczegolowaformaprawna.Size = New System.Drawing.Size(59, 20)
        Me.Dskodszczegolowaformaprawna.TabIndex = 8
        Me.Dskodszczegolowaformaprawna.Type = GetType(String)
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(479, 154)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(204, 20)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "Szczegółowa forma prawna (Kod):"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ddskodformaprawna
        '
        Me.ddskodformaprawna.AutoCompleteItems = Nothing
        Me.ddskodformaprawna.BackColor = System.Drawing.Color.White
        Me.ddskodformaprawna.BorderColorActive = System.Drawing.Color.Blue
        Me.ddskodformaprawna.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.ddskodformaprawna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ddskodformaprawna.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.ddskodformaprawna.DbFieldName = "kodformaprawna"
        Me.ddskodformaprawna.ErrorMessage = ""
        Me.ddskodformaprawna.Location = New System.Drawing.Point(663, 121)
        Me.ddskodformaprawna.MaxLength = 9
        Me.ddskodformaprawna.Name = "ddskodformaprawna"
        Me.ddskodformaprawna.ReadOnly = True
        Me.ddskodformaprawna.Size = New System.Drawing.Size(59, 20)
        Me.ddskodformaprawna.TabIndex = 7
        Me.ddskodformaprawna.Type = GetType(String)
        '
        'lblPracaSpec_KOD
        '
        Me.lblPracaSpec_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblPracaSpec_KOD.Location = New System.Drawing.Point(479, 121)
        Me.lblPracaSpec_KOD.Name = "lblPracaSpec_KOD"
        Me.lblPracaSpec_KOD.Size = New System.Drawing.Size(204, 20)
        Me.lblPracaSpec_KOD.TabIndex = 52
        Me.lblPracaSpec_KOD.Text = "Forma prawna (Kod):"
        Me.lblPracaSpec_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKasaCH_KOD
        '
        Me.lblKasaCH_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblKasaCH_KOD.Location = New System.Drawing.Point(40, 216)
        Me.lblKasaCH_KOD.Name = "lblKasaCH_KOD"
        Me.lblKasaCH_KOD.Size = New System.Drawing.Size(120, 20)
        Me.lblKasaCH_KOD.TabIndex = 48
        Me.lblKasaCH_KOD.Text = "Typ:"
        Me.lblKasaCH_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZPCHR_TYP
        '
        Me.dsZPCHR_TYP.AutoCompleteItems = Nothing
        Me.dsZPCHR_TYP.BackColor = System.Drawing.Color.White
        Me.dsZPCHR_TYP.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZPCHR_TYP.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZPCHR_TYP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZPCHR_TYP.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsZPCHR_TYP.DbFieldName = "zpchr_typ"
        Me.dsZPCHR_TYP.ErrorMessage = ""
        Me.dsZPCHR_TYP.Location = New System.Drawing.Point(176, 216)
        Me.dsZPCHR_TYP.MaxLength = 3
        Me.dsZPCHR_TYP.Name = "dsZPCHR_TYP"
        Me.dsZPCHR_TYP.ReadOnly = True
        Me.dsZPCHR_TYP.Size = New System.Drawing.Size(112, 20)
        Me.dsZPCHR_TYP.TabIndex = 6
        Me.dsZPCHR_TYP.Type = GetType(String)
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 328)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(280, 20)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Dane do umów o pracę:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 248)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(280, 20)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Wypłata świadczeń z ubezpieczenia chorobowego:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsREPREZENTANT
        '
        Me.dsREPREZENTANT.AutoCompleteItems = Nothing
        Me.dsREPREZENTANT.BackColor = System.Drawing.Color.White
        Me.dsREPREZENTANT.BorderColorActive = System.Drawing.Color.Blue
        Me.dsREPREZENTANT.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsREPREZENTANT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsREPREZENTANT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsREPREZENTANT.DbFieldName = "REPREZENTANT"
        Me.dsREPREZENTANT.ErrorMessage = ""
        Me.dsREPREZENTANT.Location = New System.Drawing.Point(176, 424)
        Me.dsREPREZENTANT.MaxLength = 200
        Me.dsREPREZENTANT.Name = "dsREPREZENTANT"
        Me.dsREPREZENTANT.ReadOnly = True
        Me.dsREPREZENTANT.Size = New System.Drawing.Size(548, 20)
        Me.dsREPREZENTANT.TabIndex = 14
        Me.dsREPREZENTANT.Type = GetType(String)
        '
        'lblREPREZENTANT
        '
        Me.lblREPREZENTANT.BackColor = System.Drawing.Color.Transparent
        Me.lblREPREZENTANT.Location = New System.Drawing.Point(40, 424)
        Me.lblREPREZENTANT.Name = "lblREPREZENTANT"
        Me.lblREPREZENTANT.Size = New System.Drawing.Size(120, 20)
        Me.lblREPREZENTANT.TabIndex = 5
        Me.lblREPREZENTANT.Text = "Przedstawiciel:"
        Me.lblREPREZENTANT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKOMISJA
        '
        Me.dsKOMISJA.AutoCompleteItems = Nothing
        Me.dsKOMISJA.BackColor = System.Drawing.Color.White
        Me.dsKOMISJA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOMISJA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOMISJA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOMISJA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsKOMISJA.DbFieldName = "KOMISJA"
        Me.dsKOMISJA.ErrorMessage = ""
        Me.dsKOMISJA.Location = New System.Drawing.Point(176, 392)
        Me.dsKOMISJA.MaxLength = 50
        Me.dsKOMISJA.Name = "dsKOMISJA"
        Me.dsKOMISJA.ReadOnly = True
        Me.dsKOMISJA.Size = New System.Drawing.Size(550, 20)
        Me.dsKOMISJA.TabIndex = 13
        Me.dsKOMISJA.Type = GetType(String)
        '
        'lblKOMISJA
        '
        Me.lblKOMISJA.BackColor = System.Drawing.Color.Transparent
        Me.lblKOMISJA.Location = New System.Drawing.Point(40, 392)
        Me.lblKOMISJA.Name = "lblKOMISJA"
        Me.lblKOMISJA.Size = New System.Drawing.Size(120, 20)
        Me.lblKOMISJA.TabIndex = 21
        Me.lblKOMISJA.Text = "Komisja:"
        Me.lblKOMISJA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSAD
        '
        Me.lblSAD.BackColor = System.Drawing.Color.Transparent
        Me.lblSAD.Location = New System.Drawing.Point(40, 360)
        Me.lblSAD.Name = "lblSAD"
        Me.lblSAD.Size = New System.Drawing.Size(120, 20)
        Me.lblSAD.TabIndex = 20
        Me.lblSAD.Text = "Sąd w:"
        Me.lblSAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSAD
        '
        Me.dsSAD.AutoCompleteItems = Nothing
        Me.dsSAD.BackColor = System.Drawing.Color.White
        Me.dsSAD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSAD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSAD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsSAD.DbFieldName = "SAD"
        Me.dsSAD.ErrorMessage = ""
        Me.dsSAD.Location = New System.Drawing.Point(176, 360)
        Me.dsSAD.MaxLength = 50
        Me.dsSAD.Name = "dsSAD"
        Me.dsSAD.ReadOnly = True
        Me.dsSAD.Size = New System.Drawing.Size(550, 20)
        Me.dsSAD.TabIndex = 12
        Me.dsSAD.Type = GetType(String)
        '
        'lblBiurRach_Regon
        '
        Me.lblBiurRach_Regon.BackColor = System.Drawing.Color.Transparent
        Me.lblBiurRach_Regon.Location = New System.Drawing.Point(40, 56)
        Me.lblBiurRach_Regon.Name = "lblBiurRach_Regon"
        Me.lblBiurRach_Regon.Size = New System.Drawing.Size(120, 20)
        Me.lblBiurRach_Regon.TabIndex = 35
        Me.lblBiurRach_Regon.Text = "REGON:"
        Me.lblBiurRach_Regon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsBiurRach_Nazwaskr
        '
        Me.dsBiurRach_Nazwaskr.AutoCompleteItems = Nothing
        Me.dsBiurRach_Nazwaskr.BackColor = System.Drawing.Color.White
        Me.dsBiurRach_Nazwaskr.BorderColorActive = System.Drawing.Color.Blue
        Me.dsBiurRach_Nazwaskr.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsBiurRach_Nazwaskr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsBiurRach_Nazwaskr.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsBiurRach_Nazwaskr.DbFieldName = "BiurRach_Nazwaskr"
        Me.dsBiurRach_Nazwaskr.ErrorMessage = ""
        Me.dsBiurRach_Nazwaskr.Location = New System.Drawing.Point(176, 88)
        Me.dsBiurRach_Nazwaskr.MaxLength = 31
        Me.dsBiurRach_Nazwaskr.Name = "dsBiurRach_Nazwaskr"
        Me.dsBiurRach_Nazwaskr.ReadOnly = True
        Me.dsBiurRach_Nazwaskr.Size = New System.Drawing.Size(385, 20)
        Me.dsBiurRach_Nazwaskr.TabIndex = 2
        Me.dsBiurRach_Nazwaskr.Type = GetType(String)
        '
        'lblBiurRach_Nazwaskr
        '
        Me.lblBiurRach_Nazwaskr.BackColor = System.Drawing.Color.Transparent
        Me.lblBiurRach_Nazwaskr.Location = New System.Drawing.Point(40, 84)
        Me.lblBiurRach_Nazwaskr.Name = "lblBiurRach_Nazwaskr"
        Me.lblBiurRach_Nazwaskr.Size = New System.Drawing.Size(120, 20)
        Me.lblBiurRach_Nazwaskr.TabIndex = 36
        Me.lblBiurRach_Nazwaskr.Text = "Nazwa skrócona:"
        Me.lblBiurRach_Nazwaskr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsBiurRach_Nip
        '
        Me.dsBiurRach_Nip.AutoCompleteItems = Nothing
        Me.dsBiurRach_Nip.BackColor = System.Drawing.Color.White
        Me.dsBiurRach_Nip.BorderColorActive = System.Drawing.Color.Blue
        Me.dsBiurRach_Nip.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsBiurRach_Nip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsBiurRach_Nip.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsBiurRach_Nip.DbFieldName = "BiurRach_Nip"
        Me.dsBiurRach_Nip.ErrorMessage = ""
        Me.dsBiurRach_Nip.Location = New System.Drawing.Point(176, 24)
        Me.dsBiurRach_Nip.MaxLength = 13
        Me.dsBiurRach_Nip.Name = "dsBiurRach_Nip"
        Me.dsBiurRach_Nip.ReadOnly = True
        Me.dsBiurRach_Nip.Size = New System.Drawing.Size(165, 20)
        Me.dsBiurRach_Nip.TabIndex = 0
        Me.dsBiurRach_Nip.Type = GetType(String)
        '
        'lblBiurRach_Nip
        '
        Me.lblBiurRach_Nip.BackColor = System.Drawing.Color.Transparent
        Me.lblBiurRach_Nip.Location = New System.Drawing.Point(40, 24)
        Me.lblBiurRach_Nip.Name = "lblBiurRach_Nip"
        Me.lblBiurRach_Nip.Size = New System.Drawing.Size(40, 20)
        Me.lblBiurRach_Nip.TabIndex = 34
        Me.lblBiurRach_Nip.Text = "NIP:"
        Me.lblBiurRach_Nip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsBiurRach_Regon
        '
        Me.dsBiurRach_Regon.AutoCompleteItems = Nothing
        Me.dsBiurRach_Regon.BackColor = System.Drawing.Color.White
        Me.dsBiurRach_Regon.BorderColorActive = System.Drawing.Color.Blue
        Me.dsBiurRach_Regon.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsBiurRach_Regon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsBiurRach_Regon.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsBiurRach_Regon.DbFieldName = "BiurRach_Regon"
        Me.dsBiurRach_Regon.ErrorMessage = ""
        Me.dsBiurRach_Regon.Location = New System.Drawing.Point(176, 56)
        Me.dsBiurRach_Regon.MaxLength = 14
        Me.dsBiurRach_Regon.Name = "dsBiurRach_Regon"
        Me.dsBiurRach_Regon.ReadOnly = True
        Me.dsBiurRach_Regon.Size = New System.Drawing.Size(165, 20)
        Me.dsBiurRach_Regon.TabIndex = 1
        Me.dsBiurRach_Regon.Type = GetType(String)
        '
        'dsPracChron_DataOtrzym
        '
        Me.dsPracChron_DataOtrzym.AutoCompleteItems = Nothing
        Me.dsPracChron_DataOtrzym.BackColor = System.Drawing.Color.White
        Me.dsPracChron_DataOtrzym.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPracChron_DataOtrzym.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPracChron_DataOtrzym.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPracChron_DataOtrzym.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsPracChron_DataOtrzym.DbFieldName = "PracChron_DataOtrzym"
        Me.dsPracChron_DataOtrzym.ErrorMessage = ""
        Me.dsPracChron_DataOtrzym.Location = New System.Drawing.Point(176, 154)
        Me.dsPracChron_DataOtrzym.MaxLength = 10
        Me.dsPracChron_DataOtrzym.Name = "dsPracChron_DataOtrzym"
        Me.dsPracChron_DataOtrzym.ReadOnly = True
        Me.dsPracChron_DataOtrzym.Size = New System.Drawing.Size(100, 20)
        Me.dsPracChron_DataOtrzym.TabIndex = 49
        Me.dsPracChron_DataOtrzym.Type = GetType(Date)
        Me.dsPracChron_DataOtrzym.Value = Nothing
        '
        'lblPracChron_DataOtrzym
        '
        Me.lblPracChron_DataOtrzym.BackColor = System.Drawing.Color.Transparent
        Me.lblPracChron_DataOtrzym.Location = New System.Drawing.Point(40, 152)
        Me.lblPracChron_DataOtrzym.Name = "lblPracChron_DataOtrzym"
        Me.lblPracChron_DataOtrzym.Size = New System.Drawing.Size(120, 20)
        Me.lblPracChron_DataOtrzym.TabIndex = 28
        Me.lblPracChron_DataOtrzym.Text = "Data otrzymania:"
        Me.lblPracChron_DataOtrzym.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPracChron_DataUtraty
        '
        Me.dsPracChron_DataUtraty.AutoCompleteItems = Nothing
        Me.dsPracChron_DataUtraty.BackColor = System.Drawing.Color.White
        Me.dsPracChron_DataUtraty.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPracChron_DataUtraty.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPracChron_DataUtraty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPracChron_DataUtraty.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsPracChron_DataUtraty.DbFieldName = "PracChron_DataUtraty"
        Me.dsPracChron_DataUtraty.ErrorMessage = ""
        Me.dsPracChron_DataUtraty.Location = New System.Drawing.Point(176, 186)
        Me.dsPracChron_DataUtraty.MaxLength = 10
        Me.dsPracChron_DataUtraty.Name = "dsPracChron_DataUtraty"
        Me.dsPracChron_DataUtraty.ReadOnly = True
        Me.dsPracChron_DataUtraty.Size = New System.Drawing.Size(100, 20)
        Me.dsPracChron_DataUtraty.TabIndex = 50
        Me.dsPracChron_DataUtraty.Type = GetType(Date)
        Me.dsPracChron_DataUtraty.Value = Nothing
        '
        'dsPracChron_Status
        '
        Me.dsPracChron_Status.BackColor = System.Drawing.Color.White
        Me.dsPracChron_Status.DbFieldName = "PracChron_Status"
        Me.dsPracChron_Status.DefaultValue = "0"
        Me.dsPracChron_Status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPracChron_Status.EditMode = False
        Me.dsPracChron_Status.ErrorMessage = ""
        Me.dsPracChron_Status.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsPracChron_Status.Location = New System.Drawing.Point(176, 120)
        Me.dsPracChron_Status.MaxLength = 3
        Me.dsPracChron_Status.Modified = False
        Me.dsPracChron_Status.Name = "dsPracChron_Status"
        Me.dsPracChron_Status.Size = New System.Drawing.Size(55, 21)
        Me.dsPracChron_Status.TabIndex = 3
        Me.dsPracChron_Status.Type = GetType(Boolean)
        Me.dsPracChron_Status.Value = False
        '
        'lblPracChron_DataUtraty
        '
        Me.lblPracChron_DataUtraty.BackColor = System.Drawing.Color.Transparent
        Me.lblPracChron_DataUtraty.Location = New System.Drawing.Point(40, 184)
        Me.lblPracChron_DataUtraty.Name = "lblPracChron_DataUtraty"
        Me.lblPracChron_DataUtraty.Size = New System.Drawing.Size(120, 20)
        Me.lblPracChron_DataUtraty.TabIndex = 29
        Me.lblPracChron_DataUtraty.Text = "Data utraty:"
        Me.lblPracChron_DataUtraty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPracChron_Status
        '
        Me.lblPracChron_Status.BackColor = System.Drawing.Color.Transparent
        Me.lblPracChron_Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPracChron_Status.Location = New System.Drawing.Point(8, 120)
        Me.lblPracChron_Status.Name = "lblPracChron_Status"
        Me.lblPracChron_Status.Size = New System.Drawing.Size(152, 20)
        Me.lblPracChron_Status.TabIndex = 27
        Me.lblPracChron_Status.Text = "Status pracy chronionej:"
        Me.lblPracChron_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUprawnionaChorobowe
        '
        Me.dsUprawnionaChorobowe.BackColor = System.Drawing.Color.White
        Me.dsUprawnionaChorobowe.DbFieldName = "UprawnionaChorobowe"
        Me.dsUprawnionaChorobowe.DefaultValue = "0"
        Me.dsUprawnionaChorobowe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUprawnionaChorobowe.EditMode = False
        Me.dsUprawnionaChorobowe.ErrorMessage = ""
        Me.dsUprawnionaChorobowe.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUprawnionaChorobowe.Location = New System.Drawing.Point(176, 288)
        Me.dsUprawnionaChorobowe.MaxLength = 3
        Me.dsUprawnionaChorobowe.Modified = False
        Me.dsUprawnionaChorobowe.Name = "dsUprawnionaChorobowe"
        Me.dsUprawnionaChorobowe.Size = New System.Drawing.Size(55, 21)
        Me.dsUprawnionaChorobowe.TabIndex = 11
        Me.dsUprawnionaChorobowe.Type = GetType(Boolean)
        Me.dsUprawnionaChorobowe.Value = False
        '
        'lblUprawnionaChorobowe
        '
        Me.lblUprawnionaChorobowe.BackColor = System.Drawing.Color.Transparent
        Me.lblUprawnionaChorobowe.Location = New System.Drawing.Point(40, 288)
        Me.lblUprawnionaChorobowe.Name = "lblUprawnionaChorobowe"
        Me.lblUprawnionaChorobowe.Size = New System.Drawing.Size(120, 20)
        Me.lblUprawnionaChorobowe.TabIndex = 44
        Me.lblUprawnionaChorobowe.Text = "Firma uprawniona:"
        Me.lblUprawnionaChorobowe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 24)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Biuro rachunkowe"
        '
        'lblTelefonTrans
        '
        Me.lblTelefonTrans.BackColor = System.Drawing.Color.Transparent
        Me.lblTelefonTrans.Location = New System.Drawing.Point(424, 448)
        Me.lblTelefonTrans.Name = "lblTelefonTrans"
        Me.lblTelefonTrans.Size = New System.Drawing.Size(80, 20)
        Me.lblTelefonTrans.TabIndex = 30
        Me.lblTelefonTrans.Text = "Numer:"
        Me.lblTelefonTrans.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTelefonTrans.Visible = False
        '
        'dsTelefonTrans
        '
        Me.dsTelefonTrans.AutoCompleteItems = Nothing
        Me.dsTelefonTrans.BackColor = System.Drawing.Color.White
        Me.dsTelefonTrans.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTelefonTrans.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTelefonTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTelefonTrans.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsTelefonTrans.DbFieldName = "TelefonTrans"
        Me.dsTelefonTrans.ErrorMessage = ""
        Me.dsTelefonTrans.Location = New System.Drawing.Point(560, 448)
        Me.dsTelefonTrans.MaxLength = 12
        Me.dsTelefonTrans.Name = "dsTelefonTrans"
        Me.dsTelefonTrans.ReadOnly = True
        Me.dsTelefonTrans.Size = New System.Drawing.Size(160, 20)
        Me.dsTelefonTrans.TabIndex = 15
        Me.dsTelefonTrans.Type = GetType(String)
        Me.dsTelefonTrans.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TabPage4.Controls.Add(Me.dsgAdresy)
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(776, 482)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Adresy"
        '
        'dsgAdresy
        '
        Me.dsgAdresy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dsgAdresy.BackColor = System.Drawing.Color.White
        Me.dsgAdresy.Background2Color = False
        Me.dsgAdresy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsgAdresy.FullRowSelect = True
        Me.dsgAdresy.GridLines = True
        Me.dsgAdresy.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.dsgAdresy.InfoLines = CType(0, Byte)
        Me.dsgAdresy.InsertLine = Nothing
        Me.dsgAdresy.InsertMode = False
        Me.dsgAdresy.ItemImageList = Nothing
        Me.dsgAdresy.Location = New System.Drawing.Point(6, 8)
        Me.dsgAdresy.Name = "dsgAdresy"
        Me.dsgAdresy.NoRefresh = False
        Me.dsgAdresy.SelectedItemColumnIndex = -1
        Me.dsgAdresy.SelectedItemIndex = -1
        Me.dsgAdresy.Size = New System.Drawing.Size(280, 466)
        Me.dsgAdresy.SortedColumnIndex = -1
        Me.dsgAdresy.SortOrder = System.Windows.Forms.SortOrder.None
        Me.dsgAdresy.TabIndex = 60
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblAdresDelete)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.dsULICA)
        Me.Panel1.Controls.Add(Me.dsKOD)
        Me.Panel1.Controls.Add(Me.dsMIASTO)
        Me.Panel1.Controls.Add(Me.dsPOCZTA)
        Me.Panel1.Controls.Add(Me.dsNRDOMU)
        Me.Panel1.Controls.Add(Me.dsNRMIESZKANIA)
        Me.Panel1.Controls.Add(Me.dsGminakod)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lblAdresTyp)
        Me.Panel1.Controls.Add(Me.lblPOCZTA)
        Me.Panel1.Controls.Add(Me.dsTELEFON1)
        Me.Panel1.Controls.Add(Me.lblTELEFON1)
        Me.Panel1.Controls.Add(Me.dsTELEFON2)
        Me.Panel1.Controls.Add(Me.dsGMINADZIELNICA)
        Me.Panel1.Controls.Add(Me.dsWOJEWODZTWO)
        Me.Panel1.Controls.Add(Me.lblMIASTO)
        Me.Panel1.Controls.Add(Me.dsPOWIAT)
        Me.Panel1.Controls.Add(Me.lblGMINADZIELNICA)
        Me.Panel1.Controls.Add(Me.lblKOD)
        Me.Panel1.Controls.Add(Me.lblPOWIAT)
        Me.Panel1.Controls.Add(Me.lblTELEFON2)
        Me.Panel1.Controls.Add(Me.lblWOJEWODZTWO)
        Me.Panel1.Controls.Add(Me.lblULICA)
        Me.Panel1.Controls.Add(Me.lblNRDOMU)
        Me.Panel1.Controls.Add(Me.DsTextBoxDictionary1)
        Me.Panel1.Controls.Add(Me.lblNRMIESZKANIA)
        Me.Panel1.Location = New System.Drawing.Point(288, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 400)
        Me.Panel1.TabIndex = 59
        '
        'lblAdresDelete
        '
        Me.lblAdresDelete.Enabled = False
        Me.lblAdresDelete.Location = New System.Drawing.Point(324, 16)
        Me.lblAdresDelete.Name = "lblAdresDelete"
        Me.lblAdresDelete.Size = New System.Drawing.Size(140, 16)
        Me.lblAdresDelete.TabIndex = 49
        Me.lblAdresDelete.TabStop = True
        Me.lblAdresDelete.Text = "Usuń aktualny adres"
        Me.lblAdresDelete.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(24, 328)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 20)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "Kraj:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsULICA
        '
        Me.dsULICA.AutoCompleteItems = Nothing
        Me.dsULICA.BackColor = System.Drawing.Color.White
        Me.dsULICA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsULICA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsULICA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsULICA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsULICA.DbFieldName = "ULICA"
        Me.dsULICA.ErrorMessage = ""
        Me.dsULICA.Location = New System.Drawing.Point(120, 48)
        Me.dsULICA.MaxLength = 50
        Me.dsULICA.Name = "dsULICA"
        Me.dsULICA.ReadOnly = True
        Me.dsULICA.Size = New System.Drawing.Size(344, 20)
        Me.dsULICA.TabIndex = 1
        Me.dsULICA.Type = GetType(String)
        '
        'dsKOD
        '
        Me.dsKOD.AutoCompleteItems = Nothing
        Me.dsKOD.BackColor = System.Drawing.Color.White
        Me.dsKOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsKOD.DbFieldName = "KOD"
        Me.dsKOD.ErrorMessage = ""
        Me.dsKOD.Location = New System.Drawing.Point(120, 144)
        Me.dsKOD.MaxLength = 6
        Me.dsKOD.Name = "dsKOD"
        Me.dsKOD.ReadOnly = True
        Me.dsKOD.Size = New System.Drawing.Size(110, 20)
        Me.dsKOD.TabIndex = 5
        Me.dsKOD.Type = GetType(String)
        '
        'dsMIASTO
        '
        Me.dsMIASTO.AutoCompleteItems = Nothing
        Me.dsMIASTO.BackColor = System.Drawing.Color.White
        Me.dsMIASTO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMIASTO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMIASTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMIASTO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsMIASTO.DbFieldName = "MIASTO"
        Me.dsMIASTO.ErrorMessage = ""
        Me.dsMIASTO.Location = New System.Drawing.Point(120, 112)
        Me.dsMIASTO.MaxLength = 30
        Me.dsMIASTO.Name = "dsMIASTO"
        Me.dsMIASTO.ReadOnly = True
        Me.dsMIASTO.Size = New System.Drawing.Size(344, 20)
        Me.dsMIASTO.TabIndex = 4
        Me.dsMIASTO.Type = GetType(String)
        '
        'dsPOCZTA
        '
        Me.dsPOCZTA.AutoCompleteItems = Nothing
        Me.dsPOCZTA.BackColor = System.Drawing.Color.White
        Me.dsPOCZTA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPOCZTA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPOCZTA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPOCZTA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsPOCZTA.DbFieldName = "POCZTA"
        Me.dsPOCZTA.ErrorMessage = ""
        Me.dsPOCZTA.Location = New System.Drawing.Point(296, 144)
        Me.dsPOCZTA.MaxLength = 30
        Me.dsPOCZTA.Name = "dsPOCZTA"
        Me.dsPOCZTA.ReadOnly = True
        Me.dsPOCZTA.Size = New System.Drawing.Size(168, 20)
        Me.dsPOCZTA.TabIndex = 6
        Me.dsPOCZTA.Type = GetType(String)
        '
        'dsNRDOMU
        '
        Me.dsNRDOMU.AutoCompleteItems = Nothing
        Me.dsNRDOMU.BackColor = System.Drawing.Color.White
        Me.dsNRDOMU.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNRDOMU.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNRDOMU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNRDOMU.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsNRDOMU.DbFieldName = "NRDOMU"
        Me.dsNRDOMU.ErrorMessage = ""
        Me.dsNRDOMU.Location = New System.Drawing.Point(120, 80)
        Me.dsNRDOMU.MaxLength = 10
        Me.dsNRDOMU.Name = "dsNRDOMU"
        Me.dsNRDOMU.ReadOnly = True
        Me.dsNRDOMU.Size = New System.Drawing.Size(110, 20)
        Me.dsNRDOMU.TabIndex = 2
        Me.dsNRDOMU.Type = GetType(String)
        '
        'dsNRMIESZKANIA
        '
        Me.dsNRMIESZKANIA.AutoCompleteItems = Nothing
        Me.dsNRMIESZKANIA.BackColor = System.Drawing.Color.White
        Me.dsNRMIESZKANIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNRMIESZKANIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNRMIESZKANIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNRMIESZKANIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsNRMIESZKANIA.DbFieldName = "NRMIESZKANIA"
        Me.dsNRMIESZKANIA.ErrorMessage = ""
        Me.dsNRMIESZKANIA.Location = New System.Drawing.Point(352, 80)
        Me.dsNRMIESZKANIA.MaxLength = 10
        Me.dsNRMIESZKANIA.Name = "dsNRMIESZKANIA"
        Me.dsNRMIESZKANIA.ReadOnly = True
        Me.dsNRMIESZKANIA.Size = New System.Drawing.Size(110, 20)
        Me.dsNRMIESZKANIA.TabIndex = 3
        Me.dsNRMIESZKANIA.Type = GetType(String)
        '
        'dsGminakod
        '
        Me.dsGminakod.AutoCompleteItems = Nothing
        Me.dsGminakod.BackColor = System.Drawing.Color.White
        Me.dsGminakod.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGminakod.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGminakod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGminakod.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsGminakod.DbFieldName = "GMINA_KOD"
        Me.dsGminakod.ErrorMessage = ""
        Me.dsGminakod.Location = New System.Drawing.Point(120, 195)
        Me.dsGminakod.MaxLength = 8
        Me.dsGminakod.Name = "dsGminakod"
        Me.dsGminakod.ReadOnly = True
        Me.dsGminakod.Size = New System.Drawing.Size(128, 20)
        Me.dsGminakod.TabIndex = 7
        Me.dsGminakod.Type = GetType(String)
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(24, 195)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 20)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Kod gminy:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAdresTyp
        '
        Me.lblAdresTyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAdresTyp.Location = New System.Drawing.Point(8, 16)
        Me.lblAdresTyp.Name = "lblAdresTyp"
        Me.lblAdresTyp.Size = New System.Drawing.Size(208, 24)
        Me.lblAdresTyp.TabIndex = 0
        Me.lblAdresTyp.Text = "Adres siedziby:"
        '
        'lblPOCZTA
        '
        Me.lblPOCZTA.BackColor = System.Drawing.Color.White
        Me.lblPOCZTA.Location = New System.Drawing.Point(240, 144)
        Me.lblPOCZTA.Name = "lblPOCZTA"
        Me.lblPOCZTA.Size = New System.Drawing.Size(48, 20)
        Me.lblPOCZTA.TabIndex = 45
        Me.lblPOCZTA.Text = "Poczta:"
        Me.lblPOCZTA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTELEFON1
        '
        Me.dsTELEFON1.AutoCompleteItems = Nothing
        Me.dsTELEFON1.BackColor = System.Drawing.Color.White
        Me.dsTELEFON1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTELEFON1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTELEFON1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTELEFON1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsTELEFON1.DbFieldName = "TELEFON"
        Me.dsTELEFON1.ErrorMessage = ""
        Me.dsTELEFON1.Location = New System.Drawing.Point(120, 364)
        Me.dsTELEFON1.MaxLength = 20
        Me.dsTELEFON1.Name = "dsTELEFON1"
        Me.dsTELEFON1.ReadOnly = True
        Me.dsTELEFON1.Size = New System.Drawing.Size(128, 20)
        Me.dsTELEFON1.TabIndex = 12
        Me.dsTELEFON1.Type = GetType(String)
        '
        'lblTELEFON1
        '
        Me.lblTELEFON1.BackColor = System.Drawing.Color.White
        Me.lblTELEFON1.Location = New System.Drawing.Point(24, 364)
        Me.lblTELEFON1.Name = "lblTELEFON1"
        Me.lblTELEFON1.Size = New System.Drawing.Size(84, 20)
        Me.lblTELEFON1.TabIndex = 42
        Me.lblTELEFON1.Text = "Telefon:"
        Me.lblTELEFON1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTELEFON2
        '
        Me.dsTELEFON2.AutoCompleteItems = Nothing
        Me.dsTELEFON2.BackColor = System.Drawing.Color.White
        Me.dsTELEFON2.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTELEFON2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTELEFON2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTELEFON2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsTELEFON2.DbFieldName = "FAX"
        Me.dsTELEFON2.ErrorMessage = ""
        Me.dsTELEFON2.Location = New System.Drawing.Point(336, 364)
        Me.dsTELEFON2.MaxLength = 20
        Me.dsTELEFON2.Name = "dsTELEFON2"
        Me.dsTELEFON2.ReadOnly = True
        Me.dsTELEFON2.Size = New System.Drawing.Size(128, 20)
        Me.dsTELEFON2.TabIndex = 13
        Me.dsTELEFON2.Type = GetType(String)
        '
        'dsGMINADZIELNICA
        '
        Me.dsGMINADZIELNICA.AutoCompleteItems = Nothing
        Me.dsGMINADZIELNICA.BackColor = System.Drawing.Color.White
        Me.dsGMINADZIELNICA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGMINADZIELNICA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGMINADZIELNICA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGMINADZIELNICA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsGMINADZIELNICA.DbDictionaryName = "Adresy"
        Me.dsGMINADZIELNICA.DbFieldName = "GMINADZIELNICA"
        Me.dsGMINADZIELNICA.ErrorMessage = ""
        Me.dsGMINADZIELNICA.Location = New System.Drawing.Point(120, 289)
        Me.dsGMINADZIELNICA.MaxLength = 30
        Me.dsGMINADZIELNICA.Name = "dsGMINADZIELNICA"
        Me.dsGMINADZIELNICA.ReadOnly = True
        Me.dsGMINADZIELNICA.Size = New System.Drawing.Size(344, 20)
        Me.dsGMINADZIELNICA.TabIndex = 10
        Me.dsGMINADZIELNICA.Type = GetType(String)
        '
        'dsWOJEWODZTWO
        '
        Me.dsWOJEWODZTWO.AutoCompleteItems = Nothing
        Me.dsWOJEWODZTWO.BackColor = System.Drawing.Color.White
        Me.dsWOJEWODZTWO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJEWODZTWO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJEWODZTWO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJEWODZTWO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsWOJEWODZTWO.DbDictionaryName = "Adresy"
        Me.dsWOJEWODZTWO.DbFieldName = "WOJEWODZTWO"
        Me.dsWOJEWODZTWO.ErrorMessage = ""
        Me.dsWOJEWODZTWO.Location = New System.Drawing.Point(120, 225)
        Me.dsWOJEWODZTWO.MaxLength = 30
        Me.dsWOJEWODZTWO.Name = "dsWOJEWODZTWO"
        Me.dsWOJEWODZTWO.ReadOnly = True
        Me.dsWOJEWODZTWO.Size = New System.Drawing.Size(344, 20)
        Me.dsWOJEWODZTWO.TabIndex = 8
        Me.dsWOJEWODZTWO.Type = GetType(String)
        '
        'lblMIASTO
        '
        Me.lblMIASTO.BackColor = System.Drawing.Color.White
        Me.lblMIASTO.Location = New System.Drawing.Point(24, 112)
        Me.lblMIASTO.Name = "lblMIASTO"
        Me.lblMIASTO.Size = New System.Drawing.Size(84, 20)
        Me.lblMIASTO.TabIndex = 36
        Me.lblMIASTO.Text = "Miasto:"
        Me.lblMIASTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPOWIAT
        '
        Me.dsPOWIAT.AutoCompleteItems = Nothing
        Me.dsPOWIAT.BackColor = System.Drawing.Color.White
        Me.dsPOWIAT.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPOWIAT.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPOWIAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPOWIAT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsPOWIAT.DbDictionaryName = "Adresy"
        Me.dsPOWIAT.DbFieldName = "POWIAT"
        Me.dsPOWIAT.ErrorMessage = ""
        Me.dsPOWIAT.Location = New System.Drawing.Point(120, 257)
        Me.dsPOWIAT.MaxLength = 50
        Me.dsPOWIAT.Name = "dsPOWIAT"
        Me.dsPOWIAT.ReadOnly = True
        Me.dsPOWIAT.Size = New System.Drawing.Size(344, 20)
        Me.dsPOWIAT.TabIndex = 9
        Me.dsPOWIAT.Type = GetType(String)
        '
        'lblGMINADZIELNICA
        '
        Me.lblGMINADZIELNICA.BackColor = System.Drawing.Color.White
        Me.lblGMINADZIELNICA.Location = New System.Drawing.Point(24, 289)
        Me.lblGMINADZIELNICA.Name = "lblGMINADZIELNICA"
        Me.lblGMINADZIELNICA.Size = New System.Drawing.Size(88, 20)
        Me.lblGMINADZIELNICA.TabIndex = 37
        Me.lblGMINADZIELNICA.Text = "Gmina/dzielnica:"
        Me.lblGMINADZIELNICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKOD
        '
        Me.lblKOD.BackColor = System.Drawing.Color.White
        Me.lblKOD.Location = New System.Drawing.Point(24, 144)
        Me.lblKOD.Name = "lblKOD"
        Me.lblKOD.Size = New System.Drawing.Size(84, 20)
        Me.lblKOD.TabIndex = 35
        Me.lblKOD.Text = "Kod:"
        Me.lblKOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPOWIAT
        '
        Me.lblPOWIAT.BackColor = System.Drawing.Color.White
        Me.lblPOWIAT.Location = New System.Drawing.Point(24, 257)
        Me.lblPOWIAT.Name = "lblPOWIAT"
        Me.lblPOWIAT.Size = New System.Drawing.Size(84, 20)
        Me.lblPOWIAT.TabIndex = 38
        Me.lblPOWIAT.Text = "Powiat:"
        Me.lblPOWIAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTELEFON2
        '
        Me.lblTELEFON2.BackColor = System.Drawing.Color.White
        Me.lblTELEFON2.Location = New System.Drawing.Point(288, 364)
        Me.lblTELEFON2.Name = "lblTELEFON2"
        Me.lblTELEFON2.Size = New System.Drawing.Size(36, 20)
        Me.lblTELEFON2.TabIndex = 43
        Me.lblTELEFON2.Text = "Fax:"
        Me.lblTELEFON2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWOJEWODZTWO
        '
        Me.lblWOJEWODZTWO.BackColor = System.Drawing.Color.White
        Me.lblWOJEWODZTWO.Location = New System.Drawing.Point(24, 225)
        Me.lblWOJEWODZTWO.Name = "lblWOJEWODZTWO"
        Me.lblWOJEWODZTWO.Size = New System.Drawing.Size(84, 20)
        Me.lblWOJEWODZTWO.TabIndex = 44
        Me.lblWOJEWODZTWO.Text = "Województwo:"
        Me.lblWOJEWODZTWO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblULICA
        '
        Me.lblULICA.BackColor = System.Drawing.Color.White
        Me.lblULICA.Location = New System.Drawing.Point(24, 48)
        Me.lblULICA.Name = "lblULICA"
        Me.lblULICA.Size = New System.Drawing.Size(80, 20)
        Me.lblULICA.TabIndex = 39
        Me.lblULICA.Text = "Ulica:"
        Me.lblULICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNRDOMU
        '
        Me.lblNRDOMU.BackColor = System.Drawing.Color.White
        Me.lblNRDOMU.Location = New System.Drawing.Point(24, 80)
        Me.lblNRDOMU.Name = "lblNRDOMU"
        Me.lblNRDOMU.Size = New System.Drawing.Size(84, 20)
        Me.lblNRDOMU.TabIndex = 40
        Me.lblNRDOMU.Text = "Numer domu:"
        Me.lblNRDOMU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBoxDictionary1
        '
        Me.DsTextBoxDictionary1.AutoCompleteItems = Nothing
        Me.DsTextBoxDictionary1.BackColor = System.Drawing.Color.White
        Me.DsTextBoxDictionary1.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBoxDictionary1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBoxDictionary1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBoxDictionary1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBoxDictionary1.DbDictionaryName = "Adresy"
        Me.DsTextBoxDictionary1.DbFieldName = "KRAJ"
        Me.DsTextBoxDictionary1.ErrorMessage = ""
        Me.DsTextBoxDictionary1.Location = New System.Drawing.Point(120, 328)
        Me.DsTextBoxDictionary1.MaxLength = 30
        Me.DsTextBoxDictionary1.Name = "DsTextBoxDictionary1"
        Me.DsTextBoxDictionary1.ReadOnly = True
        Me.DsTextBoxDictionary1.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBoxDictionary1.TabIndex = 11
        Me.DsTextBoxDictionary1.Type = GetType(String)
        '
        'lblNRMIESZKANIA
        '
        Me.lblNRMIESZKANIA.BackColor = System.Drawing.Color.White
        Me.lblNRMIESZKANIA.Location = New System.Drawing.Point(248, 80)
        Me.lblNRMIESZKANIA.Name = "lblNRMIESZKANIA"
        Me.lblNRMIESZKANIA.Size = New System.Drawing.Size(104, 20)
        Me.lblNRMIESZKANIA.TabIndex = 41
        Me.lblNRMIESZKANIA.Text = "Numer mieszkania:"
        Me.lblNRMIESZKANIA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageRachunki
        '
        Me.TabPageRachunki.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TabPageRachunki.Controls.Add(Me.xpOperacje)
        Me.TabPageRachunki.Controls.Add(Me.dsgRachunki)
        Me.TabPageRachunki.Location = New System.Drawing.Point(4, 22)
        Me.TabPageRachunki.Name = "TabPageRachunki"
        Me.TabPageRachunki.Size = New System.Drawing.Size(776, 482)
        Me.TabPageRachunki.TabIndex = 4
        Me.TabPageRachunki.Text = "Rachunki bankowe"
        '
        'xpOperacje
        '
        Me.xpOperacje.BackColor = System.Drawing.Color.Transparent
        Me.xpOperacje.CanToggle = False
        Me.xpOperacje.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.xpOperacje.CaptionLeftColor = System.Drawing.Color.White
        Me.xpOperacje.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xpOperacje.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.xpOperacje.CaptionText = "Operacje"
        Me.xpOperacje.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.xpOperacje.CurrentIndex = 0
        Me.xpOperacje.Enabled = False
        Me.xpOperacje.ExpandAtLoad = True
        Me.xpOperacje.Location = New System.Drawing.Point(544, 8)
        Me.xpOperacje.Name = "xpOperacje"
        Me.xpOperacje.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.xpOperacje.PaneOutlineColor = System.Drawing.Color.Transparent
        Me.xpOperacje.ShowTooltips = True
        Me.xpOperacje.Size = New System.Drawing.Size(224, 33)
        Me.xpOperacje.TabIndex = 2
        Me.xpOperacje.TooltipText = Nothing
        Me.xpOperacje.WaterMark = Nothing
        Me.xpOperacje.WaterMarkSize = 1
        '
        'dsgRachunki
        '
        Me.dsgRachunki.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dsgRachunki.BackColor = System.Drawing.Color.White
        Me.dsgRachunki.Background2Color = False
        Me.dsgRachunki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsgRachunki.FullRowSelect = True
        Me.dsgRachunki.GridLines = True
        Me.dsgRachunki.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.dsgRachunki.InfoLines = CType(0, Byte)
        Me.dsgRachunki.InsertLine = Nothing
        Me.dsgRachunki.InsertMode = False
        Me.dsgRachunki.ItemImageList = Nothing
        Me.dsgRachunki.Location = New System.Drawing.Point(8, 8)
        Me.dsgRachunki.Name = "dsgRachunki"
        Me.dsgRachunki.NoRefresh = False
        Me.dsgRachunki.SelectedItemColumnIndex = -1
        Me.dsgRachunki.SelectedItemIndex = -1
        Me.dsgRachunki.Size = New System.Drawing.Size(528, 466)
        Me.dsgRachunki.SortedColumnIndex = -1
        Me.dsgRachunki.SortOrder = System.Windows.Forms.SortOrder.None
        Me.dsgRachunki.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.dsPFRONRej)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.Label10)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Controls.Add(Me.lblEKD)
        Me.TabPage6.Controls.Add(Me.dsNFZ)
        Me.TabPage6.Controls.Add(Me.lblNKP)
        Me.TabPage6.Controls.Add(Me.dsEKD)
        Me.TabPage6.Controls.Add(Me.dsUS_ID)
        Me.TabPage6.Controls.Add(Me.lblUS_ID)
        Me.TabPage6.Controls.Add(Me.dspit_imie)
        Me.TabPage6.Controls.Add(Me.lblpit_imie)
        Me.TabPage6.Controls.Add(Me.dspit_nazwisko)
        Me.TabPage6.Controls.Add(Me.lblpit_nazwisko)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(776, 482)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Urząd skarbowy"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(24, 285)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Nr.rej.PFRON"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPFRONRej
        '
        Me.dsPFRONRej.AutoCompleteItems = Nothing
        Me.dsPFRONRej.BackColor = System.Drawing.Color.White
        Me.dsPFRONRej.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPFRONRej.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPFRONRej.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPFRONRej.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsPFRONRej.DbFieldName = "PFRONNrrejestru"
        Me.dsPFRONRej.ErrorMessage = ""
        Me.dsPFRONRej.Location = New System.Drawing.Point(152, 285)
        Me.dsPFRONRej.MaxLength = 30
        Me.dsPFRONRej.Name = "dsPFRONRej"
        Me.dsPFRONRej.ReadOnly = True
        Me.dsPFRONRej.Size = New System.Drawing.Size(330, 20)
        Me.dsPFRONRej.TabIndex = 10
        Me.dsPFRONRej.Type = GetType(String)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(248, 16)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Inne:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(248, 16)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Osoba odpowiedzialna za wypełnienie PIT:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 16)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Urząd skarbowy:"
        '
        'lblEKD
        '
        Me.lblEKD.BackColor = System.Drawing.Color.Transparent
        Me.lblEKD.Location = New System.Drawing.Point(24, 216)
        Me.lblEKD.Name = "lblEKD"
        Me.lblEKD.Size = New System.Drawing.Size(120, 20)
        Me.lblEKD.TabIndex = 9
        Me.lblEKD.Text = "PKD:"
        Me.lblEKD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNFZ
        '
        Me.dsNFZ.AutoCompleteItems = Nothing
        Me.dsNFZ.BackColor = System.Drawing.Color.White
        Me.dsNFZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNFZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNFZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNFZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsNFZ.DbFieldName = "NKP"
        Me.dsNFZ.ErrorMessage = ""
        Me.dsNFZ.Location = New System.Drawing.Point(152, 248)
        Me.dsNFZ.MaxLength = 30
        Me.dsNFZ.Name = "dsNFZ"
        Me.dsNFZ.ReadOnly = True
        Me.dsNFZ.Size = New System.Drawing.Size(112, 20)
        Me.dsNFZ.TabIndex = 9
        Me.dsNFZ.Type = GetType(String)
        '
        'lblNKP
        '
        Me.lblNKP.BackColor = System.Drawing.Color.Transparent
        Me.lblNKP.Location = New System.Drawing.Point(24, 248)
        Me.lblNKP.Name = "lblNKP"
        Me.lblNKP.Size = New System.Drawing.Size(120, 20)
        Me.lblNKP.TabIndex = 10
        Me.lblNKP.Text = "Kod NFZ:"
        Me.lblNKP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsEKD
        '
        Me.dsEKD.AutoCompleteItems = Nothing
        Me.dsEKD.BackColor = System.Drawing.Color.White
        Me.dsEKD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsEKD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsEKD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsEKD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsEKD.DbFieldName = "EKD"
        Me.dsEKD.ErrorMessage = ""
        Me.dsEKD.Location = New System.Drawing.Point(152, 216)
        Me.dsEKD.MaxLength = 30
        Me.dsEKD.Name = "dsEKD"
        Me.dsEKD.ReadOnly = True
        Me.dsEKD.Size = New System.Drawing.Size(330, 20)
        Me.dsEKD.TabIndex = 8
        Me.dsEKD.Type = GetType(String)
        '
        'dsUS_ID
        '
        Me.dsUS_ID.BackColor = System.Drawing.Color.White
        Me.dsUS_ID.DbFieldName = "US_ID"
        Me.dsUS_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUS_ID.EditMode = False
        Me.dsUS_ID.ErrorMessage = ""
        Me.dsUS_ID.Location = New System.Drawing.Point(152, 40)
        Me.dsUS_ID.MaxLength = 50
        Me.dsUS_ID.Modified = False
        Me.dsUS_ID.Name = "dsUS_ID"
        Me.dsUS_ID.Size = New System.Drawing.Size(584, 21)
        Me.dsUS_ID.TabIndex = 10
        Me.dsUS_ID.Type = GetType(String)
        Me.dsUS_ID.Value = Nothing
        '
        'lblUS_ID
        '
        Me.lblUS_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblUS_ID.Location = New System.Drawing.Point(24, 40)
        Me.lblUS_ID.Name = "lblUS_ID"
        Me.lblUS_ID.Size = New System.Drawing.Size(120, 20)
        Me.lblUS_ID.TabIndex = 11
        Me.lblUS_ID.Text = "Urząd skarbowy:"
        Me.lblUS_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dspit_imie
        '
        Me.dspit_imie.AutoCompleteItems = Nothing
        Me.dspit_imie.BackColor = System.Drawing.Color.White
        Me.dspit_imie.BorderColorActive = System.Drawing.Color.Blue
        Me.dspit_imie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dspit_imie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dspit_imie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dspit_imie.DbFieldName = "pit_imie"
        Me.dspit_imie.ErrorMessage = ""
        Me.dspit_imie.Location = New System.Drawing.Point(152, 112)
        Me.dspit_imie.MaxLength = 50
        Me.dspit_imie.Name = "dspit_imie"
        Me.dspit_imie.ReadOnly = True
        Me.dspit_imie.Size = New System.Drawing.Size(168, 20)
        Me.dspit_imie.TabIndex = 50
        Me.dspit_imie.Type = GetType(String)
        '
        'lblpit_imie
        '
        Me.lblpit_imie.BackColor = System.Drawing.Color.Transparent
        Me.lblpit_imie.Location = New System.Drawing.Point(24, 112)
        Me.lblpit_imie.Name = "lblpit_imie"
        Me.lblpit_imie.Size = New System.Drawing.Size(120, 20)
        Me.lblpit_imie.TabIndex = 51
        Me.lblpit_imie.Text = "Imię:"
        Me.lblpit_imie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dspit_nazwisko
        '
        Me.dspit_nazwisko.AutoCompleteItems = Nothing
        Me.dspit_nazwisko.BackColor = System.Drawing.Color.White
        Me.dspit_nazwisko.BorderColorActive = System.Drawing.Color.Blue
        Me.dspit_nazwisko.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dspit_nazwisko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dspit_nazwisko.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dspit_nazwisko.DbFieldName = "pit_nazwisko"
        Me.dspit_nazwisko.ErrorMessage = ""
        Me.dspit_nazwisko.Location = New System.Drawing.Point(152, 144)
        Me.dspit_nazwisko.MaxLength = 100
        Me.dspit_nazwisko.Name = "dspit_nazwisko"
        Me.dspit_nazwisko.ReadOnly = True
        Me.dspit_nazwisko.Size = New System.Drawing.Size(280, 20)
        Me.dspit_nazwisko.TabIndex = 51
        Me.dspit_nazwisko.Type = GetType(String)
        '
        'lblpit_nazwisko
        '
        Me.lblpit_nazwisko.BackColor = System.Drawing.Color.Transparent
        Me.lblpit_nazwisko.Location = New System.Drawing.Point(24, 152)
        Me.lblpit_nazwisko.Name = "lblpit_nazwisko"
        Me.lblpit_nazwisko.Size = New System.Drawing.Size(120, 20)
        Me.lblpit_nazwisko.TabIndex = 52
        Me.lblpit_nazwisko.Text = "Nazwisko:"
        Me.lblpit_nazwisko.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.Label12)
        Me.TabPage7.Controls.Add(Me.dsDZIALALSC)
        Me.TabPage7.Controls.Add(Me.lblDZIALALSC)
        Me.TabPage7.Controls.Add(Me.dsWYREJ_KOD)
        Me.TabPage7.Controls.Add(Me.dsWYREJ_DATA)
        Me.TabPage7.Controls.Add(Me.lblWYREJ_DATA)
        Me.TabPage7.Controls.Add(Me.lblWYREJ_KOD)
        Me.TabPage7.Controls.Add(Me.dsKOD_PRZES_DEK)
        Me.TabPage7.Controls.Add(Me.lblKOD_PRZES_DEK)
        Me.TabPage7.Controls.Add(Me.dsnaglowek_dok)
        Me.TabPage7.Controls.Add(Me.lblnaglowek_dok)
        Me.TabPage7.Controls.Add(Me.dsKRS_NUMER)
        Me.TabPage7.Controls.Add(Me.lblKRS_NUMER)
        Me.TabPage7.Controls.Add(Me.lblAdresyDzialalnosci)
        Me.TabPage7.Controls.Add(Me.dsAdresyDzialalnosci)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(776, 482)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Wyrejestrowanie"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 24)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Wyrejestrowanie:"
        '
        'dsDZIALALSC
        '
        Me.dsDZIALALSC.AutoCompleteItems = Nothing
        Me.dsDZIALALSC.BackColor = System.Drawing.Color.White
        Me.dsDZIALALSC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDZIALALSC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDZIALALSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDZIALALSC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsDZIALALSC.DbFieldName = "DZIALALSC"
        Me.dsDZIALALSC.ErrorMessage = ""
        Me.dsDZIALALSC.Location = New System.Drawing.Point(200, 312)
        Me.dsDZIALALSC.MaxLength = 60
        Me.dsDZIALALSC.Name = "dsDZIALALSC"
        Me.dsDZIALALSC.ReadOnly = True
        Me.dsDZIALALSC.Size = New System.Drawing.Size(660, 20)
        Me.dsDZIALALSC.TabIndex = 17
        Me.dsDZIALALSC.Type = GetType(String)
        Me.dsDZIALALSC.Visible = False
        '
        'lblDZIALALSC
        '
        Me.lblDZIALALSC.BackColor = System.Drawing.Color.Transparent
        Me.lblDZIALALSC.Location = New System.Drawing.Point(80, 312)
        Me.lblDZIALALSC.Name = "lblDZIALALSC"
        Me.lblDZIALALSC.Size = New System.Drawing.Size(120, 20)
        Me.lblDZIALALSC.TabIndex = 18
        Me.lblDZIALALSC.Text = "Dzialalsc:"
        Me.lblDZIALALSC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDZIALALSC.Visible = False
        '
        'dsWYREJ_KOD
        '
        Me.dsWYREJ_KOD.AutoCompleteItems = Nothing
        Me.dsWYREJ_KOD.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsWYREJ_KOD.DbFieldName = "WYREJ_KOD"
        Me.dsWYREJ_KOD.ErrorMessage = ""
        Me.dsWYREJ_KOD.Location = New System.Drawing.Point(144, 40)
        Me.dsWYREJ_KOD.MaxLength = 3
        Me.dsWYREJ_KOD.Name = "dsWYREJ_KOD"
        Me.dsWYREJ_KOD.ReadOnly = True
        Me.dsWYREJ_KOD.Size = New System.Drawing.Size(112, 20)
        Me.dsWYREJ_KOD.TabIndex = 44
        Me.dsWYREJ_KOD.Type = GetType(String)
        '
        'dsWYREJ_DATA
        '
        Me.dsWYREJ_DATA.AutoCompleteItems = Nothing
        Me.dsWYREJ_DATA.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsWYREJ_DATA.DbFieldName = "WYREJ_DATA"
        Me.dsWYREJ_DATA.ErrorMessage = ""
        Me.dsWYREJ_DATA.Location = New System.Drawing.Point(144, 74)
        Me.dsWYREJ_DATA.MaxLength = 10
        Me.dsWYREJ_DATA.Name = "dsWYREJ_DATA"
        Me.dsWYREJ_DATA.ReadOnly = True
        Me.dsWYREJ_DATA.Size = New System.Drawing.Size(100, 20)
        Me.dsWYREJ_DATA.TabIndex = 51
        Me.dsWYREJ_DATA.Type = GetType(Date)
        Me.dsWYREJ_DATA.Value = Nothing
        '
        'lblWYREJ_DATA
        '
        Me.lblWYREJ_DATA.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_DATA.Location = New System.Drawing.Point(32, 72)
        Me.lblWYREJ_DATA.Name = "lblWYREJ_DATA"
        Me.lblWYREJ_DATA.Size = New System.Drawing.Size(96, 20)
        Me.lblWYREJ_DATA.TabIndex = 46
        Me.lblWYREJ_DATA.Text = "Data:"
        Me.lblWYREJ_DATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWYREJ_KOD
        '
        Me.lblWYREJ_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_KOD.Location = New System.Drawing.Point(32, 40)
        Me.lblWYREJ_KOD.Name = "lblWYREJ_KOD"
        Me.lblWYREJ_KOD.Size = New System.Drawing.Size(96, 20)
        Me.lblWYREJ_KOD.TabIndex = 45
        Me.lblWYREJ_KOD.Text = "Kod:"
        Me.lblWYREJ_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKOD_PRZES_DEK
        '
        Me.dsKOD_PRZES_DEK.AutoCompleteItems = Nothing
        Me.dsKOD_PRZES_DEK.BackColor = System.Drawing.Color.White
        Me.dsKOD_PRZES_DEK.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOD_PRZES_DEK.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOD_PRZES_DEK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOD_PRZES_DEK.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsKOD_PRZES_DEK.DbFieldName = "KOD_PRZES_DEK"
        Me.dsKOD_PRZES_DEK.ErrorMessage = ""
        Me.dsKOD_PRZES_DEK.Location = New System.Drawing.Point(176, 224)
        Me.dsKOD_PRZES_DEK.MaxLength = 6
        Me.dsKOD_PRZES_DEK.Name = "dsKOD_PRZES_DEK"
        Me.dsKOD_PRZES_DEK.ReadOnly = True
        Me.dsKOD_PRZES_DEK.Size = New System.Drawing.Size(110, 20)
        Me.dsKOD_PRZES_DEK.TabIndex = 46
        Me.dsKOD_PRZES_DEK.Text = "0"
        Me.dsKOD_PRZES_DEK.Type = GetType(Integer)
        Me.dsKOD_PRZES_DEK.Value = 0
        Me.dsKOD_PRZES_DEK.Visible = False
        '
        'lblKOD_PRZES_DEK
        '
        Me.lblKOD_PRZES_DEK.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD_PRZES_DEK.Location = New System.Drawing.Point(56, 224)
        Me.lblKOD_PRZES_DEK.Name = "lblKOD_PRZES_DEK"
        Me.lblKOD_PRZES_DEK.Size = New System.Drawing.Size(120, 20)
        Me.lblKOD_PRZES_DEK.TabIndex = 47
        Me.lblKOD_PRZES_DEK.Text = "Kod_przes_dek:"
        Me.lblKOD_PRZES_DEK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblKOD_PRZES_DEK.Visible = False
        '
        'dsnaglowek_dok
        '
        Me.dsnaglowek_dok.AutoCompleteItems = Nothing
        Me.dsnaglowek_dok.BackColor = System.Drawing.Color.White
        Me.dsnaglowek_dok.BorderColorActive = System.Drawing.Color.Blue
        Me.dsnaglowek_dok.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsnaglowek_dok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsnaglowek_dok.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsnaglowek_dok.DbFieldName = "naglowek_dok"
        Me.dsnaglowek_dok.ErrorMessage = ""
        Me.dsnaglowek_dok.Location = New System.Drawing.Point(176, 256)
        Me.dsnaglowek_dok.MaxLength = 16
        Me.dsnaglowek_dok.Name = "dsnaglowek_dok"
        Me.dsnaglowek_dok.ReadOnly = True
        Me.dsnaglowek_dok.Size = New System.Drawing.Size(220, 20)
        Me.dsnaglowek_dok.TabIndex = 47
        Me.dsnaglowek_dok.Type = GetType(String)
        Me.dsnaglowek_dok.Visible = False
        '
        'lblnaglowek_dok
        '
        Me.lblnaglowek_dok.BackColor = System.Drawing.Color.Transparent
        Me.lblnaglowek_dok.Location = New System.Drawing.Point(56, 256)
        Me.lblnaglowek_dok.Name = "lblnaglowek_dok"
        Me.lblnaglowek_dok.Size = New System.Drawing.Size(120, 20)
        Me.lblnaglowek_dok.TabIndex = 48
        Me.lblnaglowek_dok.Text = "Naglowek_dok:"
        Me.lblnaglowek_dok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblnaglowek_dok.Visible = False
        '
        'dsKRS_NUMER
        '
        Me.dsKRS_NUMER.AutoCompleteItems = Nothing
        Me.dsKRS_NUMER.BackColor = System.Drawing.Color.White
        Me.dsKRS_NUMER.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKRS_NUMER.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKRS_NUMER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKRS_NUMER.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsKRS_NUMER.DbFieldName = "KRS_NUMER"
        Me.dsKRS_NUMER.ErrorMessage = ""
        Me.dsKRS_NUMER.Location = New System.Drawing.Point(152, 280)
        Me.dsKRS_NUMER.MaxLength = 50
        Me.dsKRS_NUMER.Name = "dsKRS_NUMER"
        Me.dsKRS_NUMER.ReadOnly = True
        Me.dsKRS_NUMER.Size = New System.Drawing.Size(550, 20)
        Me.dsKRS_NUMER.TabIndex = 48
        Me.dsKRS_NUMER.Type = GetType(String)
        Me.dsKRS_NUMER.Visible = False
        '
        'lblKRS_NUMER
        '
        Me.lblKRS_NUMER.BackColor = System.Drawing.Color.Transparent
        Me.lblKRS_NUMER.Location = New System.Drawing.Point(40, 280)
        Me.lblKRS_NUMER.Name = "lblKRS_NUMER"
        Me.lblKRS_NUMER.Size = New System.Drawing.Size(120, 20)
        Me.lblKRS_NUMER.TabIndex = 49
        Me.lblKRS_NUMER.Text = "Krs_numer:"
        Me.lblKRS_NUMER.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblKRS_NUMER.Visible = False
        '
        'lblAdresyDzialalnosci
        '
        Me.lblAdresyDzialalnosci.BackColor = System.Drawing.Color.Transparent
        Me.lblAdresyDzialalnosci.Location = New System.Drawing.Point(152, 352)
        Me.lblAdresyDzialalnosci.Name = "lblAdresyDzialalnosci"
        Me.lblAdresyDzialalnosci.Size = New System.Drawing.Size(120, 20)
        Me.lblAdresyDzialalnosci.TabIndex = 43
        Me.lblAdresyDzialalnosci.Text = "Adresydzialalnosci:"
        Me.lblAdresyDzialalnosci.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAdresyDzialalnosci.Visible = False
        '
        'dsAdresyDzialalnosci
        '
        Me.dsAdresyDzialalnosci.AutoCompleteItems = Nothing
        Me.dsAdresyDzialalnosci.BackColor = System.Drawing.Color.White
        Me.dsAdresyDzialalnosci.BorderColorActive = System.Drawing.Color.Blue
        Me.dsAdresyDzialalnosci.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsAdresyDzialalnosci.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsAdresyDzialalnosci.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.NONE
        Me.dsAdresyDzialalnosci.DbFieldName = "AdresyDzialalnosci"
        Me.dsAdresyDzialalnosci.ErrorMessage = ""
        Me.dsAdresyDzialalnosci.Location = New System.Drawing.Point(272, 352)
        Me.dsAdresyDzialalnosci.MaxLength = 6
        Me.dsAdresyDzialalnosci.Name = "dsAdresyDzialalnosci"
        Me.dsAdresyDzialalnosci.ReadOnly = True
        Me.dsAdresyDzialalnosci.Size = New System.Drawing.Size(110, 20)
        Me.dsAdresyDzialalnosci.TabIndex = 42
        Me.dsAdresyDzialalnosci.Text = "0"
        Me.dsAdresyDzialalnosci.Type = GetType(Integer)
        Me.dsAdresyDzialalnosci.Value = 0
        Me.dsAdresyDzialalnosci.Visible = False
        '
        'frmDaneFirmy
        '
        Me.ClientSize = New System.Drawing.Size(798, 544)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmDaneFirmy"
        Me.Text = "Dane firmy"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.panFizyczna.ResumeLayout(False)
        Me.panFizyczna.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPageRachunki.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
