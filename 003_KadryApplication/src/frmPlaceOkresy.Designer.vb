<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlaceOkresy
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsZUS_MIESIAC As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsZUS_ROK As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblZUS_ROK As System.Windows.Forms.Label
    Friend WithEvents dsUS_MIESIAC As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUS_MIESIAC As System.Windows.Forms.Label
    Friend WithEvents dsUS_ROK As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWYP_DZIEN As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWYP_DZIEN As System.Windows.Forms.Label
    Friend WithEvents dsWYP_MIESIAC As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWYP_ROK As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWYP_ROK As System.Windows.Forms.Label
    Friend WithEvents dsWYPLATA_NR As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWYPLATA_NR As System.Windows.Forms.Label
    Friend WithEvents dsPODSTAWOWY As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblPODSTAWOWY As System.Windows.Forms.Label
    Friend WithEvents dsZAMKNIETY As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblZAMKNIETY As System.Windows.Forms.Label
    Friend WithEvents dsTYP As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblTYP As System.Windows.Forms.Label
    Friend WithEvents lblmies As System.Windows.Forms.Label
    Friend WithEvents lblrok As System.Windows.Forms.Label
    Friend WithEvents lblZA As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
        Me.dsZUS_MIESIAC = New Lanlerix.Controls.dsTextBox
        Me.dsZUS_ROK = New Lanlerix.Controls.dsTextBox
        Me.lblZUS_ROK = New System.Windows.Forms.Label
        Me.dsUS_MIESIAC = New Lanlerix.Controls.dsTextBox
        Me.lblUS_MIESIAC = New System.Windows.Forms.Label
        Me.dsUS_ROK = New Lanlerix.Controls.dsTextBox
        Me.dsWYP_DZIEN = New Lanlerix.Controls.dsTextBox
        Me.lblWYP_DZIEN = New System.Windows.Forms.Label
        Me.dsWYP_MIESIAC = New Lanlerix.Controls.dsTextBox
        Me.lblmies = New System.Windows.Forms.Label
        Me.dsWYP_ROK = New Lanlerix.Controls.dsTextBox
        Me.lblWYP_ROK = New System.Windows.Forms.Label
        Me.dsWYPLATA_NR = New Lanlerix.Controls.dsTextBox
        Me.lblWYPLATA_NR = New System.Windows.Forms.Label
        Me.dsPODSTAWOWY = New Lanlerix.Controls.dsComboBoxBool
        Me.lblPODSTAWOWY = New System.Windows.Forms.Label
        Me.dsZAMKNIETY = New Lanlerix.Controls.dsComboBoxBool
        Me.lblZAMKNIETY = New System.Windows.Forms.Label
        Me.dsTYP = New Lanlerix.Controls.dsComboBox
        Me.lblTYP = New System.Windows.Forms.Label
        Me.lblrok = New System.Windows.Forms.Label
        Me.lblZA = New System.Windows.Forms.Label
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
        Me.dsNAZWA.ErrorMessage = ""
        Me.dsNAZWA.Location = New System.Drawing.Point(144, 10)
        Me.dsNAZWA.MaxLength = 100
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Required = True
        Me.dsNAZWA.Size = New System.Drawing.Size(488, 20)
        Me.dsNAZWA.TabIndex = 1
        Me.dsNAZWA.TabStop = False
        Me.dsNAZWA.Text = ""
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(8, 10)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(120, 20)
        Me.lblNAZWA.TabIndex = 2
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZUS_MIESIAC
        '
        Me.dsZUS_MIESIAC.AutoCompleteItems = Nothing
        Me.dsZUS_MIESIAC.BackColor = System.Drawing.Color.White
        Me.dsZUS_MIESIAC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZUS_MIESIAC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZUS_MIESIAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZUS_MIESIAC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsZUS_MIESIAC.DbFieldName = "ZUS_MIESIAC"
        Me.dsZUS_MIESIAC.ErrorMessage = ""
        Me.dsZUS_MIESIAC.Location = New System.Drawing.Point(248, 136)
        Me.dsZUS_MIESIAC.MaxLength = 3
        Me.dsZUS_MIESIAC.Name = "dsZUS_MIESIAC"
        Me.dsZUS_MIESIAC.ReadOnly = True
        Me.dsZUS_MIESIAC.Required = True
        Me.dsZUS_MIESIAC.Size = New System.Drawing.Size(55, 20)
        Me.dsZUS_MIESIAC.TabIndex = 7
        Me.dsZUS_MIESIAC.Text = ""
        Me.dsZUS_MIESIAC.Type = GetType(Byte)
        '
        'dsZUS_ROK
        '
        Me.dsZUS_ROK.AutoCompleteItems = Nothing
        Me.dsZUS_ROK.BackColor = System.Drawing.Color.White
        Me.dsZUS_ROK.BorderColorActive = System.Drawing.Color.Blue
        Me.dsZUS_ROK.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsZUS_ROK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsZUS_ROK.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsZUS_ROK.DbFieldName = "ZUS_ROK"
        Me.dsZUS_ROK.ErrorMessage = ""
        Me.dsZUS_ROK.Location = New System.Drawing.Point(144, 136)
        Me.dsZUS_ROK.MaxLength = 6
        Me.dsZUS_ROK.Name = "dsZUS_ROK"
        Me.dsZUS_ROK.ReadOnly = True
        Me.dsZUS_ROK.Required = True
        Me.dsZUS_ROK.Size = New System.Drawing.Size(88, 20)
        Me.dsZUS_ROK.TabIndex = 6
        Me.dsZUS_ROK.Text = ""
        Me.dsZUS_ROK.Type = GetType(Integer)
        '
        'lblZUS_ROK
        '
        Me.lblZUS_ROK.BackColor = System.Drawing.Color.Transparent
        Me.lblZUS_ROK.Location = New System.Drawing.Point(8, 136)
        Me.lblZUS_ROK.Name = "lblZUS_ROK"
        Me.lblZUS_ROK.Size = New System.Drawing.Size(120, 20)
        Me.lblZUS_ROK.TabIndex = 6
        Me.lblZUS_ROK.Text = "Rozlicz w ZUS w:"
        Me.lblZUS_ROK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUS_MIESIAC
        '
        Me.dsUS_MIESIAC.AutoCompleteItems = Nothing
        Me.dsUS_MIESIAC.BackColor = System.Drawing.Color.White
        Me.dsUS_MIESIAC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUS_MIESIAC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUS_MIESIAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUS_MIESIAC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUS_MIESIAC.DbFieldName = "US_MIESIAC"
        Me.dsUS_MIESIAC.ErrorMessage = ""
        Me.dsUS_MIESIAC.Location = New System.Drawing.Point(248, 168)
        Me.dsUS_MIESIAC.MaxLength = 3
        Me.dsUS_MIESIAC.Name = "dsUS_MIESIAC"
        Me.dsUS_MIESIAC.ReadOnly = True
        Me.dsUS_MIESIAC.Required = True
        Me.dsUS_MIESIAC.Size = New System.Drawing.Size(55, 20)
        Me.dsUS_MIESIAC.TabIndex = 9
        Me.dsUS_MIESIAC.Text = ""
        Me.dsUS_MIESIAC.Type = GetType(Byte)
        '
        'lblUS_MIESIAC
        '
        Me.lblUS_MIESIAC.BackColor = System.Drawing.Color.Transparent
        Me.lblUS_MIESIAC.Location = New System.Drawing.Point(8, 168)
        Me.lblUS_MIESIAC.Name = "lblUS_MIESIAC"
        Me.lblUS_MIESIAC.Size = New System.Drawing.Size(120, 20)
        Me.lblUS_MIESIAC.TabIndex = 7
        Me.lblUS_MIESIAC.Text = "Rozlicz w US w:"
        Me.lblUS_MIESIAC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUS_ROK
        '
        Me.dsUS_ROK.AutoCompleteItems = Nothing
        Me.dsUS_ROK.BackColor = System.Drawing.Color.White
        Me.dsUS_ROK.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUS_ROK.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUS_ROK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUS_ROK.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUS_ROK.DbFieldName = "US_ROK"
        Me.dsUS_ROK.ErrorMessage = ""
        Me.dsUS_ROK.Location = New System.Drawing.Point(144, 168)
        Me.dsUS_ROK.MaxLength = 6
        Me.dsUS_ROK.Name = "dsUS_ROK"
        Me.dsUS_ROK.ReadOnly = True
        Me.dsUS_ROK.Required = True
        Me.dsUS_ROK.Size = New System.Drawing.Size(88, 20)
        Me.dsUS_ROK.TabIndex = 8
        Me.dsUS_ROK.Text = ""
        Me.dsUS_ROK.Type = GetType(Integer)
        '
        'dsWYP_DZIEN
        '
        Me.dsWYP_DZIEN.AutoCompleteItems = Nothing
        Me.dsWYP_DZIEN.BackColor = System.Drawing.Color.White
        Me.dsWYP_DZIEN.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYP_DZIEN.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYP_DZIEN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYP_DZIEN.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYP_DZIEN.DbFieldName = "WYP_DZIEN"
        Me.dsWYP_DZIEN.ErrorMessage = ""
        Me.dsWYP_DZIEN.Location = New System.Drawing.Point(320, 104)
        Me.dsWYP_DZIEN.MaxLength = 3
        Me.dsWYP_DZIEN.Name = "dsWYP_DZIEN"
        Me.dsWYP_DZIEN.ReadOnly = True
        Me.dsWYP_DZIEN.Required = True
        Me.dsWYP_DZIEN.Size = New System.Drawing.Size(55, 20)
        Me.dsWYP_DZIEN.TabIndex = 5
        Me.dsWYP_DZIEN.Text = ""
        Me.dsWYP_DZIEN.Type = GetType(Byte)
        '
        'lblWYP_DZIEN
        '
        Me.lblWYP_DZIEN.BackColor = System.Drawing.Color.Transparent
        Me.lblWYP_DZIEN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWYP_DZIEN.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblWYP_DZIEN.Location = New System.Drawing.Point(320, 80)
        Me.lblWYP_DZIEN.Name = "lblWYP_DZIEN"
        Me.lblWYP_DZIEN.Size = New System.Drawing.Size(56, 20)
        Me.lblWYP_DZIEN.TabIndex = 9
        Me.lblWYP_DZIEN.Text = "Dzień:"
        Me.lblWYP_DZIEN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dsWYP_MIESIAC
        '
        Me.dsWYP_MIESIAC.AutoCompleteItems = Nothing
        Me.dsWYP_MIESIAC.BackColor = System.Drawing.Color.White
        Me.dsWYP_MIESIAC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYP_MIESIAC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYP_MIESIAC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYP_MIESIAC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYP_MIESIAC.DbFieldName = "WYP_MIESIAC"
        Me.dsWYP_MIESIAC.ErrorMessage = ""
        Me.dsWYP_MIESIAC.Location = New System.Drawing.Point(248, 104)
        Me.dsWYP_MIESIAC.MaxLength = 3
        Me.dsWYP_MIESIAC.Name = "dsWYP_MIESIAC"
        Me.dsWYP_MIESIAC.ReadOnly = True
        Me.dsWYP_MIESIAC.Required = True
        Me.dsWYP_MIESIAC.Size = New System.Drawing.Size(55, 20)
        Me.dsWYP_MIESIAC.TabIndex = 4
        Me.dsWYP_MIESIAC.Text = ""
        Me.dsWYP_MIESIAC.Type = GetType(Byte)
        '
        'lblmies
        '
        Me.lblmies.BackColor = System.Drawing.Color.Transparent
        Me.lblmies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblmies.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblmies.Location = New System.Drawing.Point(248, 80)
        Me.lblmies.Name = "lblmies"
        Me.lblmies.Size = New System.Drawing.Size(56, 20)
        Me.lblmies.TabIndex = 10
        Me.lblmies.Text = "Miesiąc:"
        Me.lblmies.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dsWYP_ROK
        '
        Me.dsWYP_ROK.AutoCompleteItems = Nothing
        Me.dsWYP_ROK.BackColor = System.Drawing.Color.White
        Me.dsWYP_ROK.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYP_ROK.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYP_ROK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYP_ROK.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYP_ROK.DbFieldName = "WYP_ROK"
        Me.dsWYP_ROK.ErrorMessage = ""
        Me.dsWYP_ROK.Location = New System.Drawing.Point(144, 104)
        Me.dsWYP_ROK.MaxLength = 6
        Me.dsWYP_ROK.Name = "dsWYP_ROK"
        Me.dsWYP_ROK.ReadOnly = True
        Me.dsWYP_ROK.Required = True
        Me.dsWYP_ROK.Size = New System.Drawing.Size(88, 20)
        Me.dsWYP_ROK.TabIndex = 3
        Me.dsWYP_ROK.Text = ""
        Me.dsWYP_ROK.Type = GetType(Integer)
        '
        'lblWYP_ROK
        '
        Me.lblWYP_ROK.BackColor = System.Drawing.Color.Transparent
        Me.lblWYP_ROK.Location = New System.Drawing.Point(8, 104)
        Me.lblWYP_ROK.Name = "lblWYP_ROK"
        Me.lblWYP_ROK.Size = New System.Drawing.Size(120, 20)
        Me.lblWYP_ROK.TabIndex = 11
        Me.lblWYP_ROK.Text = "Wypłać w:"
        Me.lblWYP_ROK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWYPLATA_NR
        '
        Me.dsWYPLATA_NR.AutoCompleteItems = Nothing
        Me.dsWYPLATA_NR.BackColor = System.Drawing.Color.White
        Me.dsWYPLATA_NR.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWYPLATA_NR.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWYPLATA_NR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWYPLATA_NR.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWYPLATA_NR.DbFieldName = "WYPLATA_NR"
        Me.dsWYPLATA_NR.DefaultValue = "1"
        Me.dsWYPLATA_NR.ErrorMessage = ""
        Me.dsWYPLATA_NR.Location = New System.Drawing.Point(144, 216)
        Me.dsWYPLATA_NR.MaxLength = 6
        Me.dsWYPLATA_NR.Name = "dsWYPLATA_NR"
        Me.dsWYPLATA_NR.ReadOnly = True
        Me.dsWYPLATA_NR.Required = True
        Me.dsWYPLATA_NR.Size = New System.Drawing.Size(56, 20)
        Me.dsWYPLATA_NR.TabIndex = 10
        Me.dsWYPLATA_NR.Text = ""
        Me.dsWYPLATA_NR.Type = GetType(Integer)
        '
        'lblWYPLATA_NR
        '
        Me.lblWYPLATA_NR.BackColor = System.Drawing.Color.Transparent
        Me.lblWYPLATA_NR.Location = New System.Drawing.Point(8, 216)
        Me.lblWYPLATA_NR.Name = "lblWYPLATA_NR"
        Me.lblWYPLATA_NR.Size = New System.Drawing.Size(136, 20)
        Me.lblWYPLATA_NR.TabIndex = 12
        Me.lblWYPLATA_NR.Text = "Numer definicji wypłaty:"
        Me.lblWYPLATA_NR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPODSTAWOWY
        '
        Me.dsPODSTAWOWY.BackColor = System.Drawing.Color.White
        Me.dsPODSTAWOWY.DbFieldName = "PODSTAWOWY"
        Me.dsPODSTAWOWY.DefaultValue = "0"
        Me.dsPODSTAWOWY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPODSTAWOWY.EditMode = False
        Me.dsPODSTAWOWY.ErrorMessage = ""
        Me.dsPODSTAWOWY.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsPODSTAWOWY.Location = New System.Drawing.Point(144, 248)
        Me.dsPODSTAWOWY.MaxLength = 3
        Me.dsPODSTAWOWY.Modified = False
        Me.dsPODSTAWOWY.Name = "dsPODSTAWOWY"
        Me.dsPODSTAWOWY.Required = True
        Me.dsPODSTAWOWY.Size = New System.Drawing.Size(55, 21)
        Me.dsPODSTAWOWY.TabIndex = 11
        Me.dsPODSTAWOWY.Type = GetType(Boolean)
        Me.dsPODSTAWOWY.Value = False
        '
        'lblPODSTAWOWY
        '
        Me.lblPODSTAWOWY.BackColor = System.Drawing.Color.Transparent
        Me.lblPODSTAWOWY.Location = New System.Drawing.Point(8, 248)
        Me.lblPODSTAWOWY.Name = "lblPODSTAWOWY"
        Me.lblPODSTAWOWY.Size = New System.Drawing.Size(120, 20)
        Me.lblPODSTAWOWY.TabIndex = 13
        Me.lblPODSTAWOWY.Text = "Podstawowy:"
        Me.lblPODSTAWOWY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsZAMKNIETY
        '
        Me.dsZAMKNIETY.BackColor = System.Drawing.Color.White
        Me.dsZAMKNIETY.DbFieldName = "ZAMKNIETY"
        Me.dsZAMKNIETY.DefaultValue = "0"
        Me.dsZAMKNIETY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZAMKNIETY.EditMode = False
        Me.dsZAMKNIETY.ErrorMessage = ""
        Me.dsZAMKNIETY.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsZAMKNIETY.Location = New System.Drawing.Point(144, 280)
        Me.dsZAMKNIETY.MaxLength = 3
        Me.dsZAMKNIETY.Modified = False
        Me.dsZAMKNIETY.Name = "dsZAMKNIETY"
        Me.dsZAMKNIETY.Required = True
        Me.dsZAMKNIETY.Size = New System.Drawing.Size(55, 21)
        Me.dsZAMKNIETY.TabIndex = 12
        Me.dsZAMKNIETY.Type = GetType(Boolean)
        Me.dsZAMKNIETY.Value = False
        '
        'lblZAMKNIETY
        '
        Me.lblZAMKNIETY.BackColor = System.Drawing.Color.Transparent
        Me.lblZAMKNIETY.Location = New System.Drawing.Point(8, 280)
        Me.lblZAMKNIETY.Name = "lblZAMKNIETY"
        Me.lblZAMKNIETY.Size = New System.Drawing.Size(120, 20)
        Me.lblZAMKNIETY.TabIndex = 14
        Me.lblZAMKNIETY.Text = "Zamkniety:"
        Me.lblZAMKNIETY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTYP
        '
        Me.dsTYP.BackColor = System.Drawing.Color.White
        Me.dsTYP.DbFieldName = "TYP"
        Me.dsTYP.DefaultValue = "0"
        Me.dsTYP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsTYP.EditMode = False
        Me.dsTYP.ErrorMessage = ""
        Me.dsTYP.Location = New System.Drawing.Point(144, 40)
        Me.dsTYP.MaxLength = 3
        Me.dsTYP.Modified = False
        Me.dsTYP.Name = "dsTYP"
        Me.dsTYP.Required = True
        Me.dsTYP.Size = New System.Drawing.Size(344, 21)
        Me.dsTYP.TabIndex = 2
        Me.dsTYP.Type = GetType(String)
        Me.dsTYP.Value = Nothing
        '
        'lblTYP
        '
        Me.lblTYP.BackColor = System.Drawing.Color.Transparent
        Me.lblTYP.Location = New System.Drawing.Point(8, 40)
        Me.lblTYP.Name = "lblTYP"
        Me.lblTYP.Size = New System.Drawing.Size(120, 20)
        Me.lblTYP.TabIndex = 15
        Me.lblTYP.Text = "Typ:"
        Me.lblTYP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrok
        '
        Me.lblrok.BackColor = System.Drawing.Color.Transparent
        Me.lblrok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblrok.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblrok.Location = New System.Drawing.Point(144, 80)
        Me.lblrok.Name = "lblrok"
        Me.lblrok.Size = New System.Drawing.Size(88, 20)
        Me.lblrok.TabIndex = 16
        Me.lblrok.Text = "Rok:"
        Me.lblrok.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZA
        '
        Me.lblZA.Location = New System.Drawing.Point(500, 40)
        Me.lblZA.Name = "lblZA"
        Me.lblZA.Size = New System.Drawing.Size(132, 20)
        Me.lblZA.TabIndex = 15
        Me.lblZA.Text = "za"
        Me.lblZA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPlaceOkresy
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNAZWA, Me.lblNAZWA, Me.dsZUS_MIESIAC, Me.dsZUS_ROK, Me.lblZUS_ROK, Me.dsUS_MIESIAC, Me.lblUS_MIESIAC, Me.dsUS_ROK, Me.dsWYP_DZIEN, Me.lblWYP_DZIEN, Me.dsWYP_MIESIAC, Me.lblmies, Me.dsWYP_ROK, Me.lblWYP_ROK, Me.dsWYPLATA_NR, Me.lblWYPLATA_NR, Me.dsPODSTAWOWY, Me.lblPODSTAWOWY, Me.dsZAMKNIETY, Me.lblZAMKNIETY, Me.dsTYP, Me.lblTYP, Me.lblrok, Me.lblZA})
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(814, 552)
        Me.DockPadding.Top = 33
        Me.Name = "frmPlaceOkresy"
        Me.Text = "Okresy rozliczeniowe"
        Me.ResumeLayout(False)

    End Sub

End Class
