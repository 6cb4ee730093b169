Imports KadryLogic.BaseClass
Imports KadryWydruki
Imports BaseApplication
Imports KadryApplication.Controls

Partial Public Class frmPracDane
    Inherits KadryApplication.Controls.BaseFormFiltr

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dsOBYWATELSTWO)
        Me.TabPage2.Controls.Add(Me.lblOBYWATELSTWO)
        Me.TabPage2.Controls.Add(Me.dsPLEC)
        Me.TabPage2.Controls.Add(Me.lblPLEC)
        Me.TabPage2.Controls.Add(Me.dsSTANCYWILNY)
        Me.TabPage2.Controls.Add(Me.dsCUDZ_KARTASTALA)
        Me.TabPage2.Controls.Add(Me.dsCUDZ_KARTACZAS)
        Me.TabPage2.Controls.Add(Me.lblCUDZ_KARTASTALA)
        Me.TabPage2.Controls.Add(Me.lblCUDZ_KARTACZAS)
        Me.TabPage2.Controls.Add(Me.dsIMIEOJCA)
        Me.TabPage2.Controls.Add(Me.lblIMIEOJCA)
        Me.TabPage2.Controls.Add(Me.dsIMIEMATKI)
        Me.TabPage2.Controls.Add(Me.lblNAZWPANMATKI)
        Me.TabPage2.Controls.Add(Me.dsNAZWPANMATKI)
        Me.TabPage2.Controls.Add(Me.lblIMIEMATKI)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(784, 590)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dane ewidencyjne"
        '
        'Dssad_pracy_ind
        '
        Me.Dssad_pracy_ind.AutoCompleteItems = Nothing
        Me.Dssad_pracy_ind.BackColor = System.Drawing.Color.White
        Me.Dssad_pracy_ind.BorderColorActive = System.Drawing.Color.Blue
        Me.Dssad_pracy_ind.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.Dssad_pracy_ind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dssad_pracy_ind.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.Dssad_pracy_ind.DbFieldName = "sad_pracy_ind"
        Me.Dssad_pracy_ind.ErrorMessage = ""
        Me.Dssad_pracy_ind.Location = New System.Drawing.Point(224, 474)
        Me.Dssad_pracy_ind.MaxLength = 500
        Me.Dssad_pracy_ind.Multiline = True
        Me.Dssad_pracy_ind.Name = "Dssad_pracy_ind"
        Me.Dssad_pracy_ind.ReadOnly = True
        Me.Dssad_pracy_ind.Size = New System.Drawing.Size(533, 41)
        Me.Dssad_pracy_ind.TabIndex = 42
        Me.Dssad_pracy_ind.Type = GetType(String)
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(24, 472)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(194, 33)
        Me.Label51.TabIndex = 87
        Me.Label51.Text = "Indywidualny sąd pracy:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool1
        '
        Me.DsComboBoxBool1.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool1.DbFieldName = "glownemiejscepracy"
        Me.DsComboBoxBool1.DefaultValue = "1"
        Me.DsComboBoxBool1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool1.EditMode = False
        Me.DsComboBoxBool1.ErrorMessage = ""
        Me.DsComboBoxBool1.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool1.Location = New System.Drawing.Point(498, 405)
        Me.DsComboBoxBool1.MaxLength = 3
        Me.DsComboBoxBool1.Modified = False
        Me.DsComboBoxBool1.Name = "DsComboBoxBool1"
        Me.DsComboBoxBool1.Size = New System.Drawing.Size(66, 21)
        Me.DsComboBoxBool1.TabIndex = 40
        Me.DsComboBoxBool1.Type = GetType(Boolean)
        Me.DsComboBoxBool1.Value = False
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(346, 405)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 20)
        Me.Label49.TabIndex = 85
        Me.Label49.Text = "Główne miejsce pracy:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dsszczegolnewarunki
        '
        Me.Dsszczegolnewarunki.BackColor = System.Drawing.Color.White
        Me.Dsszczegolnewarunki.DbFieldName = "szczegolnewarunki"
        Me.Dsszczegolnewarunki.DefaultValue = "0"
        Me.Dsszczegolnewarunki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Dsszczegolnewarunki.EditMode = False
        Me.Dsszczegolnewarunki.ErrorMessage = ""
        Me.Dsszczegolnewarunki.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.Dsszczegolnewarunki.Location = New System.Drawing.Point(224, 437)
        Me.Dsszczegolnewarunki.MaxLength = 3
        Me.Dsszczegolnewarunki.Modified = False
        Me.Dsszczegolnewarunki.Name = "Dsszczegolnewarunki"
        Me.Dsszczegolnewarunki.Size = New System.Drawing.Size(72, 21)
        Me.Dsszczegolnewarunki.TabIndex = 41
        Me.Dsszczegolnewarunki.Type = GetType(Boolean)
        Me.Dsszczegolnewarunki.Value = False
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(24, 438)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(184, 20)
        Me.Label48.TabIndex = 83
        Me.Label48.Text = "Praca w szczególnych warunkach:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsstanowisko_robotnicze
        '
        Me.dsstanowisko_robotnicze.BackColor = System.Drawing.Color.White
        Me.dsstanowisko_robotnicze.DbFieldName = "stanowisko_robotnicze"
        Me.dsstanowisko_robotnicze.DefaultValue = "0"
        Me.dsstanowisko_robotnicze.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsstanowisko_robotnicze.EditMode = False
        Me.dsstanowisko_robotnicze.ErrorMessage = ""
        Me.dsstanowisko_robotnicze.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsstanowisko_robotnicze.Location = New System.Drawing.Point(224, 405)
        Me.dsstanowisko_robotnicze.MaxLength = 3
        Me.dsstanowisko_robotnicze.Modified = False
        Me.dsstanowisko_robotnicze.Name = "dsstanowisko_robotnicze"
        Me.dsstanowisko_robotnicze.Size = New System.Drawing.Size(72, 21)
        Me.dsstanowisko_robotnicze.TabIndex = 39
        Me.dsstanowisko_robotnicze.Type = GetType(Boolean)
        Me.dsstanowisko_robotnicze.Value = False
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(24, 406)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(120, 20)
        Me.Label46.TabIndex = 81
        Me.Label46.Text = "Stanowisko robotnicze:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dspierwsza_praca
        '
        Me.dspierwsza_praca.BackColor = System.Drawing.Color.White
        Me.dspierwsza_praca.DbFieldName = "pierwsza_praca"
        Me.dspierwsza_praca.DefaultValue = "0"
        Me.dspierwsza_praca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dspierwsza_praca.EditMode = False
        Me.dspierwsza_praca.ErrorMessage = ""
        Me.dspierwsza_praca.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dspierwsza_praca.Location = New System.Drawing.Point(224, 375)
        Me.dspierwsza_praca.MaxLength = 3
        Me.dspierwsza_praca.Modified = False
        Me.dspierwsza_praca.Name = "dspierwsza_praca"
        Me.dspierwsza_praca.Size = New System.Drawing.Size(72, 21)
        Me.dspierwsza_praca.TabIndex = 38
        Me.dspierwsza_praca.Type = GetType(Boolean)
        Me.dspierwsza_praca.Value = False
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(24, 376)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(120, 20)
        Me.Label45.TabIndex = 79
        Me.Label45.Text = "Pierwsza praca:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dslegitymacja_datawaznosci
        '
        Me.dslegitymacja_datawaznosci.AutoCompleteItems = Nothing
        Me.dslegitymacja_datawaznosci.BackColor = System.Drawing.Color.White
        Me.dslegitymacja_datawaznosci.BorderColorActive = System.Drawing.Color.Blue
        Me.dslegitymacja_datawaznosci.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dslegitymacja_datawaznosci.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dslegitymacja_datawaznosci.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dslegitymacja_datawaznosci.DbFieldName = "legitymacja_datawaznosci"
        Me.dslegitymacja_datawaznosci.ErrorMessage = ""
        Me.dslegitymacja_datawaznosci.Location = New System.Drawing.Point(657, 302)
        Me.dslegitymacja_datawaznosci.Name = "dslegitymacja_datawaznosci"
        Me.dslegitymacja_datawaznosci.ReadOnly = True
        Me.dslegitymacja_datawaznosci.Size = New System.Drawing.Size(100, 20)
        Me.dslegitymacja_datawaznosci.TabIndex = 36
        Me.dslegitymacja_datawaznosci.Type = GetType(Date)
        Me.dslegitymacja_datawaznosci.Value = Nothing
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(576, 300)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(88, 20)
        Me.Label44.TabIndex = 78
        Me.Label44.Text = "Data ważności:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dslegitymacja_numer
        '
        Me.dslegitymacja_numer.AutoCompleteItems = Nothing
        Me.dslegitymacja_numer.BackColor = System.Drawing.Color.White
        Me.dslegitymacja_numer.BorderColorActive = System.Drawing.Color.Blue
        Me.dslegitymacja_numer.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dslegitymacja_numer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dslegitymacja_numer.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dslegitymacja_numer.DbFieldName = "legitymacja_numer"
        Me.dslegitymacja_numer.ErrorMessage = ""
        Me.dslegitymacja_numer.Location = New System.Drawing.Point(144, 300)
        Me.dslegitymacja_numer.MaxLength = 20
        Me.dslegitymacja_numer.Name = "dslegitymacja_numer"
        Me.dslegitymacja_numer.ReadOnly = True
        Me.dslegitymacja_numer.Size = New System.Drawing.Size(216, 20)
        Me.dslegitymacja_numer.TabIndex = 34
        Me.dslegitymacja_numer.Type = GetType(String)
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(24, 300)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(120, 20)
        Me.Label42.TabIndex = 75
        Me.Label42.Text = "Numer legitymacji:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dslegitymacja_datawydania
        '
        Me.dslegitymacja_datawydania.AutoCompleteItems = Nothing
        Me.dslegitymacja_datawydania.BackColor = System.Drawing.Color.White
        Me.dslegitymacja_datawydania.BorderColorActive = System.Drawing.Color.Blue
        Me.dslegitymacja_datawydania.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dslegitymacja_datawydania.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dslegitymacja_datawydania.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dslegitymacja_datawydania.DbFieldName = "legitymacja_datawydania"
        Me.dslegitymacja_datawydania.ErrorMessage = ""
        Me.dslegitymacja_datawydania.Location = New System.Drawing.Point(464, 302)
        Me.dslegitymacja_datawydania.Name = "dslegitymacja_datawydania"
        Me.dslegitymacja_datawydania.ReadOnly = True
        Me.dslegitymacja_datawydania.Size = New System.Drawing.Size(100, 20)
        Me.dslegitymacja_datawydania.TabIndex = 35
        Me.dslegitymacja_datawydania.Type = GetType(Date)
        Me.dslegitymacja_datawydania.Value = Nothing
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(378, 326)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(88, 20)
        Me.Label43.TabIndex = 76
        Me.Label43.Text = "Data wydania:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox24
        '
        Me.DsTextBox24.AutoCompleteItems = Nothing
        Me.DsTextBox24.BackColor = System.Drawing.Color.White
        Me.DsTextBox24.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox24.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox24.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox24.DbFieldName = "numerprawozawodu"
        Me.DsTextBox24.ErrorMessage = ""
        Me.DsTextBox24.Location = New System.Drawing.Point(144, 268)
        Me.DsTextBox24.MaxLength = 20
        Me.DsTextBox24.Name = "DsTextBox24"
        Me.DsTextBox24.ReadOnly = True
        Me.DsTextBox24.Size = New System.Drawing.Size(216, 20)
        Me.DsTextBox24.TabIndex = 32
        Me.DsTextBox24.Type = GetType(String)
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(24, 268)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120, 20)
        Me.Label39.TabIndex = 71
        Me.Label39.Text = "Numer:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dsdataprawozawodu
        '
        Me.Dsdataprawozawodu.AutoCompleteItems = Nothing
        Me.Dsdataprawozawodu.BackColor = System.Drawing.Color.White
        Me.Dsdataprawozawodu.BorderColorActive = System.Drawing.Color.Blue
        Me.Dsdataprawozawodu.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.Dsdataprawozawodu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dsdataprawozawodu.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.Dsdataprawozawodu.DbFieldName = "dataprawozawodu"
        Me.Dsdataprawozawodu.ErrorMessage = ""
        Me.Dsdataprawozawodu.Location = New System.Drawing.Point(464, 270)
        Me.Dsdataprawozawodu.Name = "Dsdataprawozawodu"
        Me.Dsdataprawozawodu.ReadOnly = True
        Me.Dsdataprawozawodu.Size = New System.Drawing.Size(100, 20)
        Me.Dsdataprawozawodu.TabIndex = 33
        Me.Dsdataprawozawodu.Type = GetType(Date)
        Me.Dsdataprawozawodu.Value = Nothing
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(378, 268)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(88, 20)
        Me.Label40.TabIndex = 72
        Me.Label40.Text = "Data ważności:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label38.Location = New System.Drawing.Point(16, 245)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(192, 20)
        Me.Label38.TabIndex = 70
        Me.Label38.Text = "Prawo wykonywania zawodu:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label36.Location = New System.Drawing.Point(12, 326)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 20)
        Me.Label36.TabIndex = 69
        Me.Label36.Text = "Inne:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZUS_PPE
        '
        Me.lblZUS_PPE.BackColor = System.Drawing.Color.Transparent
        Me.lblZUS_PPE.Location = New System.Drawing.Point(24, 349)
        Me.lblZUS_PPE.Name = "lblZUS_PPE"
        Me.lblZUS_PPE.Size = New System.Drawing.Size(140, 20)
        Me.lblZUS_PPE.TabIndex = 32
        Me.lblZUS_PPE.Text = "Ilość godzin urlopu w dniu:"
        Me.lblZUS_PPE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdziennanormaczp
        '
        Me.dsdziennanormaczp.AutoCompleteItems = Nothing
        Me.dsdziennanormaczp.BackColor = System.Drawing.Color.White
        Me.dsdziennanormaczp.BorderColorActive = System.Drawing.Color.Blue
        Me.dsdziennanormaczp.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsdziennanormaczp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdziennanormaczp.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdziennanormaczp.DbFieldName = "dziennanormaczp"
        Me.dsdziennanormaczp.DefaultValue = "8"
        Me.dsdziennanormaczp.ErrorMessage = ""
        Me.dsdziennanormaczp.Location = New System.Drawing.Point(224, 349)
        Me.dsdziennanormaczp.MaxLength = 15
        Me.dsdziennanormaczp.Name = "dsdziennanormaczp"
        Me.dsdziennanormaczp.ReadOnly = True
        Me.dsdziennanormaczp.Size = New System.Drawing.Size(136, 20)
        Me.dsdziennanormaczp.TabIndex = 37
        Me.dsdziennanormaczp.Text = "0,00"
        Me.dsdziennanormaczp.Type = GetType(Decimal)
        Me.dsdziennanormaczp.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label23.Location = New System.Drawing.Point(16, 184)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 23)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Cudzoziemiec"
        '
        'dsCUDZ_KARTASTALA
        '
        Me.dsCUDZ_KARTASTALA.BackColor = System.Drawing.Color.White
        Me.dsCUDZ_KARTASTALA.DbFieldName = "CUDZ_KARTASTALA"
        Me.dsCUDZ_KARTASTALA.DefaultValue = "False"
        Me.dsCUDZ_KARTASTALA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsCUDZ_KARTASTALA.EditMode = False
        Me.dsCUDZ_KARTASTALA.ErrorMessage = ""
        Me.dsCUDZ_KARTASTALA.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsCUDZ_KARTASTALA.Location = New System.Drawing.Point(144, 208)
        Me.dsCUDZ_KARTASTALA.MaxLength = 3
        Me.dsCUDZ_KARTASTALA.Modified = False
        Me.dsCUDZ_KARTASTALA.Name = "dsCUDZ_KARTASTALA"
        Me.dsCUDZ_KARTASTALA.Size = New System.Drawing.Size(72, 21)
        Me.dsCUDZ_KARTASTALA.TabIndex = 30
        Me.dsCUDZ_KARTASTALA.Type = GetType(Boolean)
        Me.dsCUDZ_KARTASTALA.Value = False
        '
        'dsCUDZ_KARTACZAS
        '
        Me.dsCUDZ_KARTACZAS.BackColor = System.Drawing.Color.White
        Me.dsCUDZ_KARTACZAS.DbFieldName = "CUDZ_KARTACZAS"
        Me.dsCUDZ_KARTACZAS.DefaultValue = "0"
        Me.dsCUDZ_KARTACZAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsCUDZ_KARTACZAS.EditMode = False
        Me.dsCUDZ_KARTACZAS.ErrorMessage = ""
        Me.dsCUDZ_KARTACZAS.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsCUDZ_KARTACZAS.Location = New System.Drawing.Point(400, 208)
        Me.dsCUDZ_KARTACZAS.MaxLength = 3
        Me.dsCUDZ_KARTACZAS.Modified = False
        Me.dsCUDZ_KARTACZAS.Name = "dsCUDZ_KARTACZAS"
        Me.dsCUDZ_KARTACZAS.Size = New System.Drawing.Size(72, 21)
        Me.dsCUDZ_KARTACZAS.TabIndex = 31
        Me.dsCUDZ_KARTACZAS.Type = GetType(Boolean)
        Me.dsCUDZ_KARTACZAS.Value = False
        '
        'lblCUDZ_KARTASTALA
        '
        Me.lblCUDZ_KARTASTALA.BackColor = System.Drawing.Color.Transparent
        Me.lblCUDZ_KARTASTALA.Location = New System.Drawing.Point(24, 208)
        Me.lblCUDZ_KARTASTALA.Name = "lblCUDZ_KARTASTALA"
        Me.lblCUDZ_KARTASTALA.Size = New System.Drawing.Size(120, 20)
        Me.lblCUDZ_KARTASTALA.TabIndex = 7
        Me.lblCUDZ_KARTASTALA.Text = "Karta stała:"
        Me.lblCUDZ_KARTASTALA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCUDZ_KARTACZAS
        '
        Me.lblCUDZ_KARTACZAS.BackColor = System.Drawing.Color.Transparent
        Me.lblCUDZ_KARTACZAS.Location = New System.Drawing.Point(280, 208)
        Me.lblCUDZ_KARTACZAS.Name = "lblCUDZ_KARTACZAS"
        Me.lblCUDZ_KARTACZAS.Size = New System.Drawing.Size(120, 20)
        Me.lblCUDZ_KARTACZAS.TabIndex = 8
        Me.lblCUDZ_KARTACZAS.Text = "Karta tymczasowa:"
        Me.lblCUDZ_KARTACZAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dsKrajKod_AZ)
        Me.TabPage3.Controls.Add(Me.lblPracaSpec_KOD)
        Me.TabPage3.Controls.Add(Me.dsMiastoWies)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.DsTextBoxDictionary1)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.dsGminaKod)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.dsULICA)
        Me.TabPage3.Controls.Add(Me.dsTELEFON2)
        Me.TabPage3.Controls.Add(Me.dsGMINADZIELNICA)
        Me.TabPage3.Controls.Add(Me.lblTELEFON2)
        Me.TabPage3.Controls.Add(Me.dsWOJEWODZTWO)
        Me.TabPage3.Controls.Add(Me.lblKOD)
        Me.TabPage3.Controls.Add(Me.lblULICA)
        Me.TabPage3.Controls.Add(Me.lblWOJEWODZTWO)
        Me.TabPage3.Controls.Add(Me.dsNRDOMU)
        Me.TabPage3.Controls.Add(Me.dsPOCZTA)
        Me.TabPage3.Controls.Add(Me.lblMIASTO)
        Me.TabPage3.Controls.Add(Me.lblNRDOMU)
        Me.TabPage3.Controls.Add(Me.dsMIASTO)
        Me.TabPage3.Controls.Add(Me.dsNRMIESZKANIA)
        Me.TabPage3.Controls.Add(Me.lblPOCZTA)
        Me.TabPage3.Controls.Add(Me.lblNRMIESZKANIA)
        Me.TabPage3.Controls.Add(Me.lblPOWIAT)
        Me.TabPage3.Controls.Add(Me.dsTELEFON1)
        Me.TabPage3.Controls.Add(Me.lblGMINADZIELNICA)
        Me.TabPage3.Controls.Add(Me.dsKOD)
        Me.TabPage3.Controls.Add(Me.lblTELEFON1)
        Me.TabPage3.Controls.Add(Me.dsPOWIAT)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(784, 590)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Adres zameldowania"
        '
        'dsMiastoWies
        '
        Me.dsMiastoWies.BackColor = System.Drawing.Color.White
        Me.dsMiastoWies.DbFieldName = "miastowies"
        Me.dsMiastoWies.DefaultValue = "0"
        Me.dsMiastoWies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsMiastoWies.EditMode = False
        Me.dsMiastoWies.ErrorMessage = ""
        Me.dsMiastoWies.Location = New System.Drawing.Point(136, 397)
        Me.dsMiastoWies.MaxLength = 6
        Me.dsMiastoWies.Modified = False
        Me.dsMiastoWies.Name = "dsMiastoWies"
        Me.dsMiastoWies.Required = True
        Me.dsMiastoWies.Size = New System.Drawing.Size(157, 21)
        Me.dsMiastoWies.TabIndex = 15
        Me.dsMiastoWies.Type = GetType(String)
        Me.dsMiastoWies.Value = Nothing
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(20, 398)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(110, 20)
        Me.Label41.TabIndex = 39
        Me.Label41.Text = "Rodzaj miejsowości:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBoxDictionary1
        '
        Me.DsTextBoxDictionary1.AutoCompleteItems = Nothing
        Me.DsTextBoxDictionary1.BackColor = System.Drawing.Color.White
        Me.DsTextBoxDictionary1.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBoxDictionary1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBoxDictionary1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBoxDictionary1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBoxDictionary1.DbDictionaryName = "PRACOWNICY"
        Me.DsTextBoxDictionary1.DbFieldName = "KRAJ"
        Me.DsTextBoxDictionary1.DefaultValue = "POLSKA"
        Me.DsTextBoxDictionary1.ErrorMessage = ""
        Me.DsTextBoxDictionary1.Location = New System.Drawing.Point(136, 348)
        Me.DsTextBoxDictionary1.MaxLength = 30
        Me.DsTextBoxDictionary1.Name = "DsTextBoxDictionary1"
        Me.DsTextBoxDictionary1.ReadOnly = True
        Me.DsTextBoxDictionary1.Size = New System.Drawing.Size(260, 20)
        Me.DsTextBoxDictionary1.TabIndex = 13
        Me.DsTextBoxDictionary1.Type = GetType(String)
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(24, 348)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(96, 20)
        Me.Label33.TabIndex = 37
        Me.Label33.Text = "Kraj:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGminaKod
        '
        Me.dsGminaKod.AutoCompleteItems = Nothing
        Me.dsGminaKod.BackColor = System.Drawing.Color.White
        Me.dsGminaKod.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGminaKod.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGminaKod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGminaKod.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsGminaKod.DbFieldName = "GMINA_KOD"
        Me.dsGminaKod.ErrorMessage = ""
        Me.dsGminaKod.Location = New System.Drawing.Point(136, 150)
        Me.dsGminaKod.MaxLength = 20
        Me.dsGminaKod.Name = "dsGminaKod"
        Me.dsGminaKod.ReadOnly = True
        Me.dsGminaKod.Size = New System.Drawing.Size(184, 20)
        Me.dsGminaKod.TabIndex = 7
        Me.dsGminaKod.Type = GetType(String)
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(24, 150)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(96, 20)
        Me.Label27.TabIndex = 35
        Me.Label27.Text = "Kod gminy:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.dskrajkod_AM)
        Me.TabPage4.Controls.Add(Me.Label52)
        Me.TabPage4.Controls.Add(Me.DsTextBoxDictionary2)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.DsTextBox6)
        Me.TabPage4.Controls.Add(Me.DsTextBox7)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.DsTextBox2)
        Me.TabPage4.Controls.Add(Me.DsTextBox1)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.DsTextBox9)
        Me.TabPage4.Controls.Add(Me.DsTextBox3)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.DsTextBox4)
        Me.TabPage4.Controls.Add(Me.DsTextBox10)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.DsTextBox8)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.DsTextBox5)
        Me.TabPage4.Controls.Add(Me.DsTextBox11)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(784, 590)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Adres zamieszkania"
        '
        'DsTextBoxDictionary2
        '
        Me.DsTextBoxDictionary2.AutoCompleteItems = Nothing
        Me.DsTextBoxDictionary2.BackColor = System.Drawing.Color.White
        Me.DsTextBoxDictionary2.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBoxDictionary2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBoxDictionary2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBoxDictionary2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBoxDictionary2.DbDictionaryName = "PRACOWNICY"
        Me.DsTextBoxDictionary2.DbFieldName = "AM_KRAJ"
        Me.DsTextBoxDictionary2.DefaultValue = "POLSKA"
        Me.DsTextBoxDictionary2.ErrorMessage = ""
        Me.DsTextBoxDictionary2.Location = New System.Drawing.Point(136, 340)
        Me.DsTextBoxDictionary2.MaxLength = 30
        Me.DsTextBoxDictionary2.Name = "DsTextBoxDictionary2"
        Me.DsTextBoxDictionary2.ReadOnly = True
        Me.DsTextBoxDictionary2.Size = New System.Drawing.Size(269, 20)
        Me.DsTextBoxDictionary2.TabIndex = 12
        Me.DsTextBoxDictionary2.Type = GetType(String)
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(24, 340)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(96, 20)
        Me.Label34.TabIndex = 39
        Me.Label34.Text = "Kraj:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label31.Location = New System.Drawing.Point(24, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(450, 16)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "Należy wypełnić jeżeli jest inny niż adres zameldowania"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.dskrajkod_ak)
        Me.TabPage5.Controls.Add(Me.Label53)
        Me.TabPage5.Controls.Add(Me.DsTextBoxDictionary3)
        Me.TabPage5.Controls.Add(Me.Label35)
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.Label13)
        Me.TabPage5.Controls.Add(Me.DsTextBox12)
        Me.TabPage5.Controls.Add(Me.DsTextBox13)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.DsTextBox14)
        Me.TabPage5.Controls.Add(Me.DsTextBox15)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Controls.Add(Me.DsTextBox16)
        Me.TabPage5.Controls.Add(Me.DsTextBox17)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.DsTextBox18)
        Me.TabPage5.Controls.Add(Me.DsTextBox19)
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.DsTextBox20)
        Me.TabPage5.Controls.Add(Me.Label21)
        Me.TabPage5.Controls.Add(Me.DsTextBox21)
        Me.TabPage5.Controls.Add(Me.DsTextBox22)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.dsAK_EMAIL)
        Me.TabPage5.Controls.Add(Me.lblAK_EMAIL)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(784, 590)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Adres korespondencji"
        '
        'DsTextBoxDictionary3
        '
        Me.DsTextBoxDictionary3.AutoCompleteItems = Nothing
        Me.DsTextBoxDictionary3.BackColor = System.Drawing.Color.White
        Me.DsTextBoxDictionary3.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBoxDictionary3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBoxDictionary3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBoxDictionary3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBoxDictionary3.DbDictionaryName = "PRACOWNICY"
        Me.DsTextBoxDictionary3.DbFieldName = "AK_KRAJ"
        Me.DsTextBoxDictionary3.DefaultValue = "POLSKA"
        Me.DsTextBoxDictionary3.ErrorMessage = ""
        Me.DsTextBoxDictionary3.Location = New System.Drawing.Point(136, 368)
        Me.DsTextBoxDictionary3.MaxLength = 30
        Me.DsTextBoxDictionary3.Name = "DsTextBoxDictionary3"
        Me.DsTextBoxDictionary3.ReadOnly = True
        Me.DsTextBoxDictionary3.Size = New System.Drawing.Size(260, 20)
        Me.DsTextBoxDictionary3.TabIndex = 13
        Me.DsTextBoxDictionary3.Type = GetType(String)
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(24, 368)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(96, 20)
        Me.Label35.TabIndex = 60
        Me.Label35.Text = "Kraj:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label32.Location = New System.Drawing.Point(24, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(450, 16)
        Me.Label32.TabIndex = 58
        Me.Label32.Text = "Należy wypełnić jeżeli jest inny niż adres zameldowania"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(24, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 20)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Powiat:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(24, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 20)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Miasto:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox12
        '
        Me.DsTextBox12.AutoCompleteItems = Nothing
        Me.DsTextBox12.BackColor = System.Drawing.Color.White
        Me.DsTextBox12.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox12.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox12.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox12.DbFieldName = "AK_MIASTO"
        Me.DsTextBox12.ErrorMessage = ""
        Me.DsTextBox12.Location = New System.Drawing.Point(136, 104)
        Me.DsTextBox12.MaxLength = 30
        Me.DsTextBox12.Name = "DsTextBox12"
        Me.DsTextBox12.ReadOnly = True
        Me.DsTextBox12.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox12.TabIndex = 4
        Me.DsTextBox12.Type = GetType(String)
        '
        'DsTextBox13
        '
        Me.DsTextBox13.AutoCompleteItems = Nothing
        Me.DsTextBox13.BackColor = System.Drawing.Color.White
        Me.DsTextBox13.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox13.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox13.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox13.DbFieldName = "AK_KOD"
        Me.DsTextBox13.ErrorMessage = ""
        Me.DsTextBox13.Location = New System.Drawing.Point(136, 136)
        Me.DsTextBox13.MaxLength = 8
        Me.DsTextBox13.Name = "DsTextBox13"
        Me.DsTextBox13.ReadOnly = True
        Me.DsTextBox13.Size = New System.Drawing.Size(110, 20)
        Me.DsTextBox13.TabIndex = 5
        Me.DsTextBox13.Type = GetType(String)
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(312, 296)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 20)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Tel.kom."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(24, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 20)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Ulica:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox14
        '
        Me.DsTextBox14.AutoCompleteItems = Nothing
        Me.DsTextBox14.BackColor = System.Drawing.Color.White
        Me.DsTextBox14.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox14.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox14.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox14.DbFieldName = "AK_NRDOMU"
        Me.DsTextBox14.ErrorMessage = ""
        Me.DsTextBox14.Location = New System.Drawing.Point(136, 72)
        Me.DsTextBox14.MaxLength = 10
        Me.DsTextBox14.Name = "DsTextBox14"
        Me.DsTextBox14.ReadOnly = True
        Me.DsTextBox14.Size = New System.Drawing.Size(110, 20)
        Me.DsTextBox14.TabIndex = 2
        Me.DsTextBox14.Type = GetType(String)
        '
        'DsTextBox15
        '
        Me.DsTextBox15.AutoCompleteItems = Nothing
        Me.DsTextBox15.BackColor = System.Drawing.Color.White
        Me.DsTextBox15.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox15.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox15.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox15.DbFieldName = "AK_ULICA"
        Me.DsTextBox15.ErrorMessage = ""
        Me.DsTextBox15.Location = New System.Drawing.Point(136, 40)
        Me.DsTextBox15.MaxLength = 50
        Me.DsTextBox15.Name = "DsTextBox15"
        Me.DsTextBox15.ReadOnly = True
        Me.DsTextBox15.Size = New System.Drawing.Size(456, 20)
        Me.DsTextBox15.TabIndex = 1
        Me.DsTextBox15.Type = GetType(String)
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(256, 136)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 20)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Poczta:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(24, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 20)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Numer domu:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox16
        '
        Me.DsTextBox16.AutoCompleteItems = Nothing
        Me.DsTextBox16.BackColor = System.Drawing.Color.White
        Me.DsTextBox16.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox16.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox16.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBox16.DbDictionaryName = "Pracownicy"
        Me.DsTextBox16.DbFieldName = "AK_WOJEWODZTWO"
        Me.DsTextBox16.ErrorMessage = ""
        Me.DsTextBox16.Location = New System.Drawing.Point(136, 184)
        Me.DsTextBox16.MaxLength = 30
        Me.DsTextBox16.Name = "DsTextBox16"
        Me.DsTextBox16.ReadOnly = True
        Me.DsTextBox16.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox16.TabIndex = 7
        Me.DsTextBox16.Type = GetType(String)
        '
        'DsTextBox17
        '
        Me.DsTextBox17.AutoCompleteItems = Nothing
        Me.DsTextBox17.BackColor = System.Drawing.Color.White
        Me.DsTextBox17.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox17.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox17.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox17.DbFieldName = "AK_NRMIESZKANIA"
        Me.DsTextBox17.ErrorMessage = ""
        Me.DsTextBox17.Location = New System.Drawing.Point(368, 72)
    End Sub

End Class
