<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlaceUmowyZleceniaRachunki
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dsNR = New Lanlerix.Controls.dsTextBox
        Me.lblNR = New System.Windows.Forms.Label
        Me.dsNUMER = New Lanlerix.Controls.dsTextBox
        Me.lblNUMER = New System.Windows.Forms.Label
        Me.dsTEMAT = New Lanlerix.Controls.dsTextBox
        Me.lblTEMAT = New System.Windows.Forms.Label
        Me.dsDATADokumentu = New Lanlerix.Controls.dsTextBox
        Me.lblDATADokumentu = New System.Windows.Forms.Label
        Me.dsDATARozpoczecia = New Lanlerix.Controls.dsTextBox
        Me.lblDATARozpoczecia = New System.Windows.Forms.Label
        Me.dsDATAZakonczenia = New Lanlerix.Controls.dsTextBox
        Me.lblDATAZakonczenia = New System.Windows.Forms.Label
        Me.dsDATAWykonania = New Lanlerix.Controls.dsTextBox
        Me.lblDATAWykonania = New System.Windows.Forms.Label
        Me.dsDATAWyplacenia = New Lanlerix.Controls.dsTextBox
        Me.lblDATAWyplacenia = New System.Windows.Forms.Label
        Me.dsformaplatnosci = New Lanlerix.Controls.dsComboBox
        Me.lblformaplatnosci = New System.Windows.Forms.Label
        Me.dspodatek_zryczaltowany_typ = New Lanlerix.Controls.dsComboBox
        Me.lblpodatek_zryczaltowany_typ = New System.Windows.Forms.Label
        Me.dsKWOTA_brutto = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_brutto = New System.Windows.Forms.Label
        Me.dsKWOTA_stawkavat = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_stawkavat = New System.Windows.Forms.Label
        Me.dsKWOTA_vat = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_vat = New System.Windows.Forms.Label
        Me.dsKWOTA_bruttozvat = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_bruttozvat = New System.Windows.Forms.Label
        Me.dsKWOTA_zussklubezp = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_zussklubezp = New System.Windows.Forms.Label
        Me.dsKWOTA_kosztyproc = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_kosztyproc = New System.Windows.Forms.Label
        Me.dsKWOTA_koszty = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_koszty = New System.Windows.Forms.Label
        Me.dsKWOTA_podstopodatkowania = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_podstopodatkowania = New System.Windows.Forms.Label
        Me.dsKWOTA_zuszdrowotne = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_zuszdrowotne = New System.Windows.Forms.Label
        Me.dsKWOTA_Podatekproc = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_Podatekproc = New System.Windows.Forms.Label
        Me.dsKWOTA_podatek = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_podatek = New System.Windows.Forms.Label
        Me.dsKWOTA_netto = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_netto = New System.Windows.Forms.Label
        Me.dsKWOTA_potracen = New Lanlerix.Controls.dsTextBox
        Me.lblKWOTA_potracen = New System.Windows.Forms.Label
        Me.cmdPrzelicz = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstUmowy = New System.Windows.Forms.ListBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsNR
        '
        Me.dsNR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNR.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNR.DbFieldName = "NR"
        Me.dsNR.ErrorMessage = ""
        Me.dsNR.Location = New System.Drawing.Point(136, 10)
        Me.dsNR.MaxLength = 10
        Me.dsNR.Name = "dsNR"
        Me.dsNR.Size = New System.Drawing.Size(60, 20)
        Me.dsNR.TabIndex = 1
        Me.dsNR.Type = GetType(Integer)
        '
        'lblNR
        '
        Me.lblNR.BackColor = System.Drawing.Color.Transparent
        Me.lblNR.Location = New System.Drawing.Point(16, 10)
        Me.lblNR.Name = "lblNR"
        Me.lblNR.Size = New System.Drawing.Size(116, 20)
        Me.lblNR.TabIndex = 2
        Me.lblNR.Text = "Nr:"
        Me.lblNR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNUMER
        '
        Me.dsNUMER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNUMER.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNUMER.DbFieldName = "NUMER"
        Me.dsNUMER.ErrorMessage = "To pole jest wymagane!"
        Me.dsNUMER.Location = New System.Drawing.Point(136, 40)
        Me.dsNUMER.MaxLength = 50
        Me.dsNUMER.Name = "dsNUMER"
        Me.dsNUMER.Required = True
        Me.dsNUMER.Size = New System.Drawing.Size(200, 20)
        Me.dsNUMER.TabIndex = 3
        Me.dsNUMER.Type = GetType(String)
        '
        'lblNUMER
        '
        Me.lblNUMER.BackColor = System.Drawing.Color.Transparent
        Me.lblNUMER.Location = New System.Drawing.Point(16, 40)
        Me.lblNUMER.Name = "lblNUMER"
        Me.lblNUMER.Size = New System.Drawing.Size(116, 20)
        Me.lblNUMER.TabIndex = 4
        Me.lblNUMER.Text = "Numer rachunku:"
        Me.lblNUMER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTEMAT
        '
        Me.dsTEMAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTEMAT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsTEMAT.DbFieldName = "TEMAT"
        Me.dsTEMAT.ErrorMessage = ""
        Me.dsTEMAT.Location = New System.Drawing.Point(136, 70)
        Me.dsTEMAT.MaxLength = 500
        Me.dsTEMAT.Multiline = True
        Me.dsTEMAT.Name = "dsTEMAT"
        Me.dsTEMAT.Size = New System.Drawing.Size(620, 52)
        Me.dsTEMAT.TabIndex = 5
        Me.dsTEMAT.Type = GetType(String)
        '
        'lblTEMAT
        '
        Me.lblTEMAT.BackColor = System.Drawing.Color.Transparent
        Me.lblTEMAT.Location = New System.Drawing.Point(16, 70)
        Me.lblTEMAT.Name = "lblTEMAT"
        Me.lblTEMAT.Size = New System.Drawing.Size(116, 20)
        Me.lblTEMAT.TabIndex = 6
        Me.lblTEMAT.Text = "Temat:"
        Me.lblTEMAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATADokumentu
        '
        Me.dsDATADokumentu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATADokumentu.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATADokumentu.DbFieldName = "DATADokumentu"
        Me.dsDATADokumentu.ErrorMessage = "To pole jest wymagane!"
        Me.dsDATADokumentu.Location = New System.Drawing.Point(136, 130)
        Me.dsDATADokumentu.MaxLength = 10
        Me.dsDATADokumentu.Name = "dsDATADokumentu"
        Me.dsDATADokumentu.Required = True
        Me.dsDATADokumentu.Size = New System.Drawing.Size(110, 20)
        Me.dsDATADokumentu.TabIndex = 7
        Me.dsDATADokumentu.Type = GetType(Date)
        '
        'lblDATADokumentu
        '
        Me.lblDATADokumentu.BackColor = System.Drawing.Color.Transparent
        Me.lblDATADokumentu.Location = New System.Drawing.Point(16, 130)
        Me.lblDATADokumentu.Name = "lblDATADokumentu"
        Me.lblDATADokumentu.Size = New System.Drawing.Size(116, 20)
        Me.lblDATADokumentu.TabIndex = 8
        Me.lblDATADokumentu.Text = "Data rachunku:"
        Me.lblDATADokumentu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATARozpoczecia
        '
        Me.dsDATARozpoczecia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATARozpoczecia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATARozpoczecia.DbFieldName = "DATARozpoczecia"
        Me.dsDATARozpoczecia.ErrorMessage = ""
        Me.dsDATARozpoczecia.Location = New System.Drawing.Point(136, 160)
        Me.dsDATARozpoczecia.MaxLength = 10
        Me.dsDATARozpoczecia.Name = "dsDATARozpoczecia"
        Me.dsDATARozpoczecia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATARozpoczecia.TabIndex = 9
        Me.dsDATARozpoczecia.Type = GetType(Date)
        '
        'lblDATARozpoczecia
        '
        Me.lblDATARozpoczecia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATARozpoczecia.Location = New System.Drawing.Point(16, 160)
        Me.lblDATARozpoczecia.Name = "lblDATARozpoczecia"
        Me.lblDATARozpoczecia.Size = New System.Drawing.Size(116, 20)
        Me.lblDATARozpoczecia.TabIndex = 10
        Me.lblDATARozpoczecia.Text = "Data rozpoczęcia:"
        Me.lblDATARozpoczecia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAZakonczenia
        '
        Me.dsDATAZakonczenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAZakonczenia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAZakonczenia.DbFieldName = "DATAZakonczenia"
        Me.dsDATAZakonczenia.ErrorMessage = ""
        Me.dsDATAZakonczenia.Location = New System.Drawing.Point(136, 190)
        Me.dsDATAZakonczenia.MaxLength = 10
        Me.dsDATAZakonczenia.Name = "dsDATAZakonczenia"
        Me.dsDATAZakonczenia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAZakonczenia.TabIndex = 11
        Me.dsDATAZakonczenia.Type = GetType(Date)
        '
        'lblDATAZakonczenia
        '
        Me.lblDATAZakonczenia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAZakonczenia.Location = New System.Drawing.Point(16, 190)
        Me.lblDATAZakonczenia.Name = "lblDATAZakonczenia"
        Me.lblDATAZakonczenia.Size = New System.Drawing.Size(116, 20)
        Me.lblDATAZakonczenia.TabIndex = 12
        Me.lblDATAZakonczenia.Text = "Data zakończenia:"
        Me.lblDATAZakonczenia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAWykonania
        '
        Me.dsDATAWykonania.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAWykonania.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAWykonania.DbFieldName = "DATAWykonania"
        Me.dsDATAWykonania.ErrorMessage = ""
        Me.dsDATAWykonania.Location = New System.Drawing.Point(136, 220)
        Me.dsDATAWykonania.MaxLength = 10
        Me.dsDATAWykonania.Name = "dsDATAWykonania"
        Me.dsDATAWykonania.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAWykonania.TabIndex = 13
        Me.dsDATAWykonania.Type = GetType(Date)
        '
        'lblDATAWykonania
        '
        Me.lblDATAWykonania.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAWykonania.Location = New System.Drawing.Point(16, 220)
        Me.lblDATAWykonania.Name = "lblDATAWykonania"
        Me.lblDATAWykonania.Size = New System.Drawing.Size(116, 20)
        Me.lblDATAWykonania.TabIndex = 14
        Me.lblDATAWykonania.Text = "Data wykonania:"
        Me.lblDATAWykonania.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAWyplacenia
        '
        Me.dsDATAWyplacenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAWyplacenia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAWyplacenia.DbFieldName = "DATAWyplacenia"
        Me.dsDATAWyplacenia.ErrorMessage = ""
        Me.dsDATAWyplacenia.Location = New System.Drawing.Point(136, 250)
        Me.dsDATAWyplacenia.MaxLength = 10
        Me.dsDATAWyplacenia.Name = "dsDATAWyplacenia"
        Me.dsDATAWyplacenia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAWyplacenia.TabIndex = 15
        Me.dsDATAWyplacenia.Type = GetType(Date)
        '
        'lblDATAWyplacenia
        '
        Me.lblDATAWyplacenia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAWyplacenia.Location = New System.Drawing.Point(16, 250)
        Me.lblDATAWyplacenia.Name = "lblDATAWyplacenia"
        Me.lblDATAWyplacenia.Size = New System.Drawing.Size(116, 20)
        Me.lblDATAWyplacenia.TabIndex = 16
        Me.lblDATAWyplacenia.Text = "Data wypłacenia:"
        Me.lblDATAWyplacenia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsformaplatnosci
        '
        Me.dsformaplatnosci.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsformaplatnosci.EditMode = False
        Me.dsformaplatnosci.DbFieldName = "formaplatnosci"
        Me.dsformaplatnosci.ErrorMessage = ""
        Me.dsformaplatnosci.Location = New System.Drawing.Point(500, 130)
        Me.dsformaplatnosci.Name = "dsformaplatnosci"
        Me.dsformaplatnosci.Size = New System.Drawing.Size(140, 21)
        Me.dsformaplatnosci.TabIndex = 17
        Me.dsformaplatnosci.Type = GetType(Integer)
        '
        'lblformaplatnosci
        '
        Me.lblformaplatnosci.BackColor = System.Drawing.Color.Transparent
        Me.lblformaplatnosci.Location = New System.Drawing.Point(380, 130)
        Me.lblformaplatnosci.Name = "lblformaplatnosci"
        Me.lblformaplatnosci.Size = New System.Drawing.Size(116, 20)
        Me.lblformaplatnosci.TabIndex = 18
        Me.lblformaplatnosci.Text = "Forma płatności:"
        Me.lblformaplatnosci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dspodatek_zryczaltowany_typ
        '
        Me.dspodatek_zryczaltowany_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dspodatek_zryczaltowany_typ.EditMode = False
        Me.dspodatek_zryczaltowany_typ.DbFieldName = "podatek_zryczaltowany_typ"
        Me.dspodatek_zryczaltowany_typ.ErrorMessage = ""
        Me.dspodatek_zryczaltowany_typ.Location = New System.Drawing.Point(500, 160)
        Me.dspodatek_zryczaltowany_typ.Name = "dspodatek_zryczaltowany_typ"
        Me.dspodatek_zryczaltowany_typ.Size = New System.Drawing.Size(140, 21)
        Me.dspodatek_zryczaltowany_typ.TabIndex = 19
        Me.dspodatek_zryczaltowany_typ.Type = GetType(Integer)
        '
        'lblpodatek_zryczaltowany_typ
        '
        Me.lblpodatek_zryczaltowany_typ.BackColor = System.Drawing.Color.Transparent
        Me.lblpodatek_zryczaltowany_typ.Location = New System.Drawing.Point(380, 160)
        Me.lblpodatek_zryczaltowany_typ.Name = "lblpodatek_zryczaltowany_typ"
        Me.lblpodatek_zryczaltowany_typ.Size = New System.Drawing.Size(116, 20)
        Me.lblpodatek_zryczaltowany_typ.TabIndex = 20
        Me.lblpodatek_zryczaltowany_typ.Text = "Podatek zryczałt.:"
        Me.lblpodatek_zryczaltowany_typ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_brutto
        '
        Me.dsKWOTA_brutto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_brutto.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_brutto.DbFieldName = "KWOTA_brutto"
        Me.dsKWOTA_brutto.ErrorMessage = "To pole jest wymagane!"
        Me.dsKWOTA_brutto.Location = New System.Drawing.Point(136, 10)
        Me.dsKWOTA_brutto.Name = "dsKWOTA_brutto"
        Me.dsKWOTA_brutto.Required = True
        Me.dsKWOTA_brutto.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_brutto.TabIndex = 21
        Me.dsKWOTA_brutto.Type = GetType(Decimal)
        '
        'lblKWOTA_brutto
        '
        Me.lblKWOTA_brutto.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_brutto.Location = New System.Drawing.Point(16, 10)
        Me.lblKWOTA_brutto.Name = "lblKWOTA_brutto"
        Me.lblKWOTA_brutto.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_brutto.TabIndex = 22
        Me.lblKWOTA_brutto.Text = "Kwota brutto:"
        Me.lblKWOTA_brutto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_stawkavat
        '
        Me.dsKWOTA_stawkavat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_stawkavat.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_stawkavat.DbFieldName = "KWOTA_stawkavat"
        Me.dsKWOTA_stawkavat.ErrorMessage = ""
        Me.dsKWOTA_stawkavat.Location = New System.Drawing.Point(136, 40)
        Me.dsKWOTA_stawkavat.Name = "dsKWOTA_stawkavat"
        Me.dsKWOTA_stawkavat.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_stawkavat.TabIndex = 23
        Me.dsKWOTA_stawkavat.Type = GetType(Decimal)
        '
        'lblKWOTA_stawkavat
        '
        Me.lblKWOTA_stawkavat.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_stawkavat.Location = New System.Drawing.Point(16, 40)
        Me.lblKWOTA_stawkavat.Name = "lblKWOTA_stawkavat"
        Me.lblKWOTA_stawkavat.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_stawkavat.TabIndex = 24
        Me.lblKWOTA_stawkavat.Text = "Stawka VAT (%):"
        Me.lblKWOTA_stawkavat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_vat
        '
        Me.dsKWOTA_vat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_vat.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_vat.DbFieldName = "KWOTA_vat"
        Me.dsKWOTA_vat.ErrorMessage = ""
        Me.dsKWOTA_vat.Location = New System.Drawing.Point(136, 70)
        Me.dsKWOTA_vat.Name = "dsKWOTA_vat"
        Me.dsKWOTA_vat.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_vat.TabIndex = 25
        Me.dsKWOTA_vat.Type = GetType(Decimal)
        '
        'lblKWOTA_vat
        '
        Me.lblKWOTA_vat.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_vat.Location = New System.Drawing.Point(16, 70)
        Me.lblKWOTA_vat.Name = "lblKWOTA_vat"
        Me.lblKWOTA_vat.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_vat.TabIndex = 26
        Me.lblKWOTA_vat.Text = "Kwota VAT:"
        Me.lblKWOTA_vat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_bruttozvat
        '
        Me.dsKWOTA_bruttozvat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_bruttozvat.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_bruttozvat.DbFieldName = "KWOTA_bruttozvat"
        Me.dsKWOTA_bruttozvat.ErrorMessage = ""
        Me.dsKWOTA_bruttozvat.Location = New System.Drawing.Point(136, 100)
        Me.dsKWOTA_bruttozvat.Name = "dsKWOTA_bruttozvat"
        Me.dsKWOTA_bruttozvat.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_bruttozvat.TabIndex = 27
        Me.dsKWOTA_bruttozvat.Type = GetType(Decimal)
        '
        'lblKWOTA_bruttozvat
        '
        Me.lblKWOTA_bruttozvat.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_bruttozvat.Location = New System.Drawing.Point(16, 100)
        Me.lblKWOTA_bruttozvat.Name = "lblKWOTA_bruttozvat"
        Me.lblKWOTA_bruttozvat.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_bruttozvat.TabIndex = 28
        Me.lblKWOTA_bruttozvat.Text = "Brutto z VAT:"
        Me.lblKWOTA_bruttozvat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_zussklubezp
        '
        Me.dsKWOTA_zussklubezp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_zussklubezp.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_zussklubezp.DbFieldName = "KWOTA_zussklubezp"
        Me.dsKWOTA_zussklubezp.ErrorMessage = ""
        Me.dsKWOTA_zussklubezp.Location = New System.Drawing.Point(136, 130)
        Me.dsKWOTA_zussklubezp.Name = "dsKWOTA_zussklubezp"
        Me.dsKWOTA_zussklubezp.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_zussklubezp.TabIndex = 29
        Me.dsKWOTA_zussklubezp.Type = GetType(Decimal)
        '
        'lblKWOTA_zussklubezp
        '
        Me.lblKWOTA_zussklubezp.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_zussklubezp.Location = New System.Drawing.Point(16, 130)
        Me.lblKWOTA_zussklubezp.Name = "lblKWOTA_zussklubezp"
        Me.lblKWOTA_zussklubezp.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_zussklubezp.TabIndex = 30
        Me.lblKWOTA_zussklubezp.Text = "Składki ZUS:"
        Me.lblKWOTA_zussklubezp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_kosztyproc
        '
        Me.dsKWOTA_kosztyproc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_kosztyproc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_kosztyproc.DbFieldName = "KWOTA_kosztyproc"
        Me.dsKWOTA_kosztyproc.ErrorMessage = ""
        Me.dsKWOTA_kosztyproc.Location = New System.Drawing.Point(136, 160)
        Me.dsKWOTA_kosztyproc.Name = "dsKWOTA_kosztyproc"
        Me.dsKWOTA_kosztyproc.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_kosztyproc.TabIndex = 31
        Me.dsKWOTA_kosztyproc.Type = GetType(Decimal)
        '
        'lblKWOTA_kosztyproc
        '
        Me.lblKWOTA_kosztyproc.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_kosztyproc.Location = New System.Drawing.Point(16, 160)
        Me.lblKWOTA_kosztyproc.Name = "lblKWOTA_kosztyproc"
        Me.lblKWOTA_kosztyproc.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_kosztyproc.TabIndex = 32
        Me.lblKWOTA_kosztyproc.Text = "Koszty (%):"
        Me.lblKWOTA_kosztyproc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_koszty
        '
        Me.dsKWOTA_koszty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_koszty.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_koszty.DbFieldName = "KWOTA_koszty"
        Me.dsKWOTA_koszty.ErrorMessage = ""
        Me.dsKWOTA_koszty.Location = New System.Drawing.Point(136, 190)
        Me.dsKWOTA_koszty.Name = "dsKWOTA_koszty"
        Me.dsKWOTA_koszty.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_koszty.TabIndex = 33
        Me.dsKWOTA_koszty.Type = GetType(Decimal)
        '
        'lblKWOTA_koszty
        '
        Me.lblKWOTA_koszty.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_koszty.Location = New System.Drawing.Point(16, 190)
        Me.lblKWOTA_koszty.Name = "lblKWOTA_koszty"
        Me.lblKWOTA_koszty.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_koszty.TabIndex = 34
        Me.lblKWOTA_koszty.Text = "Koszty uzyskania:"
        Me.lblKWOTA_koszty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_podstopodatkowania
        '
        Me.dsKWOTA_podstopodatkowania.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_podstopodatkowania.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_podstopodatkowania.DbFieldName = "KWOTA_podstopodatkowania"
        Me.dsKWOTA_podstopodatkowania.ErrorMessage = ""
        Me.dsKWOTA_podstopodatkowania.Location = New System.Drawing.Point(500, 10)
        Me.dsKWOTA_podstopodatkowania.Name = "dsKWOTA_podstopodatkowania"
        Me.dsKWOTA_podstopodatkowania.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_podstopodatkowania.TabIndex = 35
        Me.dsKWOTA_podstopodatkowania.Type = GetType(Decimal)
        '
        'lblKWOTA_podstopodatkowania
        '
        Me.lblKWOTA_podstopodatkowania.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_podstopodatkowania.Location = New System.Drawing.Point(380, 10)
        Me.lblKWOTA_podstopodatkowania.Name = "lblKWOTA_podstopodatkowania"
        Me.lblKWOTA_podstopodatkowania.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_podstopodatkowania.TabIndex = 36
        Me.lblKWOTA_podstopodatkowania.Text = "Podstawa opodatk.:"
        Me.lblKWOTA_podstopodatkowania.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_zuszdrowotne
        '
        Me.dsKWOTA_zuszdrowotne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_zuszdrowotne.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_zuszdrowotne.DbFieldName = "KWOTA_zuszdrowotne"
        Me.dsKWOTA_zuszdrowotne.ErrorMessage = ""
        Me.dsKWOTA_zuszdrowotne.Location = New System.Drawing.Point(500, 40)
        Me.dsKWOTA_zuszdrowotne.Name = "dsKWOTA_zuszdrowotne"
        Me.dsKWOTA_zuszdrowotne.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_zuszdrowotne.TabIndex = 37
        Me.dsKWOTA_zuszdrowotne.Type = GetType(Decimal)
        '
        'lblKWOTA_zuszdrowotne
        '
        Me.lblKWOTA_zuszdrowotne.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_zuszdrowotne.Location = New System.Drawing.Point(380, 40)
        Me.lblKWOTA_zuszdrowotne.Name = "lblKWOTA_zuszdrowotne"
        Me.lblKWOTA_zuszdrowotne.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_zuszdrowotne.TabIndex = 38
        Me.lblKWOTA_zuszdrowotne.Text = "Składka zdrowotna:"
        Me.lblKWOTA_zuszdrowotne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_Podatekproc
        '
        Me.dsKWOTA_Podatekproc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_Podatekproc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_Podatekproc.DbFieldName = "KWOTA_Podatekproc"
        Me.dsKWOTA_Podatekproc.ErrorMessage = ""
        Me.dsKWOTA_Podatekproc.Location = New System.Drawing.Point(500, 70)
        Me.dsKWOTA_Podatekproc.Name = "dsKWOTA_Podatekproc"
        Me.dsKWOTA_Podatekproc.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_Podatekproc.TabIndex = 39
        Me.dsKWOTA_Podatekproc.Type = GetType(Decimal)
        '
        'lblKWOTA_Podatekproc
        '
        Me.lblKWOTA_Podatekproc.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_Podatekproc.Location = New System.Drawing.Point(380, 70)
        Me.lblKWOTA_Podatekproc.Name = "lblKWOTA_Podatekproc"
        Me.lblKWOTA_Podatekproc.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_Podatekproc.TabIndex = 40
        Me.lblKWOTA_Podatekproc.Text = "Podatek (%):"
        Me.lblKWOTA_Podatekproc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_podatek
        '
        Me.dsKWOTA_podatek.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_podatek.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_podatek.DbFieldName = "KWOTA_podatek"
        Me.dsKWOTA_podatek.ErrorMessage = ""
        Me.dsKWOTA_podatek.Location = New System.Drawing.Point(500, 100)
        Me.dsKWOTA_podatek.Name = "dsKWOTA_podatek"
        Me.dsKWOTA_podatek.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_podatek.TabIndex = 41
        Me.dsKWOTA_podatek.Type = GetType(Decimal)
        '
        'lblKWOTA_podatek
        '
        Me.lblKWOTA_podatek.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_podatek.Location = New System.Drawing.Point(380, 100)
        Me.lblKWOTA_podatek.Name = "lblKWOTA_podatek"
        Me.lblKWOTA_podatek.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_podatek.TabIndex = 42
        Me.lblKWOTA_podatek.Text = "Podatek:"
        Me.lblKWOTA_podatek.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_netto
        '
        Me.dsKWOTA_netto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_netto.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_netto.DbFieldName = "KWOTA_netto"
        Me.dsKWOTA_netto.ErrorMessage = ""
        Me.dsKWOTA_netto.Location = New System.Drawing.Point(500, 130)
        Me.dsKWOTA_netto.Name = "dsKWOTA_netto"
        Me.dsKWOTA_netto.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_netto.TabIndex = 43
        Me.dsKWOTA_netto.Type = GetType(Decimal)
        '
        'lblKWOTA_netto
        '
        Me.lblKWOTA_netto.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_netto.Location = New System.Drawing.Point(380, 130)
        Me.lblKWOTA_netto.Name = "lblKWOTA_netto"
        Me.lblKWOTA_netto.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_netto.TabIndex = 44
        Me.lblKWOTA_netto.Text = "Kwota netto:"
        Me.lblKWOTA_netto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKWOTA_potracen
        '
        Me.dsKWOTA_potracen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKWOTA_potracen.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKWOTA_potracen.DbFieldName = "KWOTA_potracen"
        Me.dsKWOTA_potracen.ErrorMessage = ""
        Me.dsKWOTA_potracen.Location = New System.Drawing.Point(500, 160)
        Me.dsKWOTA_potracen.Name = "dsKWOTA_potracen"
        Me.dsKWOTA_potracen.Size = New System.Drawing.Size(120, 20)
        Me.dsKWOTA_potracen.TabIndex = 45
        Me.dsKWOTA_potracen.Type = GetType(Decimal)
        '
        'lblKWOTA_potracen
        '
        Me.lblKWOTA_potracen.BackColor = System.Drawing.Color.Transparent
        Me.lblKWOTA_potracen.Location = New System.Drawing.Point(380, 160)
        Me.lblKWOTA_potracen.Name = "lblKWOTA_potracen"
        Me.lblKWOTA_potracen.Size = New System.Drawing.Size(116, 20)
        Me.lblKWOTA_potracen.TabIndex = 46
        Me.lblKWOTA_potracen.Text = "Potrącenia inne:"
        Me.lblKWOTA_potracen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPrzelicz
        '
        Me.cmdPrzelicz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrzelicz.Location = New System.Drawing.Point(500, 220)
        Me.cmdPrzelicz.Name = "cmdPrzelicz"
        Me.cmdPrzelicz.Size = New System.Drawing.Size(140, 24)
        Me.cmdPrzelicz.TabIndex = 47
        Me.cmdPrzelicz.Text = "Przelicz kwoty"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(488, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.Text = "Do umowy:"
        '
        'lstUmowy
        '
        Me.lstUmowy.Location = New System.Drawing.Point(488, 56)
        Me.lstUmowy.Name = "lstUmowy"
        Me.lstUmowy.Size = New System.Drawing.Size(260, 108)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2})
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 330)
        Me.TabControl1.TabIndex = 48
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNR, Me.lblNR, Me.dsNUMER, Me.lblNUMER, Me.dsTEMAT, Me.lblTEMAT, Me.dsDATADokumentu, Me.lblDATADokumentu, Me.dsDATARozpoczecia, Me.lblDATARozpoczecia, Me.dsDATAZakonczenia, Me.lblDATAZakonczenia, Me.dsDATAWykonania, Me.lblDATAWykonania, Me.dsDATAWyplacenia, Me.lblDATAWyplacenia, Me.dsformaplatnosci, Me.lblformaplatnosci, Me.dspodatek_zryczaltowany_typ, Me.lblpodatek_zryczaltowany_typ})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Rachunek"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsKWOTA_brutto, Me.lblKWOTA_brutto, Me.dsKWOTA_stawkavat, Me.lblKWOTA_stawkavat, Me.dsKWOTA_vat, Me.lblKWOTA_vat, Me.dsKWOTA_bruttozvat, Me.lblKWOTA_bruttozvat, Me.dsKWOTA_zussklubezp, Me.lblKWOTA_zussklubezp, Me.dsKWOTA_kosztyproc, Me.lblKWOTA_kosztyproc, Me.dsKWOTA_koszty, Me.lblKWOTA_koszty, Me.dsKWOTA_podstopodatkowania, Me.lblKWOTA_podstopodatkowania, Me.dsKWOTA_zuszdrowotne, Me.lblKWOTA_zuszdrowotne, Me.dsKWOTA_Podatekproc, Me.lblKWOTA_Podatekproc, Me.dsKWOTA_podatek, Me.lblKWOTA_podatek, Me.dsKWOTA_netto, Me.lblKWOTA_netto, Me.dsKWOTA_potracen, Me.lblKWOTA_potracen, Me.cmdPrzelicz})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 304)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Kwoty"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        '
        'frmPlaceUmowyZleceniaRachunki
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(834, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.lstUmowy})
        Me.DockPadding.Top = 33
        Me.Name = "frmPlaceUmowyZleceniaRachunki"
        Me.Text = "Umowy zlecenia - rachunki"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dsNR As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNR As System.Windows.Forms.Label
    Friend WithEvents dsNUMER As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNUMER As System.Windows.Forms.Label
    Friend WithEvents dsTEMAT As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblTEMAT As System.Windows.Forms.Label
    Friend WithEvents dsDATADokumentu As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATADokumentu As System.Windows.Forms.Label
    Friend WithEvents dsDATARozpoczecia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATARozpoczecia As System.Windows.Forms.Label
    Friend WithEvents dsDATAZakonczenia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAZakonczenia As System.Windows.Forms.Label
    Friend WithEvents dsDATAWykonania As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAWykonania As System.Windows.Forms.Label
    Friend WithEvents dsDATAWyplacenia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAWyplacenia As System.Windows.Forms.Label
    Friend WithEvents dsformaplatnosci As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblformaplatnosci As System.Windows.Forms.Label
    Friend WithEvents dspodatek_zryczaltowany_typ As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblpodatek_zryczaltowany_typ As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_brutto As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_brutto As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_stawkavat As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_stawkavat As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_vat As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_vat As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_bruttozvat As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_bruttozvat As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_zussklubezp As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_zussklubezp As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_kosztyproc As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_kosztyproc As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_koszty As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_koszty As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_podstopodatkowania As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_podstopodatkowania As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_zuszdrowotne As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_zuszdrowotne As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_Podatekproc As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_Podatekproc As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_podatek As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_podatek As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_netto As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_netto As System.Windows.Forms.Label
    Friend WithEvents dsKWOTA_potracen As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKWOTA_potracen As System.Windows.Forms.Label
    Friend WithEvents cmdPrzelicz As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstUmowy As System.Windows.Forms.ListBox
End Class
