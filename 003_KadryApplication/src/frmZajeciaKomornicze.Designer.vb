<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZajeciaKomornicze
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsKomornik_ID = New Lanlerix.Controls.dsComboBox()
        Me.lblBADANIE_ID = New System.Windows.Forms.Label()
        Me.dsDataZajecia = New Lanlerix.Controls.dsTextBox()
        Me.lblDataWykonania = New System.Windows.Forms.Label()
        Me.dsWartosc = New Lanlerix.Controls.dsTextBox()
        Me.lblWartosc = New System.Windows.Forms.Label()
        Me.dsSygnatura = New Lanlerix.Controls.dsTextBox()
        Me.lblSygnatura = New System.Windows.Forms.Label()
        Me.dswierzyciel_nazwa = New Lanlerix.Controls.dsTextBox()
        Me.lblWierzyciel = New System.Windows.Forms.Label()
        Me.dswierzyciel_adres = New Lanlerix.Controls.dsTextBox()
        Me.lblWierzyciel2 = New System.Windows.Forms.Label()
        Me.DsTextBox1 = New Lanlerix.Controls.dsTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DsTextBox2 = New Lanlerix.Controls.dsTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DsTextBox3 = New Lanlerix.Controls.dsTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dszamkniecie_sprawy = New Lanlerix.Controls.dsComboBoxBool()
        Me.lblWYREJ_UBZDROW = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'dsKomornik_ID
        '
        Me.dsKomornik_ID.DbFieldName = "Komornik_ID"
        Me.dsKomornik_ID.DefaultValue = "0"
        Me.dsKomornik_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsKomornik_ID.EditMode = False
        Me.dsKomornik_ID.ErrorMessage = ""
        Me.dsKomornik_ID.Location = New System.Drawing.Point(130, 38)
        Me.dsKomornik_ID.MaxLength = 6
        Me.dsKomornik_ID.Modified = False
        Me.dsKomornik_ID.Name = "dsKomornik_ID"
        Me.dsKomornik_ID.Required = True
        Me.dsKomornik_ID.Size = New System.Drawing.Size(672, 21)
        Me.dsKomornik_ID.TabIndex = 1
        Me.dsKomornik_ID.Type = GetType(Integer)
        Me.dsKomornik_ID.Value = Nothing
        '
        'lblBADANIE_ID
        '
        Me.lblBADANIE_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblBADANIE_ID.Location = New System.Drawing.Point(24, 37)
        Me.lblBADANIE_ID.Name = "lblBADANIE_ID"
        Me.lblBADANIE_ID.Size = New System.Drawing.Size(96, 20)
        Me.lblBADANIE_ID.TabIndex = 2
        Me.lblBADANIE_ID.Text = "Komornik:"
        Me.lblBADANIE_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataZajecia
        '
        Me.dsDataZajecia.AutoCompleteItems = Nothing
        Me.dsDataZajecia.BackColor = System.Drawing.Color.White
        Me.dsDataZajecia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataZajecia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataZajecia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataZajecia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataZajecia.DbFieldName = "DataZajecia"
        Me.dsDataZajecia.ErrorMessage = ""
        Me.dsDataZajecia.Location = New System.Drawing.Point(130, 68)
        Me.dsDataZajecia.MaxLength = 10
        Me.dsDataZajecia.Name = "dsDataZajecia"
        Me.dsDataZajecia.ReadOnly = True
        Me.dsDataZajecia.Size = New System.Drawing.Size(110, 20)
        Me.dsDataZajecia.TabIndex = 2
        Me.dsDataZajecia.Type = GetType(Date)
        Me.dsDataZajecia.Value = Nothing
        '
        'lblDataWykonania
        '
        Me.lblDataWykonania.BackColor = System.Drawing.Color.Transparent
        Me.lblDataWykonania.Location = New System.Drawing.Point(24, 68)
        Me.lblDataWykonania.Name = "lblDataWykonania"
        Me.lblDataWykonania.Size = New System.Drawing.Size(96, 20)
        Me.lblDataWykonania.TabIndex = 3
        Me.lblDataWykonania.Text = "Data zajecia:"
        Me.lblDataWykonania.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWartosc
        '
        Me.dsWartosc.AutoCompleteItems = Nothing
        Me.dsWartosc.BackColor = System.Drawing.Color.White
        Me.dsWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWartosc.DbFieldName = "wartosc"
        Me.dsWartosc.DefaultValue = "0"
        Me.dsWartosc.ErrorMessage = ""
        Me.dsWartosc.Location = New System.Drawing.Point(130, 270)
        Me.dsWartosc.Name = "dsWartosc"
        Me.dsWartosc.ReadOnly = True
        Me.dsWartosc.Size = New System.Drawing.Size(120, 20)
        Me.dsWartosc.TabIndex = 8
        Me.dsWartosc.Text = "0,00"
        Me.dsWartosc.Type = GetType(Decimal)
        Me.dsWartosc.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblWartosc
        '
        Me.lblWartosc.Location = New System.Drawing.Point(24, 270)
        Me.lblWartosc.Name = "lblWartosc"
        Me.lblWartosc.Size = New System.Drawing.Size(152, 16)
        Me.lblWartosc.TabIndex = 17
        Me.lblWartosc.Text = "Wartość zajęcia:"
        '
        'dsSygnatura
        '
        Me.dsSygnatura.AutoCompleteItems = Nothing
        Me.dsSygnatura.BackColor = System.Drawing.Color.White
        Me.dsSygnatura.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSygnatura.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSygnatura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSygnatura.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSygnatura.DbFieldName = "SYGNATURA"
        Me.dsSygnatura.ErrorMessage = ""
        Me.dsSygnatura.Location = New System.Drawing.Point(130, 9)
        Me.dsSygnatura.MaxLength = 100
        Me.dsSygnatura.Name = "dsSygnatura"
        Me.dsSygnatura.ReadOnly = True
        Me.dsSygnatura.Required = True
        Me.dsSygnatura.Size = New System.Drawing.Size(386, 20)
        Me.dsSygnatura.TabIndex = 0
        Me.dsSygnatura.Type = GetType(String)
        '
        'lblSygnatura
        '
        Me.lblSygnatura.BackColor = System.Drawing.Color.Transparent
        Me.lblSygnatura.Location = New System.Drawing.Point(24, 9)
        Me.lblSygnatura.Name = "lblSygnatura"
        Me.lblSygnatura.Size = New System.Drawing.Size(110, 20)
        Me.lblSygnatura.TabIndex = 19
        Me.lblSygnatura.Text = "Sygnatura:"
        Me.lblSygnatura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswierzyciel_nazwa
        '
        Me.dswierzyciel_nazwa.AutoCompleteItems = Nothing
        Me.dswierzyciel_nazwa.BackColor = System.Drawing.Color.White
        Me.dswierzyciel_nazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dswierzyciel_nazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswierzyciel_nazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswierzyciel_nazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dswierzyciel_nazwa.DbFieldName = "wierzyciel_nazwa"
        Me.dswierzyciel_nazwa.ErrorMessage = ""
        Me.dswierzyciel_nazwa.Location = New System.Drawing.Point(130, 100)
        Me.dswierzyciel_nazwa.MaxLength = 100
        Me.dswierzyciel_nazwa.Name = "dswierzyciel_nazwa"
        Me.dswierzyciel_nazwa.ReadOnly = True
        Me.dswierzyciel_nazwa.Size = New System.Drawing.Size(672, 20)
        Me.dswierzyciel_nazwa.TabIndex = 3
        Me.dswierzyciel_nazwa.Type = GetType(String)
        '
        'lblWierzyciel
        '
        Me.lblWierzyciel.BackColor = System.Drawing.Color.Transparent
        Me.lblWierzyciel.Location = New System.Drawing.Point(24, 100)
        Me.lblWierzyciel.Name = "lblWierzyciel"
        Me.lblWierzyciel.Size = New System.Drawing.Size(110, 20)
        Me.lblWierzyciel.TabIndex = 21
        Me.lblWierzyciel.Text = "Wierzyciel (nazwa):"
        Me.lblWierzyciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswierzyciel_adres
        '
        Me.dswierzyciel_adres.AutoCompleteItems = Nothing
        Me.dswierzyciel_adres.BackColor = System.Drawing.Color.White
        Me.dswierzyciel_adres.BorderColorActive = System.Drawing.Color.Blue
        Me.dswierzyciel_adres.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswierzyciel_adres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswierzyciel_adres.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dswierzyciel_adres.DbFieldName = "wierzyciel_adres"
        Me.dswierzyciel_adres.ErrorMessage = ""
        Me.dswierzyciel_adres.Location = New System.Drawing.Point(130, 133)
        Me.dswierzyciel_adres.MaxLength = 100
        Me.dswierzyciel_adres.Name = "dswierzyciel_adres"
        Me.dswierzyciel_adres.ReadOnly = True
        Me.dswierzyciel_adres.Size = New System.Drawing.Size(672, 20)
        Me.dswierzyciel_adres.TabIndex = 4
        Me.dswierzyciel_adres.Type = GetType(String)
        '
        'lblWierzyciel2
        '
        Me.lblWierzyciel2.BackColor = System.Drawing.Color.Transparent
        Me.lblWierzyciel2.Location = New System.Drawing.Point(24, 133)
        Me.lblWierzyciel2.Name = "lblWierzyciel2"
        Me.lblWierzyciel2.Size = New System.Drawing.Size(110, 20)
        Me.lblWierzyciel2.TabIndex = 23
        Me.lblWierzyciel2.Text = "Wierzyciel (adres):"
        Me.lblWierzyciel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox1
        '
        Me.DsTextBox1.AutoCompleteItems = Nothing
        Me.DsTextBox1.BackColor = System.Drawing.Color.White
        Me.DsTextBox1.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox1.DbFieldName = "tytwyk_data"
        Me.DsTextBox1.ErrorMessage = ""
        Me.DsTextBox1.Location = New System.Drawing.Point(130, 209)
        Me.DsTextBox1.MaxLength = 10
        Me.DsTextBox1.Name = "DsTextBox1"
        Me.DsTextBox1.ReadOnly = True
        Me.DsTextBox1.Size = New System.Drawing.Size(110, 20)
        Me.DsTextBox1.TabIndex = 6
        Me.DsTextBox1.Type = GetType(Date)
        Me.DsTextBox1.Value = Nothing
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(37, 202)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Data:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox2
        '
        Me.DsTextBox2.AutoCompleteItems = Nothing
        Me.DsTextBox2.BackColor = System.Drawing.Color.White
        Me.DsTextBox2.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox2.DbFieldName = "tytwyk_sygnatura"
        Me.DsTextBox2.ErrorMessage = ""
        Me.DsTextBox2.Location = New System.Drawing.Point(130, 239)
        Me.DsTextBox2.MaxLength = 100
        Me.DsTextBox2.Name = "DsTextBox2"
        Me.DsTextBox2.ReadOnly = True
        Me.DsTextBox2.Size = New System.Drawing.Size(386, 20)
        Me.DsTextBox2.TabIndex = 7
        Me.DsTextBox2.Type = GetType(String)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(37, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Sygnatura:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox3
        '
        Me.DsTextBox3.AutoCompleteItems = Nothing
        Me.DsTextBox3.BackColor = System.Drawing.Color.White
        Me.DsTextBox3.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox3.DbFieldName = "tytwyk_tresc"
        Me.DsTextBox3.ErrorMessage = ""
        Me.DsTextBox3.Location = New System.Drawing.Point(130, 179)
        Me.DsTextBox3.MaxLength = 100
        Me.DsTextBox3.Name = "DsTextBox3"
        Me.DsTextBox3.ReadOnly = True
        Me.DsTextBox3.Size = New System.Drawing.Size(386, 20)
        Me.DsTextBox3.TabIndex = 5
        Me.DsTextBox3.Type = GetType(String)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(37, 179)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Orzeczenie:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 20)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Tytuł wykonawczy:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dszamkniecie_sprawy
        '
        Me.dszamkniecie_sprawy.BackColor = System.Drawing.Color.White
        Me.dszamkniecie_sprawy.DbFieldName = "zamkniecie_sprawy"
        Me.dszamkniecie_sprawy.DefaultValue = "0"
        Me.dszamkniecie_sprawy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dszamkniecie_sprawy.EditMode = False
        Me.dszamkniecie_sprawy.ErrorMessage = ""
        Me.dszamkniecie_sprawy.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dszamkniecie_sprawy.Location = New System.Drawing.Point(747, 269)
        Me.dszamkniecie_sprawy.MaxLength = 3
        Me.dszamkniecie_sprawy.Modified = False
        Me.dszamkniecie_sprawy.Name = "dszamkniecie_sprawy"
        Me.dszamkniecie_sprawy.Size = New System.Drawing.Size(55, 21)
        Me.dszamkniecie_sprawy.TabIndex = 9
        Me.dszamkniecie_sprawy.Type = GetType(Boolean)
        Me.dszamkniecie_sprawy.Value = False
        '
        'lblWYREJ_UBZDROW
        '
        Me.lblWYREJ_UBZDROW.BackColor = System.Drawing.Color.Transparent
        Me.lblWYREJ_UBZDROW.Location = New System.Drawing.Point(533, 269)
        Me.lblWYREJ_UBZDROW.Name = "lblWYREJ_UBZDROW"
        Me.lblWYREJ_UBZDROW.Size = New System.Drawing.Size(198, 20)
        Me.lblWYREJ_UBZDROW.TabIndex = 17
        Me.lblWYREJ_UBZDROW.Text = "Zamknięcie sprawy komorniczej"
        Me.lblWYREJ_UBZDROW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsKomornik_ID, Me.lblBADANIE_ID, Me.dsDataZajecia, Me.lblDataWykonania, Me.dsWartosc, Me.lblWartosc, Me.dsSygnatura, Me.lblSygnatura, Me.dswierzyciel_adres, Me.lblWierzyciel2, Me.dswierzyciel_nazwa, Me.lblWierzyciel, Me.Label4, Me.DsTextBox1, Me.Label1, Me.DsTextBox2, Me.Label2, Me.DsTextBox3, Me.Label3, Me.dszamkniecie_sprawy, Me.lblWYREJ_UBZDROW})
        '
        'frmZajeciaKomornicze
        '
        Me.ClientSize = New System.Drawing.Size(834, 440)
        Me.Name = "frmZajeciaKomornicze"
        Me.Text = "Zajęcia komornicze"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dsKomornik_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblBADANIE_ID As System.Windows.Forms.Label
    Friend WithEvents dsDataZajecia As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWartosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWartosc As System.Windows.Forms.Label
    Friend WithEvents dsSygnatura As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSygnatura As System.Windows.Forms.Label
    Friend WithEvents dswierzyciel_nazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWierzyciel As System.Windows.Forms.Label
    Friend WithEvents dswierzyciel_adres As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWierzyciel2 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox3 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dszamkniecie_sprawy As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_UBZDROW As System.Windows.Forms.Label
    Friend WithEvents lblDataWykonania As System.Windows.Forms.Label
End Class
