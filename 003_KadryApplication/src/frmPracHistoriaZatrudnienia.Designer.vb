Partial Class frmPracHistoriaZatrudnienia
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsDATA_OD = New Lanlerix.Controls.dsTextBox
        Me.lblDATA_OD = New System.Windows.Forms.Label
        Me.dsDATA_DO = New Lanlerix.Controls.dsTextBox
        Me.lblDATA_DO = New System.Windows.Forms.Label
        Me.dsZAKLADNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblZAKLADNAZWA = New System.Windows.Forms.Label
        Me.dsZAKLADADRES = New Lanlerix.Controls.dsTextBox
        Me.lblZAKLADADRES = New System.Windows.Forms.Label
        Me.dsSTANOWISKO = New Lanlerix.Controls.dsTextBox
        Me.lblSTANOWISKO = New System.Windows.Forms.Label
        Me.dsWARUNKIZWOL = New Lanlerix.Controls.dsTextBox
        Me.lblWARUNKIZWOL = New System.Windows.Forms.Label
        Me.dsSTAZ_fL = New Lanlerix.Controls.dsTextBox
        Me.lblSTAZ_fL = New System.Windows.Forms.Label
        Me.dsSTAZ_fM = New Lanlerix.Controls.dsTextBox
        Me.lblSTAZ_fM = New System.Windows.Forms.Label
        Me.dsSTAZ_fD = New Lanlerix.Controls.dsTextBox
        Me.lblSTAZ_fD = New System.Windows.Forms.Label
        Me.dsstaz_tafirma = New Lanlerix.Controls.dsComboBoxBool
        Me.lblstaz_tafirma = New System.Windows.Forms.Label
        Me.dsETAT = New Lanlerix.Controls.dsTextBox
        Me.lblETAT = New System.Windows.Forms.Label
        Me.lblAutomatWpis = New System.Windows.Forms.LinkLabel
        Me.dsStazBranzowy = New Lanlerix.Controls.dsComboBoxBool
        Me.Label1 = New System.Windows.Forms.Label
        Me.Dsszczegolnewarunki = New Lanlerix.Controls.dsComboBoxBool
        Me.Label48 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsDATA_OD
        '
        Me.dsDATA_OD.AutoCompleteItems = Nothing
        Me.dsDATA_OD.BackColor = System.Drawing.Color.White
        Me.dsDATA_OD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATA_OD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATA_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATA_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATA_OD.DbFieldName = "DATA_OD"
        Me.dsDATA_OD.ErrorMessage = ""
        Me.dsDATA_OD.Location = New System.Drawing.Point(160, 10)
        Me.dsDATA_OD.MaxLength = 10
        Me.dsDATA_OD.Name = "dsDATA_OD"
        Me.dsDATA_OD.ReadOnly = True
        Me.dsDATA_OD.Required = True
        Me.dsDATA_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsDATA_OD.TabIndex = 1
        Me.dsDATA_OD.Type = GetType(Date)
        Me.dsDATA_OD.Value = Nothing
        '
        'lblDATA_OD
        '
        Me.lblDATA_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblDATA_OD.Location = New System.Drawing.Point(10, 10)
        Me.lblDATA_OD.Name = "lblDATA_OD"
        Me.lblDATA_OD.Size = New System.Drawing.Size(142, 20)
        Me.lblDATA_OD.TabIndex = 2
        Me.lblDATA_OD.Text = "Data od:"
        Me.lblDATA_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATA_DO
        '
        Me.dsDATA_DO.AutoCompleteItems = Nothing
        Me.dsDATA_DO.BackColor = System.Drawing.Color.White
        Me.dsDATA_DO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATA_DO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATA_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATA_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATA_DO.DbFieldName = "DATA_DO"
        Me.dsDATA_DO.ErrorMessage = ""
        Me.dsDATA_DO.Location = New System.Drawing.Point(160, 35)
        Me.dsDATA_DO.MaxLength = 10
        Me.dsDATA_DO.Name = "dsDATA_DO"
        Me.dsDATA_DO.ReadOnly = True
        Me.dsDATA_DO.Required = True
        Me.dsDATA_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsDATA_DO.TabIndex = 2
        Me.dsDATA_DO.Type = GetType(Date)
        Me.dsDATA_DO.Value = Nothing
        '
        'lblDATA_DO
        '
        Me.lblDATA_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblDATA_DO.Location = New System.Drawing.Point(10, 35)
        Me.lblDATA_DO.Name = "lblDATA_DO"
        Me.lblDATA_DO.Size = New System.Drawing.Size(142, 20)
        Me.lblDATA_DO.TabIndex = 3
        Me.lblDATA_DO.Text = "Data do:"
        Me.lblDATA_DO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZAKLADNAZWA
        '
        Me.dsZAKLADNAZWA.AutoCompleteItems = Nothing
        Me.dsZAKLADNAZWA.BackColor = System.Drawing.Color.White
        Me.dsZAKLADNAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZAKLADNAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZAKLADNAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZAKLADNAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsZAKLADNAZWA.DbFieldName = "ZAKLADNAZWA"
        Me.dsZAKLADNAZWA.ErrorMessage = ""
        Me.dsZAKLADNAZWA.Location = New System.Drawing.Point(160, 60)
        Me.dsZAKLADNAZWA.MaxLength = 100
        Me.dsZAKLADNAZWA.Name = "dsZAKLADNAZWA"
        Me.dsZAKLADNAZWA.ReadOnly = True
        Me.dsZAKLADNAZWA.Required = True
        Me.dsZAKLADNAZWA.Size = New System.Drawing.Size(600, 20)
        Me.dsZAKLADNAZWA.TabIndex = 3
        Me.dsZAKLADNAZWA.Type = GetType(String)
        '
        'lblZAKLADNAZWA
        '
        Me.lblZAKLADNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblZAKLADNAZWA.Location = New System.Drawing.Point(10, 60)
        Me.lblZAKLADNAZWA.Name = "lblZAKLADNAZWA"
        Me.lblZAKLADNAZWA.Size = New System.Drawing.Size(142, 20)
        Me.lblZAKLADNAZWA.TabIndex = 4
        Me.lblZAKLADNAZWA.Text = "Nazwa zakładu:"
        Me.lblZAKLADNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZAKLADADRES
        '
        Me.dsZAKLADADRES.AutoCompleteItems = Nothing
        Me.dsZAKLADADRES.BackColor = System.Drawing.Color.White
        Me.dsZAKLADADRES.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZAKLADADRES.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZAKLADADRES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZAKLADADRES.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsZAKLADADRES.DbFieldName = "ZAKLADADRES"
        Me.dsZAKLADADRES.ErrorMessage = ""
        Me.dsZAKLADADRES.Location = New System.Drawing.Point(160, 85)
        Me.dsZAKLADADRES.MaxLength = 100
        Me.dsZAKLADADRES.Name = "dsZAKLADADRES"
        Me.dsZAKLADADRES.ReadOnly = True
        Me.dsZAKLADADRES.Size = New System.Drawing.Size(600, 20)
        Me.dsZAKLADADRES.TabIndex = 4
        Me.dsZAKLADADRES.Type = GetType(String)
        '
        'lblZAKLADADRES
        '
        Me.lblZAKLADADRES.BackColor = System.Drawing.Color.Transparent
        Me.lblZAKLADADRES.Location = New System.Drawing.Point(10, 85)
        Me.lblZAKLADADRES.Name = "lblZAKLADADRES"
        Me.lblZAKLADADRES.Size = New System.Drawing.Size(142, 20)
        Me.lblZAKLADADRES.TabIndex = 5
        Me.lblZAKLADADRES.Text = "Adres zakładu:"
        Me.lblZAKLADADRES.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTANOWISKO
        '
        Me.dsSTANOWISKO.AutoCompleteItems = Nothing
        Me.dsSTANOWISKO.BackColor = System.Drawing.Color.White
        Me.dsSTANOWISKO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTANOWISKO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTANOWISKO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTANOWISKO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTANOWISKO.DbFieldName = "STANOWISKO"
        Me.dsSTANOWISKO.ErrorMessage = ""
        Me.dsSTANOWISKO.Location = New System.Drawing.Point(160, 110)
        Me.dsSTANOWISKO.MaxLength = 50
        Me.dsSTANOWISKO.Name = "dsSTANOWISKO"
        Me.dsSTANOWISKO.ReadOnly = True
        Me.dsSTANOWISKO.Size = New System.Drawing.Size(416, 20)
        Me.dsSTANOWISKO.TabIndex = 5
        Me.dsSTANOWISKO.Type = GetType(String)
        '
        'lblSTANOWISKO
        '
        Me.lblSTANOWISKO.BackColor = System.Drawing.Color.Transparent
        Me.lblSTANOWISKO.Location = New System.Drawing.Point(10, 110)
        Me.lblSTANOWISKO.Name = "lblSTANOWISKO"
        Me.lblSTANOWISKO.Size = New System.Drawing.Size(142, 20)
        Me.lblSTANOWISKO.TabIndex = 6
        Me.lblSTANOWISKO.Text = "Stanowisko:"
        Me.lblSTANOWISKO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWARUNKIZWOL
        '
        Me.dsWARUNKIZWOL.AutoCompleteItems = Nothing
        Me.dsWARUNKIZWOL.BackColor = System.Drawing.Color.White
        Me.dsWARUNKIZWOL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWARUNKIZWOL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWARUNKIZWOL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWARUNKIZWOL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWARUNKIZWOL.DbFieldName = "WARUNKIZWOL"
        Me.dsWARUNKIZWOL.ErrorMessage = ""
        Me.dsWARUNKIZWOL.Location = New System.Drawing.Point(160, 165)
        Me.dsWARUNKIZWOL.MaxLength = 100
        Me.dsWARUNKIZWOL.Name = "dsWARUNKIZWOL"
        Me.dsWARUNKIZWOL.ReadOnly = True
        Me.dsWARUNKIZWOL.Size = New System.Drawing.Size(600, 20)
        Me.dsWARUNKIZWOL.TabIndex = 7
        Me.dsWARUNKIZWOL.Type = GetType(String)
        '
        'lblWARUNKIZWOL
        '
        Me.lblWARUNKIZWOL.BackColor = System.Drawing.Color.Transparent
        Me.lblWARUNKIZWOL.Location = New System.Drawing.Point(10, 165)
        Me.lblWARUNKIZWOL.Name = "lblWARUNKIZWOL"
        Me.lblWARUNKIZWOL.Size = New System.Drawing.Size(142, 20)
        Me.lblWARUNKIZWOL.TabIndex = 7
        Me.lblWARUNKIZWOL.Text = "Warunki zwolnienia:"
        Me.lblWARUNKIZWOL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTAZ_fL
        '
        Me.dsSTAZ_fL.AutoCompleteItems = Nothing
        Me.dsSTAZ_fL.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_fL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_fL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_fL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_fL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_fL.DbFieldName = "STAZ_fL"
        Me.dsSTAZ_fL.DefaultValue = "0"
        Me.dsSTAZ_fL.ErrorMessage = ""
        Me.dsSTAZ_fL.Location = New System.Drawing.Point(160, 190)
        Me.dsSTAZ_fL.MaxLength = 6
        Me.dsSTAZ_fL.Name = "dsSTAZ_fL"
        Me.dsSTAZ_fL.ReadOnly = True
        Me.dsSTAZ_fL.Required = True
        Me.dsSTAZ_fL.Size = New System.Drawing.Size(62, 20)
        Me.dsSTAZ_fL.TabIndex = 8
        Me.dsSTAZ_fL.Text = "0"
        Me.dsSTAZ_fL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_fL.Type = GetType(Integer)
        Me.dsSTAZ_fL.Value = CType(0, Object)
        '
        'lblSTAZ_fL
        '
        Me.lblSTAZ_fL.BackColor = System.Drawing.Color.Transparent
        Me.lblSTAZ_fL.Location = New System.Drawing.Point(10, 190)
        Me.lblSTAZ_fL.Name = "lblSTAZ_fL"
        Me.lblSTAZ_fL.Size = New System.Drawing.Size(142, 20)
        Me.lblSTAZ_fL.TabIndex = 8
        Me.lblSTAZ_fL.Text = "Staż w firmie (lata):"
        Me.lblSTAZ_fL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTAZ_fM
        '
        Me.dsSTAZ_fM.AutoCompleteItems = Nothing
        Me.dsSTAZ_fM.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_fM.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_fM.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_fM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_fM.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_fM.DbFieldName = "STAZ_fM"
        Me.dsSTAZ_fM.DefaultValue = "0"
        Me.dsSTAZ_fM.ErrorMessage = ""
        Me.dsSTAZ_fM.Location = New System.Drawing.Point(160, 215)
        Me.dsSTAZ_fM.MaxLength = 6
        Me.dsSTAZ_fM.Name = "dsSTAZ_fM"
        Me.dsSTAZ_fM.ReadOnly = True
        Me.dsSTAZ_fM.Required = True
        Me.dsSTAZ_fM.Size = New System.Drawing.Size(62, 20)
        Me.dsSTAZ_fM.TabIndex = 9
        Me.dsSTAZ_fM.Text = "0"
        Me.dsSTAZ_fM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_fM.Type = GetType(Integer)
        Me.dsSTAZ_fM.Value = CType(0, Object)
        '
        'lblSTAZ_fM
        '
        Me.lblSTAZ_fM.BackColor = System.Drawing.Color.Transparent
        Me.lblSTAZ_fM.Location = New System.Drawing.Point(10, 215)
        Me.lblSTAZ_fM.Name = "lblSTAZ_fM"
        Me.lblSTAZ_fM.Size = New System.Drawing.Size(142, 20)
        Me.lblSTAZ_fM.TabIndex = 9
        Me.lblSTAZ_fM.Text = "Staż w firmie (miesiące):"
        Me.lblSTAZ_fM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSTAZ_fD
        '
        Me.dsSTAZ_fD.AutoCompleteItems = Nothing
        Me.dsSTAZ_fD.BackColor = System.Drawing.Color.White
        Me.dsSTAZ_fD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTAZ_fD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTAZ_fD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTAZ_fD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSTAZ_fD.DbFieldName = "STAZ_fD"
        Me.dsSTAZ_fD.DefaultValue = "0"
        Me.dsSTAZ_fD.ErrorMessage = ""
        Me.dsSTAZ_fD.Location = New System.Drawing.Point(160, 240)
        Me.dsSTAZ_fD.MaxLength = 6
        Me.dsSTAZ_fD.Name = "dsSTAZ_fD"
        Me.dsSTAZ_fD.ReadOnly = True
        Me.dsSTAZ_fD.Required = True
        Me.dsSTAZ_fD.Size = New System.Drawing.Size(62, 20)
        Me.dsSTAZ_fD.TabIndex = 10
        Me.dsSTAZ_fD.Text = "0"
        Me.dsSTAZ_fD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsSTAZ_fD.Type = GetType(Integer)
        Me.dsSTAZ_fD.Value = CType(0, Object)
        '
        'lblSTAZ_fD
        '
        Me.lblSTAZ_fD.BackColor = System.Drawing.Color.Transparent
        Me.lblSTAZ_fD.Location = New System.Drawing.Point(10, 240)
        Me.lblSTAZ_fD.Name = "lblSTAZ_fD"
        Me.lblSTAZ_fD.Size = New System.Drawing.Size(142, 20)
        Me.lblSTAZ_fD.TabIndex = 10
        Me.lblSTAZ_fD.Text = "Staż w firmie (dni):"
        Me.lblSTAZ_fD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsstaz_tafirma
        '
        Me.dsstaz_tafirma.BackColor = System.Drawing.Color.White
        Me.dsstaz_tafirma.DbFieldName = "staz_tafirma"
        Me.dsstaz_tafirma.DefaultValue = "0"
        Me.dsstaz_tafirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsstaz_tafirma.EditMode = False
        Me.dsstaz_tafirma.ErrorMessage = ""
        Me.dsstaz_tafirma.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsstaz_tafirma.Location = New System.Drawing.Point(160, 265)
        Me.dsstaz_tafirma.MaxLength = 3
        Me.dsstaz_tafirma.Modified = False
        Me.dsstaz_tafirma.Name = "dsstaz_tafirma"
        Me.dsstaz_tafirma.Size = New System.Drawing.Size(62, 21)
        Me.dsstaz_tafirma.TabIndex = 11
        Me.dsstaz_tafirma.Type = GetType(Boolean)
        Me.dsstaz_tafirma.Value = False
        '
        'lblstaz_tafirma
        '
        Me.lblstaz_tafirma.BackColor = System.Drawing.Color.Transparent
        Me.lblstaz_tafirma.Location = New System.Drawing.Point(10, 265)
        Me.lblstaz_tafirma.Name = "lblstaz_tafirma"
        Me.lblstaz_tafirma.Size = New System.Drawing.Size(142, 20)
        Me.lblstaz_tafirma.TabIndex = 11
        Me.lblstaz_tafirma.Text = "Ta sama firma co baza:"
        Me.lblstaz_tafirma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsETAT
        '
        Me.dsETAT.AutoCompleteItems = Nothing
        Me.dsETAT.BackColor = System.Drawing.Color.White
        Me.dsETAT.BorderColorActive = System.Drawing.Color.Blue
        Me.dsETAT.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsETAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsETAT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsETAT.DbFieldName = "ETAT"
        Me.dsETAT.ErrorMessage = ""
        Me.dsETAT.Location = New System.Drawing.Point(160, 135)
        Me.dsETAT.MaxLength = 100
        Me.dsETAT.Name = "dsETAT"
        Me.dsETAT.ReadOnly = True
        Me.dsETAT.Size = New System.Drawing.Size(416, 20)
        Me.dsETAT.TabIndex = 6
        Me.dsETAT.Type = GetType(String)
        '
        'lblETAT
        '
        Me.lblETAT.BackColor = System.Drawing.Color.Transparent
        Me.lblETAT.Location = New System.Drawing.Point(10, 135)
        Me.lblETAT.Name = "lblETAT"
        Me.lblETAT.Size = New System.Drawing.Size(120, 20)
        Me.lblETAT.TabIndex = 12
        Me.lblETAT.Text = "Wymiar etatu:"
        Me.lblETAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAutomatWpis
        '
        Me.lblAutomatWpis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAutomatWpis.Location = New System.Drawing.Point(624, 48)
        Me.lblAutomatWpis.Name = "lblAutomatWpis"
        Me.lblAutomatWpis.Size = New System.Drawing.Size(216, 24)
        Me.lblAutomatWpis.TabIndex = 16
        Me.lblAutomatWpis.TabStop = True
        Me.lblAutomatWpis.Text = "Pokaż automatyczny wpis do historii"
        Me.lblAutomatWpis.Visible = False
        '
        'dsStazBranzowy
        '
        Me.dsStazBranzowy.BackColor = System.Drawing.Color.White
        Me.dsStazBranzowy.DbFieldName = "staz_branzowy"
        Me.dsStazBranzowy.DefaultValue = "0"
        Me.dsStazBranzowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsStazBranzowy.EditMode = False
        Me.dsStazBranzowy.ErrorMessage = ""
        Me.dsStazBranzowy.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsStazBranzowy.Location = New System.Drawing.Point(360, 265)
        Me.dsStazBranzowy.MaxLength = 3
        Me.dsStazBranzowy.Modified = False
        Me.dsStazBranzowy.Name = "dsStazBranzowy"
        Me.dsStazBranzowy.Size = New System.Drawing.Size(62, 21)
        Me.dsStazBranzowy.TabIndex = 12
        Me.dsStazBranzowy.Type = GetType(Boolean)
        Me.dsStazBranzowy.Value = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(260, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Staż branżowy:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Dsszczegolnewarunki.Location = New System.Drawing.Point(688, 265)
        Me.Dsszczegolnewarunki.MaxLength = 3
        Me.Dsszczegolnewarunki.Modified = False
        Me.Dsszczegolnewarunki.Name = "Dsszczegolnewarunki"
        Me.Dsszczegolnewarunki.Size = New System.Drawing.Size(72, 21)
        Me.Dsszczegolnewarunki.TabIndex = 84
        Me.Dsszczegolnewarunki.Type = GetType(Boolean)
        Me.Dsszczegolnewarunki.Value = False
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(488, 265)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(184, 20)
        Me.Label48.TabIndex = 85
        Me.Label48.Text = "Praca w szczególnych warunkach:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsDATA_OD, Me.lblDATA_OD, Me.dsDATA_DO, Me.lblDATA_DO, Me.dsZAKLADNAZWA, Me.lblZAKLADNAZWA, Me.dsZAKLADADRES, Me.lblZAKLADADRES, Me.dsSTANOWISKO, Me.lblSTANOWISKO, Me.dsWARUNKIZWOL, Me.lblWARUNKIZWOL, Me.dsSTAZ_fL, Me.lblSTAZ_fL, Me.dsSTAZ_fM, Me.lblSTAZ_fM, Me.dsSTAZ_fD, Me.lblSTAZ_fD, Me.dsstaz_tafirma, Me.lblstaz_tafirma, Me.dsETAT, Me.lblETAT, Me.dsStazBranzowy, Me.Label1, Me.Label48, Me.Dsszczegolnewarunki})
        '
        'frmPracHistoriaZatrudnienia
        '
        Me.ClientSize = New System.Drawing.Size(906, 560)
        Me.Controls.Add(Me.lblAutomatWpis)
        Me.Name = "frmPracHistoriaZatrudnienia"
        Me.Text = "Historia zatrudnienia"
        Me.Controls.SetChildIndex(Me.lblAutomatWpis, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dsDATA_OD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATA_OD As System.Windows.Forms.Label
    Friend WithEvents dsDATA_DO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATA_DO As System.Windows.Forms.Label
    Friend WithEvents dsZAKLADNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblZAKLADNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsZAKLADADRES As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblZAKLADADRES As System.Windows.Forms.Label
    Friend WithEvents dsSTANOWISKO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSTANOWISKO As System.Windows.Forms.Label
    Friend WithEvents dsWARUNKIZWOL As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWARUNKIZWOL As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_fL As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSTAZ_fL As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_fM As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSTAZ_fM As System.Windows.Forms.Label
    Friend WithEvents dsSTAZ_fD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSTAZ_fD As System.Windows.Forms.Label
    Friend WithEvents dsstaz_tafirma As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblstaz_tafirma As System.Windows.Forms.Label
    Friend WithEvents dsETAT As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblETAT As System.Windows.Forms.Label
    Friend WithEvents dsStazBranzowy As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dsszczegolnewarunki As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents lblAutomatWpis As System.Windows.Forms.LinkLabel
End Class
