<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracRodzina
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents dsNAZWISKO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWISKO As System.Windows.Forms.Label
    Friend WithEvents dsIMIE1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblIMIE1 As System.Windows.Forms.Label
    Friend WithEvents dsPESEL As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblPESEL As System.Windows.Forms.Label
    Friend WithEvents dsNIP As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNIP As System.Windows.Forms.Label
    Friend WithEvents dsDATAURODZ As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAURODZ As System.Windows.Forms.Label
    Friend WithEvents dsDokRodz As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblDokRodz As System.Windows.Forms.Label
    Friend WithEvents dsDokNumer As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDokNumer As System.Windows.Forms.Label
    Friend WithEvents dsPOKREWIENSTWO As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblPOKREWIENSTWO As System.Windows.Forms.Label
    Friend WithEvents dsUPRAWNIONA_UBEZP As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUPRAWNIONA_UBEZP As System.Windows.Forms.Label
    Friend WithEvents dsUPR_Datauzysk As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUPR_Datauzysk As System.Windows.Forms.Label
    Friend WithEvents dsUPR_DataUtraty As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUPR_DataUtraty As System.Windows.Forms.Label
    Friend WithEvents dsWspolGosp As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWspolGosp As System.Windows.Forms.Label
    Friend WithEvents dsNiepelnosprawnosc_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblNiepelnosprawnosc_KOD As System.Windows.Forms.Label
    Friend WithEvents dsInnyAdres As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblInnyAdres As System.Windows.Forms.Label
    Friend WithEvents dsKOD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKOD As System.Windows.Forms.Label
    Friend WithEvents dsMIASTO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblMIASTO As System.Windows.Forms.Label
    Friend WithEvents dsGMINADZIELNICA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGMINADZIELNICA As System.Windows.Forms.Label
    Friend WithEvents dsULICA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblULICA As System.Windows.Forms.Label
    Friend WithEvents dsNRDOMU As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNRDOMU As System.Windows.Forms.Label
    Friend WithEvents dsNRMIESZKANIA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNRMIESZKANIA As System.Windows.Forms.Label
    Friend WithEvents dsTELEFON1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblTELEFON1 As System.Windows.Forms.Label
    Friend WithEvents dsTELEFON2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblTELEFON2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dsdopowiadomienia As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dsUpr_typ As Lanlerix.Controls.dsComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsNAZWISKO = New Lanlerix.Controls.dsTextBox()
        Me.lblNAZWISKO = New System.Windows.Forms.Label()
        Me.dsIMIE1 = New Lanlerix.Controls.dsTextBox()
        Me.lblIMIE1 = New System.Windows.Forms.Label()
        Me.dsPESEL = New Lanlerix.Controls.dsTextBox()
        Me.lblPESEL = New System.Windows.Forms.Label()
        Me.dsNIP = New Lanlerix.Controls.dsTextBox()
        Me.lblNIP = New System.Windows.Forms.Label()
        Me.dsDATAURODZ = New Lanlerix.Controls.dsTextBox()
        Me.lblDATAURODZ = New System.Windows.Forms.Label()
        Me.dsDokRodz = New Lanlerix.Controls.dsComboBox()
        Me.lblDokRodz = New System.Windows.Forms.Label()
        Me.dsDokNumer = New Lanlerix.Controls.dsTextBox()
        Me.lblDokNumer = New System.Windows.Forms.Label()
        Me.dsPOKREWIENSTWO = New KadryApplication.Controls.DsTextBoxZUS()
        Me.lblPOKREWIENSTWO = New System.Windows.Forms.Label()
        Me.dsUPRAWNIONA_UBEZP = New Lanlerix.Controls.dsComboBoxBool()
        Me.lblUPRAWNIONA_UBEZP = New System.Windows.Forms.Label()
        Me.dsUPR_Datauzysk = New Lanlerix.Controls.dsTextBox()
        Me.lblUPR_Datauzysk = New System.Windows.Forms.Label()
        Me.dsUPR_DataUtraty = New Lanlerix.Controls.dsTextBox()
        Me.lblUPR_DataUtraty = New System.Windows.Forms.Label()
        Me.dsWspolGosp = New Lanlerix.Controls.dsComboBoxBool()
        Me.lblWspolGosp = New System.Windows.Forms.Label()
        Me.dsNiepelnosprawnosc_KOD = New KadryApplication.Controls.DsTextBoxZUS()
        Me.lblNiepelnosprawnosc_KOD = New System.Windows.Forms.Label()
        Me.dsInnyAdres = New Lanlerix.Controls.dsComboBoxBool()
        Me.lblInnyAdres = New System.Windows.Forms.Label()
        Me.dsKOD = New Lanlerix.Controls.dsTextBox()
        Me.lblKOD = New System.Windows.Forms.Label()
        Me.dsMIASTO = New Lanlerix.Controls.dsTextBox()
        Me.lblMIASTO = New System.Windows.Forms.Label()
        Me.dsGMINADZIELNICA = New Lanlerix.Controls.dsTextBox()
        Me.lblGMINADZIELNICA = New System.Windows.Forms.Label()
        Me.dsULICA = New Lanlerix.Controls.dsTextBox()
        Me.lblULICA = New System.Windows.Forms.Label()
        Me.dsNRDOMU = New Lanlerix.Controls.dsTextBox()
        Me.lblNRDOMU = New System.Windows.Forms.Label()
        Me.dsNRMIESZKANIA = New Lanlerix.Controls.dsTextBox()
        Me.lblNRMIESZKANIA = New System.Windows.Forms.Label()
        Me.dsTELEFON1 = New Lanlerix.Controls.dsTextBox()
        Me.lblTELEFON1 = New System.Windows.Forms.Label()
        Me.dsTELEFON2 = New Lanlerix.Controls.dsTextBox()
        Me.lblTELEFON2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dsUpr_typ = New Lanlerix.Controls.dsComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dsdopowiadomienia = New Lanlerix.Controls.dsComboBoxBool()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.dsNAZWISKO.Location = New System.Drawing.Point(130, 10)
        Me.dsNAZWISKO.MaxLength = 31
        Me.dsNAZWISKO.Name = "dsNAZWISKO"
        Me.dsNAZWISKO.ReadOnly = True
        Me.dsNAZWISKO.Required = True
        Me.dsNAZWISKO.Size = New System.Drawing.Size(302, 20)
        Me.dsNAZWISKO.TabIndex = 1
        Me.dsNAZWISKO.Type = GetType(String)
        '
        'lblNAZWISKO
        '
        Me.lblNAZWISKO.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWISKO.Location = New System.Drawing.Point(10, 10)
        Me.lblNAZWISKO.Name = "lblNAZWISKO"
        Me.lblNAZWISKO.Size = New System.Drawing.Size(110, 20)
        Me.lblNAZWISKO.TabIndex = 2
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
        Me.dsIMIE1.Location = New System.Drawing.Point(128, 40)
        Me.dsIMIE1.MaxLength = 22
        Me.dsIMIE1.Name = "dsIMIE1"
        Me.dsIMIE1.ReadOnly = True
        Me.dsIMIE1.Required = True
        Me.dsIMIE1.Size = New System.Drawing.Size(240, 20)
        Me.dsIMIE1.TabIndex = 2
        Me.dsIMIE1.Type = GetType(String)
        '
        'lblIMIE1
        '
        Me.lblIMIE1.BackColor = System.Drawing.Color.Transparent
        Me.lblIMIE1.Location = New System.Drawing.Point(10, 40)
        Me.lblIMIE1.Name = "lblIMIE1"
        Me.lblIMIE1.Size = New System.Drawing.Size(64, 20)
        Me.lblIMIE1.TabIndex = 3
        Me.lblIMIE1.Text = "Imię:"
        Me.lblIMIE1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dsPESEL.Location = New System.Drawing.Point(127, 84)
        Me.dsPESEL.MaxLength = 11
        Me.dsPESEL.Name = "dsPESEL"
        Me.dsPESEL.ReadOnly = True
        Me.dsPESEL.Size = New System.Drawing.Size(165, 20)
        Me.dsPESEL.TabIndex = 3
        Me.dsPESEL.Type = GetType(String)
        '
        'lblPESEL
        '
        Me.lblPESEL.BackColor = System.Drawing.Color.Transparent
        Me.lblPESEL.Location = New System.Drawing.Point(11, 82)
        Me.lblPESEL.Name = "lblPESEL"
        Me.lblPESEL.Size = New System.Drawing.Size(110, 20)
        Me.lblPESEL.TabIndex = 4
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
        Me.dsNIP.Location = New System.Drawing.Point(128, 136)
        Me.dsNIP.MaxLength = 13
        Me.dsNIP.Name = "dsNIP"
        Me.dsNIP.ReadOnly = True
        Me.dsNIP.Size = New System.Drawing.Size(165, 20)
        Me.dsNIP.TabIndex = 5
        Me.dsNIP.Type = GetType(String)
        '
        'lblNIP
        '
        Me.lblNIP.BackColor = System.Drawing.Color.Transparent
        Me.lblNIP.Location = New System.Drawing.Point(10, 136)
        Me.lblNIP.Name = "lblNIP"
        Me.lblNIP.Size = New System.Drawing.Size(28, 20)
        Me.lblNIP.TabIndex = 5
        Me.lblNIP.Text = "Nip:"
        Me.lblNIP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAURODZ
        '
        Me.dsDATAURODZ.AutoCompleteItems = Nothing
        Me.dsDATAURODZ.BackColor = System.Drawing.Color.White
        Me.dsDATAURODZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAURODZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAURODZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAURODZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAURODZ.DbFieldName = "DATAURODZ"
        Me.dsDATAURODZ.ErrorMessage = ""
        Me.dsDATAURODZ.Location = New System.Drawing.Point(127, 110)
        Me.dsDATAURODZ.MaxLength = 10
        Me.dsDATAURODZ.Name = "dsDATAURODZ"
        Me.dsDATAURODZ.ReadOnly = True
        Me.dsDATAURODZ.Required = True
        Me.dsDATAURODZ.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAURODZ.TabIndex = 4
        Me.dsDATAURODZ.Type = GetType(Date)
        Me.dsDATAURODZ.Value = Nothing
        '
        'lblDATAURODZ
        '
        Me.lblDATAURODZ.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAURODZ.Location = New System.Drawing.Point(7, 110)
        Me.lblDATAURODZ.Name = "lblDATAURODZ"
        Me.lblDATAURODZ.Size = New System.Drawing.Size(110, 20)
        Me.lblDATAURODZ.TabIndex = 6
        Me.lblDATAURODZ.Text = "Data urodzenia:"
        Me.lblDATAURODZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDokRodz
        '
        Me.dsDokRodz.DbFieldName = "DokRodz"
        Me.dsDokRodz.DefaultValue = "1"
        Me.dsDokRodz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDokRodz.EditMode = False
        Me.dsDokRodz.ErrorMessage = ""
        Me.dsDokRodz.Location = New System.Drawing.Point(128, 168)
        Me.dsDokRodz.MaxLength = 6
        Me.dsDokRodz.Modified = False
        Me.dsDokRodz.Name = "dsDokRodz"
        Me.dsDokRodz.Size = New System.Drawing.Size(166, 21)
        Me.dsDokRodz.TabIndex = 6
        Me.dsDokRodz.Type = GetType(String)
        Me.dsDokRodz.Value = Nothing
        '
        'lblDokRodz
        '
        Me.lblDokRodz.BackColor = System.Drawing.Color.Transparent
        Me.lblDokRodz.Location = New System.Drawing.Point(10, 168)
        Me.lblDokRodz.Name = "lblDokRodz"
        Me.lblDokRodz.Size = New System.Drawing.Size(110, 20)
        Me.lblDokRodz.TabIndex = 7
        Me.lblDokRodz.Text = "Rodzaj dokumentu:"
        Me.lblDokRodz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dsDokNumer.Location = New System.Drawing.Point(128, 200)
        Me.dsDokNumer.MaxLength = 9
        Me.dsDokNumer.Name = "dsDokNumer"
        Me.dsDokNumer.ReadOnly = True
        Me.dsDokNumer.Size = New System.Drawing.Size(164, 20)
        Me.dsDokNumer.TabIndex = 7
        Me.dsDokNumer.Type = GetType(String)
        '
        'lblDokNumer
        '
        Me.lblDokNumer.BackColor = System.Drawing.Color.Transparent
        Me.lblDokNumer.Location = New System.Drawing.Point(10, 200)
        Me.lblDokNumer.Name = "lblDokNumer"
        Me.lblDokNumer.Size = New System.Drawing.Size(106, 20)
        Me.lblDokNumer.TabIndex = 8
        Me.lblDokNumer.Text = "Numer dokumentu:"
        Me.lblDokNumer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPOKREWIENSTWO
        '
        Me.dsPOKREWIENSTWO.AutoCompleteItems = Nothing
        Me.dsPOKREWIENSTWO.BackColor = System.Drawing.Color.White
        Me.dsPOKREWIENSTWO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPOKREWIENSTWO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPOKREWIENSTWO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPOKREWIENSTWO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsPOKREWIENSTWO.DbFieldName = "POKREWIENSTWO"
        Me.dsPOKREWIENSTWO.ErrorMessage = ""
        Me.dsPOKREWIENSTWO.Location = New System.Drawing.Point(208, 8)
        Me.dsPOKREWIENSTWO.MaxLength = 2
        Me.dsPOKREWIENSTWO.Name = "dsPOKREWIENSTWO"
        Me.dsPOKREWIENSTWO.ReadOnly = True
        Me.dsPOKREWIENSTWO.Size = New System.Drawing.Size(112, 20)
        Me.dsPOKREWIENSTWO.TabIndex = 1
        Me.dsPOKREWIENSTWO.Type = GetType(String)
        '
        'lblPOKREWIENSTWO
        '
        Me.lblPOKREWIENSTWO.BackColor = System.Drawing.Color.Transparent
        Me.lblPOKREWIENSTWO.Location = New System.Drawing.Point(8, 8)
        Me.lblPOKREWIENSTWO.Name = "lblPOKREWIENSTWO"
        Me.lblPOKREWIENSTWO.Size = New System.Drawing.Size(176, 20)
        Me.lblPOKREWIENSTWO.TabIndex = 9
        Me.lblPOKREWIENSTWO.Text = "Pokrewienstwo:"
        Me.lblPOKREWIENSTWO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUPRAWNIONA_UBEZP
        '
        Me.dsUPRAWNIONA_UBEZP.BackColor = System.Drawing.Color.White
        Me.dsUPRAWNIONA_UBEZP.DbFieldName = "UPRAWNIONA_UBEZP"
        Me.dsUPRAWNIONA_UBEZP.DefaultValue = "0"
        Me.dsUPRAWNIONA_UBEZP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUPRAWNIONA_UBEZP.EditMode = False
        Me.dsUPRAWNIONA_UBEZP.ErrorMessage = ""
        Me.dsUPRAWNIONA_UBEZP.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUPRAWNIONA_UBEZP.Location = New System.Drawing.Point(208, 40)
        Me.dsUPRAWNIONA_UBEZP.MaxLength = 3
        Me.dsUPRAWNIONA_UBEZP.Modified = False
        Me.dsUPRAWNIONA_UBEZP.Name = "dsUPRAWNIONA_UBEZP"
        Me.dsUPRAWNIONA_UBEZP.Size = New System.Drawing.Size(55, 21)
        Me.dsUPRAWNIONA_UBEZP.TabIndex = 2
        Me.dsUPRAWNIONA_UBEZP.Type = GetType(Boolean)
        Me.dsUPRAWNIONA_UBEZP.Value = False
        '
        'lblUPRAWNIONA_UBEZP
        '
        Me.lblUPRAWNIONA_UBEZP.BackColor = System.Drawing.Color.Transparent
        Me.lblUPRAWNIONA_UBEZP.Location = New System.Drawing.Point(8, 40)
        Me.lblUPRAWNIONA_UBEZP.Name = "lblUPRAWNIONA_UBEZP"
        Me.lblUPRAWNIONA_UBEZP.Size = New System.Drawing.Size(192, 20)
        Me.lblUPRAWNIONA_UBEZP.TabIndex = 10
        Me.lblUPRAWNIONA_UBEZP.Text = "Uprawniona do ubezp. zdrowotnego:"
        Me.lblUPRAWNIONA_UBEZP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUPR_Datauzysk
        '
        Me.dsUPR_Datauzysk.AutoCompleteItems = Nothing
        Me.dsUPR_Datauzysk.BackColor = System.Drawing.Color.White
        Me.dsUPR_Datauzysk.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUPR_Datauzysk.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUPR_Datauzysk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUPR_Datauzysk.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUPR_Datauzysk.DbFieldName = "UPR_Datauzysk"
        Me.dsUPR_Datauzysk.ErrorMessage = ""
        Me.dsUPR_Datauzysk.Location = New System.Drawing.Point(208, 104)
        Me.dsUPR_Datauzysk.MaxLength = 10
        Me.dsUPR_Datauzysk.Name = "dsUPR_Datauzysk"
        Me.dsUPR_Datauzysk.ReadOnly = True
        Me.dsUPR_Datauzysk.Size = New System.Drawing.Size(110, 20)
        Me.dsUPR_Datauzysk.TabIndex = 4
        Me.dsUPR_Datauzysk.Type = GetType(Date)
        Me.dsUPR_Datauzysk.Value = Nothing
        '
        'lblUPR_Datauzysk
        '
        Me.lblUPR_Datauzysk.BackColor = System.Drawing.Color.Transparent
        Me.lblUPR_Datauzysk.Location = New System.Drawing.Point(8, 104)
        Me.lblUPR_Datauzysk.Name = "lblUPR_Datauzysk"
        Me.lblUPR_Datauzysk.Size = New System.Drawing.Size(176, 20)
        Me.lblUPR_Datauzysk.TabIndex = 12
        Me.lblUPR_Datauzysk.Text = "Data uzyskania uprawnień:"
        Me.lblUPR_Datauzysk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUPR_DataUtraty
        '
        Me.dsUPR_DataUtraty.AutoCompleteItems = Nothing
        Me.dsUPR_DataUtraty.BackColor = System.Drawing.Color.White
        Me.dsUPR_DataUtraty.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUPR_DataUtraty.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUPR_DataUtraty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUPR_DataUtraty.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUPR_DataUtraty.DbFieldName = "UPR_DataUtraty"
        Me.dsUPR_DataUtraty.ErrorMessage = ""
        Me.dsUPR_DataUtraty.Location = New System.Drawing.Point(208, 136)
        Me.dsUPR_DataUtraty.MaxLength = 10
        Me.dsUPR_DataUtraty.Name = "dsUPR_DataUtraty"
        Me.dsUPR_DataUtraty.ReadOnly = True
        Me.dsUPR_DataUtraty.Size = New System.Drawing.Size(110, 20)
        Me.dsUPR_DataUtraty.TabIndex = 5
        Me.dsUPR_DataUtraty.Type = GetType(Date)
        Me.dsUPR_DataUtraty.Value = Nothing
        '
        'lblUPR_DataUtraty
        '
        Me.lblUPR_DataUtraty.BackColor = System.Drawing.Color.Transparent
        Me.lblUPR_DataUtraty.Location = New System.Drawing.Point(8, 136)
        Me.lblUPR_DataUtraty.Name = "lblUPR_DataUtraty"
        Me.lblUPR_DataUtraty.Size = New System.Drawing.Size(176, 20)
        Me.lblUPR_DataUtraty.TabIndex = 13
        Me.lblUPR_DataUtraty.Text = "Data utraty uprawnień:"
        Me.lblUPR_DataUtraty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWspolGosp
        '
        Me.dsWspolGosp.BackColor = System.Drawing.Color.White
        Me.dsWspolGosp.DbFieldName = "WspolGosp"
        Me.dsWspolGosp.DefaultValue = "0"
        Me.dsWspolGosp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWspolGosp.EditMode = False
        Me.dsWspolGosp.ErrorMessage = ""
        Me.dsWspolGosp.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsWspolGosp.Location = New System.Drawing.Point(208, 168)
        Me.dsWspolGosp.MaxLength = 3
        Me.dsWspolGosp.Modified = False
        Me.dsWspolGosp.Name = "dsWspolGosp"
        Me.dsWspolGosp.Size = New System.Drawing.Size(55, 21)
        Me.dsWspolGosp.TabIndex = 5
        Me.dsWspolGosp.Type = GetType(Boolean)
        Me.dsWspolGosp.Value = False
        '
        'lblWspolGosp
        '
        Me.lblWspolGosp.BackColor = System.Drawing.Color.Transparent
        Me.lblWspolGosp.Location = New System.Drawing.Point(8, 168)
        Me.lblWspolGosp.Name = "lblWspolGosp"
        Me.lblWspolGosp.Size = New System.Drawing.Size(176, 20)
        Me.lblWspolGosp.TabIndex = 14
        Me.lblWspolGosp.Text = "Wspólne gospodarstwo z prac.:"
        Me.lblWspolGosp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNiepelnosprawnosc_KOD
        '
        Me.dsNiepelnosprawnosc_KOD.AutoCompleteItems = Nothing
        Me.dsNiepelnosprawnosc_KOD.BackColor = System.Drawing.Color.White
        Me.dsNiepelnosprawnosc_KOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNiepelnosprawnosc_KOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNiepelnosprawnosc_KOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNiepelnosprawnosc_KOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsNiepelnosprawnosc_KOD.DbFieldName = "Niepelnosprawnosc_KOD"
        Me.dsNiepelnosprawnosc_KOD.DefaultValue = "0"
        Me.dsNiepelnosprawnosc_KOD.ErrorMessage = ""
        Me.dsNiepelnosprawnosc_KOD.Location = New System.Drawing.Point(208, 200)
        Me.dsNiepelnosprawnosc_KOD.MaxLength = 6
        Me.dsNiepelnosprawnosc_KOD.Name = "dsNiepelnosprawnosc_KOD"
        Me.dsNiepelnosprawnosc_KOD.ReadOnly = True
        Me.dsNiepelnosprawnosc_KOD.Size = New System.Drawing.Size(110, 20)
        Me.dsNiepelnosprawnosc_KOD.TabIndex = 7
        Me.dsNiepelnosprawnosc_KOD.Text = "0"
        Me.dsNiepelnosprawnosc_KOD.Type = GetType(Integer)
        Me.dsNiepelnosprawnosc_KOD.Value = 0
        '
        'lblNiepelnosprawnosc_KOD
        '
        Me.lblNiepelnosprawnosc_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblNiepelnosprawnosc_KOD.Location = New System.Drawing.Point(8, 200)
        Me.lblNiepelnosprawnosc_KOD.Name = "lblNiepelnosprawnosc_KOD"
        Me.lblNiepelnosprawnosc_KOD.Size = New System.Drawing.Size(176, 20)
        Me.lblNiepelnosprawnosc_KOD.TabIndex = 15
        Me.lblNiepelnosprawnosc_KOD.Text = "Kod niepełnosprawności:"
        Me.lblNiepelnosprawnosc_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsInnyAdres
        '
        Me.dsInnyAdres.BackColor = System.Drawing.Color.White
        Me.dsInnyAdres.DbFieldName = "InnyAdres"
        Me.dsInnyAdres.DefaultValue = "1"
        Me.dsInnyAdres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsInnyAdres.EditMode = False
        Me.dsInnyAdres.ErrorMessage = ""
        Me.dsInnyAdres.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsInnyAdres.Location = New System.Drawing.Point(160, 16)
        Me.dsInnyAdres.MaxLength = 3
        Me.dsInnyAdres.Modified = False
        Me.dsInnyAdres.Name = "dsInnyAdres"
        Me.dsInnyAdres.Size = New System.Drawing.Size(55, 21)
        Me.dsInnyAdres.TabIndex = 14
        Me.dsInnyAdres.Type = GetType(Boolean)
        Me.dsInnyAdres.Value = False
        '
        'lblInnyAdres
        '
        Me.lblInnyAdres.BackColor = System.Drawing.Color.Transparent
        Me.lblInnyAdres.Location = New System.Drawing.Point(10, 16)
        Me.lblInnyAdres.Name = "lblInnyAdres"
        Me.lblInnyAdres.Size = New System.Drawing.Size(142, 20)
        Me.lblInnyAdres.TabIndex = 16
        Me.lblInnyAdres.Text = "Adres inny niż pracownika:"
        Me.lblInnyAdres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dsKOD.Location = New System.Drawing.Point(160, 48)
        Me.dsKOD.MaxLength = 6
        Me.dsKOD.Name = "dsKOD"
        Me.dsKOD.ReadOnly = True
        Me.dsKOD.Size = New System.Drawing.Size(110, 20)
        Me.dsKOD.TabIndex = 15
        Me.dsKOD.Type = GetType(String)
        '
        'lblKOD
        '
        Me.lblKOD.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD.Location = New System.Drawing.Point(10, 48)
        Me.lblKOD.Name = "lblKOD"
        Me.lblKOD.Size = New System.Drawing.Size(142, 20)
        Me.lblKOD.TabIndex = 17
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
        Me.dsMIASTO.Location = New System.Drawing.Point(160, 80)
        Me.dsMIASTO.MaxLength = 30
        Me.dsMIASTO.Name = "dsMIASTO"
        Me.dsMIASTO.ReadOnly = True
        Me.dsMIASTO.Size = New System.Drawing.Size(520, 20)
        Me.dsMIASTO.TabIndex = 16
        Me.dsMIASTO.Type = GetType(String)
        '
        'lblMIASTO
        '
        Me.lblMIASTO.BackColor = System.Drawing.Color.Transparent
        Me.lblMIASTO.Location = New System.Drawing.Point(10, 80)
        Me.lblMIASTO.Name = "lblMIASTO"
        Me.lblMIASTO.Size = New System.Drawing.Size(142, 20)
        Me.lblMIASTO.TabIndex = 18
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
        Me.dsGMINADZIELNICA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGMINADZIELNICA.DbFieldName = "GMINADZIELNICA"
        Me.dsGMINADZIELNICA.ErrorMessage = ""
        Me.dsGMINADZIELNICA.Location = New System.Drawing.Point(160, 104)
        Me.dsGMINADZIELNICA.MaxLength = 30
        Me.dsGMINADZIELNICA.Name = "dsGMINADZIELNICA"
        Me.dsGMINADZIELNICA.ReadOnly = True
        Me.dsGMINADZIELNICA.Size = New System.Drawing.Size(330, 20)
        Me.dsGMINADZIELNICA.TabIndex = 17
        Me.dsGMINADZIELNICA.Type = GetType(String)
        '
        'lblGMINADZIELNICA
        '
        Me.lblGMINADZIELNICA.BackColor = System.Drawing.Color.Transparent
        Me.lblGMINADZIELNICA.Location = New System.Drawing.Point(10, 104)
        Me.lblGMINADZIELNICA.Name = "lblGMINADZIELNICA"
        Me.lblGMINADZIELNICA.Size = New System.Drawing.Size(142, 20)
        Me.lblGMINADZIELNICA.TabIndex = 19
        Me.lblGMINADZIELNICA.Text = "Gmina/dzielnica:"
        Me.lblGMINADZIELNICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dsULICA.Location = New System.Drawing.Point(160, 136)
        Me.dsULICA.MaxLength = 50
        Me.dsULICA.Name = "dsULICA"
        Me.dsULICA.ReadOnly = True
        Me.dsULICA.Size = New System.Drawing.Size(520, 20)
        Me.dsULICA.TabIndex = 18
        Me.dsULICA.Type = GetType(String)
        '
        'lblULICA
        '
        Me.lblULICA.BackColor = System.Drawing.Color.Transparent
        Me.lblULICA.Location = New System.Drawing.Point(10, 136)
        Me.lblULICA.Name = "lblULICA"
        Me.lblULICA.Size = New System.Drawing.Size(142, 20)
        Me.lblULICA.TabIndex = 20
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
        Me.dsNRDOMU.DbFieldName = "NRDOMU"
        Me.dsNRDOMU.ErrorMessage = ""
        Me.dsNRDOMU.Location = New System.Drawing.Point(160, 168)
        Me.dsNRDOMU.MaxLength = 10
        Me.dsNRDOMU.Name = "dsNRDOMU"
        Me.dsNRDOMU.ReadOnly = True
        Me.dsNRDOMU.Size = New System.Drawing.Size(110, 20)
        Me.dsNRDOMU.TabIndex = 19
        Me.dsNRDOMU.Type = GetType(String)
        '
        'lblNRDOMU
        '
        Me.lblNRDOMU.BackColor = System.Drawing.Color.Transparent
        Me.lblNRDOMU.Location = New System.Drawing.Point(10, 168)
        Me.lblNRDOMU.Name = "lblNRDOMU"
        Me.lblNRDOMU.Size = New System.Drawing.Size(142, 20)
        Me.lblNRDOMU.TabIndex = 21
        Me.lblNRDOMU.Text = "Numer domu:"
        Me.lblNRDOMU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNRMIESZKANIA
        '
        Me.dsNRMIESZKANIA.AutoCompleteItems = Nothing
        Me.dsNRMIESZKANIA.BackColor = System.Drawing.Color.White
        Me.dsNRMIESZKANIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNRMIESZKANIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNRMIESZKANIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNRMIESZKANIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNRMIESZKANIA.DbFieldName = "NRMIESZKANIA"
        Me.dsNRMIESZKANIA.ErrorMessage = ""
        Me.dsNRMIESZKANIA.Location = New System.Drawing.Point(408, 168)
        Me.dsNRMIESZKANIA.MaxLength = 10
        Me.dsNRMIESZKANIA.Name = "dsNRMIESZKANIA"
        Me.dsNRMIESZKANIA.ReadOnly = True
        Me.dsNRMIESZKANIA.Size = New System.Drawing.Size(110, 20)
        Me.dsNRMIESZKANIA.TabIndex = 20
        Me.dsNRMIESZKANIA.Type = GetType(String)
        '
        'lblNRMIESZKANIA
        '
        Me.lblNRMIESZKANIA.BackColor = System.Drawing.Color.Transparent
        Me.lblNRMIESZKANIA.Location = New System.Drawing.Point(272, 168)
        Me.lblNRMIESZKANIA.Name = "lblNRMIESZKANIA"
        Me.lblNRMIESZKANIA.Size = New System.Drawing.Size(120, 20)
        Me.lblNRMIESZKANIA.TabIndex = 22
        Me.lblNRMIESZKANIA.Text = "Numer mieszkania:"
        Me.lblNRMIESZKANIA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsTELEFON1
        '
        Me.dsTELEFON1.AutoCompleteItems = Nothing
        Me.dsTELEFON1.BackColor = System.Drawing.Color.White
        Me.dsTELEFON1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTELEFON1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTELEFON1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTELEFON1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsTELEFON1.DbFieldName = "TELEFON1"
        Me.dsTELEFON1.ErrorMessage = ""
        Me.dsTELEFON1.Location = New System.Drawing.Point(160, 200)
        Me.dsTELEFON1.MaxLength = 20
        Me.dsTELEFON1.Name = "dsTELEFON1"
        Me.dsTELEFON1.ReadOnly = True
        Me.dsTELEFON1.Size = New System.Drawing.Size(176, 20)
        Me.dsTELEFON1.TabIndex = 21
        Me.dsTELEFON1.Type = GetType(String)
        '
        'lblTELEFON1
        '
        Me.lblTELEFON1.BackColor = System.Drawing.Color.Transparent
        Me.lblTELEFON1.Location = New System.Drawing.Point(10, 200)
        Me.lblTELEFON1.Name = "lblTELEFON1"
        Me.lblTELEFON1.Size = New System.Drawing.Size(142, 20)
        Me.lblTELEFON1.TabIndex = 23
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
        Me.dsTELEFON2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsTELEFON2.DbFieldName = "TELEFON2"
        Me.dsTELEFON2.ErrorMessage = ""
        Me.dsTELEFON2.Location = New System.Drawing.Point(408, 200)
        Me.dsTELEFON2.MaxLength = 20
        Me.dsTELEFON2.Name = "dsTELEFON2"
        Me.dsTELEFON2.ReadOnly = True
        Me.dsTELEFON2.Size = New System.Drawing.Size(220, 20)
        Me.dsTELEFON2.TabIndex = 22
        Me.dsTELEFON2.Type = GetType(String)
        '
        'lblTELEFON2
        '
        Me.lblTELEFON2.BackColor = System.Drawing.Color.Transparent
        Me.lblTELEFON2.Location = New System.Drawing.Point(352, 200)
        Me.lblTELEFON2.Name = "lblTELEFON2"
        Me.lblTELEFON2.Size = New System.Drawing.Size(40, 20)
        Me.lblTELEFON2.TabIndex = 24
        Me.lblTELEFON2.Text = "Fax:"
        Me.lblTELEFON2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(808, 280)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.dsNAZWISKO)
        Me.TabPage1.Controls.Add(Me.lblNAZWISKO)
        Me.TabPage1.Controls.Add(Me.dsIMIE1)
        Me.TabPage1.Controls.Add(Me.lblIMIE1)
        Me.TabPage1.Controls.Add(Me.dsPESEL)
        Me.TabPage1.Controls.Add(Me.lblPESEL)
        Me.TabPage1.Controls.Add(Me.dsNIP)
        Me.TabPage1.Controls.Add(Me.lblNIP)
        Me.TabPage1.Controls.Add(Me.dsDATAURODZ)
        Me.TabPage1.Controls.Add(Me.lblDATAURODZ)
        Me.TabPage1.Controls.Add(Me.dsDokRodz)
        Me.TabPage1.Controls.Add(Me.lblDokRodz)
        Me.TabPage1.Controls.Add(Me.dsDokNumer)
        Me.TabPage1.Controls.Add(Me.lblDokNumer)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(800, 254)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane personalne"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dsdopowiadomienia)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.dsUpr_typ)
        Me.TabPage3.Controls.Add(Me.dsPOKREWIENSTWO)
        Me.TabPage3.Controls.Add(Me.lblPOKREWIENSTWO)
        Me.TabPage3.Controls.Add(Me.dsUPRAWNIONA_UBEZP)
        Me.TabPage3.Controls.Add(Me.lblUPRAWNIONA_UBEZP)
        Me.TabPage3.Controls.Add(Me.dsUPR_Datauzysk)
        Me.TabPage3.Controls.Add(Me.lblUPR_Datauzysk)
        Me.TabPage3.Controls.Add(Me.dsUPR_DataUtraty)
        Me.TabPage3.Controls.Add(Me.lblUPR_DataUtraty)
        Me.TabPage3.Controls.Add(Me.dsWspolGosp)
        Me.TabPage3.Controls.Add(Me.lblWspolGosp)
        Me.TabPage3.Controls.Add(Me.dsNiepelnosprawnosc_KOD)
        Me.TabPage3.Controls.Add(Me.lblNiepelnosprawnosc_KOD)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(800, 254)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Inne"
        '
        'dsUpr_typ
        '
        Me.dsUpr_typ.DbFieldName = "UPR_RODZAJ"
        Me.dsUpr_typ.DefaultValue = "1"
        Me.dsUpr_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUpr_typ.EditMode = False
        Me.dsUpr_typ.ErrorMessage = ""
        Me.dsUpr_typ.Location = New System.Drawing.Point(208, 72)
        Me.dsUpr_typ.MaxLength = 6
        Me.dsUpr_typ.Modified = False
        Me.dsUpr_typ.Name = "dsUpr_typ"
        Me.dsUpr_typ.Size = New System.Drawing.Size(280, 21)
        Me.dsUpr_typ.TabIndex = 3
        Me.dsUpr_typ.Type = GetType(String)
        Me.dsUpr_typ.Value = Nothing
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.dsInnyAdres)
        Me.TabPage2.Controls.Add(Me.lblInnyAdres)
        Me.TabPage2.Controls.Add(Me.dsKOD)
        Me.TabPage2.Controls.Add(Me.lblKOD)
        Me.TabPage2.Controls.Add(Me.dsMIASTO)
        Me.TabPage2.Controls.Add(Me.lblMIASTO)
        Me.TabPage2.Controls.Add(Me.dsGMINADZIELNICA)
        Me.TabPage2.Controls.Add(Me.lblGMINADZIELNICA)
        Me.TabPage2.Controls.Add(Me.dsULICA)
        Me.TabPage2.Controls.Add(Me.lblULICA)
        Me.TabPage2.Controls.Add(Me.dsNRDOMU)
        Me.TabPage2.Controls.Add(Me.lblNRDOMU)
        Me.TabPage2.Controls.Add(Me.dsNRMIESZKANIA)
        Me.TabPage2.Controls.Add(Me.lblNRMIESZKANIA)
        Me.TabPage2.Controls.Add(Me.dsTELEFON1)
        Me.TabPage2.Controls.Add(Me.lblTELEFON1)
        Me.TabPage2.Controls.Add(Me.dsTELEFON2)
        Me.TabPage2.Controls.Add(Me.lblTELEFON2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(800, 254)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Adres"
        '
        'dsdopowiadomienia
        '
        Me.dsdopowiadomienia.BackColor = System.Drawing.Color.White
        Me.dsdopowiadomienia.DbFieldName = "dopowiadomienia"
        Me.dsdopowiadomienia.DefaultValue = "0"
        Me.dsdopowiadomienia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsdopowiadomienia.EditMode = False
        Me.dsdopowiadomienia.ErrorMessage = ""
        Me.dsdopowiadomienia.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsdopowiadomienia.Location = New System.Drawing.Point(208, 230)
        Me.dsdopowiadomienia.MaxLength = 3
        Me.dsdopowiadomienia.Modified = False
        Me.dsdopowiadomienia.Name = "dsdopowiadomienia"
        Me.dsdopowiadomienia.Size = New System.Drawing.Size(55, 21)
        Me.dsdopowiadomienia.TabIndex = 8
        Me.dsdopowiadomienia.Type = GetType(Boolean)
        Me.dsdopowiadomienia.Value = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 230)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Osoba do powiadomienia:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        '
        'frmPracRodzina
        '
        Me.ClientSize = New System.Drawing.Size(814, 536)
        Me.Name = "frmPracRodzina"
        Me.Text = "Rodzina pracownika"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
