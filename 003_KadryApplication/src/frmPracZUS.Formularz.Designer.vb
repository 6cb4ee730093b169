Partial Class frmPracZUS
    Inherits KadryApplication.Controls.BaseFormList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsZUS_PPE = New Lanlerix.Controls.dsTextBox
        Me.lblZUS_PPE = New System.Windows.Forms.Label
        Me.dsKOD_ZAWODU = New Lanlerix.Controls.dsTextBox
        Me.lblKOD_ZAWODU = New System.Windows.Forms.Label
        Me.dsZUS_IDENTYFIKATOR = New Lanlerix.Controls.dsComboBox
        Me.lblZUS_IDENTYFIKATOR = New System.Windows.Forms.Label
        Me.dsZGLOS_SPOL = New Lanlerix.Controls.dsComboBoxBool
        Me.lblZGLOS_SPOL = New System.Windows.Forms.Label
        Me.dsZGLOS_ZDROW = New Lanlerix.Controls.dsComboBoxBool
        Me.lblZGLOS_ZDROW = New System.Windows.Forms.Label
        Me.dsUbezpSpol_DATAOBOW = New Lanlerix.Controls.dsTextBox
        Me.lblUbezpSpol_DATAOBOW = New System.Windows.Forms.Label
        Me.dsUbezpSpol_EMER = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_EMER = New System.Windows.Forms.Label
        Me.dsUbezpSpol_RENT = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_RENT = New System.Windows.Forms.Label
        Me.dsUbezpSpol_CHOR = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_CHOR = New System.Windows.Forms.Label
        Me.dsUbezpSpol_WYPAD = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_WYPAD = New System.Windows.Forms.Label
        Me.dsUbezpZdrow_DATAOBOW = New Lanlerix.Controls.dsTextBox
        Me.lblUbezpZdrow_DATAOBOW = New System.Windows.Forms.Label
        Me.dsUbezpSpol_EMER_F = New Lanlerix.Controls.dsComboBox
        Me.lblUbezpSpol_EMER_F = New System.Windows.Forms.Label
        Me.dsUbezpSpol_RENT_F = New Lanlerix.Controls.dsComboBox
        Me.dsUbezpSpol_CHOR_F = New Lanlerix.Controls.dsComboBox
        Me.dsUbezpSpol_WYPAD_F = New Lanlerix.Controls.dsComboBox
        Me.dsUbezpSpolDobr_EMER = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpolDobr_EMER = New System.Windows.Forms.Label
        Me.dsUbezpSpolDobr_RENT = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpolDobr_RENT = New System.Windows.Forms.Label
        Me.dsUbezpSpolDobr_CHOR = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpolDobr_CHOR = New System.Windows.Forms.Label
        Me.dsUbezpSpolDobr_EMERDATA = New Lanlerix.Controls.dsTextBox
        Me.lblUbezpSpolDobr_EMERDATA = New System.Windows.Forms.Label
        Me.dsUbezpSpolDobr_RENTDATA = New Lanlerix.Controls.dsTextBox
        Me.dsUbezpSpolDobr_CHORDATA = New Lanlerix.Controls.dsTextBox
        Me.dsUbezpZdrowDobr_DATAOBOW = New Lanlerix.Controls.dsTextBox
        Me.lblUbezpZdrowDobr_DATAOBOW = New System.Windows.Forms.Label
        Me.dsUbezpZdrowDobr_SKLADKA = New Lanlerix.Controls.dsTextBox
        Me.lblUbezpZdrowDobr_SKLADKA = New System.Windows.Forms.Label
        Me.dsGORNICZY_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblGORNICZY_KOD = New System.Windows.Forms.Label
        Me.dsGORNICZY_OD = New Lanlerix.Controls.dsTextBox
        Me.lblGORNICZY_OD = New System.Windows.Forms.Label
        Me.dsGORNICZY_DO = New Lanlerix.Controls.dsTextBox
        Me.lblGORNICZY_DO = New System.Windows.Forms.Label
        Me.dsPracaSpec_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblPracaSpec_KOD = New System.Windows.Forms.Label
        Me.dsPracaSpec_OD = New Lanlerix.Controls.dsTextBox
        Me.lblPracaSpec_OD = New System.Windows.Forms.Label
        Me.dsPracaSpec_DO = New Lanlerix.Controls.dsTextBox
        Me.lblPracaSpec_DO = New System.Windows.Forms.Label
        Me.dsWYREJ_UBSPOL = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWYREJ_UBSPOL = New System.Windows.Forms.Label
        Me.dsWYREJ_UBZDROW = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWYREJ_UBZDROW = New System.Windows.Forms.Label
        Me.dsWYREJ_EMER = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWYREJ_EMER = New System.Windows.Forms.Label
        Me.dsWYREJ_RENT = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWYREJ_RENT = New System.Windows.Forms.Label
        Me.dsWYREJ_CHOR = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWYREJ_CHOR = New System.Windows.Forms.Label
        Me.dsWYREJ_WYPAD = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWYREJ_WYPAD = New System.Windows.Forms.Label
        Me.dsWYREJ_ZDROW = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWYREJ_ZDROW = New System.Windows.Forms.Label
        Me.dsWYREJ_EMER_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblWYREJ_EMER_KOD = New System.Windows.Forms.Label
        Me.dsWYREJ_RENT_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.dsWYREJ_CHOR_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.dsWYREJ_WYPAD_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.dsWYREJ_ZDROW_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.dsWYREJ_EMER_DATA = New Lanlerix.Controls.dsTextBox
        Me.dsWYREJ_RENT_DATA = New Lanlerix.Controls.dsTextBox
        Me.dsWYREJ_CHOROB_DATA = New Lanlerix.Controls.dsTextBox
        Me.dsWYREJ_WYPAD_DATA = New Lanlerix.Controls.dsTextBox
        Me.dsWYREJ_ZDROW_DATA = New Lanlerix.Controls.dsTextBox
        Me.dsNIEPELNOSPR_OD = New Lanlerix.Controls.dsTextBox
        Me.lblNIEPELNOSPR_OD = New System.Windows.Forms.Label
        Me.dsNIEPELNOSPR_DO = New Lanlerix.Controls.dsTextBox
        Me.lblNIEPELNOSPR_DO = New System.Windows.Forms.Label
        Me.dsNIEZDOLNOSC_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblNIEZDOLNOSC_KOD = New System.Windows.Forms.Label
        Me.dsNIEZDOLNOSC_OD = New Lanlerix.Controls.dsTextBox
        Me.lblNIEZDOLNOSC_OD = New System.Windows.Forms.Label
        Me.dsNIEZDOLNOSC_DO = New Lanlerix.Controls.dsTextBox
        Me.lblNIEZDOLNOSC_DO = New System.Windows.Forms.Label
        Me.dsKOD_UBEZPIECZENIA = New Lanlerix.Controls.dsTextBox
        Me.lblKOD_UBEZPIECZENIA = New System.Windows.Forms.Label
        Me.dsKasaCH_KOD = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblKasaCH_KOD = New System.Windows.Forms.Label
        Me.dsKasaCH_DATA = New Lanlerix.Controls.dsTextBox
        Me.lblKasaCH_DATA = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.DsComboBoxBool3 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label15 = New System.Windows.Forms.Label
        Me.DsComboBoxBool2 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label10 = New System.Windows.Forms.Label
        Me.DsComboBoxBool1 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.DsTextBoxZUS1 = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.dsPrzekroczeniPodstawyZUS = New Lanlerix.Controls.dsComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dsSPec_schorzenie = New Lanlerix.Controls.dsComboBoxBool
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dsKOD_POKREW = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblKOD_POKREW = New System.Windows.Forms.Label
        Me.dsWSPOLNE_GOSPOD = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWSPOLNE_GOSPOD = New System.Windows.Forms.Label
        Me.dsKod_WYKSZTAL = New KadryApplication.Controls.DsTextBoxZUS
        Me.lblKod_WYKSZTAL = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsZUS_PPE
        '
        Me.dsZUS_PPE.AutoCompleteItems = Nothing
        Me.dsZUS_PPE.BackColor = System.Drawing.Color.White
        Me.dsZUS_PPE.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZUS_PPE.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZUS_PPE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZUS_PPE.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsZUS_PPE.DbFieldName = "ZUS_PPE"
        Me.dsZUS_PPE.DefaultValue = "0"
        Me.dsZUS_PPE.ErrorMessage = ""
        Me.dsZUS_PPE.Location = New System.Drawing.Point(224, 496)
        Me.dsZUS_PPE.MaxLength = 15
        Me.dsZUS_PPE.Name = "dsZUS_PPE"
        Me.dsZUS_PPE.ReadOnly = True
        Me.dsZUS_PPE.Size = New System.Drawing.Size(136, 20)
        Me.dsZUS_PPE.TabIndex = 17
        Me.dsZUS_PPE.Text = "0,00"
        Me.dsZUS_PPE.Type = GetType(Decimal)
        Me.dsZUS_PPE.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblZUS_PPE
        '
        Me.lblZUS_PPE.BackColor = System.Drawing.Color.Transparent
        Me.lblZUS_PPE.Location = New System.Drawing.Point(24, 496)
        Me.lblZUS_PPE.Name = "lblZUS_PPE"
        Me.lblZUS_PPE.Size = New System.Drawing.Size(120, 20)
        Me.lblZUS_PPE.TabIndex = 11
        Me.lblZUS_PPE.Text = "Składka na PPE:"
        Me.lblZUS_PPE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKOD_ZAWODU
        '
        Me.dsKOD_ZAWODU.AutoCompleteItems = Nothing
        Me.dsKOD_ZAWODU.BackColor = System.Drawing.Color.White
        Me.dsKOD_ZAWODU.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOD_ZAWODU.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOD_ZAWODU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOD_ZAWODU.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsKOD_ZAWODU.DbFieldName = "KOD_ZAWODU"
        Me.dsKOD_ZAWODU.ErrorMessage = ""
        Me.dsKOD_ZAWODU.Location = New System.Drawing.Point(192, 80)
        Me.dsKOD_ZAWODU.MaxLength = 7
        Me.dsKOD_ZAWODU.Name = "dsKOD_ZAWODU"
        Me.dsKOD_ZAWODU.ReadOnly = True
        Me.dsKOD_ZAWODU.Size = New System.Drawing.Size(136, 20)
        Me.dsKOD_ZAWODU.TabIndex = 3
        Me.dsKOD_ZAWODU.Type = GetType(String)
        '
        'lblKOD_ZAWODU
        '
        Me.lblKOD_ZAWODU.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD_ZAWODU.Location = New System.Drawing.Point(56, 80)
        Me.lblKOD_ZAWODU.Name = "lblKOD_ZAWODU"
        Me.lblKOD_ZAWODU.Size = New System.Drawing.Size(120, 20)
        Me.lblKOD_ZAWODU.TabIndex = 14
        Me.lblKOD_ZAWODU.Text = "Kod zawodu:"
        Me.lblKOD_ZAWODU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZUS_IDENTYFIKATOR
        '
        Me.dsZUS_IDENTYFIKATOR.BackColor = System.Drawing.Color.White
        Me.dsZUS_IDENTYFIKATOR.DbFieldName = "ZUS_IDENTYFIKATOR"
        Me.dsZUS_IDENTYFIKATOR.DefaultValue = "0"
        Me.dsZUS_IDENTYFIKATOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZUS_IDENTYFIKATOR.EditMode = False
        Me.dsZUS_IDENTYFIKATOR.ErrorMessage = ""
        Me.dsZUS_IDENTYFIKATOR.Location = New System.Drawing.Point(192, 48)
        Me.dsZUS_IDENTYFIKATOR.MaxLength = 1
        Me.dsZUS_IDENTYFIKATOR.Modified = False
        Me.dsZUS_IDENTYFIKATOR.Name = "dsZUS_IDENTYFIKATOR"
        Me.dsZUS_IDENTYFIKATOR.Required = True
        Me.dsZUS_IDENTYFIKATOR.Size = New System.Drawing.Size(134, 21)
        Me.dsZUS_IDENTYFIKATOR.TabIndex = 2
        Me.dsZUS_IDENTYFIKATOR.Type = GetType(String)
        Me.dsZUS_IDENTYFIKATOR.Value = Nothing
        '
        'lblZUS_IDENTYFIKATOR
        '
        Me.lblZUS_IDENTYFIKATOR.BackColor = System.Drawing.Color.Transparent
        Me.lblZUS_IDENTYFIKATOR.Location = New System.Drawing.Point(56, 48)
        Me.lblZUS_IDENTYFIKATOR.Name = "lblZUS_IDENTYFIKATOR"
        Me.lblZUS_IDENTYFIKATOR.Size = New System.Drawing.Size(120, 20)
        Me.lblZUS_IDENTYFIKATOR.TabIndex = 16
        Me.lblZUS_IDENTYFIKATOR.Text = "Identyfikator ZUS:"
        Me.lblZUS_IDENTYFIKATOR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZGLOS_SPOL
        '
        Me.dsZGLOS_SPOL.BackColor = System.Drawing.Color.White
        Me.dsZGLOS_SPOL.DbFieldName = "ZGLOS_SPOL"
        Me.dsZGLOS_SPOL.DefaultValue = "1"
        Me.dsZGLOS_SPOL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZGLOS_SPOL.EditMode = False
        Me.dsZGLOS_SPOL.ErrorMessage = ""
        Me.dsZGLOS_SPOL.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsZGLOS_SPOL.Location = New System.Drawing.Point(192, 144)
        Me.dsZGLOS_SPOL.MaxLength = 3
        Me.dsZGLOS_SPOL.Modified = False
        Me.dsZGLOS_SPOL.Name = "dsZGLOS_SPOL"
        Me.dsZGLOS_SPOL.Size = New System.Drawing.Size(55, 21)
        Me.dsZGLOS_SPOL.TabIndex = 4
        Me.dsZGLOS_SPOL.Type = GetType(Boolean)
        Me.dsZGLOS_SPOL.Value = True
        '
        'lblZGLOS_SPOL
        '
        Me.lblZGLOS_SPOL.BackColor = System.Drawing.Color.Transparent
        Me.lblZGLOS_SPOL.Location = New System.Drawing.Point(48, 144)
        Me.lblZGLOS_SPOL.Name = "lblZGLOS_SPOL"
        Me.lblZGLOS_SPOL.Size = New System.Drawing.Size(120, 20)
        Me.lblZGLOS_SPOL.TabIndex = 2
        Me.lblZGLOS_SPOL.Text = "- społ. i zdrow.:"
        Me.lblZGLOS_SPOL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZGLOS_ZDROW
        '
        Me.dsZGLOS_ZDROW.BackColor = System.Drawing.Color.White
        Me.dsZGLOS_ZDROW.DbFieldName = "ZGLOS_ZDROW"
        Me.dsZGLOS_ZDROW.DefaultValue = "0"
        Me.dsZGLOS_ZDROW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZGLOS_ZDROW.EditMode = False
        Me.dsZGLOS_ZDROW.ErrorMessage = ""
        Me.dsZGLOS_ZDROW.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsZGLOS_ZDROW.Location = New System.Drawing.Point(424, 144)
        Me.dsZGLOS_ZDROW.MaxLength = 3
        Me.dsZGLOS_ZDROW.Modified = False
        Me.dsZGLOS_ZDROW.Name = "dsZGLOS_ZDROW"
        Me.dsZGLOS_ZDROW.Size = New System.Drawing.Size(55, 21)
        Me.dsZGLOS_ZDROW.TabIndex = 5
        Me.dsZGLOS_ZDROW.Type = GetType(Boolean)
        Me.dsZGLOS_ZDROW.Value = False
        '
        'lblZGLOS_ZDROW
        '
        Me.lblZGLOS_ZDROW.BackColor = System.Drawing.Color.Transparent
        Me.lblZGLOS_ZDROW.Location = New System.Drawing.Point(280, 144)
        Me.lblZGLOS_ZDROW.Name = "lblZGLOS_ZDROW"
        Me.lblZGLOS_ZDROW.Size = New System.Drawing.Size(120, 20)
        Me.lblZGLOS_ZDROW.TabIndex = 3
        Me.lblZGLOS_ZDROW.Text = "- tylko zdrowotnego:"
        Me.lblZGLOS_ZDROW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsUbezpSpol_DATAOBOW
        '
        Me.dsUbezpSpol_DATAOBOW.AutoCompleteItems = Nothing
        Me.dsUbezpSpol_DATAOBOW.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_DATAOBOW.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUbezpSpol_DATAOBOW.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUbezpSpol_DATAOBOW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUbezpSpol_DATAOBOW.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUbezpSpol_DATAOBOW.DbFieldName = "UbezpSpol_DATAOBOW"
        Me.dsUbezpSpol_DATAOBOW.ErrorMessage = ""
        Me.dsUbezpSpol_DATAOBOW.Location = New System.Drawing.Point(280, 208)
        Me.dsUbezpSpol_DATAOBOW.MaxLength = 10
        Me.dsUbezpSpol_DATAOBOW.Name = "dsUbezpSpol_DATAOBOW"
        Me.dsUbezpSpol_DATAOBOW.ReadOnly = True
        Me.dsUbezpSpol_DATAOBOW.Size = New System.Drawing.Size(110, 20)
        Me.dsUbezpSpol_DATAOBOW.TabIndex = 7
        Me.dsUbezpSpol_DATAOBOW.Type = GetType(System.DateTime)
        Me.dsUbezpSpol_DATAOBOW.Value = Nothing
        '
        'lblUbezpSpol_DATAOBOW
        '
        Me.lblUbezpSpol_DATAOBOW.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_DATAOBOW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUbezpSpol_DATAOBOW.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblUbezpSpol_DATAOBOW.Location = New System.Drawing.Point(264, 184)
        Me.lblUbezpSpol_DATAOBOW.Name = "lblUbezpSpol_DATAOBOW"
        Me.lblUbezpSpol_DATAOBOW.Size = New System.Drawing.Size(144, 20)
        Me.lblUbezpSpol_DATAOBOW.TabIndex = 4
        Me.lblUbezpSpol_DATAOBOW.Text = "Data powstania obowiązku:"
        Me.lblUbezpSpol_DATAOBOW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsUbezpSpol_EMER
        '
        Me.dsUbezpSpol_EMER.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_EMER.DbFieldName = "UbezpSpol_EMER"
        Me.dsUbezpSpol_EMER.DefaultValue = "0"
        Me.dsUbezpSpol_EMER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_EMER.EditMode = False
        Me.dsUbezpSpol_EMER.ErrorMessage = ""
        Me.dsUbezpSpol_EMER.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpol_EMER.Location = New System.Drawing.Point(192, 208)
        Me.dsUbezpSpol_EMER.MaxLength = 3
        Me.dsUbezpSpol_EMER.Modified = False
        Me.dsUbezpSpol_EMER.Name = "dsUbezpSpol_EMER"
        Me.dsUbezpSpol_EMER.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_EMER.TabIndex = 6
        Me.dsUbezpSpol_EMER.Type = GetType(Boolean)
        Me.dsUbezpSpol_EMER.Value = False
        '
        'lblUbezpSpol_EMER
        '
        Me.lblUbezpSpol_EMER.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_EMER.Location = New System.Drawing.Point(48, 208)
        Me.lblUbezpSpol_EMER.Name = "lblUbezpSpol_EMER"
        Me.lblUbezpSpol_EMER.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_EMER.TabIndex = 5
        Me.lblUbezpSpol_EMER.Text = "Ubezp. emerytalne:"
        Me.lblUbezpSpol_EMER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpol_RENT
        '
        Me.dsUbezpSpol_RENT.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_RENT.DbFieldName = "UbezpSpol_RENT"
        Me.dsUbezpSpol_RENT.DefaultValue = "1"
        Me.dsUbezpSpol_RENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_RENT.EditMode = False
        Me.dsUbezpSpol_RENT.ErrorMessage = ""
        Me.dsUbezpSpol_RENT.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpol_RENT.Location = New System.Drawing.Point(192, 240)
        Me.dsUbezpSpol_RENT.MaxLength = 3
        Me.dsUbezpSpol_RENT.Modified = False
        Me.dsUbezpSpol_RENT.Name = "dsUbezpSpol_RENT"
        Me.dsUbezpSpol_RENT.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_RENT.TabIndex = 9
        Me.dsUbezpSpol_RENT.Type = GetType(Boolean)
        Me.dsUbezpSpol_RENT.Value = False
        '
        'lblUbezpSpol_RENT
        '
        Me.lblUbezpSpol_RENT.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_RENT.Location = New System.Drawing.Point(48, 240)
        Me.lblUbezpSpol_RENT.Name = "lblUbezpSpol_RENT"
        Me.lblUbezpSpol_RENT.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_RENT.TabIndex = 6
        Me.lblUbezpSpol_RENT.Text = "Ubezp. rentowe:"
        Me.lblUbezpSpol_RENT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpol_CHOR
        '
        Me.dsUbezpSpol_CHOR.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_CHOR.DbFieldName = "UbezpSpol_CHOR"
        Me.dsUbezpSpol_CHOR.DefaultValue = "1"
        Me.dsUbezpSpol_CHOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_CHOR.EditMode = False
        Me.dsUbezpSpol_CHOR.ErrorMessage = ""
        Me.dsUbezpSpol_CHOR.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpol_CHOR.Location = New System.Drawing.Point(192, 272)
        Me.dsUbezpSpol_CHOR.MaxLength = 3
        Me.dsUbezpSpol_CHOR.Modified = False
        Me.dsUbezpSpol_CHOR.Name = "dsUbezpSpol_CHOR"
        Me.dsUbezpSpol_CHOR.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_CHOR.TabIndex = 11
        Me.dsUbezpSpol_CHOR.Type = GetType(Boolean)
        Me.dsUbezpSpol_CHOR.Value = False
        '
        'lblUbezpSpol_CHOR
        '
        Me.lblUbezpSpol_CHOR.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_CHOR.Location = New System.Drawing.Point(48, 272)
        Me.lblUbezpSpol_CHOR.Name = "lblUbezpSpol_CHOR"
        Me.lblUbezpSpol_CHOR.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_CHOR.TabIndex = 7
        Me.lblUbezpSpol_CHOR.Text = "Ubezp. chorobowe:"
        Me.lblUbezpSpol_CHOR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpol_WYPAD
        '
        Me.dsUbezpSpol_WYPAD.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_WYPAD.DbFieldName = "UbezpSpol_WYPAD"
        Me.dsUbezpSpol_WYPAD.DefaultValue = "1"
        Me.dsUbezpSpol_WYPAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_WYPAD.EditMode = False
        Me.dsUbezpSpol_WYPAD.ErrorMessage = ""
        Me.dsUbezpSpol_WYPAD.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpol_WYPAD.Location = New System.Drawing.Point(192, 304)
        Me.dsUbezpSpol_WYPAD.MaxLength = 3
        Me.dsUbezpSpol_WYPAD.Modified = False
        Me.dsUbezpSpol_WYPAD.Name = "dsUbezpSpol_WYPAD"
        Me.dsUbezpSpol_WYPAD.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_WYPAD.TabIndex = 13
        Me.dsUbezpSpol_WYPAD.Type = GetType(Boolean)
        Me.dsUbezpSpol_WYPAD.Value = False
        '
        'lblUbezpSpol_WYPAD
        '
        Me.lblUbezpSpol_WYPAD.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_WYPAD.Location = New System.Drawing.Point(48, 304)
        Me.lblUbezpSpol_WYPAD.Name = "lblUbezpSpol_WYPAD"
        Me.lblUbezpSpol_WYPAD.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_WYPAD.TabIndex = 8
        Me.lblUbezpSpol_WYPAD.Text = "Ubezp. wypadkowe:"
        Me.lblUbezpSpol_WYPAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpZdrow_DATAOBOW
        '
        Me.dsUbezpZdrow_DATAOBOW.AutoCompleteItems = Nothing
        Me.dsUbezpZdrow_DATAOBOW.BackColor = System.Drawing.Color.White
        Me.dsUbezpZdrow_DATAOBOW.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUbezpZdrow_DATAOBOW.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUbezpZdrow_DATAOBOW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUbezpZdrow_DATAOBOW.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUbezpZdrow_DATAOBOW.DbFieldName = "UbezpZdrow_DATAOBOW"
        Me.dsUbezpZdrow_DATAOBOW.ErrorMessage = ""
        Me.dsUbezpZdrow_DATAOBOW.Location = New System.Drawing.Point(280, 452)
        Me.dsUbezpZdrow_DATAOBOW.MaxLength = 10
        Me.dsUbezpZdrow_DATAOBOW.Name = "dsUbezpZdrow_DATAOBOW"
        Me.dsUbezpZdrow_DATAOBOW.ReadOnly = True
        Me.dsUbezpZdrow_DATAOBOW.Size = New System.Drawing.Size(110, 20)
        Me.dsUbezpZdrow_DATAOBOW.TabIndex = 19
        Me.dsUbezpZdrow_DATAOBOW.Type = GetType(System.DateTime)
        Me.dsUbezpZdrow_DATAOBOW.Value = Nothing
        '
        'lblUbezpZdrow_DATAOBOW
        '
        Me.lblUbezpZdrow_DATAOBOW.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpZdrow_DATAOBOW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUbezpZdrow_DATAOBOW.Location = New System.Drawing.Point(40, 426)
        Me.lblUbezpZdrow_DATAOBOW.Name = "lblUbezpZdrow_DATAOBOW"
        Me.lblUbezpZdrow_DATAOBOW.Size = New System.Drawing.Size(160, 20)
        Me.lblUbezpZdrow_DATAOBOW.TabIndex = 9
        Me.lblUbezpZdrow_DATAOBOW.Text = "Ubezpieczenie zdrowotne:"
        Me.lblUbezpZdrow_DATAOBOW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpol_EMER_F
        '
        Me.dsUbezpSpol_EMER_F.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_EMER_F.DbFieldName = "UbezpSpol_EMER_F"
        Me.dsUbezpSpol_EMER_F.DefaultValue = "0"
        Me.dsUbezpSpol_EMER_F.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_EMER_F.EditMode = False
        Me.dsUbezpSpol_EMER_F.ErrorMessage = ""
        Me.dsUbezpSpol_EMER_F.Location = New System.Drawing.Point(424, 208)
        Me.dsUbezpSpol_EMER_F.MaxLength = 6
        Me.dsUbezpSpol_EMER_F.Modified = False
        Me.dsUbezpSpol_EMER_F.Name = "dsUbezpSpol_EMER_F"
        Me.dsUbezpSpol_EMER_F.Required = True
        Me.dsUbezpSpol_EMER_F.Size = New System.Drawing.Size(296, 21)
        Me.dsUbezpSpol_EMER_F.TabIndex = 8
        Me.dsUbezpSpol_EMER_F.Type = GetType(String)
        Me.dsUbezpSpol_EMER_F.Value = Nothing
        '
        'lblUbezpSpol_EMER_F
        '
        Me.lblUbezpSpol_EMER_F.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_EMER_F.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUbezpSpol_EMER_F.ForeColor = System.Drawing.Color.DarkGray
        Me.lblUbezpSpol_EMER_F.Location = New System.Drawing.Point(424, 184)
        Me.lblUbezpSpol_EMER_F.Name = "lblUbezpSpol_EMER_F"
        Me.lblUbezpSpol_EMER_F.Size = New System.Drawing.Size(168, 20)
        Me.lblUbezpSpol_EMER_F.TabIndex = 10
        Me.lblUbezpSpol_EMER_F.Text = "Finansowanie:"
        Me.lblUbezpSpol_EMER_F.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dsUbezpSpol_RENT_F
        '
        Me.dsUbezpSpol_RENT_F.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_RENT_F.DbFieldName = "UbezpSpol_RENT_F"
        Me.dsUbezpSpol_RENT_F.DefaultValue = "0"
        Me.dsUbezpSpol_RENT_F.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_RENT_F.EditMode = False
        Me.dsUbezpSpol_RENT_F.ErrorMessage = ""
        Me.dsUbezpSpol_RENT_F.Location = New System.Drawing.Point(424, 240)
        Me.dsUbezpSpol_RENT_F.MaxLength = 6
        Me.dsUbezpSpol_RENT_F.Modified = False
        Me.dsUbezpSpol_RENT_F.Name = "dsUbezpSpol_RENT_F"
        Me.dsUbezpSpol_RENT_F.Required = True
        Me.dsUbezpSpol_RENT_F.Size = New System.Drawing.Size(296, 21)
        Me.dsUbezpSpol_RENT_F.TabIndex = 10
        Me.dsUbezpSpol_RENT_F.Type = GetType(String)
        Me.dsUbezpSpol_RENT_F.Value = Nothing
        '
        'dsUbezpSpol_CHOR_F
        '
        Me.dsUbezpSpol_CHOR_F.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_CHOR_F.DbFieldName = "UbezpSpol_CHOR_F"
        Me.dsUbezpSpol_CHOR_F.DefaultValue = "0"
        Me.dsUbezpSpol_CHOR_F.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_CHOR_F.EditMode = False
        Me.dsUbezpSpol_CHOR_F.ErrorMessage = ""
        Me.dsUbezpSpol_CHOR_F.Location = New System.Drawing.Point(424, 272)
        Me.dsUbezpSpol_CHOR_F.MaxLength = 6
        Me.dsUbezpSpol_CHOR_F.Modified = False
        Me.dsUbezpSpol_CHOR_F.Name = "dsUbezpSpol_CHOR_F"
        Me.dsUbezpSpol_CHOR_F.Required = True
        Me.dsUbezpSpol_CHOR_F.Size = New System.Drawing.Size(296, 21)
        Me.dsUbezpSpol_CHOR_F.TabIndex = 12
        Me.dsUbezpSpol_CHOR_F.Type = GetType(String)
        Me.dsUbezpSpol_CHOR_F.Value = Nothing
        '
        'dsUbezpSpol_WYPAD_F
        '
        Me.dsUbezpSpol_WYPAD_F.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_WYPAD_F.DbFieldName = "UbezpSpol_WYPAD_F"
        Me.dsUbezpSpol_WYPAD_F.DefaultValue = "0"
        Me.dsUbezpSpol_WYPAD_F.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_WYPAD_F.EditMode = False
        Me.dsUbezpSpol_WYPAD_F.ErrorMessage = ""
        Me.dsUbezpSpol_WYPAD_F.Location = New System.Drawing.Point(424, 304)
        Me.dsUbezpSpol_WYPAD_F.MaxLength = 6
        Me.dsUbezpSpol_WYPAD_F.Modified = False
        Me.dsUbezpSpol_WYPAD_F.Name = "dsUbezpSpol_WYPAD_F"
        Me.dsUbezpSpol_WYPAD_F.Required = True
        Me.dsUbezpSpol_WYPAD_F.Size = New System.Drawing.Size(296, 21)
        Me.dsUbezpSpol_WYPAD_F.TabIndex = 14
        Me.dsUbezpSpol_WYPAD_F.Type = GetType(String)
        Me.dsUbezpSpol_WYPAD_F.Value = Nothing
        '
        'dsUbezpSpolDobr_EMER
        '
        Me.dsUbezpSpolDobr_EMER.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpolDobr_EMER.DbFieldName = "UbezpSpolDobr_EMER"
        Me.dsUbezpSpolDobr_EMER.DefaultValue = "0"
        Me.dsUbezpSpolDobr_EMER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpolDobr_EMER.EditMode = False
        Me.dsUbezpSpolDobr_EMER.ErrorMessage = ""
        Me.dsUbezpSpolDobr_EMER.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpolDobr_EMER.Location = New System.Drawing.Point(152, 40)
        Me.dsUbezpSpolDobr_EMER.MaxLength = 3
        Me.dsUbezpSpolDobr_EMER.Modified = False
        Me.dsUbezpSpolDobr_EMER.Name = "dsUbezpSpolDobr_EMER"
        Me.dsUbezpSpolDobr_EMER.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpolDobr_EMER.TabIndex = 1
        Me.dsUbezpSpolDobr_EMER.Type = GetType(Boolean)
        Me.dsUbezpSpolDobr_EMER.Value = False
        '
        'lblUbezpSpolDobr_EMER
        '
        Me.lblUbezpSpolDobr_EMER.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpolDobr_EMER.Location = New System.Drawing.Point(24, 40)
        Me.lblUbezpSpolDobr_EMER.Name = "lblUbezpSpolDobr_EMER"
        Me.lblUbezpSpolDobr_EMER.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpolDobr_EMER.TabIndex = 2
        Me.lblUbezpSpolDobr_EMER.Text = "Ubezp. emerytalne:"
        Me.lblUbezpSpolDobr_EMER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpolDobr_RENT
        '
        Me.dsUbezpSpolDobr_RENT.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpolDobr_RENT.DbFieldName = "UbezpSpolDobr_RENT"
        Me.dsUbezpSpolDobr_RENT.DefaultValue = "0"
        Me.dsUbezpSpolDobr_RENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpolDobr_RENT.EditMode = False
        Me.dsUbezpSpolDobr_RENT.ErrorMessage = ""
        Me.dsUbezpSpolDobr_RENT.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpolDobr_RENT.Location = New System.Drawing.Point(152, 72)
        Me.dsUbezpSpolDobr_RENT.MaxLength = 3
        Me.dsUbezpSpolDobr_RENT.Modified = False
        Me.dsUbezpSpolDobr_RENT.Name = "dsUbezpSpolDobr_RENT"
        Me.dsUbezpSpolDobr_RENT.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpolDobr_RENT.TabIndex = 3
        Me.dsUbezpSpolDobr_RENT.Type = GetType(Boolean)
        Me.dsUbezpSpolDobr_RENT.Value = False
        '
        'lblUbezpSpolDobr_RENT
        '
        Me.lblUbezpSpolDobr_RENT.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpolDobr_RENT.Location = New System.Drawing.Point(24, 72)
        Me.lblUbezpSpolDobr_RENT.Name = "lblUbezpSpolDobr_RENT"
        Me.lblUbezpSpolDobr_RENT.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpolDobr_RENT.TabIndex = 3
        Me.lblUbezpSpolDobr_RENT.Text = "Ubezp. rentowe:"
        Me.lblUbezpSpolDobr_RENT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpolDobr_CHOR
        '
        Me.dsUbezpSpolDobr_CHOR.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpolDobr_CHOR.DbFieldName = "UbezpSpolDobr_CHOR"
        Me.dsUbezpSpolDobr_CHOR.DefaultValue = "0"
        Me.dsUbezpSpolDobr_CHOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpolDobr_CHOR.EditMode = False
        Me.dsUbezpSpolDobr_CHOR.ErrorMessage = ""
        Me.dsUbezpSpolDobr_CHOR.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpolDobr_CHOR.Location = New System.Drawing.Point(152, 104)
        Me.dsUbezpSpolDobr_CHOR.MaxLength = 3
        Me.dsUbezpSpolDobr_CHOR.Modified = False
        Me.dsUbezpSpolDobr_CHOR.Name = "dsUbezpSpolDobr_CHOR"
        Me.dsUbezpSpolDobr_CHOR.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpolDobr_CHOR.TabIndex = 5
        Me.dsUbezpSpolDobr_CHOR.Type = GetType(Boolean)
        Me.dsUbezpSpolDobr_CHOR.Value = False
        '
        'lblUbezpSpolDobr_CHOR
        '
        Me.lblUbezpSpolDobr_CHOR.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpolDobr_CHOR.Location = New System.Drawing.Point(24, 104)
        Me.lblUbezpSpolDobr_CHOR.Name = "lblUbezpSpolDobr_CHOR"
        Me.lblUbezpSpolDobr_CHOR.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpolDobr_CHOR.TabIndex = 4
        Me.lblUbezpSpolDobr_CHOR.Text = "Ubezp. chorobowe:"
        Me.lblUbezpSpolDobr_CHOR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpolDobr_EMERDATA
        '
        Me.dsUbezpSpolDobr_EMERDATA.AutoCompleteItems = Nothing
        Me.dsUbezpSpolDobr_EMERDATA.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpolDobr_EMERDATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUbezpSpolDobr_EMERDATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUbezpSpolDobr_EMERDATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUbezpSpolDobr_EMERDATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUbezpSpolDobr_EMERDATA.DbFieldName = "UbezpSpolDobr_EMERDATA"
        Me.dsUbezpSpolDobr_EMERDATA.ErrorMessage = ""
        Me.dsUbezpSpolDobr_EMERDATA.Location = New System.Drawing.Point(232, 40)
        Me.dsUbezpSpolDobr_EMERDATA.MaxLength = 10
        Me.dsUbezpSpolDobr_EMERDATA.Name = "dsUbezpSpolDobr_EMERDATA"
        Me.dsUbezpSpolDobr_EMERDATA.ReadOnly = True
        Me.dsUbezpSpolDobr_EMERDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsUbezpSpolDobr_EMERDATA.TabIndex = 2
        Me.dsUbezpSpolDobr_EMERDATA.Type = GetType(System.DateTime)
        Me.dsUbezpSpolDobr_EMERDATA.Value = Nothing
        '
        'lblUbezpSpolDobr_EMERDATA
        '
        Me.lblUbezpSpolDobr_EMERDATA.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpolDobr_EMERDATA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUbezpSpolDobr_EMERDATA.ForeColor = System.Drawing.Color.DarkGray
        Me.lblUbezpSpolDobr_EMERDATA.Location = New System.Drawing.Point(232, 8)
        Me.lblUbezpSpolDobr_EMERDATA.Name = "lblUbezpSpolDobr_EMERDATA"
        Me.lblUbezpSpolDobr_EMERDATA.Size = New System.Drawing.Size(112, 20)
        Me.lblUbezpSpolDobr_EMERDATA.TabIndex = 5
        Me.lblUbezpSpolDobr_EMERDATA.Text = "Data rozpoczęcia:"
        Me.lblUbezpSpolDobr_EMERDATA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dsUbezpSpolDobr_RENTDATA
        '
        Me.dsUbezpSpolDobr_RENTDATA.AutoCompleteItems = Nothing
        Me.dsUbezpSpolDobr_RENTDATA.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpolDobr_RENTDATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUbezpSpolDobr_RENTDATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUbezpSpolDobr_RENTDATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUbezpSpolDobr_RENTDATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUbezpSpolDobr_RENTDATA.DbFieldName = "UbezpSpolDobr_RENTDATA"
        Me.dsUbezpSpolDobr_RENTDATA.ErrorMessage = ""
        Me.dsUbezpSpolDobr_RENTDATA.Location = New System.Drawing.Point(232, 72)
        Me.dsUbezpSpolDobr_RENTDATA.MaxLength = 10
        Me.dsUbezpSpolDobr_RENTDATA.Name = "dsUbezpSpolDobr_RENTDATA"
        Me.dsUbezpSpolDobr_RENTDATA.ReadOnly = True
        Me.dsUbezpSpolDobr_RENTDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsUbezpSpolDobr_RENTDATA.TabIndex = 4
        Me.dsUbezpSpolDobr_RENTDATA.Type = GetType(System.DateTime)
        Me.dsUbezpSpolDobr_RENTDATA.Value = Nothing
        '
        'dsUbezpSpolDobr_CHORDATA
        '
        Me.dsUbezpSpolDobr_CHORDATA.AutoCompleteItems = Nothing
        Me.dsUbezpSpolDobr_CHORDATA.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpolDobr_CHORDATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUbezpSpolDobr_CHORDATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUbezpSpolDobr_CHORDATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUbezpSpolDobr_CHORDATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUbezpSpolDobr_CHORDATA.DbFieldName = "UbezpSpolDobr_CHORDATA"
        Me.dsUbezpSpolDobr_CHORDATA.ErrorMessage = ""
        Me.dsUbezpSpolDobr_CHORDATA.Location = New System.Drawing.Point(232, 104)
        Me.dsUbezpSpolDobr_CHORDATA.MaxLength = 10
        Me.dsUbezpSpolDobr_CHORDATA.Name = "dsUbezpSpolDobr_CHORDATA"
        Me.dsUbezpSpolDobr_CHORDATA.ReadOnly = True
        Me.dsUbezpSpolDobr_CHORDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsUbezpSpolDobr_CHORDATA.TabIndex = 6
        Me.dsUbezpSpolDobr_CHORDATA.Type = GetType(System.DateTime)
        Me.dsUbezpSpolDobr_CHORDATA.Value = Nothing
        '
        'dsUbezpZdrowDobr_DATAOBOW
        '
        Me.dsUbezpZdrowDobr_DATAOBOW.AutoCompleteItems = Nothing
        Me.dsUbezpZdrowDobr_DATAOBOW.BackColor = System.Drawing.Color.White
        Me.dsUbezpZdrowDobr_DATAOBOW.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUbezpZdrowDobr_DATAOBOW.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUbezpZdrowDobr_DATAOBOW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUbezpZdrowDobr_DATAOBOW.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUbezpZdrowDobr_DATAOBOW.DbFieldName = "UbezpZdrowDobr_DATAOBOW"
        Me.dsUbezpZdrowDobr_DATAOBOW.ErrorMessage = ""
        Me.dsUbezpZdrowDobr_DATAOBOW.Location = New System.Drawing.Point(232, 136)
        Me.dsUbezpZdrowDobr_DATAOBOW.MaxLength = 10
        Me.dsUbezpZdrowDobr_DATAOBOW.Name = "dsUbezpZdrowDobr_DATAOBOW"
        Me.dsUbezpZdrowDobr_DATAOBOW.ReadOnly = True
        Me.dsUbezpZdrowDobr_DATAOBOW.Size = New System.Drawing.Size(110, 20)
        Me.dsUbezpZdrowDobr_DATAOBOW.TabIndex = 7
        Me.dsUbezpZdrowDobr_DATAOBOW.Type = GetType(System.DateTime)
        Me.dsUbezpZdrowDobr_DATAOBOW.Value = Nothing
        '
        'lblUbezpZdrowDobr_DATAOBOW
        '
        Me.lblUbezpZdrowDobr_DATAOBOW.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpZdrowDobr_DATAOBOW.Location = New System.Drawing.Point(24, 136)
        Me.lblUbezpZdrowDobr_DATAOBOW.Name = "lblUbezpZdrowDobr_DATAOBOW"
        Me.lblUbezpZdrowDobr_DATAOBOW.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpZdrowDobr_DATAOBOW.TabIndex = 8
        Me.lblUbezpZdrowDobr_DATAOBOW.Text = "Ubezp. zdrowotne:"
        Me.lblUbezpZdrowDobr_DATAOBOW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpZdrowDobr_SKLADKA
        '
        Me.dsUbezpZdrowDobr_SKLADKA.AutoCompleteItems = Nothing
        Me.dsUbezpZdrowDobr_SKLADKA.BackColor = System.Drawing.Color.White
        Me.dsUbezpZdrowDobr_SKLADKA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUbezpZdrowDobr_SKLADKA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUbezpZdrowDobr_SKLADKA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUbezpZdrowDobr_SKLADKA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUbezpZdrowDobr_SKLADKA.DbFieldName = "UbezpZdrowDobr_SKLADKA"
        Me.dsUbezpZdrowDobr_SKLADKA.ErrorMessage = ""
        Me.dsUbezpZdrowDobr_SKLADKA.Location = New System.Drawing.Point(456, 136)
        Me.dsUbezpZdrowDobr_SKLADKA.MaxLength = 15
        Me.dsUbezpZdrowDobr_SKLADKA.Name = "dsUbezpZdrowDobr_SKLADKA"
        Me.dsUbezpZdrowDobr_SKLADKA.ReadOnly = True
        Me.dsUbezpZdrowDobr_SKLADKA.Size = New System.Drawing.Size(120, 20)
        Me.dsUbezpZdrowDobr_SKLADKA.TabIndex = 8
        Me.dsUbezpZdrowDobr_SKLADKA.Text = "0,00"
        Me.dsUbezpZdrowDobr_SKLADKA.Type = GetType(Decimal)
        Me.dsUbezpZdrowDobr_SKLADKA.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblUbezpZdrowDobr_SKLADKA
        '
        Me.lblUbezpZdrowDobr_SKLADKA.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpZdrowDobr_SKLADKA.Location = New System.Drawing.Point(360, 136)
        Me.lblUbezpZdrowDobr_SKLADKA.Name = "lblUbezpZdrowDobr_SKLADKA"
        Me.lblUbezpZdrowDobr_SKLADKA.Size = New System.Drawing.Size(96, 20)
        Me.lblUbezpZdrowDobr_SKLADKA.TabIndex = 9
        Me.lblUbezpZdrowDobr_SKLADKA.Text = "Kwota 1 składki:"
        Me.lblUbezpZdrowDobr_SKLADKA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsGORNICZY_KOD
        '
        Me.dsGORNICZY_KOD.AutoCompleteItems = Nothing
        Me.dsGORNICZY_KOD.BackColor = System.Drawing.Color.White
        Me.dsGORNICZY_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGORNICZY_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGORNICZY_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGORNICZY_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGORNICZY_KOD.DbFieldName = "GORNICZY_KOD"
        Me.dsGORNICZY_KOD.ErrorMessage = ""
        Me.dsGORNICZY_KOD.Location = New System.Drawing.Point(224, 40)
        Me.dsGORNICZY_KOD.MaxLength = 6
        Me.dsGORNICZY_KOD.Name = "dsGORNICZY_KOD"
        Me.dsGORNICZY_KOD.ReadOnly = True
        Me.dsGORNICZY_KOD.Size = New System.Drawing.Size(110, 20)
        Me.dsGORNICZY_KOD.TabIndex = 1
        Me.dsGORNICZY_KOD.Type = GetType(String)
        '
        'lblGORNICZY_KOD
        '
        Me.lblGORNICZY_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblGORNICZY_KOD.Location = New System.Drawing.Point(24, 40)
        Me.lblGORNICZY_KOD.Name = "lblGORNICZY_KOD"
        Me.lblGORNICZY_KOD.Size = New System.Drawing.Size(120, 20)
        Me.lblGORNICZY_KOD.TabIndex = 2
        Me.lblGORNICZY_KOD.Text = "Kod:"
        Me.lblGORNICZY_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGORNICZY_OD
        '
        Me.dsGORNICZY_OD.AutoCompleteItems = Nothing
        Me.dsGORNICZY_OD.BackColor = System.Drawing.Color.White
        Me.dsGORNICZY_OD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGORNICZY_OD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGORNICZY_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGORNICZY_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGORNICZY_OD.DbFieldName = "GORNICZY_OD"
        Me.dsGORNICZY_OD.ErrorMessage = ""
        Me.dsGORNICZY_OD.Location = New System.Drawing.Point(224, 72)
        Me.dsGORNICZY_OD.MaxLength = 10
        Me.dsGORNICZY_OD.Name = "dsGORNICZY_OD"
        Me.dsGORNICZY_OD.ReadOnly = True
        Me.dsGORNICZY_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsGORNICZY_OD.TabIndex = 2
        Me.dsGORNICZY_OD.Type = GetType(System.DateTime)
        Me.dsGORNICZY_OD.Value = Nothing
        '
        'lblGORNICZY_OD
        '
        Me.lblGORNICZY_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblGORNICZY_OD.Location = New System.Drawing.Point(24, 72)
        Me.lblGORNICZY_OD.Name = "lblGORNICZY_OD"
        Me.lblGORNICZY_OD.Size = New System.Drawing.Size(120, 20)
        Me.lblGORNICZY_OD.TabIndex = 3
        Me.lblGORNICZY_OD.Text = "Okres od:"
        Me.lblGORNICZY_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGORNICZY_DO
        '
        Me.dsGORNICZY_DO.AutoCompleteItems = Nothing
        Me.dsGORNICZY_DO.BackColor = System.Drawing.Color.White
        Me.dsGORNICZY_DO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGORNICZY_DO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGORNICZY_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGORNICZY_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGORNICZY_DO.DbFieldName = "GORNICZY_DO"
        Me.dsGORNICZY_DO.ErrorMessage = ""
        Me.dsGORNICZY_DO.Location = New System.Drawing.Point(424, 72)
        Me.dsGORNICZY_DO.MaxLength = 10
        Me.dsGORNICZY_DO.Name = "dsGORNICZY_DO"
        Me.dsGORNICZY_DO.ReadOnly = True
        Me.dsGORNICZY_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsGORNICZY_DO.TabIndex = 3
        Me.dsGORNICZY_DO.Type = GetType(System.DateTime)
        Me.dsGORNICZY_DO.Value = Nothing
        '
        'lblGORNICZY_DO
        '
        Me.lblGORNICZY_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblGORNICZY_DO.Location = New System.Drawing.Point(296, 72)
        Me.lblGORNICZY_DO.Name = "lblGORNICZY_DO"
        Me.lblGORNICZY_DO.Size = New System.Drawing.Size(120, 20)
        Me.lblGORNICZY_DO.TabIndex = 4
        Me.lblGORNICZY_DO.Text = "okres do:"
        Me.lblGORNICZY_DO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsPracaSpec_KOD
        '
        Me.dsPracaSpec_KOD.AutoCompleteItems = Nothing
        Me.dsPracaSpec_KOD.BackColor = System.Drawing.Color.White
        Me.dsPracaSpec_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPracaSpec_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPracaSpec_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPracaSpec_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPracaSpec_KOD.DbFieldName = "PracaSpec_KOD"
        Me.dsPracaSpec_KOD.ErrorMessage = ""
        Me.dsPracaSpec_KOD.Location = New System.Drawing.Point(224, 136)
        Me.dsPracaSpec_KOD.MaxLength = 9
        Me.dsPracaSpec_KOD.Name = "dsPracaSpec_KOD"
        Me.dsPracaSpec_KOD.ReadOnly = True
        Me.dsPracaSpec_KOD.Size = New System.Drawing.Size(110, 20)
        Me.dsPracaSpec_KOD.TabIndex = 4
        Me.dsPracaSpec_KOD.Type = GetType(String)
        '
        'lblPracaSpec_KOD
        '
        Me.lblPracaSpec_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblPracaSpec_KOD.Location = New System.Drawing.Point(24, 136)
        Me.lblPracaSpec_KOD.Name = "lblPracaSpec_KOD"
        Me.lblPracaSpec_KOD.Size = New System.Drawing.Size(120, 20)
        Me.lblPracaSpec_KOD.TabIndex = 5
        Me.lblPracaSpec_KOD.Text = "Kod:"
        Me.lblPracaSpec_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPracaSpec_OD
        '
        Me.dsPracaSpec_OD.AutoCompleteItems = Nothing
        Me.dsPracaSpec_OD.BackColor = System.Drawing.Color.White
        Me.dsPracaSpec_OD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPracaSpec_OD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPracaSpec_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPracaSpec_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPracaSpec_OD.DbFieldName = "PracaSpec_OD"
        Me.dsPracaSpec_OD.ErrorMessage = ""
        Me.dsPracaSpec_OD.Location = New System.Drawing.Point(224, 168)
        Me.dsPracaSpec_OD.MaxLength = 10
        Me.dsPracaSpec_OD.Name = "dsPracaSpec_OD"
        Me.dsPracaSpec_OD.ReadOnly = True
        Me.dsPracaSpec_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsPracaSpec_OD.TabIndex = 5
        Me.dsPracaSpec_OD.Type = GetType(System.DateTime)
        Me.dsPracaSpec_OD.Value = Nothing
        '
        'lblPracaSpec_OD
        '
        Me.lblPracaSpec_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblPracaSpec_OD.Location = New System.Drawing.Point(24, 168)
        Me.lblPracaSpec_OD.Name = "lblPracaSpec_OD"
        Me.lblPracaSpec_OD.Size = New System.Drawing.Size(120, 20)
        Me.lblPracaSpec_OD.TabIndex = 6
        Me.lblPracaSpec_OD.Text = "Okres od:"
        Me.lblPracaSpec_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPracaSpec_DO
        '
        Me.dsPracaSpec_DO.AutoCompleteItems = Nothing
        Me.dsPracaSpec_DO.BackColor = System.Drawing.Color.White
        Me.dsPracaSpec_DO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPracaSpec_DO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPracaSpec_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPracaSpec_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPracaSpec_DO.DbFieldName = "PracaSpec_DO"
        Me.dsPracaSpec_DO.ErrorMessage = ""
        Me.dsPracaSpec_DO.Location = New System.Drawing.Point(424, 168)
        Me.dsPracaSpec_DO.MaxLength = 10
        Me.dsPracaSpec_DO.Name = "dsPracaSpec_DO"
        Me.dsPracaSpec_DO.ReadOnly = True
        Me.dsPracaSpec_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsPracaSpec_DO.TabIndex = 6
        Me.dsPracaSpec_DO.Type = GetType(System.DateTime)
        Me.dsPracaSpec_DO.Value = Nothing
        '
        'lblPracaSpec_DO
        '
        Me.lblPracaSpec_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblPracaSpec_DO.Location = New System.Drawing.Point(296, 168)
        Me.lblPracaSpec_DO.Name = "lblPracaSpec_DO"
        Me.lblPracaSpec_DO.Size = New System.Drawing.Size(120, 20)
        Me.lblPracaSpec_DO.TabIndex = 7
        Me.lblPracaSpec_DO.Text = "okres do:"
        Me.lblPracaSpec_DO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsWYREJ_UBSPOL
        '
        Me.dsWYREJ_UBSPOL.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_UBSPOL.DbFieldName = "WYREJ_UBSPOL"
        Me.dsWYREJ_UBSPOL.DefaultValue = "0"
        Me.dsWYREJ_UBSPOL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYREJ_UBSPOL.EditMode = False
        Me.dsWYREJ_UBSPOL.ErrorMessage = ""
        Me.dsWYREJ_UBSPOL.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWYREJ_UBSPOL.Location = New System.Drawing.Point(224, 16)
        Me.dsWYREJ_UBSPOL.MaxLength = 3
        Me.dsWYREJ_UBSPOL.Modified = False
        Me.dsWYREJ_UBSPOL.Name = "dsWYREJ_UBSPOL"
        Me.dsWYREJ_UBSPOL.Size = New System.Drawing.Size(55, 21)
        Me.dsWYREJ_UBSPOL.TabIndex = 1
        Me.dsWYREJ_UBSPOL.Type = GetType(Boolean)
        Me.dsWYREJ_UBSPOL.Value = False
        '
        'lblWYREJ_UBSPOL
        '
        Me.lblWYREJ_UBSPOL.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_UBSPOL.Location = New System.Drawing.Point(10, 10)
        Me.lblWYREJ_UBSPOL.Name = "lblWYREJ_UBSPOL"
        Me.lblWYREJ_UBSPOL.Size = New System.Drawing.Size(198, 20)
        Me.lblWYREJ_UBSPOL.TabIndex = 2
        Me.lblWYREJ_UBSPOL.Text = "Wyrejestruj z ubezp. społecznego:"
        Me.lblWYREJ_UBSPOL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsWYREJ_UBZDROW
        '
        Me.dsWYREJ_UBZDROW.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_UBZDROW.DbFieldName = "WYREJ_UBZDROW"
        Me.dsWYREJ_UBZDROW.DefaultValue = "0"
        Me.dsWYREJ_UBZDROW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYREJ_UBZDROW.EditMode = False
        Me.dsWYREJ_UBZDROW.ErrorMessage = ""
        Me.dsWYREJ_UBZDROW.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWYREJ_UBZDROW.Location = New System.Drawing.Point(224, 48)
        Me.dsWYREJ_UBZDROW.MaxLength = 3
        Me.dsWYREJ_UBZDROW.Modified = False
        Me.dsWYREJ_UBZDROW.Name = "dsWYREJ_UBZDROW"
        Me.dsWYREJ_UBZDROW.Size = New System.Drawing.Size(55, 21)
        Me.dsWYREJ_UBZDROW.TabIndex = 2
        Me.dsWYREJ_UBZDROW.Type = GetType(Boolean)
        Me.dsWYREJ_UBZDROW.Value = False
        '
        'lblWYREJ_UBZDROW
        '
        Me.lblWYREJ_UBZDROW.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_UBZDROW.Location = New System.Drawing.Point(10, 48)
        Me.lblWYREJ_UBZDROW.Name = "lblWYREJ_UBZDROW"
        Me.lblWYREJ_UBZDROW.Size = New System.Drawing.Size(198, 20)
        Me.lblWYREJ_UBZDROW.TabIndex = 3
        Me.lblWYREJ_UBZDROW.Text = "Wyrejestruj z ubezp. zdrowotnego:"
        Me.lblWYREJ_UBZDROW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsWYREJ_EMER
        '
        Me.dsWYREJ_EMER.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_EMER.DbFieldName = "WYREJ_EMER"
        Me.dsWYREJ_EMER.DefaultValue = "0"
        Me.dsWYREJ_EMER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYREJ_EMER.EditMode = False
        Me.dsWYREJ_EMER.ErrorMessage = ""
        Me.dsWYREJ_EMER.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWYREJ_EMER.Location = New System.Drawing.Point(224, 112)
        Me.dsWYREJ_EMER.MaxLength = 3
        Me.dsWYREJ_EMER.Modified = False
        Me.dsWYREJ_EMER.Name = "dsWYREJ_EMER"
        Me.dsWYREJ_EMER.Size = New System.Drawing.Size(55, 21)
        Me.dsWYREJ_EMER.TabIndex = 3
        Me.dsWYREJ_EMER.Type = GetType(Boolean)
        Me.dsWYREJ_EMER.Value = False
        '
        'lblWYREJ_EMER
        '
        Me.lblWYREJ_EMER.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_EMER.Location = New System.Drawing.Point(88, 104)
        Me.lblWYREJ_EMER.Name = "lblWYREJ_EMER"
        Me.lblWYREJ_EMER.Size = New System.Drawing.Size(120, 20)
        Me.lblWYREJ_EMER.TabIndex = 5
        Me.lblWYREJ_EMER.Text = "Emerytalne:"
        Me.lblWYREJ_EMER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWYREJ_RENT
        '
        Me.dsWYREJ_RENT.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_RENT.DbFieldName = "WYREJ_RENT"
        Me.dsWYREJ_RENT.DefaultValue = "0"
        Me.dsWYREJ_RENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYREJ_RENT.EditMode = False
        Me.dsWYREJ_RENT.ErrorMessage = ""
        Me.dsWYREJ_RENT.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWYREJ_RENT.Location = New System.Drawing.Point(224, 144)
        Me.dsWYREJ_RENT.MaxLength = 3
        Me.dsWYREJ_RENT.Modified = False
        Me.dsWYREJ_RENT.Name = "dsWYREJ_RENT"
        Me.dsWYREJ_RENT.Size = New System.Drawing.Size(55, 21)
        Me.dsWYREJ_RENT.TabIndex = 6
        Me.dsWYREJ_RENT.Type = GetType(Boolean)
        Me.dsWYREJ_RENT.Value = False
        '
        'lblWYREJ_RENT
        '
        Me.lblWYREJ_RENT.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_RENT.Location = New System.Drawing.Point(88, 144)
        Me.lblWYREJ_RENT.Name = "lblWYREJ_RENT"
        Me.lblWYREJ_RENT.Size = New System.Drawing.Size(120, 20)
        Me.lblWYREJ_RENT.TabIndex = 6
        Me.lblWYREJ_RENT.Text = "Rentowe:"
        Me.lblWYREJ_RENT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWYREJ_CHOR
        '
        Me.dsWYREJ_CHOR.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_CHOR.DbFieldName = "WYREJ_CHOR"
        Me.dsWYREJ_CHOR.DefaultValue = "0"
        Me.dsWYREJ_CHOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYREJ_CHOR.EditMode = False
        Me.dsWYREJ_CHOR.ErrorMessage = ""
        Me.dsWYREJ_CHOR.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWYREJ_CHOR.Location = New System.Drawing.Point(224, 176)
        Me.dsWYREJ_CHOR.MaxLength = 3
        Me.dsWYREJ_CHOR.Modified = False
        Me.dsWYREJ_CHOR.Name = "dsWYREJ_CHOR"
        Me.dsWYREJ_CHOR.Size = New System.Drawing.Size(55, 21)
        Me.dsWYREJ_CHOR.TabIndex = 9
        Me.dsWYREJ_CHOR.Type = GetType(Boolean)
        Me.dsWYREJ_CHOR.Value = False
        '
        'lblWYREJ_CHOR
        '
        Me.lblWYREJ_CHOR.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_CHOR.Location = New System.Drawing.Point(88, 176)
        Me.lblWYREJ_CHOR.Name = "lblWYREJ_CHOR"
        Me.lblWYREJ_CHOR.Size = New System.Drawing.Size(120, 20)
        Me.lblWYREJ_CHOR.TabIndex = 7
        Me.lblWYREJ_CHOR.Text = "Chorobowe:"
        Me.lblWYREJ_CHOR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWYREJ_WYPAD
        '
        Me.dsWYREJ_WYPAD.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_WYPAD.DbFieldName = "WYREJ_WYPAD"
        Me.dsWYREJ_WYPAD.DefaultValue = "0"
        Me.dsWYREJ_WYPAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYREJ_WYPAD.EditMode = False
        Me.dsWYREJ_WYPAD.ErrorMessage = ""
        Me.dsWYREJ_WYPAD.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWYREJ_WYPAD.Location = New System.Drawing.Point(224, 208)
        Me.dsWYREJ_WYPAD.MaxLength = 3
        Me.dsWYREJ_WYPAD.Modified = False
        Me.dsWYREJ_WYPAD.Name = "dsWYREJ_WYPAD"
        Me.dsWYREJ_WYPAD.Size = New System.Drawing.Size(55, 21)
        Me.dsWYREJ_WYPAD.TabIndex = 12
        Me.dsWYREJ_WYPAD.Type = GetType(Boolean)
        Me.dsWYREJ_WYPAD.Value = False
        '
        'lblWYREJ_WYPAD
        '
        Me.lblWYREJ_WYPAD.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_WYPAD.Location = New System.Drawing.Point(88, 208)
        Me.lblWYREJ_WYPAD.Name = "lblWYREJ_WYPAD"
        Me.lblWYREJ_WYPAD.Size = New System.Drawing.Size(120, 20)
        Me.lblWYREJ_WYPAD.TabIndex = 8
        Me.lblWYREJ_WYPAD.Text = "Wypadkowe:"
        Me.lblWYREJ_WYPAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWYREJ_ZDROW
        '
        Me.dsWYREJ_ZDROW.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_ZDROW.DbFieldName = "WYREJ_ZDROW"
        Me.dsWYREJ_ZDROW.DefaultValue = "0"
        Me.dsWYREJ_ZDROW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYREJ_ZDROW.EditMode = False
        Me.dsWYREJ_ZDROW.ErrorMessage = ""
        Me.dsWYREJ_ZDROW.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWYREJ_ZDROW.Location = New System.Drawing.Point(224, 240)
        Me.dsWYREJ_ZDROW.MaxLength = 3
        Me.dsWYREJ_ZDROW.Modified = False
        Me.dsWYREJ_ZDROW.Name = "dsWYREJ_ZDROW"
        Me.dsWYREJ_ZDROW.Size = New System.Drawing.Size(55, 21)
        Me.dsWYREJ_ZDROW.TabIndex = 15
        Me.dsWYREJ_ZDROW.Type = GetType(Boolean)
        Me.dsWYREJ_ZDROW.Value = False
        '
        'lblWYREJ_ZDROW
        '
        Me.lblWYREJ_ZDROW.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_ZDROW.Location = New System.Drawing.Point(88, 232)
        Me.lblWYREJ_ZDROW.Name = "lblWYREJ_ZDROW"
        Me.lblWYREJ_ZDROW.Size = New System.Drawing.Size(120, 20)
        Me.lblWYREJ_ZDROW.TabIndex = 9
        Me.lblWYREJ_ZDROW.Text = "Zdrowotne:"
        Me.lblWYREJ_ZDROW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWYREJ_EMER_KOD
        '
        Me.dsWYREJ_EMER_KOD.AutoCompleteItems = Nothing
        Me.dsWYREJ_EMER_KOD.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_EMER_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_EMER_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_EMER_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_EMER_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_EMER_KOD.DbFieldName = "WYREJ_EMER_KOD"
        Me.dsWYREJ_EMER_KOD.ErrorMessage = ""
        Me.dsWYREJ_EMER_KOD.Location = New System.Drawing.Point(448, 112)
        Me.dsWYREJ_EMER_KOD.MaxLength = 3
        Me.dsWYREJ_EMER_KOD.Name = "dsWYREJ_EMER_KOD"
        Me.dsWYREJ_EMER_KOD.ReadOnly = True
        Me.dsWYREJ_EMER_KOD.Size = New System.Drawing.Size(96, 20)
        Me.dsWYREJ_EMER_KOD.TabIndex = 5
        Me.dsWYREJ_EMER_KOD.Type = GetType(String)
        '
        'lblWYREJ_EMER_KOD
        '
        Me.lblWYREJ_EMER_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_EMER_KOD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWYREJ_EMER_KOD.ForeColor = System.Drawing.Color.Silver
        Me.lblWYREJ_EMER_KOD.Location = New System.Drawing.Point(448, 88)
        Me.lblWYREJ_EMER_KOD.Name = "lblWYREJ_EMER_KOD"
        Me.lblWYREJ_EMER_KOD.Size = New System.Drawing.Size(96, 20)
        Me.lblWYREJ_EMER_KOD.TabIndex = 10
        Me.lblWYREJ_EMER_KOD.Text = "Kod przyczyny:"
        Me.lblWYREJ_EMER_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dsWYREJ_RENT_KOD
        '
        Me.dsWYREJ_RENT_KOD.AutoCompleteItems = Nothing
        Me.dsWYREJ_RENT_KOD.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_RENT_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_RENT_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_RENT_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_RENT_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_RENT_KOD.DbFieldName = "WYREJ_RENT_KOD"
        Me.dsWYREJ_RENT_KOD.ErrorMessage = ""
        Me.dsWYREJ_RENT_KOD.Location = New System.Drawing.Point(448, 144)
        Me.dsWYREJ_RENT_KOD.MaxLength = 3
        Me.dsWYREJ_RENT_KOD.Name = "dsWYREJ_RENT_KOD"
        Me.dsWYREJ_RENT_KOD.ReadOnly = True
        Me.dsWYREJ_RENT_KOD.Size = New System.Drawing.Size(96, 20)
        Me.dsWYREJ_RENT_KOD.TabIndex = 8
        Me.dsWYREJ_RENT_KOD.Type = GetType(String)
        '
        'dsWYREJ_CHOR_KOD
        '
        Me.dsWYREJ_CHOR_KOD.AutoCompleteItems = Nothing
        Me.dsWYREJ_CHOR_KOD.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_CHOR_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_CHOR_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_CHOR_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_CHOR_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_CHOR_KOD.DbFieldName = "WYREJ_CHOR_KOD"
        Me.dsWYREJ_CHOR_KOD.ErrorMessage = ""
        Me.dsWYREJ_CHOR_KOD.Location = New System.Drawing.Point(448, 176)
        Me.dsWYREJ_CHOR_KOD.MaxLength = 3
        Me.dsWYREJ_CHOR_KOD.Name = "dsWYREJ_CHOR_KOD"
        Me.dsWYREJ_CHOR_KOD.ReadOnly = True
        Me.dsWYREJ_CHOR_KOD.Size = New System.Drawing.Size(96, 20)
        Me.dsWYREJ_CHOR_KOD.TabIndex = 11
        Me.dsWYREJ_CHOR_KOD.Type = GetType(String)
        '
        'dsWYREJ_WYPAD_KOD
        '
        Me.dsWYREJ_WYPAD_KOD.AutoCompleteItems = Nothing
        Me.dsWYREJ_WYPAD_KOD.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_WYPAD_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_WYPAD_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_WYPAD_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_WYPAD_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_WYPAD_KOD.DbFieldName = "WYREJ_WYPAD_KOD"
        Me.dsWYREJ_WYPAD_KOD.ErrorMessage = ""
        Me.dsWYREJ_WYPAD_KOD.Location = New System.Drawing.Point(448, 208)
        Me.dsWYREJ_WYPAD_KOD.MaxLength = 3
        Me.dsWYREJ_WYPAD_KOD.Name = "dsWYREJ_WYPAD_KOD"
        Me.dsWYREJ_WYPAD_KOD.ReadOnly = True
        Me.dsWYREJ_WYPAD_KOD.Size = New System.Drawing.Size(96, 20)
        Me.dsWYREJ_WYPAD_KOD.TabIndex = 14
        Me.dsWYREJ_WYPAD_KOD.Type = GetType(String)
        '
        'dsWYREJ_ZDROW_KOD
        '
        Me.dsWYREJ_ZDROW_KOD.AutoCompleteItems = Nothing
        Me.dsWYREJ_ZDROW_KOD.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_ZDROW_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_ZDROW_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_ZDROW_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_ZDROW_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_ZDROW_KOD.DbFieldName = "WYREJ_ZDROW_KOD"
        Me.dsWYREJ_ZDROW_KOD.ErrorMessage = ""
        Me.dsWYREJ_ZDROW_KOD.Location = New System.Drawing.Point(448, 240)
        Me.dsWYREJ_ZDROW_KOD.MaxLength = 3
        Me.dsWYREJ_ZDROW_KOD.Name = "dsWYREJ_ZDROW_KOD"
        Me.dsWYREJ_ZDROW_KOD.ReadOnly = True
        Me.dsWYREJ_ZDROW_KOD.Size = New System.Drawing.Size(96, 20)
        Me.dsWYREJ_ZDROW_KOD.TabIndex = 17
        Me.dsWYREJ_ZDROW_KOD.Type = GetType(String)
        '
        'dsWYREJ_EMER_DATA
        '
        Me.dsWYREJ_EMER_DATA.AutoCompleteItems = Nothing
        Me.dsWYREJ_EMER_DATA.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_EMER_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_EMER_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_EMER_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_EMER_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_EMER_DATA.DbFieldName = "WYREJ_EMER_DATA"
        Me.dsWYREJ_EMER_DATA.ErrorMessage = ""
        Me.dsWYREJ_EMER_DATA.Location = New System.Drawing.Point(312, 112)
        Me.dsWYREJ_EMER_DATA.MaxLength = 10
        Me.dsWYREJ_EMER_DATA.Name = "dsWYREJ_EMER_DATA"
        Me.dsWYREJ_EMER_DATA.ReadOnly = True
        Me.dsWYREJ_EMER_DATA.Size = New System.Drawing.Size(110, 20)
        Me.dsWYREJ_EMER_DATA.TabIndex = 4
        Me.dsWYREJ_EMER_DATA.Type = GetType(System.DateTime)
        Me.dsWYREJ_EMER_DATA.Value = Nothing
        '
        'dsWYREJ_RENT_DATA
        '
        Me.dsWYREJ_RENT_DATA.AutoCompleteItems = Nothing
        Me.dsWYREJ_RENT_DATA.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_RENT_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_RENT_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_RENT_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_RENT_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_RENT_DATA.DbFieldName = "WYREJ_RENT_DATA"
        Me.dsWYREJ_RENT_DATA.ErrorMessage = ""
        Me.dsWYREJ_RENT_DATA.Location = New System.Drawing.Point(312, 144)
        Me.dsWYREJ_RENT_DATA.MaxLength = 10
        Me.dsWYREJ_RENT_DATA.Name = "dsWYREJ_RENT_DATA"
        Me.dsWYREJ_RENT_DATA.ReadOnly = True
        Me.dsWYREJ_RENT_DATA.Size = New System.Drawing.Size(110, 20)
        Me.dsWYREJ_RENT_DATA.TabIndex = 7
        Me.dsWYREJ_RENT_DATA.Type = GetType(System.DateTime)
        Me.dsWYREJ_RENT_DATA.Value = Nothing
        '
        'dsWYREJ_CHOROB_DATA
        '
        Me.dsWYREJ_CHOROB_DATA.AutoCompleteItems = Nothing
        Me.dsWYREJ_CHOROB_DATA.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_CHOROB_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_CHOROB_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_CHOROB_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_CHOROB_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_CHOROB_DATA.DbFieldName = "WYREJ_CHOROB_DATA"
        Me.dsWYREJ_CHOROB_DATA.ErrorMessage = ""
        Me.dsWYREJ_CHOROB_DATA.Location = New System.Drawing.Point(312, 176)
        Me.dsWYREJ_CHOROB_DATA.MaxLength = 10
        Me.dsWYREJ_CHOROB_DATA.Name = "dsWYREJ_CHOROB_DATA"
        Me.dsWYREJ_CHOROB_DATA.ReadOnly = True
        Me.dsWYREJ_CHOROB_DATA.Size = New System.Drawing.Size(110, 20)
        Me.dsWYREJ_CHOROB_DATA.TabIndex = 10
        Me.dsWYREJ_CHOROB_DATA.Type = GetType(System.DateTime)
        Me.dsWYREJ_CHOROB_DATA.Value = Nothing
        '
        'dsWYREJ_WYPAD_DATA
        '
        Me.dsWYREJ_WYPAD_DATA.AutoCompleteItems = Nothing
        Me.dsWYREJ_WYPAD_DATA.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_WYPAD_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_WYPAD_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_WYPAD_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_WYPAD_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_WYPAD_DATA.DbFieldName = "WYREJ_WYPAD_DATA"
        Me.dsWYREJ_WYPAD_DATA.ErrorMessage = ""
        Me.dsWYREJ_WYPAD_DATA.Location = New System.Drawing.Point(312, 208)
        Me.dsWYREJ_WYPAD_DATA.MaxLength = 10
        Me.dsWYREJ_WYPAD_DATA.Name = "dsWYREJ_WYPAD_DATA"
        Me.dsWYREJ_WYPAD_DATA.ReadOnly = True
        Me.dsWYREJ_WYPAD_DATA.Size = New System.Drawing.Size(110, 20)
        Me.dsWYREJ_WYPAD_DATA.TabIndex = 13
        Me.dsWYREJ_WYPAD_DATA.Type = GetType(System.DateTime)
        Me.dsWYREJ_WYPAD_DATA.Value = Nothing
        '
        'dsWYREJ_ZDROW_DATA
        '
        Me.dsWYREJ_ZDROW_DATA.AutoCompleteItems = Nothing
        Me.dsWYREJ_ZDROW_DATA.BackColor = System.Drawing.Color.White
        Me.dsWYREJ_ZDROW_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYREJ_ZDROW_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYREJ_ZDROW_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYREJ_ZDROW_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYREJ_ZDROW_DATA.DbFieldName = "WYREJ_ZDROW_DATA"
        Me.dsWYREJ_ZDROW_DATA.ErrorMessage = ""
        Me.dsWYREJ_ZDROW_DATA.Location = New System.Drawing.Point(312, 240)
        Me.dsWYREJ_ZDROW_DATA.MaxLength = 10
        Me.dsWYREJ_ZDROW_DATA.Name = "dsWYREJ_ZDROW_DATA"
        Me.dsWYREJ_ZDROW_DATA.ReadOnly = True
        Me.dsWYREJ_ZDROW_DATA.Size = New System.Drawing.Size(110, 20)
        Me.dsWYREJ_ZDROW_DATA.TabIndex = 16
        Me.dsWYREJ_ZDROW_DATA.Type = GetType(System.DateTime)
        Me.dsWYREJ_ZDROW_DATA.Value = Nothing
        '
        'dsNIEPELNOSPR_OD
        '
        Me.dsNIEPELNOSPR_OD.AutoCompleteItems = Nothing
        Me.dsNIEPELNOSPR_OD.BackColor = System.Drawing.Color.White
        Me.dsNIEPELNOSPR_OD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNIEPELNOSPR_OD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNIEPELNOSPR_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNIEPELNOSPR_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNIEPELNOSPR_OD.DbFieldName = "NIEPELNOSPR_OD"
        Me.dsNIEPELNOSPR_OD.ErrorMessage = ""
        Me.dsNIEPELNOSPR_OD.Location = New System.Drawing.Point(224, 296)
        Me.dsNIEPELNOSPR_OD.MaxLength = 10
        Me.dsNIEPELNOSPR_OD.Name = "dsNIEPELNOSPR_OD"
        Me.dsNIEPELNOSPR_OD.ReadOnly = True
        Me.dsNIEPELNOSPR_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsNIEPELNOSPR_OD.TabIndex = 10
        Me.dsNIEPELNOSPR_OD.Type = GetType(System.DateTime)
        Me.dsNIEPELNOSPR_OD.Value = Nothing
        '
        'lblNIEPELNOSPR_OD
        '
        Me.lblNIEPELNOSPR_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblNIEPELNOSPR_OD.Location = New System.Drawing.Point(24, 296)
        Me.lblNIEPELNOSPR_OD.Name = "lblNIEPELNOSPR_OD"
        Me.lblNIEPELNOSPR_OD.Size = New System.Drawing.Size(144, 20)
        Me.lblNIEPELNOSPR_OD.TabIndex = 11
        Me.lblNIEPELNOSPR_OD.Text = "Niepełnosprawność od:"
        Me.lblNIEPELNOSPR_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNIEPELNOSPR_DO
        '
        Me.dsNIEPELNOSPR_DO.AutoCompleteItems = Nothing
        Me.dsNIEPELNOSPR_DO.BackColor = System.Drawing.Color.White
        Me.dsNIEPELNOSPR_DO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNIEPELNOSPR_DO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNIEPELNOSPR_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNIEPELNOSPR_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNIEPELNOSPR_DO.DbFieldName = "NIEPELNOSPR_DO"
        Me.dsNIEPELNOSPR_DO.ErrorMessage = ""
        Me.dsNIEPELNOSPR_DO.Location = New System.Drawing.Point(424, 296)
        Me.dsNIEPELNOSPR_DO.MaxLength = 10
        Me.dsNIEPELNOSPR_DO.Name = "dsNIEPELNOSPR_DO"
        Me.dsNIEPELNOSPR_DO.ReadOnly = True
        Me.dsNIEPELNOSPR_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsNIEPELNOSPR_DO.TabIndex = 11
        Me.dsNIEPELNOSPR_DO.Type = GetType(System.DateTime)
        Me.dsNIEPELNOSPR_DO.Value = Nothing
        '
        'lblNIEPELNOSPR_DO
        '
        Me.lblNIEPELNOSPR_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblNIEPELNOSPR_DO.Location = New System.Drawing.Point(296, 296)
        Me.lblNIEPELNOSPR_DO.Name = "lblNIEPELNOSPR_DO"
        Me.lblNIEPELNOSPR_DO.Size = New System.Drawing.Size(120, 20)
        Me.lblNIEPELNOSPR_DO.TabIndex = 12
        Me.lblNIEPELNOSPR_DO.Text = "okres do:"
        Me.lblNIEPELNOSPR_DO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsNIEZDOLNOSC_KOD
        '
        Me.dsNIEZDOLNOSC_KOD.AutoCompleteItems = Nothing
        Me.dsNIEZDOLNOSC_KOD.BackColor = System.Drawing.Color.White
        Me.dsNIEZDOLNOSC_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNIEZDOLNOSC_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNIEZDOLNOSC_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNIEZDOLNOSC_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNIEZDOLNOSC_KOD.DbFieldName = "NIEZDOLNOSC_KOD"
        Me.dsNIEZDOLNOSC_KOD.ErrorMessage = ""
        Me.dsNIEZDOLNOSC_KOD.Location = New System.Drawing.Point(224, 232)
        Me.dsNIEZDOLNOSC_KOD.MaxLength = 2
        Me.dsNIEZDOLNOSC_KOD.Name = "dsNIEZDOLNOSC_KOD"
        Me.dsNIEZDOLNOSC_KOD.ReadOnly = True
        Me.dsNIEZDOLNOSC_KOD.Size = New System.Drawing.Size(112, 20)
        Me.dsNIEZDOLNOSC_KOD.TabIndex = 7
        Me.dsNIEZDOLNOSC_KOD.Type = GetType(String)
        '
        'lblNIEZDOLNOSC_KOD
        '
        Me.lblNIEZDOLNOSC_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblNIEZDOLNOSC_KOD.Location = New System.Drawing.Point(24, 232)
        Me.lblNIEZDOLNOSC_KOD.Name = "lblNIEZDOLNOSC_KOD"
        Me.lblNIEZDOLNOSC_KOD.Size = New System.Drawing.Size(120, 20)
        Me.lblNIEZDOLNOSC_KOD.TabIndex = 13
        Me.lblNIEZDOLNOSC_KOD.Text = "Kod niezdolności:"
        Me.lblNIEZDOLNOSC_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNIEZDOLNOSC_OD
        '
        Me.dsNIEZDOLNOSC_OD.AutoCompleteItems = Nothing
        Me.dsNIEZDOLNOSC_OD.BackColor = System.Drawing.Color.White
        Me.dsNIEZDOLNOSC_OD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNIEZDOLNOSC_OD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNIEZDOLNOSC_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNIEZDOLNOSC_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNIEZDOLNOSC_OD.DbFieldName = "NIEZDOLNOSC_OD"
        Me.dsNIEZDOLNOSC_OD.ErrorMessage = ""
        Me.dsNIEZDOLNOSC_OD.Location = New System.Drawing.Point(224, 264)
        Me.dsNIEZDOLNOSC_OD.MaxLength = 10
        Me.dsNIEZDOLNOSC_OD.Name = "dsNIEZDOLNOSC_OD"
        Me.dsNIEZDOLNOSC_OD.ReadOnly = True
        Me.dsNIEZDOLNOSC_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsNIEZDOLNOSC_OD.TabIndex = 8
        Me.dsNIEZDOLNOSC_OD.Type = GetType(System.DateTime)
        Me.dsNIEZDOLNOSC_OD.Value = Nothing
        '
        'lblNIEZDOLNOSC_OD
        '
        Me.lblNIEZDOLNOSC_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblNIEZDOLNOSC_OD.Location = New System.Drawing.Point(24, 264)
        Me.lblNIEZDOLNOSC_OD.Name = "lblNIEZDOLNOSC_OD"
        Me.lblNIEZDOLNOSC_OD.Size = New System.Drawing.Size(120, 20)
        Me.lblNIEZDOLNOSC_OD.TabIndex = 14
        Me.lblNIEZDOLNOSC_OD.Text = "Niezdolność od:"
        Me.lblNIEZDOLNOSC_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNIEZDOLNOSC_DO
        '
        Me.dsNIEZDOLNOSC_DO.AutoCompleteItems = Nothing
        Me.dsNIEZDOLNOSC_DO.BackColor = System.Drawing.Color.White
        Me.dsNIEZDOLNOSC_DO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNIEZDOLNOSC_DO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNIEZDOLNOSC_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNIEZDOLNOSC_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNIEZDOLNOSC_DO.DbFieldName = "NIEZDOLNOSC_DO"
        Me.dsNIEZDOLNOSC_DO.ErrorMessage = ""
        Me.dsNIEZDOLNOSC_DO.Location = New System.Drawing.Point(424, 264)
        Me.dsNIEZDOLNOSC_DO.MaxLength = 10
        Me.dsNIEZDOLNOSC_DO.Name = "dsNIEZDOLNOSC_DO"
        Me.dsNIEZDOLNOSC_DO.ReadOnly = True
        Me.dsNIEZDOLNOSC_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsNIEZDOLNOSC_DO.TabIndex = 9
        Me.dsNIEZDOLNOSC_DO.Type = GetType(System.DateTime)
        Me.dsNIEZDOLNOSC_DO.Value = Nothing
        '
        'lblNIEZDOLNOSC_DO
        '
        Me.lblNIEZDOLNOSC_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblNIEZDOLNOSC_DO.Location = New System.Drawing.Point(296, 264)
        Me.lblNIEZDOLNOSC_DO.Name = "lblNIEZDOLNOSC_DO"
        Me.lblNIEZDOLNOSC_DO.Size = New System.Drawing.Size(120, 20)
        Me.lblNIEZDOLNOSC_DO.TabIndex = 15
        Me.lblNIEZDOLNOSC_DO.Text = "okres do:"
        Me.lblNIEZDOLNOSC_DO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsKOD_UBEZPIECZENIA
        '
        Me.dsKOD_UBEZPIECZENIA.AutoCompleteItems = Nothing
        Me.dsKOD_UBEZPIECZENIA.BackColor = System.Drawing.Color.White
        Me.dsKOD_UBEZPIECZENIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOD_UBEZPIECZENIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOD_UBEZPIECZENIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOD_UBEZPIECZENIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsKOD_UBEZPIECZENIA.DbFieldName = "KOD_UBEZPIECZENIA"
        Me.dsKOD_UBEZPIECZENIA.ErrorMessage = "To pole jest wymagane!"
        Me.dsKOD_UBEZPIECZENIA.Location = New System.Drawing.Point(192, 16)
        Me.dsKOD_UBEZPIECZENIA.MaxLength = 6
        Me.dsKOD_UBEZPIECZENIA.Name = "dsKOD_UBEZPIECZENIA"
        Me.dsKOD_UBEZPIECZENIA.ReadOnly = True
        Me.dsKOD_UBEZPIECZENIA.Required = True
        Me.dsKOD_UBEZPIECZENIA.Size = New System.Drawing.Size(136, 20)
        Me.dsKOD_UBEZPIECZENIA.TabIndex = 1
        Me.dsKOD_UBEZPIECZENIA.Type = GetType(String)
        '
        'lblKOD_UBEZPIECZENIA
        '
        Me.lblKOD_UBEZPIECZENIA.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD_UBEZPIECZENIA.Location = New System.Drawing.Point(56, 16)
        Me.lblKOD_UBEZPIECZENIA.Name = "lblKOD_UBEZPIECZENIA"
        Me.lblKOD_UBEZPIECZENIA.Size = New System.Drawing.Size(120, 20)
        Me.lblKOD_UBEZPIECZENIA.TabIndex = 2
        Me.lblKOD_UBEZPIECZENIA.Text = "Kod ubezpieczenia:"
        Me.lblKOD_UBEZPIECZENIA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKasaCH_KOD
        '
        Me.dsKasaCH_KOD.AutoCompleteItems = Nothing
        Me.dsKasaCH_KOD.BackColor = System.Drawing.Color.White
        Me.dsKasaCH_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKasaCH_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKasaCH_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKasaCH_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKasaCH_KOD.DbFieldName = "KasaCH_KOD"
        Me.dsKasaCH_KOD.ErrorMessage = ""
        Me.dsKasaCH_KOD.Location = New System.Drawing.Point(192, 452)
        Me.dsKasaCH_KOD.MaxLength = 3
        Me.dsKasaCH_KOD.Name = "dsKasaCH_KOD"
        Me.dsKasaCH_KOD.ReadOnly = True
        Me.dsKasaCH_KOD.Size = New System.Drawing.Size(56, 20)
        Me.dsKasaCH_KOD.TabIndex = 18
        Me.dsKasaCH_KOD.Type = GetType(String)
        '
        'lblKasaCH_KOD
        '
        Me.lblKasaCH_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblKasaCH_KOD.Location = New System.Drawing.Point(48, 452)
        Me.lblKasaCH_KOD.Name = "lblKasaCH_KOD"
        Me.lblKasaCH_KOD.Size = New System.Drawing.Size(120, 20)
        Me.lblKasaCH_KOD.TabIndex = 14
        Me.lblKasaCH_KOD.Text = "Kod NFZ:"
        Me.lblKasaCH_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKasaCH_DATA
        '
        Me.dsKasaCH_DATA.AutoCompleteItems = Nothing
        Me.dsKasaCH_DATA.BackColor = System.Drawing.Color.White
        Me.dsKasaCH_DATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKasaCH_DATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKasaCH_DATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKasaCH_DATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKasaCH_DATA.DbFieldName = "KasaCH_DATA"
        Me.dsKasaCH_DATA.ErrorMessage = ""
        Me.dsKasaCH_DATA.Location = New System.Drawing.Point(640, 456)
        Me.dsKasaCH_DATA.MaxLength = 10
        Me.dsKasaCH_DATA.Name = "dsKasaCH_DATA"
        Me.dsKasaCH_DATA.ReadOnly = True
        Me.dsKasaCH_DATA.Size = New System.Drawing.Size(110, 20)
        Me.dsKasaCH_DATA.TabIndex = 16
        Me.dsKasaCH_DATA.Type = GetType(System.DateTime)
        Me.dsKasaCH_DATA.Value = Nothing
        Me.dsKasaCH_DATA.Visible = False
        '
        'lblKasaCH_DATA
        '
        Me.lblKasaCH_DATA.BackColor = System.Drawing.Color.Transparent
        Me.lblKasaCH_DATA.Location = New System.Drawing.Point(504, 456)
        Me.lblKasaCH_DATA.Name = "lblKasaCH_DATA"
        Me.lblKasaCH_DATA.Size = New System.Drawing.Size(120, 20)
        Me.lblKasaCH_DATA.TabIndex = 15
        Me.lblKasaCH_DATA.Text = "Data zawarcia umowy:"
        Me.lblKasaCH_DATA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblKasaCH_DATA.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(8, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(816, 640)
        Me.TabControl1.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.DsComboBoxBool3)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.dsKOD_UBEZPIECZENIA)
        Me.TabPage1.Controls.Add(Me.DsComboBoxBool2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.DsComboBoxBool1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.lblKOD_UBEZPIECZENIA)
        Me.TabPage1.Controls.Add(Me.dsKOD_ZAWODU)
        Me.TabPage1.Controls.Add(Me.lblKOD_ZAWODU)
        Me.TabPage1.Controls.Add(Me.dsZUS_IDENTYFIKATOR)
        Me.TabPage1.Controls.Add(Me.lblZUS_IDENTYFIKATOR)
        Me.TabPage1.Controls.Add(Me.lblUbezpSpol_EMER_F)
        Me.TabPage1.Controls.Add(Me.lblUbezpSpol_DATAOBOW)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_RENT_F)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_EMER)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_CHOR_F)
        Me.TabPage1.Controls.Add(Me.lblKasaCH_KOD)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_RENT)
        Me.TabPage1.Controls.Add(Me.dsKasaCH_KOD)
        Me.TabPage1.Controls.Add(Me.lblUbezpSpol_RENT)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_WYPAD_F)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_CHOR)
        Me.TabPage1.Controls.Add(Me.lblZGLOS_ZDROW)
        Me.TabPage1.Controls.Add(Me.lblUbezpSpol_CHOR)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_EMER_F)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_WYPAD)
        Me.TabPage1.Controls.Add(Me.dsZGLOS_SPOL)
        Me.TabPage1.Controls.Add(Me.lblUbezpSpol_WYPAD)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.dsUbezpZdrow_DATAOBOW)
        Me.TabPage1.Controls.Add(Me.dsZGLOS_ZDROW)
        Me.TabPage1.Controls.Add(Me.lblUbezpZdrow_DATAOBOW)
        Me.TabPage1.Controls.Add(Me.lblUbezpSpol_EMER)
        Me.TabPage1.Controls.Add(Me.dsUbezpSpol_DATAOBOW)
        Me.TabPage1.Controls.Add(Me.lblZGLOS_SPOL)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(808, 614)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane osoby"
        '
        'DsComboBoxBool3
        '
        Me.DsComboBoxBool3.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool3.DbFieldName = "funduszEP"
        Me.DsComboBoxBool3.DefaultValue = "1"
        Me.DsComboBoxBool3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool3.EditMode = False
        Me.DsComboBoxBool3.ErrorMessage = ""
        Me.DsComboBoxBool3.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool3.Location = New System.Drawing.Point(192, 398)
        Me.DsComboBoxBool3.MaxLength = 3
        Me.DsComboBoxBool3.Modified = False
        Me.DsComboBoxBool3.Name = "DsComboBoxBool3"
        Me.DsComboBoxBool3.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool3.TabIndex = 17
        Me.DsComboBoxBool3.Type = GetType(Boolean)
        Me.DsComboBoxBool3.Value = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(48, 398)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 20)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Fundusz EP:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool2
        '
        Me.DsComboBoxBool2.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool2.DbFieldName = "UbezpSpol_FGSP"
        Me.DsComboBoxBool2.DefaultValue = "1"
        Me.DsComboBoxBool2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool2.EditMode = False
        Me.DsComboBoxBool2.ErrorMessage = ""
        Me.DsComboBoxBool2.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool2.Location = New System.Drawing.Point(192, 368)
        Me.DsComboBoxBool2.MaxLength = 3
        Me.DsComboBoxBool2.Modified = False
        Me.DsComboBoxBool2.Name = "DsComboBoxBool2"
        Me.DsComboBoxBool2.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool2.TabIndex = 16
        Me.DsComboBoxBool2.Type = GetType(Boolean)
        Me.DsComboBoxBool2.Value = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(48, 368)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Fundusz GŚP:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool1
        '
        Me.DsComboBoxBool1.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool1.DbFieldName = "UbezpSpol_FP"
        Me.DsComboBoxBool1.DefaultValue = "1"
        Me.DsComboBoxBool1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool1.EditMode = False
        Me.DsComboBoxBool1.ErrorMessage = ""
        Me.DsComboBoxBool1.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool1.Location = New System.Drawing.Point(192, 336)
        Me.DsComboBoxBool1.MaxLength = 3
        Me.DsComboBoxBool1.Modified = False
        Me.DsComboBoxBool1.Name = "DsComboBoxBool1"
        Me.DsComboBoxBool1.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool1.TabIndex = 15
        Me.DsComboBoxBool1.Type = GetType(Boolean)
        Me.DsComboBoxBool1.Value = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(48, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Fundusz pracy:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(40, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Ubezpieczenie społeczne:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(40, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 20)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Zgłoszenie do ubezpieczeń:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.DsTextBoxZUS1)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.dsPrzekroczeniPodstawyZUS)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.dsUbezpSpolDobr_EMER)
        Me.TabPage3.Controls.Add(Me.lblUbezpSpolDobr_EMER)
        Me.TabPage3.Controls.Add(Me.dsUbezpSpolDobr_RENT)
        Me.TabPage3.Controls.Add(Me.lblUbezpSpolDobr_RENT)
        Me.TabPage3.Controls.Add(Me.dsUbezpSpolDobr_CHOR)
        Me.TabPage3.Controls.Add(Me.lblUbezpSpolDobr_CHOR)
        Me.TabPage3.Controls.Add(Me.dsUbezpSpolDobr_EMERDATA)
        Me.TabPage3.Controls.Add(Me.lblUbezpSpolDobr_EMERDATA)
        Me.TabPage3.Controls.Add(Me.dsUbezpSpolDobr_RENTDATA)
        Me.TabPage3.Controls.Add(Me.dsUbezpSpolDobr_CHORDATA)
        Me.TabPage3.Controls.Add(Me.dsUbezpZdrowDobr_DATAOBOW)
        Me.TabPage3.Controls.Add(Me.lblUbezpZdrowDobr_DATAOBOW)
        Me.TabPage3.Controls.Add(Me.dsUbezpZdrowDobr_SKLADKA)
        Me.TabPage3.Controls.Add(Me.lblUbezpZdrowDobr_SKLADKA)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(808, 614)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Ubezpieczenie dobrowolne / Inne"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(24, 216)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        Me.Label13.TabIndex = 70
        Me.Label13.Text = "Numer:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBoxZUS1
        '
        Me.DsTextBoxZUS1.AutoCompleteItems = Nothing
        Me.DsTextBoxZUS1.BackColor = System.Drawing.Color.White
        Me.DsTextBoxZUS1.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBoxZUS1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBoxZUS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBoxZUS1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBoxZUS1.DbFieldName = "numeremerytrent"
        Me.DsTextBoxZUS1.ErrorMessage = ""
        Me.DsTextBoxZUS1.Location = New System.Drawing.Point(152, 216)
        Me.DsTextBoxZUS1.MaxLength = 20
        Me.DsTextBoxZUS1.Name = "DsTextBoxZUS1"
        Me.DsTextBoxZUS1.ReadOnly = True
        Me.DsTextBoxZUS1.Size = New System.Drawing.Size(192, 20)
        Me.DsTextBoxZUS1.TabIndex = 9
        Me.DsTextBoxZUS1.Type = GetType(String)
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(300, 20)
        Me.Label12.TabIndex = 69
        Me.Label12.Text = "Emerytura / Renta"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(24, 296)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 20)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "Rodzaj:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPrzekroczeniPodstawyZUS
        '
        Me.dsPrzekroczeniPodstawyZUS.BackColor = System.Drawing.Color.White
        Me.dsPrzekroczeniPodstawyZUS.DbFieldName = "PODST_ROCZNA_PRZEKROCZ"
        Me.dsPrzekroczeniPodstawyZUS.DefaultValue = "0"
        Me.dsPrzekroczeniPodstawyZUS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPrzekroczeniPodstawyZUS.EditMode = False
        Me.dsPrzekroczeniPodstawyZUS.ErrorMessage = ""
        Me.dsPrzekroczeniPodstawyZUS.Location = New System.Drawing.Point(152, 296)
        Me.dsPrzekroczeniPodstawyZUS.MaxLength = 6
        Me.dsPrzekroczeniPodstawyZUS.Modified = False
        Me.dsPrzekroczeniPodstawyZUS.Name = "dsPrzekroczeniPodstawyZUS"
        Me.dsPrzekroczeniPodstawyZUS.Required = True
        Me.dsPrzekroczeniPodstawyZUS.Size = New System.Drawing.Size(424, 21)
        Me.dsPrzekroczeniPodstawyZUS.TabIndex = 10
        Me.dsPrzekroczeniPodstawyZUS.Type = GetType(Short)
        Me.dsPrzekroczeniPodstawyZUS.Value = Nothing
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 264)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(300, 20)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Przekroczenie rocznej podstawy ZUS:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.dsSPec_schorzenie)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.dsKOD_POKREW)
        Me.TabPage4.Controls.Add(Me.lblKOD_POKREW)
        Me.TabPage4.Controls.Add(Me.dsWSPOLNE_GOSPOD)
        Me.TabPage4.Controls.Add(Me.lblWSPOLNE_GOSPOD)
        Me.TabPage4.Controls.Add(Me.dsKod_WYKSZTAL)
        Me.TabPage4.Controls.Add(Me.lblKod_WYKSZTAL)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.dsGORNICZY_KOD)
        Me.TabPage4.Controls.Add(Me.lblGORNICZY_KOD)
        Me.TabPage4.Controls.Add(Me.dsGORNICZY_OD)
        Me.TabPage4.Controls.Add(Me.lblGORNICZY_OD)
        Me.TabPage4.Controls.Add(Me.dsGORNICZY_DO)
        Me.TabPage4.Controls.Add(Me.lblGORNICZY_DO)
        Me.TabPage4.Controls.Add(Me.dsPracaSpec_KOD)
        Me.TabPage4.Controls.Add(Me.lblPracaSpec_KOD)
        Me.TabPage4.Controls.Add(Me.dsPracaSpec_OD)
        Me.TabPage4.Controls.Add(Me.lblPracaSpec_OD)
        Me.TabPage4.Controls.Add(Me.dsPracaSpec_DO)
        Me.TabPage4.Controls.Add(Me.lblPracaSpec_DO)
        Me.TabPage4.Controls.Add(Me.dsNIEPELNOSPR_OD)
        Me.TabPage4.Controls.Add(Me.lblNIEPELNOSPR_OD)
        Me.TabPage4.Controls.Add(Me.dsNIEPELNOSPR_DO)
        Me.TabPage4.Controls.Add(Me.lblNIEPELNOSPR_DO)
        Me.TabPage4.Controls.Add(Me.dsNIEZDOLNOSC_KOD)
        Me.TabPage4.Controls.Add(Me.lblNIEZDOLNOSC_KOD)
        Me.TabPage4.Controls.Add(Me.dsNIEZDOLNOSC_OD)
        Me.TabPage4.Controls.Add(Me.lblNIEZDOLNOSC_OD)
        Me.TabPage4.Controls.Add(Me.dsNIEZDOLNOSC_DO)
        Me.TabPage4.Controls.Add(Me.lblNIEZDOLNOSC_DO)
        Me.TabPage4.Controls.Add(Me.lblZUS_PPE)
        Me.TabPage4.Controls.Add(Me.dsZUS_PPE)
        Me.TabPage4.Controls.Add(Me.lblKasaCH_DATA)
        Me.TabPage4.Controls.Add(Me.dsKasaCH_DATA)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(808, 614)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Specjalne"
        '
        'dsSPec_schorzenie
        '
        Me.dsSPec_schorzenie.BackColor = System.Drawing.Color.White
        Me.dsSPec_schorzenie.DbFieldName = "SPEC_schorzenie"
        Me.dsSPec_schorzenie.DefaultValue = "1"
        Me.dsSPec_schorzenie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsSPec_schorzenie.EditMode = False
        Me.dsSPec_schorzenie.ErrorMessage = ""
        Me.dsSPec_schorzenie.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsSPec_schorzenie.Location = New System.Drawing.Point(224, 332)
        Me.dsSPec_schorzenie.MaxLength = 3
        Me.dsSPec_schorzenie.Modified = False
        Me.dsSPec_schorzenie.Name = "dsSPec_schorzenie"
        Me.dsSPec_schorzenie.Size = New System.Drawing.Size(55, 21)
        Me.dsSPec_schorzenie.TabIndex = 12
        Me.dsSPec_schorzenie.Type = GetType(Boolean)
        Me.dsSPec_schorzenie.Value = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(24, 332)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Specjalne schorzenie"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 368)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(300, 20)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Inne:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKOD_POKREW
        '
        Me.dsKOD_POKREW.AutoCompleteItems = Nothing
        Me.dsKOD_POKREW.BackColor = System.Drawing.Color.White
        Me.dsKOD_POKREW.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOD_POKREW.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOD_POKREW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOD_POKREW.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKOD_POKREW.DbFieldName = "KOD_POKREW"
        Me.dsKOD_POKREW.ErrorMessage = ""
        Me.dsKOD_POKREW.Location = New System.Drawing.Point(224, 432)
        Me.dsKOD_POKREW.MaxLength = 2
        Me.dsKOD_POKREW.Name = "dsKOD_POKREW"
        Me.dsKOD_POKREW.ReadOnly = True
        Me.dsKOD_POKREW.Size = New System.Drawing.Size(136, 20)
        Me.dsKOD_POKREW.TabIndex = 14
        Me.dsKOD_POKREW.Type = GetType(String)
        '
        'lblKOD_POKREW
        '
        Me.lblKOD_POKREW.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD_POKREW.Location = New System.Drawing.Point(24, 432)
        Me.lblKOD_POKREW.Name = "lblKOD_POKREW"
        Me.lblKOD_POKREW.Size = New System.Drawing.Size(192, 20)
        Me.lblKOD_POKREW.TabIndex = 19
        Me.lblKOD_POKREW.Text = "Kod pokrewieństwa z pracodawcą:"
        Me.lblKOD_POKREW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWSPOLNE_GOSPOD
        '
        Me.dsWSPOLNE_GOSPOD.BackColor = System.Drawing.Color.White
        Me.dsWSPOLNE_GOSPOD.DbFieldName = "WSPOLNE_GOSPOD"
        Me.dsWSPOLNE_GOSPOD.DefaultValue = "0"
        Me.dsWSPOLNE_GOSPOD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWSPOLNE_GOSPOD.EditMode = False
        Me.dsWSPOLNE_GOSPOD.ErrorMessage = ""
        Me.dsWSPOLNE_GOSPOD.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWSPOLNE_GOSPOD.Location = New System.Drawing.Point(224, 464)
        Me.dsWSPOLNE_GOSPOD.MaxLength = 3
        Me.dsWSPOLNE_GOSPOD.Modified = False
        Me.dsWSPOLNE_GOSPOD.Name = "dsWSPOLNE_GOSPOD"
        Me.dsWSPOLNE_GOSPOD.Size = New System.Drawing.Size(55, 21)
        Me.dsWSPOLNE_GOSPOD.TabIndex = 15
        Me.dsWSPOLNE_GOSPOD.Type = GetType(Boolean)
        Me.dsWSPOLNE_GOSPOD.Value = False
        '
        'lblWSPOLNE_GOSPOD
        '
        Me.lblWSPOLNE_GOSPOD.BackColor = System.Drawing.Color.Transparent
        Me.lblWSPOLNE_GOSPOD.Location = New System.Drawing.Point(24, 464)
        Me.lblWSPOLNE_GOSPOD.Name = "lblWSPOLNE_GOSPOD"
        Me.lblWSPOLNE_GOSPOD.Size = New System.Drawing.Size(184, 20)
        Me.lblWSPOLNE_GOSPOD.TabIndex = 20
        Me.lblWSPOLNE_GOSPOD.Text = "Wspólne gosp. z pracodawcą:"
        Me.lblWSPOLNE_GOSPOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKod_WYKSZTAL
        '
        Me.dsKod_WYKSZTAL.AutoCompleteItems = Nothing
        Me.dsKod_WYKSZTAL.BackColor = System.Drawing.Color.White
        Me.dsKod_WYKSZTAL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKod_WYKSZTAL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKod_WYKSZTAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKod_WYKSZTAL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKod_WYKSZTAL.DbFieldName = "Kod_WYKSZTAL"
        Me.dsKod_WYKSZTAL.ErrorMessage = ""
        Me.dsKod_WYKSZTAL.Location = New System.Drawing.Point(224, 400)
        Me.dsKod_WYKSZTAL.MaxLength = 2
        Me.dsKod_WYKSZTAL.Name = "dsKod_WYKSZTAL"
        Me.dsKod_WYKSZTAL.ReadOnly = True
        Me.dsKod_WYKSZTAL.Size = New System.Drawing.Size(136, 20)
        Me.dsKod_WYKSZTAL.TabIndex = 13
        Me.dsKod_WYKSZTAL.Type = GetType(String)
        '
        'lblKod_WYKSZTAL
        '
        Me.lblKod_WYKSZTAL.BackColor = System.Drawing.Color.Transparent
        Me.lblKod_WYKSZTAL.Location = New System.Drawing.Point(24, 400)
        Me.lblKod_WYKSZTAL.Name = "lblKod_WYKSZTAL"
        Me.lblKod_WYKSZTAL.Size = New System.Drawing.Size(120, 20)
        Me.lblKod_WYKSZTAL.TabIndex = 21
        Me.lblKod_WYKSZTAL.Text = "Kod wykształcenia:"
        Me.lblKod_WYKSZTAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 20)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Niepełnosprawność, niezdolność, do pracy:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Praca w szczególnych warunkach:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Praca górnicza:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.Label2)
        Me.TabPage5.Controls.Add(Me.Label1)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_UBSPOL)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_UBSPOL)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_UBZDROW)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_UBZDROW)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_EMER)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_EMER)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_RENT)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_RENT)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_CHOR)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_CHOR)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_WYPAD)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_WYPAD)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_ZDROW)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_ZDROW)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_EMER_KOD)
        Me.TabPage5.Controls.Add(Me.lblWYREJ_EMER_KOD)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_RENT_KOD)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_CHOR_KOD)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_WYPAD_KOD)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_ZDROW_KOD)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_EMER_DATA)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_RENT_DATA)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_CHOROB_DATA)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_WYPAD_DATA)
        Me.TabPage5.Controls.Add(Me.dsWYREJ_ZDROW_DATA)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(808, 614)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Wyrejestrowanie"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(224, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 20)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Rodzaj:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(312, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 20)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Data od:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmPracZUS
        '
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(850, 688)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmPracZUS"
        Me.Text = "Pracownik - dane ZUS"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
