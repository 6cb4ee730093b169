Partial Class frmPracSzkola
    Inherits KadryApplication.Controls.BaseFormList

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

    Friend WithEvents dsSZK_WYKSZTALCENIE_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblSZK_WYKSZTALCENIE_ID As System.Windows.Forms.Label
    Friend WithEvents dsSZK_NAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_NAZWA As System.Windows.Forms.Label
    Friend WithEvents dsSZK_TYP_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblSZK_TYP_ID As System.Windows.Forms.Label
    Friend WithEvents dsSZK_OKRES As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_OKRES As System.Windows.Forms.Label
    Friend WithEvents dsSZK_TYTUL As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_TYTUL As System.Windows.Forms.Label
    Friend WithEvents dsSZK_ZAWODWYUCZ As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_ZAWODWYUCZ As System.Windows.Forms.Label
    Friend WithEvents dsSZK_ZAWODWYK As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_ZAWODWYK As System.Windows.Forms.Label
    Friend WithEvents dsSZK_SPECWYUCZ As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_SPECWYUCZ As System.Windows.Forms.Label
    Friend WithEvents dsSZK_SPECWYK As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_SPECWYK As System.Windows.Forms.Label
    Friend WithEvents dsSZK_UPRAWNIENIA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_UPRAWNIENIA As System.Windows.Forms.Label
    Friend WithEvents dsSZK_KURSY As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSZK_KURSY As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsSZK_WYKSZTALCENIE_ID = New Lanlerix.Controls.dsComboBox
        Me.lblSZK_WYKSZTALCENIE_ID = New System.Windows.Forms.Label
        Me.dsSZK_NAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_NAZWA = New System.Windows.Forms.Label
        Me.dsSZK_TYP_ID = New Lanlerix.Controls.dsComboBox
        Me.lblSZK_TYP_ID = New System.Windows.Forms.Label
        Me.dsSZK_OKRES = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_OKRES = New System.Windows.Forms.Label
        Me.dsSZK_TYTUL = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_TYTUL = New System.Windows.Forms.Label
        Me.dsSZK_ZAWODWYUCZ = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_ZAWODWYUCZ = New System.Windows.Forms.Label
        Me.dsSZK_ZAWODWYK = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_ZAWODWYK = New System.Windows.Forms.Label
        Me.dsSZK_SPECWYUCZ = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_SPECWYUCZ = New System.Windows.Forms.Label
        Me.dsSZK_SPECWYK = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_SPECWYK = New System.Windows.Forms.Label
        Me.dsSZK_UPRAWNIENIA = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_UPRAWNIENIA = New System.Windows.Forms.Label
        Me.dsSZK_KURSY = New Lanlerix.Controls.dsTextBox
        Me.lblSZK_KURSY = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsSZK_WYKSZTALCENIE_ID
        '
        Me.dsSZK_WYKSZTALCENIE_ID.BackColor = System.Drawing.Color.White
        Me.dsSZK_WYKSZTALCENIE_ID.DbFieldName = "SZK_WYKSZTALCENIE_ID"
        Me.dsSZK_WYKSZTALCENIE_ID.DefaultValue = "1"
        Me.dsSZK_WYKSZTALCENIE_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsSZK_WYKSZTALCENIE_ID.EditMode = False
        Me.dsSZK_WYKSZTALCENIE_ID.ErrorMessage = ""
        Me.dsSZK_WYKSZTALCENIE_ID.Location = New System.Drawing.Point(184, 40)
        Me.dsSZK_WYKSZTALCENIE_ID.MaxLength = 6
        Me.dsSZK_WYKSZTALCENIE_ID.Modified = False
        Me.dsSZK_WYKSZTALCENIE_ID.Name = "dsSZK_WYKSZTALCENIE_ID"
        Me.dsSZK_WYKSZTALCENIE_ID.Required = True
        Me.dsSZK_WYKSZTALCENIE_ID.Size = New System.Drawing.Size(504, 21)
        Me.dsSZK_WYKSZTALCENIE_ID.TabIndex = 1
        Me.dsSZK_WYKSZTALCENIE_ID.Type = GetType(String)
        Me.dsSZK_WYKSZTALCENIE_ID.Value = Nothing
        '
        'lblSZK_WYKSZTALCENIE_ID
        '
        Me.lblSZK_WYKSZTALCENIE_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_WYKSZTALCENIE_ID.Location = New System.Drawing.Point(32, 40)
        Me.lblSZK_WYKSZTALCENIE_ID.Name = "lblSZK_WYKSZTALCENIE_ID"
        Me.lblSZK_WYKSZTALCENIE_ID.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_WYKSZTALCENIE_ID.TabIndex = 11
        Me.lblSZK_WYKSZTALCENIE_ID.Text = "Wykształcenie:"
        Me.lblSZK_WYKSZTALCENIE_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_NAZWA
        '
        Me.dsSZK_NAZWA.AutoCompleteItems = Nothing
        Me.dsSZK_NAZWA.BackColor = System.Drawing.Color.White
        Me.dsSZK_NAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_NAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_NAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_NAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_NAZWA.DbFieldName = "SZK_NAZWA"
        Me.dsSZK_NAZWA.ErrorMessage = ""
        Me.dsSZK_NAZWA.Location = New System.Drawing.Point(184, 70)
        Me.dsSZK_NAZWA.MaxLength = 100
        Me.dsSZK_NAZWA.Name = "dsSZK_NAZWA"
        Me.dsSZK_NAZWA.ReadOnly = True
        Me.dsSZK_NAZWA.Size = New System.Drawing.Size(504, 20)
        Me.dsSZK_NAZWA.TabIndex = 2
        Me.dsSZK_NAZWA.Text = ""
        Me.dsSZK_NAZWA.Type = GetType(String)
        '
        'lblSZK_NAZWA
        '
        Me.lblSZK_NAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_NAZWA.Location = New System.Drawing.Point(32, 70)
        Me.lblSZK_NAZWA.Name = "lblSZK_NAZWA"
        Me.lblSZK_NAZWA.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_NAZWA.TabIndex = 12
        Me.lblSZK_NAZWA.Text = "Nazwa szkoły:"
        Me.lblSZK_NAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_TYP_ID
        '
        Me.dsSZK_TYP_ID.BackColor = System.Drawing.Color.White
        Me.dsSZK_TYP_ID.DbFieldName = "SZK_TYP_ID"
        Me.dsSZK_TYP_ID.DefaultValue = "2"
        Me.dsSZK_TYP_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsSZK_TYP_ID.EditMode = False
        Me.dsSZK_TYP_ID.ErrorMessage = ""
        Me.dsSZK_TYP_ID.Location = New System.Drawing.Point(184, 96)
        Me.dsSZK_TYP_ID.MaxLength = 6
        Me.dsSZK_TYP_ID.Modified = False
        Me.dsSZK_TYP_ID.Name = "dsSZK_TYP_ID"
        Me.dsSZK_TYP_ID.Size = New System.Drawing.Size(272, 21)
        Me.dsSZK_TYP_ID.TabIndex = 3
        Me.dsSZK_TYP_ID.Type = GetType(String)
        Me.dsSZK_TYP_ID.Value = Nothing
        '
        'lblSZK_TYP_ID
        '
        Me.lblSZK_TYP_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_TYP_ID.Location = New System.Drawing.Point(32, 96)
        Me.lblSZK_TYP_ID.Name = "lblSZK_TYP_ID"
        Me.lblSZK_TYP_ID.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_TYP_ID.TabIndex = 13
        Me.lblSZK_TYP_ID.Text = "Typ szkoły:"
        Me.lblSZK_TYP_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_OKRES
        '
        Me.dsSZK_OKRES.AutoCompleteItems = Nothing
        Me.dsSZK_OKRES.BackColor = System.Drawing.Color.White
        Me.dsSZK_OKRES.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_OKRES.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_OKRES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_OKRES.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_OKRES.DbFieldName = "SZK_OKRES"
        Me.dsSZK_OKRES.DefaultValue = "0"
        Me.dsSZK_OKRES.ErrorMessage = ""
        Me.dsSZK_OKRES.Location = New System.Drawing.Point(184, 128)
        Me.dsSZK_OKRES.MaxLength = 15
        Me.dsSZK_OKRES.Name = "dsSZK_OKRES"
        Me.dsSZK_OKRES.ReadOnly = True
        Me.dsSZK_OKRES.Size = New System.Drawing.Size(56, 20)
        Me.dsSZK_OKRES.TabIndex = 4
        Me.dsSZK_OKRES.Text = ""
        Me.dsSZK_OKRES.Type = GetType(Decimal)
        '
        'lblSZK_OKRES
        '
        Me.lblSZK_OKRES.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_OKRES.Location = New System.Drawing.Point(32, 128)
        Me.lblSZK_OKRES.Name = "lblSZK_OKRES"
        Me.lblSZK_OKRES.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_OKRES.TabIndex = 14
        Me.lblSZK_OKRES.Text = "Lata do urlopu:"
        Me.lblSZK_OKRES.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_TYTUL
        '
        Me.dsSZK_TYTUL.AutoCompleteItems = Nothing
        Me.dsSZK_TYTUL.BackColor = System.Drawing.Color.White
        Me.dsSZK_TYTUL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_TYTUL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_TYTUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_TYTUL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_TYTUL.DbFieldName = "SZK_TYTUL"
        Me.dsSZK_TYTUL.ErrorMessage = ""
        Me.dsSZK_TYTUL.Location = New System.Drawing.Point(184, 160)
        Me.dsSZK_TYTUL.MaxLength = 20
        Me.dsSZK_TYTUL.Name = "dsSZK_TYTUL"
        Me.dsSZK_TYTUL.ReadOnly = True
        Me.dsSZK_TYTUL.Size = New System.Drawing.Size(336, 20)
        Me.dsSZK_TYTUL.TabIndex = 5
        Me.dsSZK_TYTUL.Text = ""
        Me.dsSZK_TYTUL.Type = GetType(String)
        '
        'lblSZK_TYTUL
        '
        Me.lblSZK_TYTUL.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_TYTUL.Location = New System.Drawing.Point(32, 160)
        Me.lblSZK_TYTUL.Name = "lblSZK_TYTUL"
        Me.lblSZK_TYTUL.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_TYTUL.TabIndex = 15
        Me.lblSZK_TYTUL.Text = "Tytuł naukowy:"
        Me.lblSZK_TYTUL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_ZAWODWYUCZ
        '
        Me.dsSZK_ZAWODWYUCZ.AutoCompleteItems = Nothing
        Me.dsSZK_ZAWODWYUCZ.BackColor = System.Drawing.Color.White
        Me.dsSZK_ZAWODWYUCZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_ZAWODWYUCZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_ZAWODWYUCZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_ZAWODWYUCZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_ZAWODWYUCZ.DbFieldName = "SZK_ZAWODWYUCZ"
        Me.dsSZK_ZAWODWYUCZ.ErrorMessage = ""
        Me.dsSZK_ZAWODWYUCZ.Location = New System.Drawing.Point(184, 184)
        Me.dsSZK_ZAWODWYUCZ.MaxLength = 100
        Me.dsSZK_ZAWODWYUCZ.Name = "dsSZK_ZAWODWYUCZ"
        Me.dsSZK_ZAWODWYUCZ.ReadOnly = True
        Me.dsSZK_ZAWODWYUCZ.Size = New System.Drawing.Size(504, 20)
        Me.dsSZK_ZAWODWYUCZ.TabIndex = 6
        Me.dsSZK_ZAWODWYUCZ.Text = ""
        Me.dsSZK_ZAWODWYUCZ.Type = GetType(String)
        '
        'lblSZK_ZAWODWYUCZ
        '
        Me.lblSZK_ZAWODWYUCZ.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_ZAWODWYUCZ.Location = New System.Drawing.Point(32, 184)
        Me.lblSZK_ZAWODWYUCZ.Name = "lblSZK_ZAWODWYUCZ"
        Me.lblSZK_ZAWODWYUCZ.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_ZAWODWYUCZ.TabIndex = 16
        Me.lblSZK_ZAWODWYUCZ.Text = "Zawód wyuczony:"
        Me.lblSZK_ZAWODWYUCZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_ZAWODWYK
        '
        Me.dsSZK_ZAWODWYK.AutoCompleteItems = Nothing
        Me.dsSZK_ZAWODWYK.BackColor = System.Drawing.Color.White
        Me.dsSZK_ZAWODWYK.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_ZAWODWYK.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_ZAWODWYK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_ZAWODWYK.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_ZAWODWYK.DbFieldName = "SZK_ZAWODWYK"
        Me.dsSZK_ZAWODWYK.ErrorMessage = ""
        Me.dsSZK_ZAWODWYK.Location = New System.Drawing.Point(184, 216)
        Me.dsSZK_ZAWODWYK.MaxLength = 100
        Me.dsSZK_ZAWODWYK.Name = "dsSZK_ZAWODWYK"
        Me.dsSZK_ZAWODWYK.ReadOnly = True
        Me.dsSZK_ZAWODWYK.Size = New System.Drawing.Size(504, 20)
        Me.dsSZK_ZAWODWYK.TabIndex = 7
        Me.dsSZK_ZAWODWYK.Text = ""
        Me.dsSZK_ZAWODWYK.Type = GetType(String)
        '
        'lblSZK_ZAWODWYK
        '
        Me.lblSZK_ZAWODWYK.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_ZAWODWYK.Location = New System.Drawing.Point(32, 216)
        Me.lblSZK_ZAWODWYK.Name = "lblSZK_ZAWODWYK"
        Me.lblSZK_ZAWODWYK.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_ZAWODWYK.TabIndex = 17
        Me.lblSZK_ZAWODWYK.Text = "Zawód wykonywany:"
        Me.lblSZK_ZAWODWYK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_SPECWYUCZ
        '
        Me.dsSZK_SPECWYUCZ.AutoCompleteItems = Nothing
        Me.dsSZK_SPECWYUCZ.BackColor = System.Drawing.Color.White
        Me.dsSZK_SPECWYUCZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_SPECWYUCZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_SPECWYUCZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_SPECWYUCZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_SPECWYUCZ.DbFieldName = "SZK_SPECWYUCZ"
        Me.dsSZK_SPECWYUCZ.ErrorMessage = ""
        Me.dsSZK_SPECWYUCZ.Location = New System.Drawing.Point(184, 248)
        Me.dsSZK_SPECWYUCZ.MaxLength = 100
        Me.dsSZK_SPECWYUCZ.Name = "dsSZK_SPECWYUCZ"
        Me.dsSZK_SPECWYUCZ.ReadOnly = True
        Me.dsSZK_SPECWYUCZ.Size = New System.Drawing.Size(504, 20)
        Me.dsSZK_SPECWYUCZ.TabIndex = 8
        Me.dsSZK_SPECWYUCZ.Text = ""
        Me.dsSZK_SPECWYUCZ.Type = GetType(String)
        '
        'lblSZK_SPECWYUCZ
        '
        Me.lblSZK_SPECWYUCZ.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_SPECWYUCZ.Location = New System.Drawing.Point(32, 248)
        Me.lblSZK_SPECWYUCZ.Name = "lblSZK_SPECWYUCZ"
        Me.lblSZK_SPECWYUCZ.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_SPECWYUCZ.TabIndex = 18
        Me.lblSZK_SPECWYUCZ.Text = "Specjalność wyuczona:"
        Me.lblSZK_SPECWYUCZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_SPECWYK
        '
        Me.dsSZK_SPECWYK.AutoCompleteItems = Nothing
        Me.dsSZK_SPECWYK.BackColor = System.Drawing.Color.White
        Me.dsSZK_SPECWYK.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_SPECWYK.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_SPECWYK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_SPECWYK.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_SPECWYK.DbFieldName = "SZK_SPECWYK"
        Me.dsSZK_SPECWYK.ErrorMessage = ""
        Me.dsSZK_SPECWYK.Location = New System.Drawing.Point(184, 280)
        Me.dsSZK_SPECWYK.MaxLength = 100
        Me.dsSZK_SPECWYK.Name = "dsSZK_SPECWYK"
        Me.dsSZK_SPECWYK.ReadOnly = True
        Me.dsSZK_SPECWYK.Size = New System.Drawing.Size(504, 20)
        Me.dsSZK_SPECWYK.TabIndex = 9
        Me.dsSZK_SPECWYK.Text = ""
        Me.dsSZK_SPECWYK.Type = GetType(String)
        '
        'lblSZK_SPECWYK
        '
        Me.lblSZK_SPECWYK.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_SPECWYK.Location = New System.Drawing.Point(32, 280)
        Me.lblSZK_SPECWYK.Name = "lblSZK_SPECWYK"
        Me.lblSZK_SPECWYK.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_SPECWYK.TabIndex = 19
        Me.lblSZK_SPECWYK.Text = "Specjalność wykonywana:"
        Me.lblSZK_SPECWYK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_UPRAWNIENIA
        '
        Me.dsSZK_UPRAWNIENIA.AutoCompleteItems = Nothing
        Me.dsSZK_UPRAWNIENIA.BackColor = System.Drawing.Color.White
        Me.dsSZK_UPRAWNIENIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_UPRAWNIENIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_UPRAWNIENIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_UPRAWNIENIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_UPRAWNIENIA.DbFieldName = "SZK_UPRAWNIENIA"
        Me.dsSZK_UPRAWNIENIA.ErrorMessage = ""
        Me.dsSZK_UPRAWNIENIA.Location = New System.Drawing.Point(184, 312)
        Me.dsSZK_UPRAWNIENIA.MaxLength = 2000
        Me.dsSZK_UPRAWNIENIA.Multiline = True
        Me.dsSZK_UPRAWNIENIA.Name = "dsSZK_UPRAWNIENIA"
        Me.dsSZK_UPRAWNIENIA.ReadOnly = True
        Me.dsSZK_UPRAWNIENIA.Size = New System.Drawing.Size(608, 56)
        Me.dsSZK_UPRAWNIENIA.TabIndex = 10
        Me.dsSZK_UPRAWNIENIA.Text = ""
        Me.dsSZK_UPRAWNIENIA.Type = GetType(String)
        '
        'lblSZK_UPRAWNIENIA
        '
        Me.lblSZK_UPRAWNIENIA.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_UPRAWNIENIA.Location = New System.Drawing.Point(32, 312)
        Me.lblSZK_UPRAWNIENIA.Name = "lblSZK_UPRAWNIENIA"
        Me.lblSZK_UPRAWNIENIA.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_UPRAWNIENIA.TabIndex = 20
        Me.lblSZK_UPRAWNIENIA.Text = "Uprawnienia:"
        Me.lblSZK_UPRAWNIENIA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsSZK_KURSY
        '
        Me.dsSZK_KURSY.AutoCompleteItems = Nothing
        Me.dsSZK_KURSY.BackColor = System.Drawing.Color.White
        Me.dsSZK_KURSY.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSZK_KURSY.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSZK_KURSY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSZK_KURSY.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSZK_KURSY.DbFieldName = "SZK_KURSY"
        Me.dsSZK_KURSY.ErrorMessage = ""
        Me.dsSZK_KURSY.Location = New System.Drawing.Point(184, 376)
        Me.dsSZK_KURSY.MaxLength = 2000
        Me.dsSZK_KURSY.Multiline = True
        Me.dsSZK_KURSY.Name = "dsSZK_KURSY"
        Me.dsSZK_KURSY.ReadOnly = True
        Me.dsSZK_KURSY.Size = New System.Drawing.Size(608, 96)
        Me.dsSZK_KURSY.TabIndex = 11
        Me.dsSZK_KURSY.Text = ""
        Me.dsSZK_KURSY.Type = GetType(String)
        '
        'lblSZK_KURSY
        '
        Me.lblSZK_KURSY.BackColor = System.Drawing.Color.Transparent
        Me.lblSZK_KURSY.Location = New System.Drawing.Point(32, 376)
        Me.lblSZK_KURSY.Name = "lblSZK_KURSY"
        Me.lblSZK_KURSY.Size = New System.Drawing.Size(144, 20)
        Me.lblSZK_KURSY.TabIndex = 21
        Me.lblSZK_KURSY.Text = "Kursy:"
        Me.lblSZK_KURSY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracSzkola
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(826, 486)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsSZK_WYKSZTALCENIE_ID, Me.lblSZK_WYKSZTALCENIE_ID, Me.dsSZK_NAZWA, Me.lblSZK_NAZWA, Me.dsSZK_TYP_ID, Me.lblSZK_TYP_ID, Me.dsSZK_OKRES, Me.lblSZK_OKRES, Me.dsSZK_TYTUL, Me.lblSZK_TYTUL, Me.dsSZK_ZAWODWYUCZ, Me.lblSZK_ZAWODWYUCZ, Me.dsSZK_ZAWODWYK, Me.lblSZK_ZAWODWYK, Me.dsSZK_SPECWYUCZ, Me.lblSZK_SPECWYUCZ, Me.dsSZK_SPECWYK, Me.lblSZK_SPECWYK, Me.dsSZK_UPRAWNIENIA, Me.lblSZK_UPRAWNIENIA, Me.dsSZK_KURSY, Me.lblSZK_KURSY})
        Me.Name = "frmPracSzkola"
        Me.Text = "Pracownik - wykształcenie"
        Me.ResumeLayout(False)

    End Sub

End Class
