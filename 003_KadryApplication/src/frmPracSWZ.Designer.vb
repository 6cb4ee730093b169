<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracSWZ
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

    Friend WithEvents dsDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATA As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_typ As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblczaspracy_typ As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_dzien As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_dzien As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_miesiac As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_miesiac As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien_1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien_1 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien_2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien_2 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien_3 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien_3 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien_4 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien_4 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien_5 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien_5 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien_6 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien_6 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_tydzien_7 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_tydzien_7 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_GodzOd As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_GodzOd As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_GodzDo As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblczaspracy_GodzDo As System.Windows.Forms.Label
    Friend WithEvents dswynagrodzenie_ileraz As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblwynagrodzenie_ileraz As System.Windows.Forms.Label
    Friend WithEvents dsUrlop As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUrlop As System.Windows.Forms.Label
    Friend WithEvents dsokreswypowiedzenia As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblokreswypowiedzenia As System.Windows.Forms.Label
    Friend WithEvents dsregulaminpracy As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblregulaminpracy As System.Windows.Forms.Label
    Friend WithEvents dsporanocna_GodzOd As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblporanocna_GodzOd As System.Windows.Forms.Label
    Friend WithEvents dsporanocna_GodzDo As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblporanocna_GodzDo As System.Windows.Forms.Label
    Friend WithEvents dswynagrodzenie_dzien As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblwynagrodzenie_dzien As System.Windows.Forms.Label
    Friend WithEvents dswynagrodzenie_godzina As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblwynagrodzenie_godzina As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents DsTextBox2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox3 As Lanlerix.Controls.dsTextBox
    Friend WithEvents DsTextBox4 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dsczaspracy_system As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dsUkladZbiorowy As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents dsUkladZbiorowyOznaczenie As KadryApplication.Controls.DsTextBoxDictionary

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsDATA = New Lanlerix.Controls.dsTextBox
        Me.lblDATA = New System.Windows.Forms.Label
        Me.dsczaspracy_typ = New Lanlerix.Controls.dsComboBox
        Me.lblczaspracy_typ = New System.Windows.Forms.Label
        Me.dsczaspracy_dzien = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_dzien = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien = New System.Windows.Forms.Label
        Me.dsczaspracy_miesiac = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_miesiac = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien_1 = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien_1 = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien_2 = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien_2 = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien_3 = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien_3 = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien_4 = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien_4 = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien_5 = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien_5 = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien_6 = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien_6 = New System.Windows.Forms.Label
        Me.dsczaspracy_tydzien_7 = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_tydzien_7 = New System.Windows.Forms.Label
        Me.dsczaspracy_GodzOd = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_GodzOd = New System.Windows.Forms.Label
        Me.dsczaspracy_GodzDo = New Lanlerix.Controls.dsTextBox
        Me.lblczaspracy_GodzDo = New System.Windows.Forms.Label
        Me.dswynagrodzenie_ileraz = New Lanlerix.Controls.dsTextBox
        Me.lblwynagrodzenie_ileraz = New System.Windows.Forms.Label
        Me.dsUrlop = New Lanlerix.Controls.dsTextBox
        Me.lblUrlop = New System.Windows.Forms.Label
        Me.dsokreswypowiedzenia = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblokreswypowiedzenia = New System.Windows.Forms.Label
        Me.dsregulaminpracy = New Lanlerix.Controls.dsComboBoxBool
        Me.lblregulaminpracy = New System.Windows.Forms.Label
        Me.dsporanocna_GodzOd = New Lanlerix.Controls.dsTextBox
        Me.lblporanocna_GodzOd = New System.Windows.Forms.Label
        Me.dsporanocna_GodzDo = New Lanlerix.Controls.dsTextBox
        Me.lblporanocna_GodzDo = New System.Windows.Forms.Label
        Me.dswynagrodzenie_dzien = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblwynagrodzenie_dzien = New System.Windows.Forms.Label
        Me.dswynagrodzenie_godzina = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblwynagrodzenie_godzina = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dsczaspracy_system = New Lanlerix.Controls.dsComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.DsTextBox3 = New Lanlerix.Controls.dsTextBox
        Me.DsTextBox4 = New Lanlerix.Controls.dsTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DsTextBox1 = New Lanlerix.Controls.dsTextBox
        Me.DsTextBox2 = New Lanlerix.Controls.dsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dsUkladZbiorowyOznaczenie = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.dsUkladZbiorowy = New Lanlerix.Controls.dsComboBoxBool
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsDATA
        '
        Me.dsDATA.AutoCompleteItems = Nothing
        Me.dsDATA.BackColor = System.Drawing.Color.White
        Me.dsDATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATA.DbFieldName = "DATA"
        Me.dsDATA.ErrorMessage = "To pole jest wymagane!"
        Me.dsDATA.Location = New System.Drawing.Point(184, 16)
        Me.dsDATA.MaxLength = 10
        Me.dsDATA.Name = "dsDATA"
        Me.dsDATA.ReadOnly = True
        Me.dsDATA.Required = True
        Me.dsDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsDATA.TabIndex = 1
        Me.dsDATA.Text = ""
        Me.dsDATA.Type = GetType(System.DateTime)
        '
        'lblDATA
        '
        Me.lblDATA.BackColor = System.Drawing.Color.Transparent
        Me.lblDATA.Location = New System.Drawing.Point(16, 16)
        Me.lblDATA.Name = "lblDATA"
        Me.lblDATA.Size = New System.Drawing.Size(120, 20)
        Me.lblDATA.TabIndex = 2
        Me.lblDATA.Text = "Data dokumentu:"
        Me.lblDATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_typ
        '
        Me.dsczaspracy_typ.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_typ.DbFieldName = "czaspracy_typ"
        Me.dsczaspracy_typ.DefaultValue = "0"
        Me.dsczaspracy_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsczaspracy_typ.EditMode = False
        Me.dsczaspracy_typ.ErrorMessage = ""
        Me.dsczaspracy_typ.Location = New System.Drawing.Point(192, 184)
        Me.dsczaspracy_typ.MaxLength = 6
        Me.dsczaspracy_typ.Modified = False
        Me.dsczaspracy_typ.Name = "dsczaspracy_typ"
        Me.dsczaspracy_typ.Required = True
        Me.dsczaspracy_typ.Size = New System.Drawing.Size(448, 21)
        Me.dsczaspracy_typ.TabIndex = 2
        Me.dsczaspracy_typ.Type = GetType(Integer)
        Me.dsczaspracy_typ.Value = Nothing
        '
        'lblczaspracy_typ
        '
        Me.lblczaspracy_typ.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_typ.Location = New System.Drawing.Point(16, 184)
        Me.lblczaspracy_typ.Name = "lblczaspracy_typ"
        Me.lblczaspracy_typ.Size = New System.Drawing.Size(168, 20)
        Me.lblczaspracy_typ.TabIndex = 3
        Me.lblczaspracy_typ.Text = "W systemie czasu pracy:"
        Me.lblczaspracy_typ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_dzien
        '
        Me.dsczaspracy_dzien.AutoCompleteItems = Nothing
        Me.dsczaspracy_dzien.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_dzien.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_dzien.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_dzien.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_dzien.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_dzien.DbFieldName = "czaspracy_dzien"
        Me.dsczaspracy_dzien.DefaultValue = "8"
        Me.dsczaspracy_dzien.ErrorMessage = ""
        Me.dsczaspracy_dzien.Location = New System.Drawing.Point(192, 216)
        Me.dsczaspracy_dzien.MaxLength = 15
        Me.dsczaspracy_dzien.Name = "dsczaspracy_dzien"
        Me.dsczaspracy_dzien.ReadOnly = True
        Me.dsczaspracy_dzien.Required = True
        Me.dsczaspracy_dzien.Size = New System.Drawing.Size(72, 20)
        Me.dsczaspracy_dzien.TabIndex = 3
        Me.dsczaspracy_dzien.Text = "0,00"
        Me.dsczaspracy_dzien.Type = GetType(Decimal)
        Me.dsczaspracy_dzien.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblczaspracy_dzien
        '
        Me.lblczaspracy_dzien.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_dzien.Location = New System.Drawing.Point(16, 216)
        Me.lblczaspracy_dzien.Name = "lblczaspracy_dzien"
        Me.lblczaspracy_dzien.Size = New System.Drawing.Size(168, 20)
        Me.lblczaspracy_dzien.TabIndex = 4
        Me.lblczaspracy_dzien.Text = "Dobowa norma czasu pracy:"
        Me.lblczaspracy_dzien.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien
        '
        Me.dsczaspracy_tydzien.AutoCompleteItems = Nothing
        Me.dsczaspracy_tydzien.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien.DbFieldName = "czaspracy_tydzien"
        Me.dsczaspracy_tydzien.DefaultValue = "40"
        Me.dsczaspracy_tydzien.ErrorMessage = ""
        Me.dsczaspracy_tydzien.Location = New System.Drawing.Point(192, 248)
        Me.dsczaspracy_tydzien.MaxLength = 15
        Me.dsczaspracy_tydzien.Name = "dsczaspracy_tydzien"
        Me.dsczaspracy_tydzien.ReadOnly = True
        Me.dsczaspracy_tydzien.Required = True
        Me.dsczaspracy_tydzien.Size = New System.Drawing.Size(72, 20)
        Me.dsczaspracy_tydzien.TabIndex = 4
        Me.dsczaspracy_tydzien.Text = "0,00"
        Me.dsczaspracy_tydzien.Type = GetType(Decimal)
        Me.dsczaspracy_tydzien.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblczaspracy_tydzien
        '
        Me.lblczaspracy_tydzien.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien.Location = New System.Drawing.Point(16, 248)
        Me.lblczaspracy_tydzien.Name = "lblczaspracy_tydzien"
        Me.lblczaspracy_tydzien.Size = New System.Drawing.Size(176, 20)
        Me.lblczaspracy_tydzien.TabIndex = 5
        Me.lblczaspracy_tydzien.Text = "Tygodniowa norma czasu pracy:"
        Me.lblczaspracy_tydzien.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_miesiac
        '
        Me.dsczaspracy_miesiac.AutoCompleteItems = Nothing
        Me.dsczaspracy_miesiac.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_miesiac.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_miesiac.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_miesiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_miesiac.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_miesiac.DbFieldName = "czaspracy_miesiac"
        Me.dsczaspracy_miesiac.DefaultValue = "4"
        Me.dsczaspracy_miesiac.ErrorMessage = ""
        Me.dsczaspracy_miesiac.Location = New System.Drawing.Point(192, 280)
        Me.dsczaspracy_miesiac.MaxLength = 6
        Me.dsczaspracy_miesiac.Name = "dsczaspracy_miesiac"
        Me.dsczaspracy_miesiac.ReadOnly = True
        Me.dsczaspracy_miesiac.Required = True
        Me.dsczaspracy_miesiac.Size = New System.Drawing.Size(72, 20)
        Me.dsczaspracy_miesiac.TabIndex = 5
        Me.dsczaspracy_miesiac.Text = "0"
        Me.dsczaspracy_miesiac.Type = GetType(Integer)
        Me.dsczaspracy_miesiac.Value = 0
        '
        'lblczaspracy_miesiac
        '
        Me.lblczaspracy_miesiac.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_miesiac.Location = New System.Drawing.Point(16, 280)
        Me.lblczaspracy_miesiac.Name = "lblczaspracy_miesiac"
        Me.lblczaspracy_miesiac.Size = New System.Drawing.Size(184, 20)
        Me.lblczaspracy_miesiac.TabIndex = 6
        Me.lblczaspracy_miesiac.Text = "Okres rozliczenowy (miesięcy):"
        Me.lblczaspracy_miesiac.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien_1
        '
        Me.dsczaspracy_tydzien_1.AutoComplete = True
        Me.dsczaspracy_tydzien_1.AutoCompleteItems = New String() {"Tak", "Nie"}
        Me.dsczaspracy_tydzien_1.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien_1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien_1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien_1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien_1.DbFieldName = "czaspracy_tydzien_1"
        Me.dsczaspracy_tydzien_1.DefaultValue = "true"
        Me.dsczaspracy_tydzien_1.ErrorMessage = ""
        Me.dsczaspracy_tydzien_1.Location = New System.Drawing.Point(144, 16)
        Me.dsczaspracy_tydzien_1.MaxLength = 3
        Me.dsczaspracy_tydzien_1.Name = "dsczaspracy_tydzien_1"
        Me.dsczaspracy_tydzien_1.ReadOnly = True
        Me.dsczaspracy_tydzien_1.Size = New System.Drawing.Size(55, 20)
        Me.dsczaspracy_tydzien_1.TabIndex = 6
        Me.dsczaspracy_tydzien_1.Text = "Nie"
        Me.dsczaspracy_tydzien_1.Type = GetType(Boolean)
        Me.dsczaspracy_tydzien_1.Value = False
        '
        'lblczaspracy_tydzien_1
        '
        Me.lblczaspracy_tydzien_1.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien_1.Location = New System.Drawing.Point(24, 16)
        Me.lblczaspracy_tydzien_1.Name = "lblczaspracy_tydzien_1"
        Me.lblczaspracy_tydzien_1.Size = New System.Drawing.Size(120, 20)
        Me.lblczaspracy_tydzien_1.TabIndex = 7
        Me.lblczaspracy_tydzien_1.Text = "Poniedziałek:"
        Me.lblczaspracy_tydzien_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien_2
        '
        Me.dsczaspracy_tydzien_2.AutoComplete = True
        Me.dsczaspracy_tydzien_2.AutoCompleteItems = New String() {"Tak", "Nie"}
        Me.dsczaspracy_tydzien_2.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien_2.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien_2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien_2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien_2.DbFieldName = "czaspracy_tydzien_2"
        Me.dsczaspracy_tydzien_2.DefaultValue = "true"
        Me.dsczaspracy_tydzien_2.ErrorMessage = ""
        Me.dsczaspracy_tydzien_2.Location = New System.Drawing.Point(144, 48)
        Me.dsczaspracy_tydzien_2.MaxLength = 3
        Me.dsczaspracy_tydzien_2.Name = "dsczaspracy_tydzien_2"
        Me.dsczaspracy_tydzien_2.ReadOnly = True
        Me.dsczaspracy_tydzien_2.Size = New System.Drawing.Size(55, 20)
        Me.dsczaspracy_tydzien_2.TabIndex = 7
        Me.dsczaspracy_tydzien_2.Text = "Nie"
        Me.dsczaspracy_tydzien_2.Type = GetType(Boolean)
        Me.dsczaspracy_tydzien_2.Value = False
        '
        'lblczaspracy_tydzien_2
        '
        Me.lblczaspracy_tydzien_2.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien_2.Location = New System.Drawing.Point(24, 48)
        Me.lblczaspracy_tydzien_2.Name = "lblczaspracy_tydzien_2"
        Me.lblczaspracy_tydzien_2.Size = New System.Drawing.Size(120, 20)
        Me.lblczaspracy_tydzien_2.TabIndex = 8
        Me.lblczaspracy_tydzien_2.Text = "Wtorek:"
        Me.lblczaspracy_tydzien_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien_3
        '
        Me.dsczaspracy_tydzien_3.AutoComplete = True
        Me.dsczaspracy_tydzien_3.AutoCompleteItems = New String() {"Tak", "Nie"}
        Me.dsczaspracy_tydzien_3.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien_3.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien_3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien_3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien_3.DbFieldName = "czaspracy_tydzien_3"
        Me.dsczaspracy_tydzien_3.DefaultValue = "true"
        Me.dsczaspracy_tydzien_3.ErrorMessage = ""
        Me.dsczaspracy_tydzien_3.Location = New System.Drawing.Point(144, 80)
        Me.dsczaspracy_tydzien_3.MaxLength = 3
        Me.dsczaspracy_tydzien_3.Name = "dsczaspracy_tydzien_3"
        Me.dsczaspracy_tydzien_3.ReadOnly = True
        Me.dsczaspracy_tydzien_3.Size = New System.Drawing.Size(55, 20)
        Me.dsczaspracy_tydzien_3.TabIndex = 8
        Me.dsczaspracy_tydzien_3.Text = "Nie"
        Me.dsczaspracy_tydzien_3.Type = GetType(Boolean)
        Me.dsczaspracy_tydzien_3.Value = False
        '
        'lblczaspracy_tydzien_3
        '
        Me.lblczaspracy_tydzien_3.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien_3.Location = New System.Drawing.Point(24, 80)
        Me.lblczaspracy_tydzien_3.Name = "lblczaspracy_tydzien_3"
        Me.lblczaspracy_tydzien_3.Size = New System.Drawing.Size(120, 20)
        Me.lblczaspracy_tydzien_3.TabIndex = 9
        Me.lblczaspracy_tydzien_3.Text = "Środa:"
        Me.lblczaspracy_tydzien_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien_4
        '
        Me.dsczaspracy_tydzien_4.AutoComplete = True
        Me.dsczaspracy_tydzien_4.AutoCompleteItems = New String() {"Tak", "Nie"}
        Me.dsczaspracy_tydzien_4.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien_4.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien_4.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien_4.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien_4.DbFieldName = "czaspracy_tydzien_4"
        Me.dsczaspracy_tydzien_4.DefaultValue = "true"
        Me.dsczaspracy_tydzien_4.ErrorMessage = ""
        Me.dsczaspracy_tydzien_4.Location = New System.Drawing.Point(144, 112)
        Me.dsczaspracy_tydzien_4.MaxLength = 3
        Me.dsczaspracy_tydzien_4.Name = "dsczaspracy_tydzien_4"
        Me.dsczaspracy_tydzien_4.ReadOnly = True
        Me.dsczaspracy_tydzien_4.Size = New System.Drawing.Size(55, 20)
        Me.dsczaspracy_tydzien_4.TabIndex = 9
        Me.dsczaspracy_tydzien_4.Text = "Nie"
        Me.dsczaspracy_tydzien_4.Type = GetType(Boolean)
        Me.dsczaspracy_tydzien_4.Value = False
        '
        'lblczaspracy_tydzien_4
        '
        Me.lblczaspracy_tydzien_4.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien_4.Location = New System.Drawing.Point(24, 112)
        Me.lblczaspracy_tydzien_4.Name = "lblczaspracy_tydzien_4"
        Me.lblczaspracy_tydzien_4.Size = New System.Drawing.Size(120, 20)
        Me.lblczaspracy_tydzien_4.TabIndex = 10
        Me.lblczaspracy_tydzien_4.Text = "Czwartek:"
        Me.lblczaspracy_tydzien_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien_5
        '
        Me.dsczaspracy_tydzien_5.AutoComplete = True
        Me.dsczaspracy_tydzien_5.AutoCompleteItems = New String() {"Tak", "Nie"}
        Me.dsczaspracy_tydzien_5.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien_5.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien_5.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien_5.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien_5.DbFieldName = "czaspracy_tydzien_5"
        Me.dsczaspracy_tydzien_5.DefaultValue = "true"
        Me.dsczaspracy_tydzien_5.ErrorMessage = ""
        Me.dsczaspracy_tydzien_5.Location = New System.Drawing.Point(144, 144)
        Me.dsczaspracy_tydzien_5.MaxLength = 3
        Me.dsczaspracy_tydzien_5.Name = "dsczaspracy_tydzien_5"
        Me.dsczaspracy_tydzien_5.ReadOnly = True
        Me.dsczaspracy_tydzien_5.Size = New System.Drawing.Size(55, 20)
        Me.dsczaspracy_tydzien_5.TabIndex = 10
        Me.dsczaspracy_tydzien_5.Text = "Nie"
        Me.dsczaspracy_tydzien_5.Type = GetType(Boolean)
        Me.dsczaspracy_tydzien_5.Value = False
        '
        'lblczaspracy_tydzien_5
        '
        Me.lblczaspracy_tydzien_5.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien_5.Location = New System.Drawing.Point(24, 144)
        Me.lblczaspracy_tydzien_5.Name = "lblczaspracy_tydzien_5"
        Me.lblczaspracy_tydzien_5.Size = New System.Drawing.Size(120, 20)
        Me.lblczaspracy_tydzien_5.TabIndex = 11
        Me.lblczaspracy_tydzien_5.Text = "Piątek:"
        Me.lblczaspracy_tydzien_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien_6
        '
        Me.dsczaspracy_tydzien_6.AutoComplete = True
        Me.dsczaspracy_tydzien_6.AutoCompleteItems = New String() {"Tak", "Nie"}
        Me.dsczaspracy_tydzien_6.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien_6.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien_6.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien_6.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien_6.DbFieldName = "czaspracy_tydzien_6"
        Me.dsczaspracy_tydzien_6.DefaultValue = "false"
        Me.dsczaspracy_tydzien_6.ErrorMessage = ""
        Me.dsczaspracy_tydzien_6.Location = New System.Drawing.Point(144, 176)
        Me.dsczaspracy_tydzien_6.MaxLength = 3
        Me.dsczaspracy_tydzien_6.Name = "dsczaspracy_tydzien_6"
        Me.dsczaspracy_tydzien_6.ReadOnly = True
        Me.dsczaspracy_tydzien_6.Size = New System.Drawing.Size(55, 20)
        Me.dsczaspracy_tydzien_6.TabIndex = 11
        Me.dsczaspracy_tydzien_6.Text = "Nie"
        Me.dsczaspracy_tydzien_6.Type = GetType(Boolean)
        Me.dsczaspracy_tydzien_6.Value = False
        '
        'lblczaspracy_tydzien_6
        '
        Me.lblczaspracy_tydzien_6.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien_6.Location = New System.Drawing.Point(24, 176)
        Me.lblczaspracy_tydzien_6.Name = "lblczaspracy_tydzien_6"
        Me.lblczaspracy_tydzien_6.Size = New System.Drawing.Size(120, 20)
        Me.lblczaspracy_tydzien_6.TabIndex = 12
        Me.lblczaspracy_tydzien_6.Text = "Sobota:"
        Me.lblczaspracy_tydzien_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_tydzien_7
        '
        Me.dsczaspracy_tydzien_7.AutoComplete = True
        Me.dsczaspracy_tydzien_7.AutoCompleteItems = New String() {"Tak", "Nie"}
        Me.dsczaspracy_tydzien_7.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_tydzien_7.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_tydzien_7.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_tydzien_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_tydzien_7.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_tydzien_7.DbFieldName = "czaspracy_tydzien_7"
        Me.dsczaspracy_tydzien_7.DefaultValue = "false"
        Me.dsczaspracy_tydzien_7.ErrorMessage = ""
        Me.dsczaspracy_tydzien_7.Location = New System.Drawing.Point(144, 208)
        Me.dsczaspracy_tydzien_7.MaxLength = 3
        Me.dsczaspracy_tydzien_7.Name = "dsczaspracy_tydzien_7"
        Me.dsczaspracy_tydzien_7.ReadOnly = True
        Me.dsczaspracy_tydzien_7.Size = New System.Drawing.Size(55, 20)
        Me.dsczaspracy_tydzien_7.TabIndex = 12
        Me.dsczaspracy_tydzien_7.Text = "Nie"
        Me.dsczaspracy_tydzien_7.Type = GetType(Boolean)
        Me.dsczaspracy_tydzien_7.Value = False
        '
        'lblczaspracy_tydzien_7
        '
        Me.lblczaspracy_tydzien_7.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_tydzien_7.Location = New System.Drawing.Point(24, 208)
        Me.lblczaspracy_tydzien_7.Name = "lblczaspracy_tydzien_7"
        Me.lblczaspracy_tydzien_7.Size = New System.Drawing.Size(120, 20)
        Me.lblczaspracy_tydzien_7.TabIndex = 13
        Me.lblczaspracy_tydzien_7.Text = "Niedziela:"
        Me.lblczaspracy_tydzien_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_GodzOd
        '
        Me.dsczaspracy_GodzOd.AutoCompleteItems = Nothing
        Me.dsczaspracy_GodzOd.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_GodzOd.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_GodzOd.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_GodzOd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_GodzOd.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_GodzOd.DbFieldName = "czaspracy_GodzDO"
        Me.dsczaspracy_GodzOd.DefaultValue = "16:00"
        Me.dsczaspracy_GodzOd.ErrorMessage = ""
        Me.dsczaspracy_GodzOd.Location = New System.Drawing.Point(720, 48)
        Me.dsczaspracy_GodzOd.MaxLength = 5
        Me.dsczaspracy_GodzOd.Name = "dsczaspracy_GodzOd"
        Me.dsczaspracy_GodzOd.ReadOnly = True
        Me.dsczaspracy_GodzOd.Size = New System.Drawing.Size(80, 20)
        Me.dsczaspracy_GodzOd.TabIndex = 15
        Me.dsczaspracy_GodzOd.Text = ""
        Me.dsczaspracy_GodzOd.Type = GetType(String)
        '
        'lblczaspracy_GodzOd
        '
        Me.lblczaspracy_GodzOd.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_GodzOd.Location = New System.Drawing.Point(592, 48)
        Me.lblczaspracy_GodzOd.Name = "lblczaspracy_GodzOd"
        Me.lblczaspracy_GodzOd.Size = New System.Drawing.Size(120, 21)
        Me.lblczaspracy_GodzOd.TabIndex = 14
        Me.lblczaspracy_GodzOd.Text = "Do godziny:"
        Me.lblczaspracy_GodzOd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsczaspracy_GodzDo
        '
        Me.dsczaspracy_GodzDo.AutoCompleteItems = Nothing
        Me.dsczaspracy_GodzDo.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_GodzDo.BorderColorActive = System.Drawing.Color.Blue
        Me.dsczaspracy_GodzDo.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsczaspracy_GodzDo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsczaspracy_GodzDo.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsczaspracy_GodzDo.DbFieldName = "czaspracy_GodzOD"
        Me.dsczaspracy_GodzDo.DefaultValue = "08:00"
        Me.dsczaspracy_GodzDo.ErrorMessage = ""
        Me.dsczaspracy_GodzDo.Location = New System.Drawing.Point(480, 48)
        Me.dsczaspracy_GodzDo.MaxLength = 5
        Me.dsczaspracy_GodzDo.Name = "dsczaspracy_GodzDo"
        Me.dsczaspracy_GodzDo.ReadOnly = True
        Me.dsczaspracy_GodzDo.Size = New System.Drawing.Size(80, 20)
        Me.dsczaspracy_GodzDo.TabIndex = 14
        Me.dsczaspracy_GodzDo.Text = ""
        Me.dsczaspracy_GodzDo.Type = GetType(String)
        '
        'lblczaspracy_GodzDo
        '
        Me.lblczaspracy_GodzDo.BackColor = System.Drawing.Color.Transparent
        Me.lblczaspracy_GodzDo.Location = New System.Drawing.Point(352, 48)
        Me.lblczaspracy_GodzDo.Name = "lblczaspracy_GodzDo"
        Me.lblczaspracy_GodzDo.Size = New System.Drawing.Size(120, 21)
        Me.lblczaspracy_GodzDo.TabIndex = 15
        Me.lblczaspracy_GodzDo.Text = "Od godziny:"
        Me.lblczaspracy_GodzDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswynagrodzenie_ileraz
        '
        Me.dswynagrodzenie_ileraz.AutoCompleteItems = Nothing
        Me.dswynagrodzenie_ileraz.BackColor = System.Drawing.Color.White
        Me.dswynagrodzenie_ileraz.BorderColorActive = System.Drawing.Color.Blue
        Me.dswynagrodzenie_ileraz.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswynagrodzenie_ileraz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswynagrodzenie_ileraz.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dswynagrodzenie_ileraz.DbFieldName = "wynagrodzenie_ileraz"
        Me.dswynagrodzenie_ileraz.DefaultValue = "1"
        Me.dswynagrodzenie_ileraz.ErrorMessage = ""
        Me.dswynagrodzenie_ileraz.Location = New System.Drawing.Point(184, 64)
        Me.dswynagrodzenie_ileraz.MaxLength = 6
        Me.dswynagrodzenie_ileraz.Name = "dswynagrodzenie_ileraz"
        Me.dswynagrodzenie_ileraz.ReadOnly = True
        Me.dswynagrodzenie_ileraz.Size = New System.Drawing.Size(110, 20)
        Me.dswynagrodzenie_ileraz.TabIndex = 15
        Me.dswynagrodzenie_ileraz.Text = "0"
        Me.dswynagrodzenie_ileraz.Type = GetType(Integer)
        Me.dswynagrodzenie_ileraz.Value = 0
        '
        'lblwynagrodzenie_ileraz
        '
        Me.lblwynagrodzenie_ileraz.BackColor = System.Drawing.Color.Transparent
        Me.lblwynagrodzenie_ileraz.Location = New System.Drawing.Point(16, 64)
        Me.lblwynagrodzenie_ileraz.Name = "lblwynagrodzenie_ileraz"
        Me.lblwynagrodzenie_ileraz.Size = New System.Drawing.Size(120, 20)
        Me.lblwynagrodzenie_ileraz.TabIndex = 16
        Me.lblwynagrodzenie_ileraz.Text = "Wypłacane :"
        Me.lblwynagrodzenie_ileraz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUrlop
        '
        Me.dsUrlop.AutoCompleteItems = Nothing
        Me.dsUrlop.BackColor = System.Drawing.Color.White
        Me.dsUrlop.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUrlop.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUrlop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUrlop.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsUrlop.DbFieldName = "Urlop"
        Me.dsUrlop.DefaultValue = "20"
        Me.dsUrlop.ErrorMessage = ""
        Me.dsUrlop.Location = New System.Drawing.Point(168, 16)
        Me.dsUrlop.MaxLength = 15
        Me.dsUrlop.Name = "dsUrlop"
        Me.dsUrlop.ReadOnly = True
        Me.dsUrlop.Size = New System.Drawing.Size(56, 20)
        Me.dsUrlop.TabIndex = 16
        Me.dsUrlop.Text = "0,00"
        Me.dsUrlop.Type = GetType(Decimal)
        Me.dsUrlop.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblUrlop
        '
        Me.lblUrlop.BackColor = System.Drawing.Color.Transparent
        Me.lblUrlop.Location = New System.Drawing.Point(16, 16)
        Me.lblUrlop.Name = "lblUrlop"
        Me.lblUrlop.Size = New System.Drawing.Size(120, 20)
        Me.lblUrlop.TabIndex = 17
        Me.lblUrlop.Text = "Przysługuje urlopu:"
        Me.lblUrlop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsokreswypowiedzenia
        '
        Me.dsokreswypowiedzenia.AutoCompleteItems = Nothing
        Me.dsokreswypowiedzenia.BackColor = System.Drawing.Color.White
        Me.dsokreswypowiedzenia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsokreswypowiedzenia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsokreswypowiedzenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsokreswypowiedzenia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsokreswypowiedzenia.DbDictionaryName = "PracownicySWZ"
        Me.dsokreswypowiedzenia.DbFieldName = "okreswypowiedzenia"
        Me.dsokreswypowiedzenia.DefaultValue = "1 miesiąc"
        Me.dsokreswypowiedzenia.ErrorMessage = ""
        Me.dsokreswypowiedzenia.Location = New System.Drawing.Point(168, 48)
        Me.dsokreswypowiedzenia.MaxLength = 50
        Me.dsokreswypowiedzenia.Name = "dsokreswypowiedzenia"
        Me.dsokreswypowiedzenia.ReadOnly = True
        Me.dsokreswypowiedzenia.Size = New System.Drawing.Size(550, 20)
        Me.dsokreswypowiedzenia.TabIndex = 17
        Me.dsokreswypowiedzenia.Text = ""
        Me.dsokreswypowiedzenia.Type = GetType(String)
        '
        'lblokreswypowiedzenia
        '
        Me.lblokreswypowiedzenia.BackColor = System.Drawing.Color.Transparent
        Me.lblokreswypowiedzenia.Location = New System.Drawing.Point(16, 48)
        Me.lblokreswypowiedzenia.Name = "lblokreswypowiedzenia"
        Me.lblokreswypowiedzenia.Size = New System.Drawing.Size(120, 20)
        Me.lblokreswypowiedzenia.TabIndex = 18
        Me.lblokreswypowiedzenia.Text = "Okres wypowiedzenia:"
        Me.lblokreswypowiedzenia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsregulaminpracy
        '
        Me.dsregulaminpracy.BackColor = System.Drawing.Color.White
        Me.dsregulaminpracy.DbFieldName = "regulaminpracy"
        Me.dsregulaminpracy.DefaultValue = "false"
        Me.dsregulaminpracy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsregulaminpracy.EditMode = False
        Me.dsregulaminpracy.ErrorMessage = ""
        Me.dsregulaminpracy.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsregulaminpracy.Location = New System.Drawing.Point(168, 80)
        Me.dsregulaminpracy.MaxLength = 3
        Me.dsregulaminpracy.Modified = False
        Me.dsregulaminpracy.Name = "dsregulaminpracy"
        Me.dsregulaminpracy.Required = True
        Me.dsregulaminpracy.Size = New System.Drawing.Size(55, 21)
        Me.dsregulaminpracy.TabIndex = 18
        Me.dsregulaminpracy.Type = GetType(Boolean)
        Me.dsregulaminpracy.Value = False
        '
        'lblregulaminpracy
        '
        Me.lblregulaminpracy.BackColor = System.Drawing.Color.Transparent
        Me.lblregulaminpracy.Location = New System.Drawing.Point(16, 80)
        Me.lblregulaminpracy.Name = "lblregulaminpracy"
        Me.lblregulaminpracy.Size = New System.Drawing.Size(120, 20)
        Me.lblregulaminpracy.TabIndex = 19
        Me.lblregulaminpracy.Text = "Regulamin pracy:"
        Me.lblregulaminpracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsporanocna_GodzOd
        '
        Me.dsporanocna_GodzOd.AutoCompleteItems = Nothing
        Me.dsporanocna_GodzOd.BackColor = System.Drawing.Color.White
        Me.dsporanocna_GodzOd.BorderColorActive = System.Drawing.Color.Blue
        Me.dsporanocna_GodzOd.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsporanocna_GodzOd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsporanocna_GodzOd.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsporanocna_GodzOd.DbFieldName = "poranocna_GodzOd"
        Me.dsporanocna_GodzOd.DefaultValue = "23:00"
        Me.dsporanocna_GodzOd.ErrorMessage = ""
        Me.dsporanocna_GodzOd.Location = New System.Drawing.Point(144, 280)
        Me.dsporanocna_GodzOd.MaxLength = 5
        Me.dsporanocna_GodzOd.Name = "dsporanocna_GodzOd"
        Me.dsporanocna_GodzOd.ReadOnly = True
        Me.dsporanocna_GodzOd.Size = New System.Drawing.Size(80, 20)
        Me.dsporanocna_GodzOd.TabIndex = 19
        Me.dsporanocna_GodzOd.Text = ""
        Me.dsporanocna_GodzOd.Type = GetType(String)
        '
        'lblporanocna_GodzOd
        '
        Me.lblporanocna_GodzOd.BackColor = System.Drawing.Color.Transparent
        Me.lblporanocna_GodzOd.Location = New System.Drawing.Point(16, 280)
        Me.lblporanocna_GodzOd.Name = "lblporanocna_GodzOd"
        Me.lblporanocna_GodzOd.Size = New System.Drawing.Size(120, 20)
        Me.lblporanocna_GodzOd.TabIndex = 20
        Me.lblporanocna_GodzOd.Text = "Pora nocna od (godz.):"
        Me.lblporanocna_GodzOd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsporanocna_GodzDo
        '
        Me.dsporanocna_GodzDo.AutoCompleteItems = Nothing
        Me.dsporanocna_GodzDo.BackColor = System.Drawing.Color.White
        Me.dsporanocna_GodzDo.BorderColorActive = System.Drawing.Color.Blue
        Me.dsporanocna_GodzDo.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsporanocna_GodzDo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsporanocna_GodzDo.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsporanocna_GodzDo.DbFieldName = "poranocna_GodzDo"
        Me.dsporanocna_GodzDo.DefaultValue = "07:00"
        Me.dsporanocna_GodzDo.ErrorMessage = ""
        Me.dsporanocna_GodzDo.Location = New System.Drawing.Point(392, 280)
        Me.dsporanocna_GodzDo.MaxLength = 5
        Me.dsporanocna_GodzDo.Name = "dsporanocna_GodzDo"
        Me.dsporanocna_GodzDo.ReadOnly = True
        Me.dsporanocna_GodzDo.Size = New System.Drawing.Size(80, 20)
        Me.dsporanocna_GodzDo.TabIndex = 20
        Me.dsporanocna_GodzDo.Text = ""
        Me.dsporanocna_GodzDo.Type = GetType(String)
        '
        'lblporanocna_GodzDo
        '
        Me.lblporanocna_GodzDo.BackColor = System.Drawing.Color.Transparent
        Me.lblporanocna_GodzDo.Location = New System.Drawing.Point(256, 280)
        Me.lblporanocna_GodzDo.Name = "lblporanocna_GodzDo"
        Me.lblporanocna_GodzDo.Size = New System.Drawing.Size(120, 20)
        Me.lblporanocna_GodzDo.TabIndex = 21
        Me.lblporanocna_GodzDo.Text = "Pora nocna do (godz.):"
        Me.lblporanocna_GodzDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswynagrodzenie_dzien
        '
        Me.dswynagrodzenie_dzien.AutoCompleteItems = Nothing
        Me.dswynagrodzenie_dzien.BackColor = System.Drawing.Color.White
        Me.dswynagrodzenie_dzien.BorderColorActive = System.Drawing.Color.Blue
        Me.dswynagrodzenie_dzien.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswynagrodzenie_dzien.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswynagrodzenie_dzien.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dswynagrodzenie_dzien.DbDictionaryName = "PracownicySWZ"
        Me.dswynagrodzenie_dzien.DbFieldName = "wynagrodzenie_dzien"
        Me.dswynagrodzenie_dzien.DefaultValue = "ostatniego dnia miesiąca"
        Me.dswynagrodzenie_dzien.ErrorMessage = ""
        Me.dswynagrodzenie_dzien.Location = New System.Drawing.Point(184, 96)
        Me.dswynagrodzenie_dzien.MaxLength = 100
        Me.dswynagrodzenie_dzien.Name = "dswynagrodzenie_dzien"
        Me.dswynagrodzenie_dzien.ReadOnly = True
        Me.dswynagrodzenie_dzien.Size = New System.Drawing.Size(550, 20)
        Me.dswynagrodzenie_dzien.TabIndex = 21
        Me.dswynagrodzenie_dzien.Text = ""
        Me.dswynagrodzenie_dzien.Type = GetType(String)
        '
        'lblwynagrodzenie_dzien
        '
        Me.lblwynagrodzenie_dzien.BackColor = System.Drawing.Color.Transparent
        Me.lblwynagrodzenie_dzien.Location = New System.Drawing.Point(16, 96)
        Me.lblwynagrodzenie_dzien.Name = "lblwynagrodzenie_dzien"
        Me.lblwynagrodzenie_dzien.Size = New System.Drawing.Size(120, 21)
        Me.lblwynagrodzenie_dzien.TabIndex = 22
        Me.lblwynagrodzenie_dzien.Text = "Wypłacane w:"
        Me.lblwynagrodzenie_dzien.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswynagrodzenie_godzina
        '
        Me.dswynagrodzenie_godzina.AutoCompleteItems = Nothing
        Me.dswynagrodzenie_godzina.BackColor = System.Drawing.Color.White
        Me.dswynagrodzenie_godzina.BorderColorActive = System.Drawing.Color.Blue
        Me.dswynagrodzenie_godzina.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswynagrodzenie_godzina.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswynagrodzenie_godzina.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dswynagrodzenie_godzina.DbDictionaryName = "PracownicySWZ"
        Me.dswynagrodzenie_godzina.DbFieldName = "wynagrodzenie_godzina"
        Me.dswynagrodzenie_godzina.DefaultValue = "14:00"
        Me.dswynagrodzenie_godzina.ErrorMessage = ""
        Me.dswynagrodzenie_godzina.Location = New System.Drawing.Point(184, 128)
        Me.dswynagrodzenie_godzina.MaxLength = 50
        Me.dswynagrodzenie_godzina.Name = "dswynagrodzenie_godzina"
        Me.dswynagrodzenie_godzina.ReadOnly = True
        Me.dswynagrodzenie_godzina.Size = New System.Drawing.Size(328, 20)
        Me.dswynagrodzenie_godzina.TabIndex = 22
        Me.dswynagrodzenie_godzina.Text = ""
        Me.dswynagrodzenie_godzina.Type = GetType(String)
        '
        'lblwynagrodzenie_godzina
        '
        Me.lblwynagrodzenie_godzina.BackColor = System.Drawing.Color.Transparent
        Me.lblwynagrodzenie_godzina.Location = New System.Drawing.Point(16, 128)
        Me.lblwynagrodzenie_godzina.Name = "lblwynagrodzenie_godzina"
        Me.lblwynagrodzenie_godzina.Size = New System.Drawing.Size(88, 20)
        Me.lblwynagrodzenie_godzina.TabIndex = 23
        Me.lblwynagrodzenie_godzina.Text = "O godzinie:"
        Me.lblwynagrodzenie_godzina.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage5})
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1028, 294)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsczaspracy_dzien, Me.dsDATA, Me.lblczaspracy_tydzien, Me.lblczaspracy_dzien, Me.dsczaspracy_miesiac, Me.lblDATA, Me.dsczaspracy_tydzien, Me.dsczaspracy_typ, Me.lblczaspracy_miesiac, Me.lblczaspracy_typ, Me.Label3, Me.dswynagrodzenie_dzien, Me.lblwynagrodzenie_dzien, Me.lblwynagrodzenie_ileraz, Me.dswynagrodzenie_ileraz, Me.Label1, Me.dswynagrodzenie_godzina, Me.lblwynagrodzenie_godzina, Me.Label2})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1020, 268)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Wynagrodzenie / Czas pracy"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Czas pracy:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(320, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "raz(y) w miesiącu."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Wynagrodzenie:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsczaspracy_system, Me.Label12, Me.Label9, Me.DsTextBox3, Me.DsTextBox4, Me.Label10, Me.Label11, Me.Label6, Me.DsTextBox1, Me.DsTextBox2, Me.Label7, Me.Label8, Me.Label5, Me.dsczaspracy_tydzien_5, Me.dsczaspracy_tydzien_6, Me.lblczaspracy_tydzien_3, Me.lblczaspracy_tydzien_1, Me.dsczaspracy_tydzien_4, Me.dsczaspracy_tydzien_2, Me.lblczaspracy_tydzien_5, Me.lblczaspracy_tydzien_6, Me.lblczaspracy_tydzien_7, Me.dsczaspracy_tydzien_7, Me.lblczaspracy_tydzien_4, Me.lblczaspracy_tydzien_2, Me.dsczaspracy_tydzien_1, Me.dsczaspracy_tydzien_3, Me.dsczaspracy_GodzOd, Me.dsczaspracy_GodzDo, Me.lblczaspracy_GodzOd, Me.lblczaspracy_GodzDo, Me.lblporanocna_GodzDo, Me.dsporanocna_GodzOd, Me.lblporanocna_GodzOd, Me.dsporanocna_GodzDo})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1020, 268)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Świadczenie pracy:"
        '
        'dsczaspracy_system
        '
        Me.dsczaspracy_system.BackColor = System.Drawing.Color.White
        Me.dsczaspracy_system.DbFieldName = "czaspracy_system"
        Me.dsczaspracy_system.DefaultValue = "0"
        Me.dsczaspracy_system.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsczaspracy_system.EditMode = False
        Me.dsczaspracy_system.ErrorMessage = ""
        Me.dsczaspracy_system.Location = New System.Drawing.Point(480, 16)
        Me.dsczaspracy_system.MaxLength = 6
        Me.dsczaspracy_system.Modified = False
        Me.dsczaspracy_system.Name = "dsczaspracy_system"
        Me.dsczaspracy_system.Required = True
        Me.dsczaspracy_system.Size = New System.Drawing.Size(196, 21)
        Me.dsczaspracy_system.TabIndex = 13
        Me.dsczaspracy_system.Type = GetType(Integer)
        Me.dsczaspracy_system.Value = Nothing
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(272, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(204, 21)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "W systemie pracy"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(272, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 21)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "III zmiana"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox3
        '
        Me.DsTextBox3.AutoCompleteItems = Nothing
        Me.DsTextBox3.BackColor = System.Drawing.Color.White
        Me.DsTextBox3.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox3.DbFieldName = "czaspracy_GodzDO3"
        Me.DsTextBox3.ErrorMessage = ""
        Me.DsTextBox3.Location = New System.Drawing.Point(720, 120)
        Me.DsTextBox3.MaxLength = 5
        Me.DsTextBox3.Name = "DsTextBox3"
        Me.DsTextBox3.ReadOnly = True
        Me.DsTextBox3.Size = New System.Drawing.Size(80, 20)
        Me.DsTextBox3.TabIndex = 19
        Me.DsTextBox3.Text = ""
        Me.DsTextBox3.Type = GetType(String)
        '
        'DsTextBox4
        '
        Me.DsTextBox4.AutoCompleteItems = Nothing
        Me.DsTextBox4.BackColor = System.Drawing.Color.White
        Me.DsTextBox4.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox4.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox4.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox4.DbFieldName = "czaspracy_GodzOD3"
        Me.DsTextBox4.ErrorMessage = ""
        Me.DsTextBox4.Location = New System.Drawing.Point(480, 120)
        Me.DsTextBox4.MaxLength = 5
        Me.DsTextBox4.Name = "DsTextBox4"
        Me.DsTextBox4.ReadOnly = True
        Me.DsTextBox4.Size = New System.Drawing.Size(80, 20)
        Me.DsTextBox4.TabIndex = 18
        Me.DsTextBox4.Text = ""
        Me.DsTextBox4.Type = GetType(String)
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(592, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 21)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Do godziny:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(352, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 21)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Od godziny:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(272, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 21)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "II zmiana"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox1
        '
        Me.DsTextBox1.AutoCompleteItems = Nothing
        Me.DsTextBox1.BackColor = System.Drawing.Color.White
        Me.DsTextBox1.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox1.DbFieldName = "czaspracy_GodzDO2"
        Me.DsTextBox1.ErrorMessage = ""
        Me.DsTextBox1.Location = New System.Drawing.Point(720, 84)
        Me.DsTextBox1.MaxLength = 5
        Me.DsTextBox1.Name = "DsTextBox1"
        Me.DsTextBox1.ReadOnly = True
        Me.DsTextBox1.Size = New System.Drawing.Size(80, 20)
        Me.DsTextBox1.TabIndex = 17
        Me.DsTextBox1.Text = ""
        Me.DsTextBox1.Type = GetType(String)
        '
        'DsTextBox2
        '
        Me.DsTextBox2.AutoCompleteItems = Nothing
        Me.DsTextBox2.BackColor = System.Drawing.Color.White
        Me.DsTextBox2.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox2.DbFieldName = "czaspracy_GodzOD2"
        Me.DsTextBox2.ErrorMessage = ""
        Me.DsTextBox2.Location = New System.Drawing.Point(480, 84)
        Me.DsTextBox2.MaxLength = 5
        Me.DsTextBox2.Name = "DsTextBox2"
        Me.DsTextBox2.ReadOnly = True
        Me.DsTextBox2.Size = New System.Drawing.Size(80, 20)
        Me.DsTextBox2.TabIndex = 16
        Me.DsTextBox2.Text = ""
        Me.DsTextBox2.Type = GetType(String)
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(592, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 21)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Do godziny:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(352, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 21)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Od godziny:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(272, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 21)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "I zmiana"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsUkladZbiorowyOznaczenie, Me.Label14, Me.Label13, Me.dsUkladZbiorowy, Me.dsokreswypowiedzenia, Me.lblUrlop, Me.lblregulaminpracy, Me.dsregulaminpracy, Me.dsUrlop, Me.lblokreswypowiedzenia, Me.Label4})
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1020, 268)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Inne"
        '
        'dsUkladZbiorowyOznaczenie
        '
        Me.dsUkladZbiorowyOznaczenie.AutoCompleteItems = Nothing
        Me.dsUkladZbiorowyOznaczenie.BackColor = System.Drawing.Color.White
        Me.dsUkladZbiorowyOznaczenie.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUkladZbiorowyOznaczenie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsUkladZbiorowyOznaczenie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUkladZbiorowyOznaczenie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsUkladZbiorowyOznaczenie.DbDictionaryName = "PracownicySWZ"
        Me.dsUkladZbiorowyOznaczenie.DbFieldName = "UkladZbiorowyOznaczenie"
        Me.dsUkladZbiorowyOznaczenie.ErrorMessage = ""
        Me.dsUkladZbiorowyOznaczenie.Location = New System.Drawing.Point(168, 144)
        Me.dsUkladZbiorowyOznaczenie.MaxLength = 50
        Me.dsUkladZbiorowyOznaczenie.Name = "dsUkladZbiorowyOznaczenie"
        Me.dsUkladZbiorowyOznaczenie.ReadOnly = True
        Me.dsUkladZbiorowyOznaczenie.Size = New System.Drawing.Size(550, 20)
        Me.dsUkladZbiorowyOznaczenie.TabIndex = 22
        Me.dsUkladZbiorowyOznaczenie.Text = ""
        Me.dsUkladZbiorowyOznaczenie.Type = GetType(String)
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(16, 144)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Oznaczenie UZP:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(16, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Układ zbiorowy pracy:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUkladZbiorowy
        '
        Me.dsUkladZbiorowy.BackColor = System.Drawing.Color.White
        Me.dsUkladZbiorowy.DbFieldName = "UkladZbiorowy"
        Me.dsUkladZbiorowy.DefaultValue = "false"
        Me.dsUkladZbiorowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUkladZbiorowy.EditMode = False
        Me.dsUkladZbiorowy.ErrorMessage = ""
        Me.dsUkladZbiorowy.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsUkladZbiorowy.Location = New System.Drawing.Point(168, 112)
        Me.dsUkladZbiorowy.MaxLength = 3
        Me.dsUkladZbiorowy.Modified = False
        Me.dsUkladZbiorowy.Name = "dsUkladZbiorowy"
        Me.dsUkladZbiorowy.Required = True
        Me.dsUkladZbiorowy.Size = New System.Drawing.Size(55, 21)
        Me.dsUkladZbiorowy.TabIndex = 20
        Me.dsUkladZbiorowy.Type = GetType(Boolean)
        Me.dsUkladZbiorowy.Value = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(240, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 20)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "dni."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        '
        'frmPracSWZ
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1034, 568)
        Me.DockPadding.Top = 33
        Me.Name = "frmPracSWZ"
        Me.Text = "SWZ"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
