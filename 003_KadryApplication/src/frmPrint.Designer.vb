Partial Class frmPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnuluj As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents rbPrinterChoose As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbScreen As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrinterDefault As System.Windows.Forms.RadioButton
    Friend WithEvents chkRamki As System.Windows.Forms.CheckBox
    Friend WithEvents chkCieniowanie As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPracownicy As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbPionowa As System.Windows.Forms.RadioButton
    Friend WithEvents chkStopBeforeEven As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAnuluj = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.rbPrinterChoose = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbScreen = New System.Windows.Forms.RadioButton()
        Me.rbPrinterDefault = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkStopBeforeEven = New System.Windows.Forms.CheckBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.rbPionowa = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCieniowanie = New System.Windows.Forms.CheckBox()
        Me.chkRamki = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmbPracownicy = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnAnuluj)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(456, 48)
        Me.Panel1.TabIndex = 1
        '
        'btnAnuluj
        '
        Me.btnAnuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAnuluj.Location = New System.Drawing.Point(312, 8)
        Me.btnAnuluj.Name = "btnAnuluj"
        Me.btnAnuluj.Size = New System.Drawing.Size(128, 32)
        Me.btnAnuluj.TabIndex = 1
        Me.btnAnuluj.Text = "Anuluj"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(176, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(128, 32)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Drukuj"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(440, 192)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.rbPrinterChoose)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.rbScreen)
        Me.TabPage1.Controls.Add(Me.rbPrinterDefault)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(432, 166)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Typ wydruku"
        '
        'rbPrinterChoose
        '
        Me.rbPrinterChoose.Location = New System.Drawing.Point(32, 72)
        Me.rbPrinterChoose.Name = "rbPrinterChoose"
        Me.rbPrinterChoose.Size = New System.Drawing.Size(112, 24)
        Me.rbPrinterChoose.TabIndex = 13
        Me.rbPrinterChoose.Text = "Drukarka (wybór)"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Urządzenie wyjściowe"
        '
        'rbScreen
        '
        Me.rbScreen.Checked = True
        Me.rbScreen.Location = New System.Drawing.Point(32, 104)
        Me.rbScreen.Name = "rbScreen"
        Me.rbScreen.Size = New System.Drawing.Size(112, 24)
        Me.rbScreen.TabIndex = 11
        Me.rbScreen.TabStop = True
        Me.rbScreen.Text = "Ekran"
        '
        'rbPrinterDefault
        '
        Me.rbPrinterDefault.Location = New System.Drawing.Point(32, 40)
        Me.rbPrinterDefault.Name = "rbPrinterDefault"
        Me.rbPrinterDefault.Size = New System.Drawing.Size(392, 24)
        Me.rbPrinterDefault.TabIndex = 10
        Me.rbPrinterDefault.Text = "Drukarka"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.chkStopBeforeEven)
        Me.TabPage2.Controls.Add(Me.RadioButton2)
        Me.TabPage2.Controls.Add(Me.rbPionowa)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.chkCieniowanie)
        Me.TabPage2.Controls.Add(Me.chkRamki)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(432, 166)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Opcje"
        '
        'chkStopBeforeEven
        '
        Me.chkStopBeforeEven.Location = New System.Drawing.Point(16, 142)
        Me.chkStopBeforeEven.Name = "chkStopBeforeEven"
        Me.chkStopBeforeEven.Size = New System.Drawing.Size(336, 16)
        Me.chkStopBeforeEven.TabIndex = 6
        Me.chkStopBeforeEven.Text = "Zatrzymac wydruk przed parzysta strona"
        Me.chkStopBeforeEven.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(16, 108)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(184, 16)
        Me.RadioButton2.TabIndex = 5
        Me.RadioButton2.Text = "Pozioma"
        '
        'rbPionowa
        '
        Me.rbPionowa.Checked = True
        Me.rbPionowa.Location = New System.Drawing.Point(16, 88)
        Me.rbPionowa.Name = "rbPionowa"
        Me.rbPionowa.Size = New System.Drawing.Size(184, 16)
        Me.rbPionowa.TabIndex = 4
        Me.rbPionowa.TabStop = True
        Me.rbPionowa.Text = "Pionowa"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(132, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(292, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Uwzględniana tylko w przypadku niektórych wydruków."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Orientacja papieru:"
        '
        'chkCieniowanie
        '
        Me.chkCieniowanie.Location = New System.Drawing.Point(16, 36)
        Me.chkCieniowanie.Name = "chkCieniowanie"
        Me.chkCieniowanie.Size = New System.Drawing.Size(336, 16)
        Me.chkCieniowanie.TabIndex = 1
        Me.chkCieniowanie.Text = "Używać cieniowania pól"
        '
        'chkRamki
        '
        Me.chkRamki.Location = New System.Drawing.Point(16, 16)
        Me.chkRamki.Name = "chkRamki"
        Me.chkRamki.Size = New System.Drawing.Size(336, 16)
        Me.chkRamki.TabIndex = 0
        Me.chkRamki.Text = "Drukować ramki"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.cmbPracownicy)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(432, 166)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Kryteria"
        '
        'cmbPracownicy
        '
        Me.cmbPracownicy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPracownicy.Location = New System.Drawing.Point(24, 32)
        Me.cmbPracownicy.Name = "cmbPracownicy"
        Me.cmbPracownicy.Size = New System.Drawing.Size(400, 21)
        Me.cmbPracownicy.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Pracownik:"
        '
        'frmPrint
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnAnuluj
        Me.ClientSize = New System.Drawing.Size(456, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generowanie wydruku:"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
