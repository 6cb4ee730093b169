Partial Class frmPlaceUmowyZlecenia
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dsRODZAJ As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblRODZAJ As System.Windows.Forms.Label
    Friend WithEvents dsTEMAT As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblTEMAT As System.Windows.Forms.Label
    Friend WithEvents dsWynagrodzenieOpis As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWynagrodzenieOpis As System.Windows.Forms.Label
    Friend WithEvents dsDATAZawarcia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAZawarcia As System.Windows.Forms.Label
    Friend WithEvents dsDATARozpoczecia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATARozpoczecia As System.Windows.Forms.Label
    Friend WithEvents dsDATAZakonczenia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAZakonczenia As System.Windows.Forms.Label
    Friend WithEvents dsZUS As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblZUS As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_EMER As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_EMER As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_RENT As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_RENT As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_CHOR As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_CHOR As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_WYPAD As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_WYPAD As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_ZDROW As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_ZDROW As System.Windows.Forms.Label
    Friend WithEvents lblubezpspol_FPFGSP As System.Windows.Forms.Label
    Friend WithEvents lstRachunki As System.Windows.Forms.ListBox
    Friend WithEvents btnRachunki As System.Windows.Forms.Button
    Friend WithEvents dsubezpspol_FP As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents dsubezpspol_FGSP As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents dsNR As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsNUMER As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNUMER As System.Windows.Forms.Label
    Friend WithEvents llNoNr As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dsRODZAJ = New Lanlerix.Controls.dsComboBox
        Me.dsTEMAT = New Lanlerix.Controls.dsTextBox
        Me.dsDATAZawarcia = New Lanlerix.Controls.dsTextBox
        Me.dsDATARozpoczecia = New Lanlerix.Controls.dsTextBox
        Me.dsDATAZakonczenia = New Lanlerix.Controls.dsTextBox
        Me.lblRODZAJ = New System.Windows.Forms.Label
        Me.lblTEMAT = New System.Windows.Forms.Label
        Me.lblDATAZawarcia = New System.Windows.Forms.Label
        Me.lblDATARozpoczecia = New System.Windows.Forms.Label
        Me.lblDATAZakonczenia = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dsubezpspol_FGSP = New Lanlerix.Controls.dsComboBoxBool
        Me.Label1 = New System.Windows.Forms.Label
        Me.dsWynagrodzenieOpis = New Lanlerix.Controls.dsTextBox
        Me.lblWynagrodzenieOpis = New System.Windows.Forms.Label
        Me.dsZUS = New Lanlerix.Controls.dsComboBoxBool
        Me.lblZUS = New System.Windows.Forms.Label
        Me.dsUbezpSpol_EMER = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_EMER = New System.Windows.Forms.Label
        Me.dsUbezpSpol_RENT = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_RENT = New System.Windows.Forms.Label
        Me.dsUbezpSpol_CHOR = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_CHOR = New System.Windows.Forms.Label
        Me.dsUbezpSpol_WYPAD = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_WYPAD = New System.Windows.Forms.Label
        Me.dsUbezpSpol_ZDROW = New Lanlerix.Controls.dsComboBoxBool
        Me.lblUbezpSpol_ZDROW = New System.Windows.Forms.Label
        Me.dsubezpspol_FP = New Lanlerix.Controls.dsComboBoxBool
        Me.lblubezpspol_FPFGSP = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnRachunki = New System.Windows.Forms.Button
        Me.lstRachunki = New System.Windows.Forms.ListBox
        Me.dsNR = New Lanlerix.Controls.dsTextBox
        Me.dsNUMER = New Lanlerix.Controls.dsTextBox
        Me.lblNUMER = New System.Windows.Forms.Label
        Me.llNoNr = New System.Windows.Forms.LinkLabel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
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
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1510, 300)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.llNoNr)
        Me.TabPage1.Controls.Add(Me.dsNR)
        Me.TabPage1.Controls.Add(Me.dsNUMER)
        Me.TabPage1.Controls.Add(Me.lblNUMER)
        Me.TabPage1.Controls.Add(Me.dsRODZAJ)
        Me.TabPage1.Controls.Add(Me.dsTEMAT)
        Me.TabPage1.Controls.Add(Me.dsDATAZawarcia)
        Me.TabPage1.Controls.Add(Me.dsDATARozpoczecia)
        Me.TabPage1.Controls.Add(Me.dsDATAZakonczenia)
        Me.TabPage1.Controls.Add(Me.lblRODZAJ)
        Me.TabPage1.Controls.Add(Me.lblTEMAT)
        Me.TabPage1.Controls.Add(Me.lblDATAZawarcia)
        Me.TabPage1.Controls.Add(Me.lblDATARozpoczecia)
        Me.TabPage1.Controls.Add(Me.lblDATAZakonczenia)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1502, 274)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane umowy"
        '
        'dsRODZAJ
        '
        Me.dsRODZAJ.BackColor = System.Drawing.Color.White
        Me.dsRODZAJ.DbFieldName = "RODZAJ"
        Me.dsRODZAJ.DefaultValue = "1"
        Me.dsRODZAJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsRODZAJ.EditMode = False
        Me.dsRODZAJ.ErrorMessage = ""
        Me.dsRODZAJ.Location = New System.Drawing.Point(126, 40)
        Me.dsRODZAJ.MaxLength = 6
        Me.dsRODZAJ.Modified = False
        Me.dsRODZAJ.Name = "dsRODZAJ"
        Me.dsRODZAJ.Required = True
        Me.dsRODZAJ.Size = New System.Drawing.Size(374, 21)
        Me.dsRODZAJ.TabIndex = 3
        Me.dsRODZAJ.Type = GetType(Integer)
        Me.dsRODZAJ.Value = Nothing
        '
        'dsTEMAT
        '
        Me.dsTEMAT.AutoCompleteItems = Nothing
        Me.dsTEMAT.BackColor = System.Drawing.Color.White
        Me.dsTEMAT.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTEMAT.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTEMAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTEMAT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsTEMAT.DbFieldName = "TEMAT"
        Me.dsTEMAT.ErrorMessage = ""
        Me.dsTEMAT.Location = New System.Drawing.Point(126, 70)
        Me.dsTEMAT.MaxLength = 1000
        Me.dsTEMAT.Multiline = True
        Me.dsTEMAT.Name = "dsTEMAT"
        Me.dsTEMAT.ReadOnly = True
        Me.dsTEMAT.Size = New System.Drawing.Size(686, 96)
        Me.dsTEMAT.TabIndex = 4
        Me.dsTEMAT.Type = GetType(String)
        '
        'dsDATAZawarcia
        '
        Me.dsDATAZawarcia.AutoCompleteItems = Nothing
        Me.dsDATAZawarcia.BackColor = System.Drawing.Color.White
        Me.dsDATAZawarcia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAZawarcia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAZawarcia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAZawarcia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAZawarcia.DbFieldName = "DATAZawarcia"
        Me.dsDATAZawarcia.ErrorMessage = ""
        Me.dsDATAZawarcia.Location = New System.Drawing.Point(126, 182)
        Me.dsDATAZawarcia.MaxLength = 10
        Me.dsDATAZawarcia.Name = "dsDATAZawarcia"
        Me.dsDATAZawarcia.ReadOnly = True
        Me.dsDATAZawarcia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAZawarcia.TabIndex = 5
        Me.dsDATAZawarcia.Type = GetType(Date)
        Me.dsDATAZawarcia.Value = Nothing
        '
        'dsDATARozpoczecia
        '
        Me.dsDATARozpoczecia.AutoCompleteItems = Nothing
        Me.dsDATARozpoczecia.BackColor = System.Drawing.Color.White
        Me.dsDATARozpoczecia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATARozpoczecia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATARozpoczecia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATARozpoczecia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATARozpoczecia.DbFieldName = "DATARozpoczecia"
        Me.dsDATARozpoczecia.ErrorMessage = ""
        Me.dsDATARozpoczecia.Location = New System.Drawing.Point(126, 214)
        Me.dsDATARozpoczecia.MaxLength = 10
        Me.dsDATARozpoczecia.Name = "dsDATARozpoczecia"
        Me.dsDATARozpoczecia.ReadOnly = True
        Me.dsDATARozpoczecia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATARozpoczecia.TabIndex = 6
        Me.dsDATARozpoczecia.Type = GetType(Date)
        Me.dsDATARozpoczecia.Value = Nothing
        '
        'dsDATAZakonczenia
        '
        Me.dsDATAZakonczenia.AutoCompleteItems = Nothing
        Me.dsDATAZakonczenia.BackColor = System.Drawing.Color.White
        Me.dsDATAZakonczenia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAZakonczenia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAZakonczenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAZakonczenia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAZakonczenia.DbFieldName = "DATAZakonczenia"
        Me.dsDATAZakonczenia.ErrorMessage = ""
        Me.dsDATAZakonczenia.Location = New System.Drawing.Point(126, 238)
        Me.dsDATAZakonczenia.MaxLength = 10
        Me.dsDATAZakonczenia.Name = "dsDATAZakonczenia"
        Me.dsDATAZakonczenia.ReadOnly = True
        Me.dsDATAZakonczenia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAZakonczenia.TabIndex = 7
        Me.dsDATAZakonczenia.Type = GetType(Date)
        Me.dsDATAZakonczenia.Value = Nothing
        '
        'lblRODZAJ
        '
        Me.lblRODZAJ.BackColor = System.Drawing.Color.Transparent
        Me.lblRODZAJ.Location = New System.Drawing.Point(12, 40)
        Me.lblRODZAJ.Name = "lblRODZAJ"
        Me.lblRODZAJ.Size = New System.Drawing.Size(112, 20)
        Me.lblRODZAJ.TabIndex = 2
        Me.lblRODZAJ.Text = "Rodzaj:"
        Me.lblRODZAJ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTEMAT
        '
        Me.lblTEMAT.BackColor = System.Drawing.Color.Transparent
        Me.lblTEMAT.Location = New System.Drawing.Point(12, 70)
        Me.lblTEMAT.Name = "lblTEMAT"
        Me.lblTEMAT.Size = New System.Drawing.Size(112, 20)
        Me.lblTEMAT.TabIndex = 3
        Me.lblTEMAT.Text = "Temat:"
        Me.lblTEMAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDATAZawarcia
        '
        Me.lblDATAZawarcia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAZawarcia.Location = New System.Drawing.Point(12, 182)
        Me.lblDATAZawarcia.Name = "lblDATAZawarcia"
        Me.lblDATAZawarcia.Size = New System.Drawing.Size(112, 20)
        Me.lblDATAZawarcia.TabIndex = 5
        Me.lblDATAZawarcia.Text = "Data zawarcia:"
        Me.lblDATAZawarcia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDATARozpoczecia
        '
        Me.lblDATARozpoczecia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATARozpoczecia.Location = New System.Drawing.Point(12, 214)
        Me.lblDATARozpoczecia.Name = "lblDATARozpoczecia"
        Me.lblDATARozpoczecia.Size = New System.Drawing.Size(112, 20)
        Me.lblDATARozpoczecia.TabIndex = 6
        Me.lblDATARozpoczecia.Text = "Data rozpoczęcia:"
        Me.lblDATARozpoczecia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDATAZakonczenia
        '
        Me.lblDATAZakonczenia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAZakonczenia.Location = New System.Drawing.Point(12, 238)
        Me.lblDATAZakonczenia.Name = "lblDATAZakonczenia"
        Me.lblDATAZakonczenia.Size = New System.Drawing.Size(112, 20)
        Me.lblDATAZakonczenia.TabIndex = 7
        Me.lblDATAZakonczenia.Text = "Data zakończenia:"
        Me.lblDATAZakonczenia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.dsubezpspol_FGSP)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.dsWynagrodzenieOpis)
        Me.TabPage2.Controls.Add(Me.lblWynagrodzenieOpis)
        Me.TabPage2.Controls.Add(Me.dsZUS)
        Me.TabPage2.Controls.Add(Me.lblZUS)
        Me.TabPage2.Controls.Add(Me.dsUbezpSpol_EMER)
        Me.TabPage2.Controls.Add(Me.lblUbezpSpol_EMER)
        Me.TabPage2.Controls.Add(Me.dsUbezpSpol_RENT)
        Me.TabPage2.Controls.Add(Me.lblUbezpSpol_RENT)
        Me.TabPage2.Controls.Add(Me.dsUbezpSpol_CHOR)
        Me.TabPage2.Controls.Add(Me.lblUbezpSpol_CHOR)
        Me.TabPage2.Controls.Add(Me.dsUbezpSpol_WYPAD)
        Me.TabPage2.Controls.Add(Me.lblUbezpSpol_WYPAD)
        Me.TabPage2.Controls.Add(Me.dsUbezpSpol_ZDROW)
        Me.TabPage2.Controls.Add(Me.lblUbezpSpol_ZDROW)
        Me.TabPage2.Controls.Add(Me.dsubezpspol_FP)
        Me.TabPage2.Controls.Add(Me.lblubezpspol_FPFGSP)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1450, 274)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Wynagrodzenie i ubezpieczenia"
        '
        'dsubezpspol_FGSP
        '
        Me.dsubezpspol_FGSP.BackColor = System.Drawing.Color.White
        Me.dsubezpspol_FGSP.DbFieldName = "ubezpspol_FGSP"
        Me.dsubezpspol_FGSP.DefaultValue = "1"
        Me.dsubezpspol_FGSP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsubezpspol_FGSP.EditMode = False
        Me.dsubezpspol_FGSP.ErrorMessage = ""
        Me.dsubezpspol_FGSP.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsubezpspol_FGSP.Location = New System.Drawing.Point(368, 232)
        Me.dsubezpspol_FGSP.MaxLength = 3
        Me.dsubezpspol_FGSP.Modified = False
        Me.dsubezpspol_FGSP.Name = "dsubezpspol_FGSP"
        Me.dsubezpspol_FGSP.Size = New System.Drawing.Size(55, 21)
        Me.dsubezpspol_FGSP.TabIndex = 9
        Me.dsubezpspol_FGSP.Type = GetType(Boolean)
        Me.dsubezpspol_FGSP.Value = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(240, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Ubezp. FGSP:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWynagrodzenieOpis
        '
        Me.dsWynagrodzenieOpis.AutoCompleteItems = Nothing
        Me.dsWynagrodzenieOpis.BackColor = System.Drawing.Color.White
        Me.dsWynagrodzenieOpis.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWynagrodzenieOpis.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWynagrodzenieOpis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWynagrodzenieOpis.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWynagrodzenieOpis.DbFieldName = "WynagrodzenieOpis"
        Me.dsWynagrodzenieOpis.ErrorMessage = ""
        Me.dsWynagrodzenieOpis.Location = New System.Drawing.Point(160, 8)
        Me.dsWynagrodzenieOpis.MaxLength = 100
        Me.dsWynagrodzenieOpis.Name = "dsWynagrodzenieOpis"
        Me.dsWynagrodzenieOpis.ReadOnly = True
        Me.dsWynagrodzenieOpis.Size = New System.Drawing.Size(656, 20)
        Me.dsWynagrodzenieOpis.TabIndex = 1
        Me.dsWynagrodzenieOpis.Type = GetType(String)
        '
        'lblWynagrodzenieOpis
        '
        Me.lblWynagrodzenieOpis.BackColor = System.Drawing.Color.Transparent
        Me.lblWynagrodzenieOpis.Location = New System.Drawing.Point(32, 8)
        Me.lblWynagrodzenieOpis.Name = "lblWynagrodzenieOpis"
        Me.lblWynagrodzenieOpis.Size = New System.Drawing.Size(120, 20)
        Me.lblWynagrodzenieOpis.TabIndex = 4
        Me.lblWynagrodzenieOpis.Text = "Wynagrodzenie opis:"
        Me.lblWynagrodzenieOpis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZUS
        '
        Me.dsZUS.BackColor = System.Drawing.Color.White
        Me.dsZUS.DbFieldName = "ZUS"
        Me.dsZUS.DefaultValue = "1"
        Me.dsZUS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZUS.EditMode = False
        Me.dsZUS.ErrorMessage = ""
        Me.dsZUS.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsZUS.Location = New System.Drawing.Point(160, 40)
        Me.dsZUS.MaxLength = 3
        Me.dsZUS.Modified = False
        Me.dsZUS.Name = "dsZUS"
        Me.dsZUS.Size = New System.Drawing.Size(55, 21)
        Me.dsZUS.TabIndex = 2
        Me.dsZUS.Type = GetType(Boolean)
        Me.dsZUS.Value = False
        '
        'lblZUS
        '
        Me.lblZUS.BackColor = System.Drawing.Color.Transparent
        Me.lblZUS.Location = New System.Drawing.Point(32, 40)
        Me.lblZUS.Name = "lblZUS"
        Me.lblZUS.Size = New System.Drawing.Size(120, 20)
        Me.lblZUS.TabIndex = 8
        Me.lblZUS.Text = "Objęta ZUS:"
        Me.lblZUS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpol_EMER
        '
        Me.dsUbezpSpol_EMER.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_EMER.DbFieldName = "UbezpSpol_EMER"
        Me.dsUbezpSpol_EMER.DefaultValue = "1"
        Me.dsUbezpSpol_EMER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_EMER.EditMode = False
        Me.dsUbezpSpol_EMER.ErrorMessage = ""
        Me.dsUbezpSpol_EMER.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpol_EMER.Location = New System.Drawing.Point(368, 40)
        Me.dsUbezpSpol_EMER.MaxLength = 3
        Me.dsUbezpSpol_EMER.Modified = False
        Me.dsUbezpSpol_EMER.Name = "dsUbezpSpol_EMER"
        Me.dsUbezpSpol_EMER.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_EMER.TabIndex = 3
        Me.dsUbezpSpol_EMER.Type = GetType(Boolean)
        Me.dsUbezpSpol_EMER.Value = False
        '
        'lblUbezpSpol_EMER
        '
        Me.lblUbezpSpol_EMER.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_EMER.Location = New System.Drawing.Point(240, 40)
        Me.lblUbezpSpol_EMER.Name = "lblUbezpSpol_EMER"
        Me.lblUbezpSpol_EMER.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_EMER.TabIndex = 9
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
        Me.dsUbezpSpol_RENT.Location = New System.Drawing.Point(368, 72)
        Me.dsUbezpSpol_RENT.MaxLength = 3
        Me.dsUbezpSpol_RENT.Modified = False
        Me.dsUbezpSpol_RENT.Name = "dsUbezpSpol_RENT"
        Me.dsUbezpSpol_RENT.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_RENT.TabIndex = 4
        Me.dsUbezpSpol_RENT.Type = GetType(Boolean)
        Me.dsUbezpSpol_RENT.Value = False
        '
        'lblUbezpSpol_RENT
        '
        Me.lblUbezpSpol_RENT.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_RENT.Location = New System.Drawing.Point(240, 72)
        Me.lblUbezpSpol_RENT.Name = "lblUbezpSpol_RENT"
        Me.lblUbezpSpol_RENT.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_RENT.TabIndex = 10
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
        Me.dsUbezpSpol_CHOR.Location = New System.Drawing.Point(368, 104)
        Me.dsUbezpSpol_CHOR.MaxLength = 3
        Me.dsUbezpSpol_CHOR.Modified = False
        Me.dsUbezpSpol_CHOR.Name = "dsUbezpSpol_CHOR"
        Me.dsUbezpSpol_CHOR.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_CHOR.TabIndex = 5
        Me.dsUbezpSpol_CHOR.Type = GetType(Boolean)
        Me.dsUbezpSpol_CHOR.Value = False
        '
        'lblUbezpSpol_CHOR
        '
        Me.lblUbezpSpol_CHOR.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_CHOR.Location = New System.Drawing.Point(240, 104)
        Me.lblUbezpSpol_CHOR.Name = "lblUbezpSpol_CHOR"
        Me.lblUbezpSpol_CHOR.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_CHOR.TabIndex = 11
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
        Me.dsUbezpSpol_WYPAD.Location = New System.Drawing.Point(368, 136)
        Me.dsUbezpSpol_WYPAD.MaxLength = 3
        Me.dsUbezpSpol_WYPAD.Modified = False
        Me.dsUbezpSpol_WYPAD.Name = "dsUbezpSpol_WYPAD"
        Me.dsUbezpSpol_WYPAD.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_WYPAD.TabIndex = 6
        Me.dsUbezpSpol_WYPAD.Type = GetType(Boolean)
        Me.dsUbezpSpol_WYPAD.Value = False
        '
        'lblUbezpSpol_WYPAD
        '
        Me.lblUbezpSpol_WYPAD.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_WYPAD.Location = New System.Drawing.Point(240, 136)
        Me.lblUbezpSpol_WYPAD.Name = "lblUbezpSpol_WYPAD"
        Me.lblUbezpSpol_WYPAD.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_WYPAD.TabIndex = 12
        Me.lblUbezpSpol_WYPAD.Text = "Ubezp. wypadkowe:"
        Me.lblUbezpSpol_WYPAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUbezpSpol_ZDROW
        '
        Me.dsUbezpSpol_ZDROW.BackColor = System.Drawing.Color.White
        Me.dsUbezpSpol_ZDROW.DbFieldName = "UbezpSpol_ZDROW"
        Me.dsUbezpSpol_ZDROW.DefaultValue = "1"
        Me.dsUbezpSpol_ZDROW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUbezpSpol_ZDROW.EditMode = False
        Me.dsUbezpSpol_ZDROW.ErrorMessage = ""
        Me.dsUbezpSpol_ZDROW.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUbezpSpol_ZDROW.Location = New System.Drawing.Point(368, 168)
        Me.dsUbezpSpol_ZDROW.MaxLength = 3
        Me.dsUbezpSpol_ZDROW.Modified = False
        Me.dsUbezpSpol_ZDROW.Name = "dsUbezpSpol_ZDROW"
        Me.dsUbezpSpol_ZDROW.Size = New System.Drawing.Size(55, 21)
        Me.dsUbezpSpol_ZDROW.TabIndex = 7
        Me.dsUbezpSpol_ZDROW.Type = GetType(Boolean)
        Me.dsUbezpSpol_ZDROW.Value = False
        '
        'lblUbezpSpol_ZDROW
        '
        Me.lblUbezpSpol_ZDROW.BackColor = System.Drawing.Color.Transparent
        Me.lblUbezpSpol_ZDROW.Location = New System.Drawing.Point(240, 168)
        Me.lblUbezpSpol_ZDROW.Name = "lblUbezpSpol_ZDROW"
        Me.lblUbezpSpol_ZDROW.Size = New System.Drawing.Size(120, 20)
        Me.lblUbezpSpol_ZDROW.TabIndex = 13
        Me.lblUbezpSpol_ZDROW.Text = "Ubezp. zdrowotne:"
        Me.lblUbezpSpol_ZDROW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsubezpspol_FP
        '
        Me.dsubezpspol_FP.BackColor = System.Drawing.Color.White
        Me.dsubezpspol_FP.DbFieldName = "ubezpspol_FP"
        Me.dsubezpspol_FP.DefaultValue = "1"
        Me.dsubezpspol_FP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsubezpspol_FP.EditMode = False
        Me.dsubezpspol_FP.ErrorMessage = ""
        Me.dsubezpspol_FP.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsubezpspol_FP.Location = New System.Drawing.Point(368, 200)
        Me.dsubezpspol_FP.MaxLength = 3
        Me.dsubezpspol_FP.Modified = False
        Me.dsubezpspol_FP.Name = "dsubezpspol_FP"
        Me.dsubezpspol_FP.Size = New System.Drawing.Size(55, 21)
        Me.dsubezpspol_FP.TabIndex = 8
        Me.dsubezpspol_FP.Type = GetType(Boolean)
        Me.dsubezpspol_FP.Value = False
        '
        'lblubezpspol_FPFGSP
        '
        Me.lblubezpspol_FPFGSP.BackColor = System.Drawing.Color.Transparent
        Me.lblubezpspol_FPFGSP.Location = New System.Drawing.Point(240, 200)
        Me.lblubezpspol_FPFGSP.Name = "lblubezpspol_FPFGSP"
        Me.lblubezpspol_FPFGSP.Size = New System.Drawing.Size(120, 20)
        Me.lblubezpspol_FPFGSP.TabIndex = 14
        Me.lblubezpspol_FPFGSP.Text = "Ubezp. FP:"
        Me.lblubezpspol_FPFGSP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.btnRachunki)
        Me.TabPage3.Controls.Add(Me.lstRachunki)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1450, 274)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Rachunki"
        '
        'btnRachunki
        '
        Me.btnRachunki.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRachunki.Location = New System.Drawing.Point(544, 8)
        Me.btnRachunki.Name = "btnRachunki"
        Me.btnRachunki.Size = New System.Drawing.Size(160, 32)
        Me.btnRachunki.TabIndex = 16
        Me.btnRachunki.Text = "Przejdź do rachunków  >>"
        '
        'lstRachunki
        '
        Me.lstRachunki.Location = New System.Drawing.Point(8, 8)
        Me.lstRachunki.Name = "lstRachunki"
        Me.lstRachunki.Size = New System.Drawing.Size(528, 251)
        Me.lstRachunki.TabIndex = 15
        '
        'dsNR
        '
        Me.dsNR.AutoCompleteItems = Nothing
        Me.dsNR.BackColor = System.Drawing.Color.White
        Me.dsNR.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNR.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNR.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNR.DbFieldName = "NR"
        Me.dsNR.ErrorMessage = "To pole jest wymagane!"
        Me.dsNR.Location = New System.Drawing.Point(128, 14)
        Me.dsNR.MaxLength = 30
        Me.dsNR.Name = "dsNR"
        Me.dsNR.ReadOnly = True
        Me.dsNR.Size = New System.Drawing.Size(112, 20)
        Me.dsNR.TabIndex = 1
        Me.dsNR.Type = GetType(String)
        '
        'dsNUMER
        '
        Me.dsNUMER.AutoCompleteItems = Nothing
        Me.dsNUMER.BackColor = System.Drawing.Color.White
        Me.dsNUMER.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNUMER.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNUMER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNUMER.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNUMER.DbFieldName = "NUMER"
        Me.dsNUMER.ErrorMessage = "To pole jest wymagane!"
        Me.dsNUMER.Location = New System.Drawing.Point(246, 14)
        Me.dsNUMER.MaxLength = 30
        Me.dsNUMER.Name = "dsNUMER"
        Me.dsNUMER.ReadOnly = True
        Me.dsNUMER.Size = New System.Drawing.Size(254, 20)
        Me.dsNUMER.TabIndex = 2
        Me.dsNUMER.Type = GetType(String)
        '
        'lblNUMER
        '
        Me.lblNUMER.BackColor = System.Drawing.Color.Transparent
        Me.lblNUMER.Location = New System.Drawing.Point(12, 14)
        Me.lblNUMER.Name = "lblNUMER"
        Me.lblNUMER.Size = New System.Drawing.Size(112, 20)
        Me.lblNUMER.TabIndex = 10
        Me.lblNUMER.Text = "Numer:"
        Me.lblNUMER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'llNoNr
        '
        Me.llNoNr.AutoSize = True
        Me.llNoNr.Location = New System.Drawing.Point(542, 17)
        Me.llNoNr.Name = "llNoNr"
        Me.llNoNr.Size = New System.Drawing.Size(63, 13)
        Me.llNoNr.TabIndex = 11
        Me.llNoNr.TabStop = True
        Me.llNoNr.Text = "Bez numeru"
        Me.llNoNr.Visible = False
        '
        'frmPlaceUmowyZlecenia
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        Me.ClientSize = New System.Drawing.Size(866, 544)
        Me.Name = "frmPlaceUmowyZlecenia"
        Me.Text = "Umowy zlecenia"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
