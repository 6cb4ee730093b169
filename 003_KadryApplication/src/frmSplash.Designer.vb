Partial Class frmSplash
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnInformacje As System.Windows.Forms.Button
    Friend WithEvents btnPomocTechniczna As System.Windows.Forms.Button
    Friend WithEvents btnLicencja As System.Windows.Forms.Button
    Friend WithEvents btnLicencja2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.btnInformacje = New System.Windows.Forms.Button
        Me.btnPomocTechniczna = New System.Windows.Forms.Button
        Me.btnLicencja = New System.Windows.Forms.Button
        Me.btnLicencja2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblUser = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Location = New System.Drawing.Point(240, 212)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(360, 24)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "Uruchamianie aplikacji ..."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(264, 80)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(288, 24)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.Text = "Wersja 5.0.0 alfa"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(8, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(184, 224)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 248)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(524, 184)
        Me.RichTextBox1.TabIndex = 5
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'btnInformacje
        '
        Me.btnInformacje.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInformacje.Location = New System.Drawing.Point(536, 248)
        Me.btnInformacje.Name = "btnInformacje"
        Me.btnInformacje.Size = New System.Drawing.Size(116, 32)
        Me.btnInformacje.TabIndex = 7
        Me.btnInformacje.Text = "Informacje"
        '
        'btnPomocTechniczna
        '
        Me.btnPomocTechniczna.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPomocTechniczna.Location = New System.Drawing.Point(536, 284)
        Me.btnPomocTechniczna.Name = "btnPomocTechniczna"
        Me.btnPomocTechniczna.Size = New System.Drawing.Size(116, 32)
        Me.btnPomocTechniczna.TabIndex = 8
        Me.btnPomocTechniczna.Text = "Pomoc techniczna"
        '
        'btnLicencja
        '
        Me.btnLicencja.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLicencja.Location = New System.Drawing.Point(536, 320)
        Me.btnLicencja.Name = "btnLicencja"
        Me.btnLicencja.Size = New System.Drawing.Size(116, 32)
        Me.btnLicencja.TabIndex = 9
        Me.btnLicencja.Text = "Licencja"
        '
        'btnLicencja2
        '
        Me.btnLicencja2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLicencja2.Location = New System.Drawing.Point(536, 356)
        Me.btnLicencja2.Name = "btnLicencja2"
        Me.btnLicencja2.Size = New System.Drawing.Size(116, 32)
        Me.btnLicencja2.TabIndex = 10
        Me.btnLicencja2.Text = "Licencja do druku"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Legalnym użytkownikiem programu jest:"
        '
        'lblUser
        '
        Me.lblUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUser.Location = New System.Drawing.Point(200, 144)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(440, 40)
        Me.lblUser.TabIndex = 12
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(536, 392)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 32)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Wersje"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(200, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(440, 40)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(656, 456)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnLicencja2)
        Me.Controls.Add(Me.btnLicencja)
        Me.Controls.Add(Me.btnPomocTechniczna)
        Me.Controls.Add(Me.btnInformacje)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
