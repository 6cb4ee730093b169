<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkladnikDefinicja
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents lstSkladniki As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDefinicja As System.Windows.Forms.TextBox
    Friend WithEvents lblPoziom As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lstStale As System.Windows.Forms.ListBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkMiesWstecz As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMiesWstecz As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtDefinicja = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdAnuluj = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmbMiesWstecz = New System.Windows.Forms.ComboBox
        Me.chkMiesWstecz = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lstStale = New System.Windows.Forms.ListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.lblPoziom = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstSkladniki = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDefinicja
        '
        Me.txtDefinicja.Location = New System.Drawing.Point(8, 24)
        Me.txtDefinicja.Multiline = True
        Me.txtDefinicja.Name = "txtDefinicja"
        Me.txtDefinicja.Size = New System.Drawing.Size(800, 152)
        Me.txtDefinicja.TabIndex = 0
        Me.txtDefinicja.Text = "txtDefinicja"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Definicja składnika:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdAnuluj, Me.cmdOK})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 510)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(816, 40)
        Me.Panel1.TabIndex = 2
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAnuluj.Location = New System.Drawing.Point(664, 4)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(136, 32)
        Me.cmdAnuluj.TabIndex = 1
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(520, 4)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(136, 32)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightCyan
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbMiesWstecz, Me.chkMiesWstecz, Me.Label8, Me.lstStale, Me.Label6, Me.ListBox1, Me.ListBox2, Me.lblPoziom, Me.Label5, Me.lstSkladniki, Me.Label4, Me.Label3})
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 206)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(816, 304)
        Me.Panel2.TabIndex = 3
        '
        'cmbMiesWstecz
        '
        Me.cmbMiesWstecz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMiesWstecz.Enabled = False
        Me.cmbMiesWstecz.Items.AddRange(New Object() {"Aktualny miesiąc", "Aktualny miesiąc + 1 wstecz", "Aktualny miesiąc + 2 wstecz", "Aktualny miesiąc + 3 wstecz", "Aktualny miesiąc + 4 wstecz", "Aktualny miesiąc + 5 wstecz", "Aktualny miesiąc + 6 wstecz", "Aktualny miesiąc + 7 wstecz", "Aktualny miesiąc + 8 wstecz", "Aktualny miesiąc + 9 wstecz", "Aktualny miesiąc + 10 wstecz", "Aktualny miesiąc + 11 wstecz", "Aktualny miesiąc + 12 wstecz", "Aktualny miesiąc + 13 wstecz", "Aktualny miesiąc + 14 wstecz", "Aktualny miesiąc + 15 wstecz", "Aktualny miesiąc + 16 wstecz", "Aktualny miesiąc + 17 wstecz", "Aktualny miesiąc + 18 wstecz", "Aktualny miesiąc + 19 wstecz", "Aktualny miesiąc + 20 wstecz", "Aktualny miesiąc + 21 wstecz", "Aktualny miesiąc + 22 wstecz", "Aktualny miesiąc + 23 wstecz", "Aktualny miesiąc + 24 wstecz"})
        Me.cmbMiesWstecz.Location = New System.Drawing.Point(512, 272)
        Me.cmbMiesWstecz.Name = "cmbMiesWstecz"
        Me.cmbMiesWstecz.Size = New System.Drawing.Size(288, 21)
        Me.cmbMiesWstecz.TabIndex = 12
        '
        'chkMiesWstecz
        '
        Me.chkMiesWstecz.Location = New System.Drawing.Point(512, 256)
        Me.chkMiesWstecz.Name = "chkMiesWstecz"
        Me.chkMiesWstecz.Size = New System.Drawing.Size(224, 16)
        Me.chkMiesWstecz.TabIndex = 11
        Me.chkMiesWstecz.Text = "Suma poprzednich wartości składników"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(16, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(216, 76)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Uwaga: wszelkie wartości, operatory, funkcje, stałe lub składniki powinny być w d" & _
            "efinicji składnika wzajemnie od siebie oddzielone wolnym miejscem – spacją."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstStale
        '
        Me.lstStale.Location = New System.Drawing.Point(240, 22)
        Me.lstStale.Name = "lstStale"
        Me.lstStale.Size = New System.Drawing.Size(264, 225)
        Me.lstStale.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(240, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Stała:"
        '
        'ListBox1
        '
        Me.ListBox1.Items.AddRange(New Object() {"+", "-", "*", "/", "(", ")", "<", ">", "="})
        Me.ListBox1.Location = New System.Drawing.Point(16, 24)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(72, 134)
        Me.ListBox1.TabIndex = 1
        '
        'ListBox2
        '
        Me.ListBox2.Items.AddRange(New Object() {"Pytanie", "Pytanie_tekstpytania", "Zaokr ( )", "Zaokr ( , 0,01)", "Jezeli ( , , )", "Max ( , )", "Min ( , )"})
        Me.ListBox2.Location = New System.Drawing.Point(104, 24)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(128, 134)
        Me.ListBox2.TabIndex = 3
        '
        'lblPoziom
        '
        Me.lblPoziom.Location = New System.Drawing.Point(608, 8)
        Me.lblPoziom.Name = "lblPoziom"
        Me.lblPoziom.Size = New System.Drawing.Size(160, 16)
        Me.lblPoziom.TabIndex = 7
        Me.lblPoziom.Text = "Dla poziomu:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(528, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Składnik:"
        '
        'lstSkladniki
        '
        Me.lstSkladniki.Location = New System.Drawing.Point(512, 24)
        Me.lstSkladniki.Name = "lstSkladniki"
        Me.lstSkladniki.Size = New System.Drawing.Size(288, 225)
        Me.lstSkladniki.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(104, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 24)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Funkcja:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Operator:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.Label2})
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 182)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(816, 24)
        Me.Panel3.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(80, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(728, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Kliknij dwukrotnie element który chesz dodać do definicji"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Wstaw:"
        '
        'frmSkladnikDefinicja
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdAnuluj
        Me.ClientSize = New System.Drawing.Size(816, 550)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel3, Me.Panel2, Me.Panel1, Me.txtDefinicja, Me.Label1})
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSkladnikDefinicja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Definicja składnika płacowego"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
