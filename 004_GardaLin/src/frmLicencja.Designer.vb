<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicencja
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbLicencja As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents txtNIP As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnuluj As System.Windows.Forms.Button
    Friend WithEvents fraDane As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents fraLicencja As System.Windows.Forms.GroupBox
    Friend WithEvents txtLicencja As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fraAktywacja As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAktywacja As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblLicencjaInfo As System.Windows.Forms.Label
    Friend WithEvents lblAktywacja As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicencja))
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.lblTitle = New System.Windows.Forms.Label
        Me.rbLicencja = New System.Windows.Forms.RadioButton
        Me.fraDane = New System.Windows.Forms.GroupBox
        Me.txtNIP = New System.Windows.Forms.TextBox
        Me.txtNazwa = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAnuluj = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.fraLicencja = New System.Windows.Forms.GroupBox
        Me.lblLicencjaInfo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLicencja = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.fraAktywacja = New System.Windows.Forms.GroupBox
        Me.lblAktywacja = New System.Windows.Forms.Label
        Me.txtAktywacja = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.fraDane.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.fraLicencja.SuspendLayout()
        Me.fraAktywacja.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(32, 40)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(472, 24)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Nie - wersja demonstracyjna (60 dniowa)"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(188, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Posiadasz licencję ?"
        '
        'rbLicencja
        '
        Me.rbLicencja.Location = New System.Drawing.Point(32, 64)
        Me.rbLicencja.Name = "rbLicencja"
        Me.rbLicencja.Size = New System.Drawing.Size(472, 24)
        Me.rbLicencja.TabIndex = 2
        Me.rbLicencja.Text = "Tak - wersja licencjonowana"
        '
        'fraDane
        '
        Me.fraDane.Controls.Add(Me.txtNIP)
        Me.fraDane.Controls.Add(Me.txtNazwa)
        Me.fraDane.Controls.Add(Me.Label3)
        Me.fraDane.Controls.Add(Me.Label2)
        Me.fraDane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraDane.Location = New System.Drawing.Point(48, 100)
        Me.fraDane.Name = "fraDane"
        Me.fraDane.Size = New System.Drawing.Size(544, 88)
        Me.fraDane.TabIndex = 5
        Me.fraDane.TabStop = False
        Me.fraDane.Text = "Legalnym użytkownikiem programu jest:"
        '
        'txtNIP
        '
        Me.txtNIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNIP.Location = New System.Drawing.Point(124, 52)
        Me.txtNIP.Name = "txtNIP"
        Me.txtNIP.Size = New System.Drawing.Size(220, 20)
        Me.txtNIP.TabIndex = 8
        '
        'txtNazwa
        '
        Me.txtNazwa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNazwa.Location = New System.Drawing.Point(124, 24)
        Me.txtNazwa.Name = "txtNazwa"
        Me.txtNazwa.Size = New System.Drawing.Size(384, 20)
        Me.txtNazwa.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "NIP firmy:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Nazwa firmy:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnAnuluj)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 436)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(602, 44)
        Me.Panel1.TabIndex = 6
        '
        'btnAnuluj
        '
        Me.btnAnuluj.Location = New System.Drawing.Point(480, 8)
        Me.btnAnuluj.Name = "btnAnuluj"
        Me.btnAnuluj.Size = New System.Drawing.Size(112, 28)
        Me.btnAnuluj.TabIndex = 1
        Me.btnAnuluj.Text = "Anuluj"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(360, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(112, 28)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(196, 4)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(396, 28)
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.Text = "Pozostało 60 dni na wprowadzenie klucza aktywacji"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.Visible = False
        '
        'fraLicencja
        '
        Me.fraLicencja.Controls.Add(Me.lblLicencjaInfo)
        Me.fraLicencja.Controls.Add(Me.Label4)
        Me.fraLicencja.Controls.Add(Me.txtLicencja)
        Me.fraLicencja.Controls.Add(Me.Label5)
        Me.fraLicencja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraLicencja.Location = New System.Drawing.Point(48, 192)
        Me.fraLicencja.Name = "fraLicencja"
        Me.fraLicencja.Size = New System.Drawing.Size(544, 100)
        Me.fraLicencja.TabIndex = 8
        Me.fraLicencja.TabStop = False
        Me.fraLicencja.Text = "Licencja"
        Me.fraLicencja.Visible = False
        '
        'lblLicencjaInfo
        '
        Me.lblLicencjaInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLicencjaInfo.Location = New System.Drawing.Point(128, 44)
        Me.lblLicencjaInfo.Name = "lblLicencjaInfo"
        Me.lblLicencjaInfo.Size = New System.Drawing.Size(380, 24)
        Me.lblLicencjaInfo.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(128, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(384, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Numer licencji odnajdziesz na Umowie Licencyjne dołączonej do programu"
        '
        'txtLicencja
        '
        Me.txtLicencja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtLicencja.Location = New System.Drawing.Point(124, 20)
        Me.txtLicencja.Name = "txtLicencja"
        Me.txtLicencja.Size = New System.Drawing.Size(384, 20)
        Me.txtLicencja.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Numer licencji"
        '
        'fraAktywacja
        '
        Me.fraAktywacja.Controls.Add(Me.lblAktywacja)
        Me.fraAktywacja.Controls.Add(Me.txtAktywacja)
        Me.fraAktywacja.Controls.Add(Me.Label7)
        Me.fraAktywacja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.fraAktywacja.Location = New System.Drawing.Point(48, 300)
        Me.fraAktywacja.Name = "fraAktywacja"
        Me.fraAktywacja.Size = New System.Drawing.Size(544, 132)
        Me.fraAktywacja.TabIndex = 9
        Me.fraAktywacja.TabStop = False
        Me.fraAktywacja.Text = "Aktywacja:"
        Me.fraAktywacja.Visible = False
        '
        'lblAktywacja
        '
        Me.lblAktywacja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAktywacja.ForeColor = System.Drawing.Color.Red
        Me.lblAktywacja.Location = New System.Drawing.Point(12, 44)
        Me.lblAktywacja.Name = "lblAktywacja"
        Me.lblAktywacja.Size = New System.Drawing.Size(500, 76)
        Me.lblAktywacja.TabIndex = 8
        Me.lblAktywacja.Text = resources.GetString("lblAktywacja.Text")
        '
        'txtAktywacja
        '
        Me.txtAktywacja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtAktywacja.Location = New System.Drawing.Point(124, 20)
        Me.txtAktywacja.Name = "txtAktywacja"
        Me.txtAktywacja.Size = New System.Drawing.Size(384, 20)
        Me.txtAktywacja.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 20)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Kod aktywacji:"
        '
        'frmLicencja
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(602, 480)
        Me.Controls.Add(Me.fraAktywacja)
        Me.Controls.Add(Me.fraLicencja)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.fraDane)
        Me.Controls.Add(Me.rbLicencja)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.RadioButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicencja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licencja"
        Me.fraDane.ResumeLayout(False)
        Me.fraDane.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.fraLicencja.ResumeLayout(False)
        Me.fraLicencja.PerformLayout()
        Me.fraAktywacja.ResumeLayout(False)
        Me.fraAktywacja.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
