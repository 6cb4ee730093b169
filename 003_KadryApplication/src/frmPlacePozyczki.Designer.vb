<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlacePozyczki
    Inherits KadryApplication.Controls.BaseFormFiltr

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dsStanKonta As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dsRata As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dsMIesiac As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsROk As Lanlerix.Controls.dsTextBox
    Friend WithEvents btnOszczedzanie As System.Windows.Forms.Button
    Friend WithEvents btnKredyt As System.Windows.Forms.Button
    Friend WithEvents btnWyplac As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dsTryb As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dsKredyt As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dsStanKonta_o As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsRata_o As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsMIesiac_o As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsROk_o As Lanlerix.Controls.dsTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsTryb = New Lanlerix.Controls.dsComboBox
        Me.dsStanKonta = New Lanlerix.Controls.dsTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dsRata = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dsMIesiac = New Lanlerix.Controls.dsTextBox
        Me.dsROk = New Lanlerix.Controls.dsTextBox
        Me.btnOszczedzanie = New System.Windows.Forms.Button
        Me.btnKredyt = New System.Windows.Forms.Button
        Me.btnWyplac = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.dsKredyt = New Lanlerix.Controls.dsTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.dsStanKonta_o = New Lanlerix.Controls.dsTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.dsRata_o = New Lanlerix.Controls.dsTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.dsMIesiac_o = New Lanlerix.Controls.dsTextBox
        Me.dsROk_o = New Lanlerix.Controls.dsTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsTryb
        '
        Me.dsTryb.DbFieldName = "TRYB"
        Me.dsTryb.DefaultValue = "0"
        Me.dsTryb.DisplayMember = "0"
        Me.dsTryb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsTryb.EditMode = False
        Me.dsTryb.ErrorMessage = ""
        Me.dsTryb.Location = New System.Drawing.Point(192, 184)
        Me.dsTryb.Modified = False
        Me.dsTryb.Name = "dsTryb"
        Me.dsTryb.Required = True
        Me.dsTryb.Size = New System.Drawing.Size(264, 21)
        Me.dsTryb.TabIndex = 3
        Me.dsTryb.Type = GetType(Integer)
        Me.dsTryb.Value = Nothing
        '
        'dsStanKonta
        '
        Me.dsStanKonta.AutoCompleteItems = Nothing
        Me.dsStanKonta.BackColor = System.Drawing.Color.White
        Me.dsStanKonta.BorderColorActive = System.Drawing.Color.Blue
        Me.dsStanKonta.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsStanKonta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsStanKonta.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsStanKonta.DbFieldName = "stan"
        Me.dsStanKonta.DefaultValue = "0"
        Me.dsStanKonta.ErrorMessage = ""
        Me.dsStanKonta.Location = New System.Drawing.Point(192, 64)
        Me.dsStanKonta.Name = "dsStanKonta"
        Me.dsStanKonta.ReadOnly = True
        Me.dsStanKonta.Required = True
        Me.dsStanKonta.Size = New System.Drawing.Size(120, 20)
        Me.dsStanKonta.TabIndex = 0
        Me.dsStanKonta.Text = ""
        Me.dsStanKonta.Type = GetType(Decimal)
        Me.dsStanKonta.Value = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(32, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Tryb:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Stan kredytu:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(32, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Rata kredytu:"
        '
        'dsRata
        '
        Me.dsRata.AutoCompleteItems = Nothing
        Me.dsRata.BackColor = System.Drawing.Color.White
        Me.dsRata.BorderColorActive = System.Drawing.Color.Blue
        Me.dsRata.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsRata.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsRata.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsRata.DbFieldName = "RATA"
        Me.dsRata.DefaultValue = "0"
        Me.dsRata.ErrorMessage = ""
        Me.dsRata.Location = New System.Drawing.Point(192, 240)
        Me.dsRata.Name = "dsRata"
        Me.dsRata.ReadOnly = True
        Me.dsRata.Size = New System.Drawing.Size(120, 20)
        Me.dsRata.TabIndex = 4
        Me.dsRata.Text = ""
        Me.dsRata.Type = GetType(Decimal)
        Me.dsRata.Value = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Rozpocznij (miesiąc):"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 272)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Rozpocznij (rok):"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(24, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Oszczędzanie:"
        '
        'dsMIesiac
        '
        Me.dsMIesiac.AutoCompleteItems = Nothing
        Me.dsMIesiac.BackColor = System.Drawing.Color.White
        Me.dsMIesiac.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMIesiac.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMIesiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMIesiac.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMIesiac.DbFieldName = "MIESS"
        Me.dsMIesiac.ErrorMessage = ""
        Me.dsMIesiac.Location = New System.Drawing.Point(192, 304)
        Me.dsMIesiac.Name = "dsMIesiac"
        Me.dsMIesiac.ReadOnly = True
        Me.dsMIesiac.Size = New System.Drawing.Size(120, 20)
        Me.dsMIesiac.TabIndex = 6
        Me.dsMIesiac.Text = ""
        Me.dsMIesiac.Type = GetType(Integer)
        Me.dsMIesiac.Value = CType(0, Integer)
        '
        'dsROk
        '
        Me.dsROk.AutoCompleteItems = Nothing
        Me.dsROk.BackColor = System.Drawing.Color.White
        Me.dsROk.BorderColorActive = System.Drawing.Color.Blue
        Me.dsROk.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsROk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsROk.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsROk.DbFieldName = "ROKS"
        Me.dsROk.ErrorMessage = ""
        Me.dsROk.Location = New System.Drawing.Point(192, 272)
        Me.dsROk.Name = "dsROk"
        Me.dsROk.ReadOnly = True
        Me.dsROk.Size = New System.Drawing.Size(120, 20)
        Me.dsROk.TabIndex = 5
        Me.dsROk.Text = ""
        Me.dsROk.Type = GetType(Integer)
        Me.dsROk.Value = CType(0, Integer)
        '
        'btnOszczedzanie
        '
        Me.btnOszczedzanie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOszczedzanie.Location = New System.Drawing.Point(584, 56)
        Me.btnOszczedzanie.Name = "btnOszczedzanie"
        Me.btnOszczedzanie.Size = New System.Drawing.Size(192, 32)
        Me.btnOszczedzanie.TabIndex = 10
        Me.btnOszczedzanie.Text = "Rozpocznij oszczędzanie"
        Me.btnOszczedzanie.Visible = False
        '
        'btnKredyt
        '
        Me.btnKredyt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKredyt.Location = New System.Drawing.Point(584, 96)
        Me.btnKredyt.Name = "btnKredyt"
        Me.btnKredyt.Size = New System.Drawing.Size(192, 32)
        Me.btnKredyt.TabIndex = 11
        Me.btnKredyt.Text = "Udziel kredytu"
        Me.btnKredyt.Visible = False
        '
        'btnWyplac
        '
        Me.btnWyplac.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWyplac.Location = New System.Drawing.Point(584, 136)
        Me.btnWyplac.Name = "btnWyplac"
        Me.btnWyplac.Size = New System.Drawing.Size(192, 32)
        Me.btnWyplac.TabIndex = 12
        Me.btnWyplac.Text = "Wypłać stan konta"
        Me.btnWyplac.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 16)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Stan konta pracownika:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 16)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Wpływ na wypłatę:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Kwota do wypłaty:"
        '
        'dsKredyt
        '
        Me.dsKredyt.AutoCompleteItems = Nothing
        Me.dsKredyt.BackColor = System.Drawing.Color.White
        Me.dsKredyt.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKredyt.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKredyt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKredyt.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKredyt.DbFieldName = "KREDYT"
        Me.dsKredyt.DefaultValue = "0"
        Me.dsKredyt.ErrorMessage = ""
        Me.dsKredyt.Location = New System.Drawing.Point(192, 128)
        Me.dsKredyt.Name = "dsKredyt"
        Me.dsKredyt.ReadOnly = True
        Me.dsKredyt.Required = True
        Me.dsKredyt.Size = New System.Drawing.Size(120, 20)
        Me.dsKredyt.TabIndex = 2
        Me.dsKredyt.Text = ""
        Me.dsKredyt.Type = GetType(Decimal)
        Me.dsKredyt.Value = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(32, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(152, 16)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Stan oszczędzania:"
        '
        'dsStanKonta_o
        '
        Me.dsStanKonta_o.AutoCompleteItems = Nothing
        Me.dsStanKonta_o.BackColor = System.Drawing.Color.White
        Me.dsStanKonta_o.BorderColorActive = System.Drawing.Color.Blue
        Me.dsStanKonta_o.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsStanKonta_o.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsStanKonta_o.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsStanKonta_o.DbFieldName = "stan_O"
        Me.dsStanKonta_o.DefaultValue = "0"
        Me.dsStanKonta_o.ErrorMessage = ""
        Me.dsStanKonta_o.Location = New System.Drawing.Point(192, 96)
        Me.dsStanKonta_o.Name = "dsStanKonta_o"
        Me.dsStanKonta_o.ReadOnly = True
        Me.dsStanKonta_o.Required = True
        Me.dsStanKonta_o.Size = New System.Drawing.Size(120, 20)
        Me.dsStanKonta_o.TabIndex = 1
        Me.dsStanKonta_o.Text = "0,00"
        Me.dsStanKonta_o.Type = GetType(Decimal)
        Me.dsStanKonta_o.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 216)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 16)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Kredyt:"
        '
        'dsRata_o
        '
        Me.dsRata_o.AutoCompleteItems = Nothing
        Me.dsRata_o.BackColor = System.Drawing.Color.White
        Me.dsRata_o.BorderColorActive = System.Drawing.Color.Blue
        Me.dsRata_o.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsRata_o.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsRata_o.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsRata_o.DbFieldName = "RATA_O"
        Me.dsRata_o.DefaultValue = "0"
        Me.dsRata_o.ErrorMessage = ""
        Me.dsRata_o.Location = New System.Drawing.Point(192, 360)
        Me.dsRata_o.Name = "dsRata_o"
        Me.dsRata_o.ReadOnly = True
        Me.dsRata_o.Size = New System.Drawing.Size(120, 20)
        Me.dsRata_o.TabIndex = 7
        Me.dsRata_o.Text = "0,00"
        Me.dsRata_o.Type = GetType(Decimal)
        Me.dsRata_o.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(32, 360)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 16)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Rata oszczędzania:"
        '
        'dsMIesiac_o
        '
        Me.dsMIesiac_o.AutoCompleteItems = Nothing
        Me.dsMIesiac_o.BackColor = System.Drawing.Color.White
        Me.dsMIesiac_o.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMIesiac_o.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMIesiac_o.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMIesiac_o.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMIesiac_o.DbFieldName = "MIESS_O"
        Me.dsMIesiac_o.ErrorMessage = ""
        Me.dsMIesiac_o.Location = New System.Drawing.Point(192, 424)
        Me.dsMIesiac_o.Name = "dsMIesiac_o"
        Me.dsMIesiac_o.ReadOnly = True
        Me.dsMIesiac_o.Size = New System.Drawing.Size(120, 20)
        Me.dsMIesiac_o.TabIndex = 9
        Me.dsMIesiac_o.Text = "0"
        Me.dsMIesiac_o.Type = GetType(Integer)
        Me.dsMIesiac_o.Value = CType(0, Integer)
        '
        'dsROk_o
        '
        Me.dsROk_o.AutoCompleteItems = Nothing
        Me.dsROk_o.BackColor = System.Drawing.Color.White
        Me.dsROk_o.BorderColorActive = System.Drawing.Color.Blue
        Me.dsROk_o.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsROk_o.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsROk_o.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsROk_o.DbFieldName = "ROKS_O"
        Me.dsROk_o.ErrorMessage = ""
        Me.dsROk_o.Location = New System.Drawing.Point(192, 392)
        Me.dsROk_o.Name = "dsROk_o"
        Me.dsROk_o.ReadOnly = True
        Me.dsROk_o.Size = New System.Drawing.Size(120, 20)
        Me.dsROk_o.TabIndex = 8
        Me.dsROk_o.Text = "0"
        Me.dsROk_o.Type = GetType(Integer)
        Me.dsROk_o.Value = CType(0, Integer)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(32, 424)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(152, 16)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Rozpocznij (miesiąc):"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(32, 392)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 16)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Rozpocznij (rok):"
        '
        'frmPlacePozyczki
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(986, 473)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsMIesiac_o, Me.dsROk_o, Me.Label13, Me.Label14, Me.dsRata_o, Me.Label12, Me.Label11, Me.Label10, Me.dsStanKonta_o, Me.dsKredyt, Me.Label9, Me.Label8, Me.Label7, Me.btnWyplac, Me.btnKredyt, Me.btnOszczedzanie, Me.dsMIesiac, Me.dsROk, Me.Label6, Me.Label4, Me.Label5, Me.dsRata, Me.Label3, Me.Label2, Me.Label1, Me.dsStanKonta, Me.dsTryb})
        Me.Name = "frmPlacePozyczki"
        Me.Text = "Pożyczki / KZP"
        Me.ResumeLayout(False)

    End Sub

End Class
