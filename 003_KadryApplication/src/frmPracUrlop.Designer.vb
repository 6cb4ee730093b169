<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracUrlop
    Inherits KadryApplication.Controls.BaseFormList

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components) Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dsPRZYSLUGUJEOD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblPRZYSLUGUJEOD As System.Windows.Forms.Label
    Friend WithEvents dsNALEZNY As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNALEZNY As System.Windows.Forms.Label
    Friend WithEvents dsZ_ZESZLEGO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblZ_ZESZLEGO As System.Windows.Forms.Label
    Friend WithEvents dsurlopuzupelniajacyod As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsurlopuzupelniajacy As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblurlopuzupelniajacy As System.Windows.Forms.Label
    Friend WithEvents dsRAZEM_NALEZNY As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblRAZEM_NALEZNY As System.Windows.Forms.Label
    Friend WithEvents dsWYKORZYSTANE As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWYKORZYSTANE As System.Windows.Forms.Label
    Friend WithEvents dsPOZOSTALO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblPOZOSTALO As System.Windows.Forms.Label
    Friend WithEvents dsDzienDlaDziecka As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDzienDlaDziecka As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCount As System.Windows.Forms.Button
    Friend WithEvents btnOblicz As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dsUrlopNaNiedyspozycje As Lanlerix.Controls.dsTextBox
    Friend WithEvents DsTextBox1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dsUrlopRehabilitacyjny_nalezny As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dsUrlopRehabilitacyjny As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dsUrlopSzkoleniowy_nalezny As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dsUrlopszkoleniowy As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnSymulacja As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsPRZYSLUGUJEOD = New Lanlerix.Controls.dsTextBox
        Me.lblPRZYSLUGUJEOD = New System.Windows.Forms.Label
        Me.dsNALEZNY = New Lanlerix.Controls.dsTextBox
        Me.lblNALEZNY = New System.Windows.Forms.Label
        Me.dsZ_ZESZLEGO = New Lanlerix.Controls.dsTextBox
        Me.lblZ_ZESZLEGO = New System.Windows.Forms.Label
        Me.dsurlopuzupelniajacyod = New Lanlerix.Controls.dsTextBox
        Me.dsurlopuzupelniajacy = New Lanlerix.Controls.dsTextBox
        Me.lblurlopuzupelniajacy = New System.Windows.Forms.Label
        Me.dsRAZEM_NALEZNY = New Lanlerix.Controls.dsTextBox
        Me.lblRAZEM_NALEZNY = New System.Windows.Forms.Label
        Me.dsWYKORZYSTANE = New Lanlerix.Controls.dsTextBox
        Me.lblWYKORZYSTANE = New System.Windows.Forms.Label
        Me.dsPOZOSTALO = New Lanlerix.Controls.dsTextBox
        Me.lblPOZOSTALO = New System.Windows.Forms.Label
        Me.dsDzienDlaDziecka = New Lanlerix.Controls.dsTextBox
        Me.lblDzienDlaDziecka = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnCount = New System.Windows.Forms.Button
        Me.btnOblicz = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dsUrlopNaNiedyspozycje = New Lanlerix.Controls.dsTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.DsTextBox1 = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.DsTextBox2 = New Lanlerix.Controls.dsTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.dsUrlopRehabilitacyjny_nalezny = New Lanlerix.Controls.dsTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.dsUrlopRehabilitacyjny = New Lanlerix.Controls.dsTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.dsUrlopSzkoleniowy_nalezny = New Lanlerix.Controls.dsTextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.dsUrlopszkoleniowy = New Lanlerix.Controls.dsTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.btnSymulacja = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dsPRZYSLUGUJEOD
        '
        Me.dsPRZYSLUGUJEOD.AutoCompleteItems = Nothing
        Me.dsPRZYSLUGUJEOD.BackColor = System.Drawing.Color.White
        Me.dsPRZYSLUGUJEOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPRZYSLUGUJEOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPRZYSLUGUJEOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPRZYSLUGUJEOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPRZYSLUGUJEOD.DbFieldName = "PRZYSLUGUJEOD"
        Me.dsPRZYSLUGUJEOD.ErrorMessage = ""
        Me.dsPRZYSLUGUJEOD.Location = New System.Drawing.Point(240, 88)
        Me.dsPRZYSLUGUJEOD.MaxLength = 10
        Me.dsPRZYSLUGUJEOD.Name = "dsPRZYSLUGUJEOD"
        Me.dsPRZYSLUGUJEOD.ReadOnly = True
        Me.dsPRZYSLUGUJEOD.Required = True
        Me.dsPRZYSLUGUJEOD.Size = New System.Drawing.Size(110, 20)
        Me.dsPRZYSLUGUJEOD.TabIndex = 2
        Me.dsPRZYSLUGUJEOD.Type = GetType(Date)
        Me.dsPRZYSLUGUJEOD.Value = Nothing
        '
        'lblPRZYSLUGUJEOD
        '
        Me.lblPRZYSLUGUJEOD.BackColor = System.Drawing.Color.Transparent
        Me.lblPRZYSLUGUJEOD.Location = New System.Drawing.Point(248, 64)
        Me.lblPRZYSLUGUJEOD.Name = "lblPRZYSLUGUJEOD"
        Me.lblPRZYSLUGUJEOD.Size = New System.Drawing.Size(104, 20)
        Me.lblPRZYSLUGUJEOD.TabIndex = 11
        Me.lblPRZYSLUGUJEOD.Text = "Przysługuje od:"
        Me.lblPRZYSLUGUJEOD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dsNALEZNY
        '
        Me.dsNALEZNY.AutoCompleteItems = Nothing
        Me.dsNALEZNY.BackColor = System.Drawing.Color.White
        Me.dsNALEZNY.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNALEZNY.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNALEZNY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNALEZNY.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNALEZNY.DbFieldName = "NALEZNY"
        Me.dsNALEZNY.DefaultValue = "0"
        Me.dsNALEZNY.ErrorMessage = ""
        Me.dsNALEZNY.Location = New System.Drawing.Point(144, 88)
        Me.dsNALEZNY.MaxLength = 6
        Me.dsNALEZNY.Name = "dsNALEZNY"
        Me.dsNALEZNY.ReadOnly = True
        Me.dsNALEZNY.Required = True
        Me.dsNALEZNY.Size = New System.Drawing.Size(72, 20)
        Me.dsNALEZNY.TabIndex = 1
        Me.dsNALEZNY.Text = "0,00"
        Me.dsNALEZNY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsNALEZNY.Type = GetType(Decimal)
        Me.dsNALEZNY.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblNALEZNY
        '
        Me.lblNALEZNY.BackColor = System.Drawing.Color.Transparent
        Me.lblNALEZNY.Location = New System.Drawing.Point(24, 90)
        Me.lblNALEZNY.Name = "lblNALEZNY"
        Me.lblNALEZNY.Size = New System.Drawing.Size(120, 20)
        Me.lblNALEZNY.TabIndex = 12
        Me.lblNALEZNY.Text = "Należny w br:"
        Me.lblNALEZNY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZ_ZESZLEGO
        '
        Me.dsZ_ZESZLEGO.AutoCompleteItems = Nothing
        Me.dsZ_ZESZLEGO.BackColor = System.Drawing.Color.White
        Me.dsZ_ZESZLEGO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZ_ZESZLEGO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZ_ZESZLEGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZ_ZESZLEGO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsZ_ZESZLEGO.DbFieldName = "Z_ZESZLEGO"
        Me.dsZ_ZESZLEGO.DefaultValue = "0"
        Me.dsZ_ZESZLEGO.ErrorMessage = ""
        Me.dsZ_ZESZLEGO.Location = New System.Drawing.Point(144, 120)
        Me.dsZ_ZESZLEGO.MaxLength = 6
        Me.dsZ_ZESZLEGO.Name = "dsZ_ZESZLEGO"
        Me.dsZ_ZESZLEGO.ReadOnly = True
        Me.dsZ_ZESZLEGO.Required = True
        Me.dsZ_ZESZLEGO.Size = New System.Drawing.Size(72, 20)
        Me.dsZ_ZESZLEGO.TabIndex = 3
        Me.dsZ_ZESZLEGO.Text = "0,00"
        Me.dsZ_ZESZLEGO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsZ_ZESZLEGO.Type = GetType(Decimal)
        Me.dsZ_ZESZLEGO.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblZ_ZESZLEGO
        '
        Me.lblZ_ZESZLEGO.BackColor = System.Drawing.Color.Transparent
        Me.lblZ_ZESZLEGO.Location = New System.Drawing.Point(24, 120)
        Me.lblZ_ZESZLEGO.Name = "lblZ_ZESZLEGO"
        Me.lblZ_ZESZLEGO.Size = New System.Drawing.Size(120, 20)
        Me.lblZ_ZESZLEGO.TabIndex = 13
        Me.lblZ_ZESZLEGO.Text = "Należny z ub. roku:"
        Me.lblZ_ZESZLEGO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsurlopuzupelniajacyod
        '
        Me.dsurlopuzupelniajacyod.AutoCompleteItems = Nothing
        Me.dsurlopuzupelniajacyod.BackColor = System.Drawing.Color.White
        Me.dsurlopuzupelniajacyod.BorderColorActive = System.Drawing.Color.Blue
        Me.dsurlopuzupelniajacyod.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsurlopuzupelniajacyod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsurlopuzupelniajacyod.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsurlopuzupelniajacyod.DbFieldName = "urlopuzupelniajacyod"
        Me.dsurlopuzupelniajacyod.ErrorMessage = ""
        Me.dsurlopuzupelniajacyod.Location = New System.Drawing.Point(240, 152)
        Me.dsurlopuzupelniajacyod.MaxLength = 10
        Me.dsurlopuzupelniajacyod.Name = "dsurlopuzupelniajacyod"
        Me.dsurlopuzupelniajacyod.ReadOnly = True
        Me.dsurlopuzupelniajacyod.Size = New System.Drawing.Size(110, 20)
        Me.dsurlopuzupelniajacyod.TabIndex = 5
        Me.dsurlopuzupelniajacyod.Type = GetType(Date)
        Me.dsurlopuzupelniajacyod.Value = Nothing
        '
        'dsurlopuzupelniajacy
        '
        Me.dsurlopuzupelniajacy.AutoCompleteItems = Nothing
        Me.dsurlopuzupelniajacy.BackColor = System.Drawing.Color.White
        Me.dsurlopuzupelniajacy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsurlopuzupelniajacy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsurlopuzupelniajacy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsurlopuzupelniajacy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsurlopuzupelniajacy.DbFieldName = "urlopuzupelniajacy"
        Me.dsurlopuzupelniajacy.DefaultValue = "0"
        Me.dsurlopuzupelniajacy.ErrorMessage = ""
        Me.dsurlopuzupelniajacy.Location = New System.Drawing.Point(144, 152)
        Me.dsurlopuzupelniajacy.MaxLength = 6
        Me.dsurlopuzupelniajacy.Name = "dsurlopuzupelniajacy"
        Me.dsurlopuzupelniajacy.ReadOnly = True
        Me.dsurlopuzupelniajacy.Required = True
        Me.dsurlopuzupelniajacy.Size = New System.Drawing.Size(72, 20)
        Me.dsurlopuzupelniajacy.TabIndex = 4
        Me.dsurlopuzupelniajacy.Text = "0,00"
        Me.dsurlopuzupelniajacy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsurlopuzupelniajacy.Type = GetType(Decimal)
        Me.dsurlopuzupelniajacy.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblurlopuzupelniajacy
        '
        Me.lblurlopuzupelniajacy.BackColor = System.Drawing.Color.Transparent
        Me.lblurlopuzupelniajacy.Location = New System.Drawing.Point(24, 152)
        Me.lblurlopuzupelniajacy.Name = "lblurlopuzupelniajacy"
        Me.lblurlopuzupelniajacy.Size = New System.Drawing.Size(120, 20)
        Me.lblurlopuzupelniajacy.TabIndex = 15
        Me.lblurlopuzupelniajacy.Text = "Urlop uzupełniający:"
        Me.lblurlopuzupelniajacy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsRAZEM_NALEZNY
        '
        Me.dsRAZEM_NALEZNY.AutoCompleteItems = Nothing
        Me.dsRAZEM_NALEZNY.BackColor = System.Drawing.Color.White
        Me.dsRAZEM_NALEZNY.BorderColorActive = System.Drawing.Color.Blue
        Me.dsRAZEM_NALEZNY.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsRAZEM_NALEZNY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsRAZEM_NALEZNY.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsRAZEM_NALEZNY.DbFieldName = "RAZEM_NALEZNY"
        Me.dsRAZEM_NALEZNY.DefaultValue = "0"
        Me.dsRAZEM_NALEZNY.ErrorMessage = ""
        Me.dsRAZEM_NALEZNY.Location = New System.Drawing.Point(144, 192)
        Me.dsRAZEM_NALEZNY.MaxLength = 6
        Me.dsRAZEM_NALEZNY.Name = "dsRAZEM_NALEZNY"
        Me.dsRAZEM_NALEZNY.ReadOnly = True
        Me.dsRAZEM_NALEZNY.Required = True
        Me.dsRAZEM_NALEZNY.Size = New System.Drawing.Size(72, 20)
        Me.dsRAZEM_NALEZNY.TabIndex = 6
        Me.dsRAZEM_NALEZNY.Text = "0,00"
        Me.dsRAZEM_NALEZNY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsRAZEM_NALEZNY.Type = GetType(Decimal)
        Me.dsRAZEM_NALEZNY.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblRAZEM_NALEZNY
        '
        Me.lblRAZEM_NALEZNY.BackColor = System.Drawing.Color.Transparent
        Me.lblRAZEM_NALEZNY.Location = New System.Drawing.Point(24, 188)
        Me.lblRAZEM_NALEZNY.Name = "lblRAZEM_NALEZNY"
        Me.lblRAZEM_NALEZNY.Size = New System.Drawing.Size(120, 20)
        Me.lblRAZEM_NALEZNY.TabIndex = 16
        Me.lblRAZEM_NALEZNY.Text = "RAZEM:"
        Me.lblRAZEM_NALEZNY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWYKORZYSTANE
        '
        Me.dsWYKORZYSTANE.AutoCompleteItems = Nothing
        Me.dsWYKORZYSTANE.BackColor = System.Drawing.Color.White
        Me.dsWYKORZYSTANE.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYKORZYSTANE.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYKORZYSTANE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYKORZYSTANE.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYKORZYSTANE.DbFieldName = "WYKORZYSTANE"
        Me.dsWYKORZYSTANE.DefaultValue = "0"
        Me.dsWYKORZYSTANE.ErrorMessage = ""
        Me.dsWYKORZYSTANE.Location = New System.Drawing.Point(144, 232)
        Me.dsWYKORZYSTANE.MaxLength = 6
        Me.dsWYKORZYSTANE.Name = "dsWYKORZYSTANE"
        Me.dsWYKORZYSTANE.ReadOnly = True
        Me.dsWYKORZYSTANE.Required = True
        Me.dsWYKORZYSTANE.Size = New System.Drawing.Size(72, 20)
        Me.dsWYKORZYSTANE.TabIndex = 7
        Me.dsWYKORZYSTANE.Text = "0,00"
        Me.dsWYKORZYSTANE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsWYKORZYSTANE.Type = GetType(Decimal)
        Me.dsWYKORZYSTANE.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblWYKORZYSTANE
        '
        Me.lblWYKORZYSTANE.BackColor = System.Drawing.Color.Transparent
        Me.lblWYKORZYSTANE.Location = New System.Drawing.Point(24, 232)
        Me.lblWYKORZYSTANE.Name = "lblWYKORZYSTANE"
        Me.lblWYKORZYSTANE.Size = New System.Drawing.Size(120, 20)
        Me.lblWYKORZYSTANE.TabIndex = 17
        Me.lblWYKORZYSTANE.Text = "Wykorzystane:"
        Me.lblWYKORZYSTANE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPOZOSTALO
        '
        Me.dsPOZOSTALO.AutoCompleteItems = Nothing
        Me.dsPOZOSTALO.BackColor = System.Drawing.Color.White
        Me.dsPOZOSTALO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPOZOSTALO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPOZOSTALO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPOZOSTALO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPOZOSTALO.DbFieldName = "POZOSTALO"
        Me.dsPOZOSTALO.DefaultValue = "0"
        Me.dsPOZOSTALO.ErrorMessage = ""
        Me.dsPOZOSTALO.Location = New System.Drawing.Point(144, 264)
        Me.dsPOZOSTALO.MaxLength = 6
        Me.dsPOZOSTALO.Name = "dsPOZOSTALO"
        Me.dsPOZOSTALO.ReadOnly = True
        Me.dsPOZOSTALO.Required = True
        Me.dsPOZOSTALO.Size = New System.Drawing.Size(72, 20)
        Me.dsPOZOSTALO.TabIndex = 8
        Me.dsPOZOSTALO.Text = "0,00"
        Me.dsPOZOSTALO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsPOZOSTALO.Type = GetType(Decimal)
        Me.dsPOZOSTALO.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblPOZOSTALO
        '
        Me.lblPOZOSTALO.BackColor = System.Drawing.Color.Transparent
        Me.lblPOZOSTALO.Location = New System.Drawing.Point(24, 264)
        Me.lblPOZOSTALO.Name = "lblPOZOSTALO"
        Me.lblPOZOSTALO.Size = New System.Drawing.Size(120, 20)
        Me.lblPOZOSTALO.TabIndex = 18
        Me.lblPOZOSTALO.Text = "Pozostało:"
        Me.lblPOZOSTALO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDzienDlaDziecka
        '
        Me.dsDzienDlaDziecka.AutoCompleteItems = Nothing
        Me.dsDzienDlaDziecka.BackColor = System.Drawing.Color.White
        Me.dsDzienDlaDziecka.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDzienDlaDziecka.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDzienDlaDziecka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDzienDlaDziecka.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDzienDlaDziecka.DbFieldName = "DzienDlaDziecka"
        Me.dsDzienDlaDziecka.DefaultValue = "0"
        Me.dsDzienDlaDziecka.ErrorMessage = ""
        Me.dsDzienDlaDziecka.Location = New System.Drawing.Point(144, 372)
        Me.dsDzienDlaDziecka.MaxLength = 6
        Me.dsDzienDlaDziecka.Name = "dsDzienDlaDziecka"
        Me.dsDzienDlaDziecka.ReadOnly = True
        Me.dsDzienDlaDziecka.Required = True
        Me.dsDzienDlaDziecka.Size = New System.Drawing.Size(72, 20)
        Me.dsDzienDlaDziecka.TabIndex = 10
        Me.dsDzienDlaDziecka.Text = "0"
        Me.dsDzienDlaDziecka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsDzienDlaDziecka.Type = GetType(Integer)
        Me.dsDzienDlaDziecka.Value = 0
        '
        'lblDzienDlaDziecka
        '
        Me.lblDzienDlaDziecka.BackColor = System.Drawing.Color.Transparent
        Me.lblDzienDlaDziecka.Location = New System.Drawing.Point(24, 372)
        Me.lblDzienDlaDziecka.Name = "lblDzienDlaDziecka"
        Me.lblDzienDlaDziecka.Size = New System.Drawing.Size(120, 20)
        Me.lblDzienDlaDziecka.TabIndex = 19
        Me.lblDzienDlaDziecka.Text = "Pozostało:"
        Me.lblDzienDlaDziecka.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(136, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Godzin urlopu"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(208, 372)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Dni"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCount
        '
        Me.btnCount.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCount.Location = New System.Drawing.Point(384, 144)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(112, 32)
        Me.btnCount.TabIndex = 23
        Me.btnCount.Text = "Przeli&cz"
        Me.btnCount.Visible = False
        '
        'btnOblicz
        '
        Me.btnOblicz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOblicz.Location = New System.Drawing.Point(384, 80)
        Me.btnOblicz.Name = "btnOblicz"
        Me.btnOblicz.Size = New System.Drawing.Size(112, 32)
        Me.btnOblicz.TabIndex = 24
        Me.btnOblicz.Text = "O&blicz ponownie"
        Me.btnOblicz.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 20)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Urlop wypoczynkowy"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 312)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 20)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Opieka nad dzieckiem:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(274, 312)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 20)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Urlop na niedyspozycję:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUrlopNaNiedyspozycje
        '
        Me.dsUrlopNaNiedyspozycje.AutoCompleteItems = Nothing
        Me.dsUrlopNaNiedyspozycje.BackColor = System.Drawing.Color.White
        Me.dsUrlopNaNiedyspozycje.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUrlopNaNiedyspozycje.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUrlopNaNiedyspozycje.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUrlopNaNiedyspozycje.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUrlopNaNiedyspozycje.DbFieldName = "UrlopNaNiedyspozcyje"
        Me.dsUrlopNaNiedyspozycje.DefaultValue = "0"
        Me.dsUrlopNaNiedyspozycje.ErrorMessage = ""
        Me.dsUrlopNaNiedyspozycje.Location = New System.Drawing.Point(410, 376)
        Me.dsUrlopNaNiedyspozycje.MaxLength = 6
        Me.dsUrlopNaNiedyspozycje.Name = "dsUrlopNaNiedyspozycje"
        Me.dsUrlopNaNiedyspozycje.ReadOnly = True
        Me.dsUrlopNaNiedyspozycje.Required = True
        Me.dsUrlopNaNiedyspozycje.Size = New System.Drawing.Size(72, 20)
        Me.dsUrlopNaNiedyspozycje.TabIndex = 12
        Me.dsUrlopNaNiedyspozycje.Text = "0,00"
        Me.dsUrlopNaNiedyspozycje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsUrlopNaNiedyspozycje.Type = GetType(Decimal)
        Me.dsUrlopNaNiedyspozycje.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(474, 376)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 20)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Dni"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(290, 376)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Pozostało:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox1
        '
        Me.DsTextBox1.AutoCompleteItems = Nothing
        Me.DsTextBox1.BackColor = System.Drawing.Color.White
        Me.DsTextBox1.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox1.DbFieldName = "DzienDlaDziecka_nalezny"
        Me.DsTextBox1.DefaultValue = "0"
        Me.DsTextBox1.ErrorMessage = ""
        Me.DsTextBox1.Location = New System.Drawing.Point(144, 344)
        Me.DsTextBox1.MaxLength = 6
        Me.DsTextBox1.Name = "DsTextBox1"
        Me.DsTextBox1.ReadOnly = True
        Me.DsTextBox1.Required = True
        Me.DsTextBox1.Size = New System.Drawing.Size(72, 20)
        Me.DsTextBox1.TabIndex = 9
        Me.DsTextBox1.Text = "0"
        Me.DsTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DsTextBox1.Type = GetType(Integer)
        Me.DsTextBox1.Value = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(208, 344)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 20)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Dni"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(24, 344)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Należny:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox2
        '
        Me.DsTextBox2.AutoCompleteItems = Nothing
        Me.DsTextBox2.BackColor = System.Drawing.Color.White
        Me.DsTextBox2.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox2.DbFieldName = "UrlopNaNiedyspozcyje_nalezny"
        Me.DsTextBox2.DefaultValue = "0"
        Me.DsTextBox2.ErrorMessage = ""
        Me.DsTextBox2.Location = New System.Drawing.Point(410, 348)
        Me.DsTextBox2.MaxLength = 6
        Me.DsTextBox2.Name = "DsTextBox2"
        Me.DsTextBox2.ReadOnly = True
        Me.DsTextBox2.Required = True
        Me.DsTextBox2.Size = New System.Drawing.Size(72, 20)
        Me.DsTextBox2.TabIndex = 11
        Me.DsTextBox2.Text = "0,00"
        Me.DsTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DsTextBox2.Type = GetType(Decimal)
        Me.DsTextBox2.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(474, 348)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 20)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Dni"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(290, 348)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Należny:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUrlopRehabilitacyjny_nalezny
        '
        Me.dsUrlopRehabilitacyjny_nalezny.AutoCompleteItems = Nothing
        Me.dsUrlopRehabilitacyjny_nalezny.BackColor = System.Drawing.Color.White
        Me.dsUrlopRehabilitacyjny_nalezny.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUrlopRehabilitacyjny_nalezny.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUrlopRehabilitacyjny_nalezny.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUrlopRehabilitacyjny_nalezny.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUrlopRehabilitacyjny_nalezny.DbFieldName = "UrlopRehabilitacyjny_nalezny"
        Me.dsUrlopRehabilitacyjny_nalezny.DefaultValue = "0"
        Me.dsUrlopRehabilitacyjny_nalezny.ErrorMessage = ""
        Me.dsUrlopRehabilitacyjny_nalezny.Location = New System.Drawing.Point(683, 348)
        Me.dsUrlopRehabilitacyjny_nalezny.MaxLength = 6
        Me.dsUrlopRehabilitacyjny_nalezny.Name = "dsUrlopRehabilitacyjny_nalezny"
        Me.dsUrlopRehabilitacyjny_nalezny.ReadOnly = True
        Me.dsUrlopRehabilitacyjny_nalezny.Required = True
        Me.dsUrlopRehabilitacyjny_nalezny.Size = New System.Drawing.Size(72, 20)
        Me.dsUrlopRehabilitacyjny_nalezny.TabIndex = 13
        Me.dsUrlopRehabilitacyjny_nalezny.Text = "0,00"
        Me.dsUrlopRehabilitacyjny_nalezny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsUrlopRehabilitacyjny_nalezny.Type = GetType(Decimal)
        Me.dsUrlopRehabilitacyjny_nalezny.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(747, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 20)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "Dni"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(563, 348)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Należny:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUrlopRehabilitacyjny
        '
        Me.dsUrlopRehabilitacyjny.AutoCompleteItems = Nothing
        Me.dsUrlopRehabilitacyjny.BackColor = System.Drawing.Color.White
        Me.dsUrlopRehabilitacyjny.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUrlopRehabilitacyjny.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUrlopRehabilitacyjny.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUrlopRehabilitacyjny.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUrlopRehabilitacyjny.DbFieldName = "UrlopRehabilitacyjny"
        Me.dsUrlopRehabilitacyjny.DefaultValue = "0"
        Me.dsUrlopRehabilitacyjny.ErrorMessage = ""
        Me.dsUrlopRehabilitacyjny.Location = New System.Drawing.Point(683, 376)
        Me.dsUrlopRehabilitacyjny.MaxLength = 6
        Me.dsUrlopRehabilitacyjny.Name = "dsUrlopRehabilitacyjny"
        Me.dsUrlopRehabilitacyjny.ReadOnly = True
        Me.dsUrlopRehabilitacyjny.Required = True
        Me.dsUrlopRehabilitacyjny.Size = New System.Drawing.Size(72, 20)
        Me.dsUrlopRehabilitacyjny.TabIndex = 14
        Me.dsUrlopRehabilitacyjny.Text = "0,00"
        Me.dsUrlopRehabilitacyjny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsUrlopRehabilitacyjny.Type = GetType(Decimal)
        Me.dsUrlopRehabilitacyjny.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(747, 376)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 20)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Dni"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(547, 312)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(200, 20)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Urlop rehabilitacyjny:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(563, 376)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 20)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Pozostało:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUrlopSzkoleniowy_nalezny
        '
        Me.dsUrlopSzkoleniowy_nalezny.AutoCompleteItems = Nothing
        Me.dsUrlopSzkoleniowy_nalezny.BackColor = System.Drawing.Color.White
        Me.dsUrlopSzkoleniowy_nalezny.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUrlopSzkoleniowy_nalezny.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUrlopSzkoleniowy_nalezny.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUrlopSzkoleniowy_nalezny.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUrlopSzkoleniowy_nalezny.DbFieldName = "urlopszkoleniowy_nalezny"
        Me.dsUrlopSzkoleniowy_nalezny.DefaultValue = "0"
        Me.dsUrlopSzkoleniowy_nalezny.ErrorMessage = ""
        Me.dsUrlopSzkoleniowy_nalezny.Location = New System.Drawing.Point(144, 442)
        Me.dsUrlopSzkoleniowy_nalezny.MaxLength = 6
        Me.dsUrlopSzkoleniowy_nalezny.Name = "dsUrlopSzkoleniowy_nalezny"
        Me.dsUrlopSzkoleniowy_nalezny.ReadOnly = True
        Me.dsUrlopSzkoleniowy_nalezny.Required = True
        Me.dsUrlopSzkoleniowy_nalezny.Size = New System.Drawing.Size(72, 20)
        Me.dsUrlopSzkoleniowy_nalezny.TabIndex = 15
        Me.dsUrlopSzkoleniowy_nalezny.Text = "0"
        Me.dsUrlopSzkoleniowy_nalezny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsUrlopSzkoleniowy_nalezny.Type = GetType(Integer)
        Me.dsUrlopSzkoleniowy_nalezny.Value = 0
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label17.Location = New System.Drawing.Point(208, 442)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 20)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "Dni"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(24, 442)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "Należny:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUrlopszkoleniowy
        '
        Me.dsUrlopszkoleniowy.AutoCompleteItems = Nothing
        Me.dsUrlopszkoleniowy.BackColor = System.Drawing.Color.White
        Me.dsUrlopszkoleniowy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUrlopszkoleniowy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUrlopszkoleniowy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUrlopszkoleniowy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUrlopszkoleniowy.DbFieldName = "Urlopszkoleniowy"
        Me.dsUrlopszkoleniowy.DefaultValue = "0"
        Me.dsUrlopszkoleniowy.ErrorMessage = ""
        Me.dsUrlopszkoleniowy.Location = New System.Drawing.Point(144, 470)
        Me.dsUrlopszkoleniowy.MaxLength = 6
        Me.dsUrlopszkoleniowy.Name = "dsUrlopszkoleniowy"
        Me.dsUrlopszkoleniowy.ReadOnly = True
        Me.dsUrlopszkoleniowy.Required = True
        Me.dsUrlopszkoleniowy.Size = New System.Drawing.Size(72, 20)
        Me.dsUrlopszkoleniowy.TabIndex = 16
        Me.dsUrlopszkoleniowy.Text = "0"
        Me.dsUrlopszkoleniowy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsUrlopszkoleniowy.Type = GetType(Integer)
        Me.dsUrlopszkoleniowy.Value = 0
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 410)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(183, 20)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Urlop naukowy"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.Location = New System.Drawing.Point(208, 470)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 20)
        Me.Label20.TabIndex = 51
        Me.Label20.Text = "Dni"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(24, 470)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 20)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "Pozostało:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSymulacja
        '
        Me.btnSymulacja.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSymulacja.Location = New System.Drawing.Point(536, 80)
        Me.btnSymulacja.Name = "btnSymulacja"
        Me.btnSymulacja.Size = New System.Drawing.Size(123, 32)
        Me.btnSymulacja.TabIndex = 55
        Me.btnSymulacja.Text = "Symulacja urlopu"
        Me.btnSymulacja.Visible = True
        '
        'frmPracUrlop
        '
        Me.ClientSize = New System.Drawing.Size(947, 540)
        Me.Controls.Add(Me.btnSymulacja)
        Me.Controls.Add(Me.dsUrlopSzkoleniowy_nalezny)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.dsUrlopszkoleniowy)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.dsUrlopRehabilitacyjny_nalezny)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.dsUrlopRehabilitacyjny)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.DsTextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DsTextBox2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dsDzienDlaDziecka)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dsUrlopNaNiedyspozycje)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnOblicz)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnCount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dsPRZYSLUGUJEOD)
        Me.Controls.Add(Me.lblPRZYSLUGUJEOD)
        Me.Controls.Add(Me.dsNALEZNY)
        Me.Controls.Add(Me.dsZ_ZESZLEGO)
        Me.Controls.Add(Me.dsurlopuzupelniajacyod)
        Me.Controls.Add(Me.dsurlopuzupelniajacy)
        Me.Controls.Add(Me.dsRAZEM_NALEZNY)
        Me.Controls.Add(Me.dsWYKORZYSTANE)
        Me.Controls.Add(Me.dsPOZOSTALO)
        Me.Controls.Add(Me.lblNALEZNY)
        Me.Controls.Add(Me.lblZ_ZESZLEGO)
        Me.Controls.Add(Me.lblurlopuzupelniajacy)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblRAZEM_NALEZNY)
        Me.Controls.Add(Me.lblWYKORZYSTANE)
        Me.Controls.Add(Me.lblPOZOSTALO)
        Me.Controls.Add(Me.lblDzienDlaDziecka)
        Me.Name = "frmPracUrlop"
        Me.Text = "Urlopy"
        Me.Controls.SetChildIndex(Me.lblDzienDlaDziecka, 0)
        Me.Controls.SetChildIndex(Me.lblPOZOSTALO, 0)
        Me.Controls.SetChildIndex(Me.lblWYKORZYSTANE, 0)
        Me.Controls.SetChildIndex(Me.lblRAZEM_NALEZNY, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.lblurlopuzupelniajacy, 0)
        Me.Controls.SetChildIndex(Me.lblZ_ZESZLEGO, 0)
        Me.Controls.SetChildIndex(Me.lblNALEZNY, 0)
        Me.Controls.SetChildIndex(Me.dsPOZOSTALO, 0)
        Me.Controls.SetChildIndex(Me.dsWYKORZYSTANE, 0)
        Me.Controls.SetChildIndex(Me.dsRAZEM_NALEZNY, 0)
        Me.Controls.SetChildIndex(Me.dsurlopuzupelniajacy, 0)
        Me.Controls.SetChildIndex(Me.dsurlopuzupelniajacyod, 0)
        Me.Controls.SetChildIndex(Me.dsZ_ZESZLEGO, 0)
        Me.Controls.SetChildIndex(Me.dsNALEZNY, 0)
        Me.Controls.SetChildIndex(Me.lblPRZYSLUGUJEOD, 0)
        Me.Controls.SetChildIndex(Me.dsPRZYSLUGUJEOD, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.btnCount, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.btnOblicz, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.dsUrlopNaNiedyspozycje, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dsDzienDlaDziecka, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.DsTextBox2, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.DsTextBox1, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.Label14, 0)
        Me.Controls.SetChildIndex(Me.dsUrlopRehabilitacyjny, 0)
        Me.Controls.SetChildIndex(Me.Label13, 0)
        Me.Controls.SetChildIndex(Me.Label12, 0)
        Me.Controls.SetChildIndex(Me.dsUrlopRehabilitacyjny_nalezny, 0)
        Me.Controls.SetChildIndex(Me.Label21, 0)
        Me.Controls.SetChildIndex(Me.Label20, 0)
        Me.Controls.SetChildIndex(Me.Label19, 0)
        Me.Controls.SetChildIndex(Me.dsUrlopszkoleniowy, 0)
        Me.Controls.SetChildIndex(Me.Label18, 0)
        Me.Controls.SetChildIndex(Me.Label17, 0)
        Me.Controls.SetChildIndex(Me.dsUrlopSzkoleniowy_nalezny, 0)
        Me.Controls.SetChildIndex(Me.btnSymulacja, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
