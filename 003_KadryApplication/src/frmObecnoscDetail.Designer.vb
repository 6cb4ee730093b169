<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObecnoscDetail
    Inherits KadryApplication.Controls.BaseFormFiltr

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkAutomatSet = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.dsOdpracowane = New Lanlerix.Controls.dsTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dsGodzinyRazem = New Lanlerix.Controls.dsTextBox
        Me.dsN3 = New Lanlerix.Controls.dsTextBox
        Me.dsN2 = New Lanlerix.Controls.dsTextBox
        Me.dsN1 = New Lanlerix.Controls.dsTextBox
        Me.dsN0 = New Lanlerix.Controls.dsTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblGodzinyNormalne = New System.Windows.Forms.Label
        Me.lblNadgodziny = New System.Windows.Forms.Label
        Me.lblGodzinyNocne = New System.Windows.Forms.Label
        Me.lblNadgodzinyNocne = New System.Windows.Forms.Label
        Me.lblGodzinyRazem = New System.Windows.Forms.Label
        Me.dsGodzinyNocne = New Lanlerix.Controls.dsTextBox
        Me.dsGodzin = New Lanlerix.Controls.dsTextBox
        Me.lstObecnoscTyp = New Lanlerix.Controls.dsComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkNieobecnosci = New System.Windows.Forms.CheckBox
        Me.chkUmowy = New System.Windows.Forms.CheckBox
        Me.chkWolne = New System.Windows.Forms.CheckBox
        Me.lstOkres = New Lanlerix.Controls.dsComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lstPrac = New Lanlerix.Controls.dsComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DsGrid1 = New Lanlerix.Controls.dsGrid
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(4, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(978, 627)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.chkAutomatSet)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.btnOK)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(970, 601)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Wprowadzenie obecności"
        '
        'chkAutomatSet
        '
        Me.chkAutomatSet.Location = New System.Drawing.Point(424, 52)
        Me.chkAutomatSet.Name = "chkAutomatSet"
        Me.chkAutomatSet.Size = New System.Drawing.Size(328, 16)
        Me.chkAutomatSet.TabIndex = 14
        Me.chkAutomatSet.Text = "Automatycznie aktualizuj kartoteki obecności pracowników"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.dsOdpracowane)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.dsGodzinyRazem)
        Me.Panel1.Controls.Add(Me.dsN3)
        Me.Panel1.Controls.Add(Me.dsN2)
        Me.Panel1.Controls.Add(Me.dsN1)
        Me.Panel1.Controls.Add(Me.dsN0)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblGodzinyNormalne)
        Me.Panel1.Controls.Add(Me.lblNadgodziny)
        Me.Panel1.Controls.Add(Me.lblGodzinyNocne)
        Me.Panel1.Controls.Add(Me.lblNadgodzinyNocne)
        Me.Panel1.Controls.Add(Me.lblGodzinyRazem)
        Me.Panel1.Controls.Add(Me.dsGodzinyNocne)
        Me.Panel1.Controls.Add(Me.dsGodzin)
        Me.Panel1.Controls.Add(Me.lstObecnoscTyp)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 280)
        Me.Panel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(144, 218)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Odpracowanie wyjść:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOdpracowane
        '
        Me.dsOdpracowane.AutoCompleteItems = Nothing
        Me.dsOdpracowane.BackColor = System.Drawing.Color.White
        Me.dsOdpracowane.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOdpracowane.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOdpracowane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOdpracowane.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOdpracowane.EditMode = True
        Me.dsOdpracowane.ErrorMessage = ""
        Me.dsOdpracowane.Location = New System.Drawing.Point(328, 218)
        Me.dsOdpracowane.Name = "dsOdpracowane"
        Me.dsOdpracowane.Size = New System.Drawing.Size(48, 20)
        Me.dsOdpracowane.TabIndex = 7
        Me.dsOdpracowane.Text = "0"
        Me.dsOdpracowane.Type = GetType(String)
        Me.dsOdpracowane.Value = "0"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(100, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 20)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "W tym:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGodzinyRazem
        '
        Me.dsGodzinyRazem.AutoCompleteItems = Nothing
        Me.dsGodzinyRazem.BackColor = System.Drawing.Color.White
        Me.dsGodzinyRazem.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGodzinyRazem.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGodzinyRazem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGodzinyRazem.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGodzinyRazem.EditMode = True
        Me.dsGodzinyRazem.ErrorMessage = ""
        Me.dsGodzinyRazem.Location = New System.Drawing.Point(312, 64)
        Me.dsGodzinyRazem.Name = "dsGodzinyRazem"
        Me.dsGodzinyRazem.Size = New System.Drawing.Size(48, 20)
        Me.dsGodzinyRazem.TabIndex = 1
        Me.dsGodzinyRazem.Text = "8"
        Me.dsGodzinyRazem.Type = GetType(String)
        Me.dsGodzinyRazem.Value = "8"
        '
        'dsN3
        '
        Me.dsN3.AutoCompleteItems = Nothing
        Me.dsN3.BackColor = System.Drawing.Color.White
        Me.dsN3.BorderColorActive = System.Drawing.Color.Blue
        Me.dsN3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsN3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsN3.EditMode = True
        Me.dsN3.ErrorMessage = ""
        Me.dsN3.Location = New System.Drawing.Point(328, 192)
        Me.dsN3.Name = "dsN3"
        Me.dsN3.Size = New System.Drawing.Size(48, 20)
        Me.dsN3.TabIndex = 6
        Me.dsN3.Text = "0"
        Me.dsN3.Type = GetType(String)
        Me.dsN3.Value = "0"
        '
        'dsN2
        '
        Me.dsN2.AutoCompleteItems = Nothing
        Me.dsN2.BackColor = System.Drawing.Color.White
        Me.dsN2.BorderColorActive = System.Drawing.Color.Blue
        Me.dsN2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsN2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsN2.EditMode = True
        Me.dsN2.ErrorMessage = ""
        Me.dsN2.Location = New System.Drawing.Point(328, 168)
        Me.dsN2.Name = "dsN2"
        Me.dsN2.Size = New System.Drawing.Size(48, 20)
        Me.dsN2.TabIndex = 5
        Me.dsN2.Text = "0"
        Me.dsN2.Type = GetType(String)
        Me.dsN2.Value = "0"
        '
        'dsN1
        '
        Me.dsN1.AutoCompleteItems = Nothing
        Me.dsN1.BackColor = System.Drawing.Color.White
        Me.dsN1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsN1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsN1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsN1.EditMode = True
        Me.dsN1.ErrorMessage = ""
        Me.dsN1.Location = New System.Drawing.Point(328, 144)
        Me.dsN1.Name = "dsN1"
        Me.dsN1.Size = New System.Drawing.Size(48, 20)
        Me.dsN1.TabIndex = 4
        Me.dsN1.Text = "0"
        Me.dsN1.Type = GetType(String)
        Me.dsN1.Value = "0"
        '
        'dsN0
        '
        Me.dsN0.AutoCompleteItems = Nothing
        Me.dsN0.BackColor = System.Drawing.Color.White
        Me.dsN0.BorderColorActive = System.Drawing.Color.Blue
        Me.dsN0.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsN0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsN0.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsN0.EditMode = True
        Me.dsN0.ErrorMessage = ""
        Me.dsN0.Location = New System.Drawing.Point(328, 120)
        Me.dsN0.Name = "dsN0"
        Me.dsN0.Size = New System.Drawing.Size(48, 20)
        Me.dsN0.TabIndex = 3
        Me.dsN0.Text = "0"
        Me.dsN0.Type = GetType(String)
        Me.dsN0.Value = "0"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(144, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 20)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Nadgodziny (0%):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(144, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 20)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Nadgodziny (200%)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGodzinyNormalne
        '
        Me.lblGodzinyNormalne.BackColor = System.Drawing.Color.Transparent
        Me.lblGodzinyNormalne.Location = New System.Drawing.Point(144, 96)
        Me.lblGodzinyNormalne.Name = "lblGodzinyNormalne"
        Me.lblGodzinyNormalne.Size = New System.Drawing.Size(152, 20)
        Me.lblGodzinyNormalne.TabIndex = 25
        Me.lblGodzinyNormalne.Text = "Godziny normatywne:"
        Me.lblGodzinyNormalne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNadgodziny
        '
        Me.lblNadgodziny.BackColor = System.Drawing.Color.Transparent
        Me.lblNadgodziny.Location = New System.Drawing.Point(144, 144)
        Me.lblNadgodziny.Name = "lblNadgodziny"
        Me.lblNadgodziny.Size = New System.Drawing.Size(152, 20)
        Me.lblNadgodziny.TabIndex = 26
        Me.lblNadgodziny.Text = "Nadgodziny (50%):"
        Me.lblNadgodziny.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGodzinyNocne
        '
        Me.lblGodzinyNocne.BackColor = System.Drawing.Color.Transparent
        Me.lblGodzinyNocne.Location = New System.Drawing.Point(100, 244)
        Me.lblGodzinyNocne.Name = "lblGodzinyNocne"
        Me.lblGodzinyNocne.Size = New System.Drawing.Size(120, 20)
        Me.lblGodzinyNocne.TabIndex = 27
        Me.lblGodzinyNocne.Text = "Godziny nocne:"
        Me.lblGodzinyNocne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNadgodzinyNocne
        '
        Me.lblNadgodzinyNocne.BackColor = System.Drawing.Color.Transparent
        Me.lblNadgodzinyNocne.Location = New System.Drawing.Point(144, 168)
        Me.lblNadgodzinyNocne.Name = "lblNadgodzinyNocne"
        Me.lblNadgodzinyNocne.Size = New System.Drawing.Size(152, 20)
        Me.lblNadgodzinyNocne.TabIndex = 28
        Me.lblNadgodzinyNocne.Text = "Nadgodziny (100%)"
        Me.lblNadgodzinyNocne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGodzinyRazem
        '
        Me.lblGodzinyRazem.BackColor = System.Drawing.Color.Transparent
        Me.lblGodzinyRazem.Location = New System.Drawing.Point(100, 64)
        Me.lblGodzinyRazem.Name = "lblGodzinyRazem"
        Me.lblGodzinyRazem.Size = New System.Drawing.Size(204, 20)
        Me.lblGodzinyRazem.TabIndex = 29
        Me.lblGodzinyRazem.Text = "Godziny przepracowane razem:"
        Me.lblGodzinyRazem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGodzinyNocne
        '
        Me.dsGodzinyNocne.AutoCompleteItems = Nothing
        Me.dsGodzinyNocne.BackColor = System.Drawing.Color.White
        Me.dsGodzinyNocne.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGodzinyNocne.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGodzinyNocne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGodzinyNocne.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGodzinyNocne.EditMode = True
        Me.dsGodzinyNocne.ErrorMessage = ""
        Me.dsGodzinyNocne.Location = New System.Drawing.Point(312, 244)
        Me.dsGodzinyNocne.Name = "dsGodzinyNocne"
        Me.dsGodzinyNocne.Size = New System.Drawing.Size(48, 20)
        Me.dsGodzinyNocne.TabIndex = 8
        Me.dsGodzinyNocne.Text = "0"
        Me.dsGodzinyNocne.Type = GetType(String)
        Me.dsGodzinyNocne.Value = "0"
        '
        'dsGodzin
        '
        Me.dsGodzin.AutoCompleteItems = Nothing
        Me.dsGodzin.BackColor = System.Drawing.Color.White
        Me.dsGodzin.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGodzin.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGodzin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGodzin.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGodzin.EditMode = True
        Me.dsGodzin.ErrorMessage = ""
        Me.dsGodzin.Location = New System.Drawing.Point(328, 96)
        Me.dsGodzin.Name = "dsGodzin"
        Me.dsGodzin.Size = New System.Drawing.Size(48, 20)
        Me.dsGodzin.TabIndex = 2
        Me.dsGodzin.Text = "8"
        Me.dsGodzin.Type = GetType(String)
        Me.dsGodzin.Value = "8"
        '
        'lstObecnoscTyp
        '
        Me.lstObecnoscTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstObecnoscTyp.ErrorMessage = ""
        Me.lstObecnoscTyp.Items.AddRange(New Object() {"Wg kalendarza - godziny normatywne", "W określonej liczbie godzin"})
        Me.lstObecnoscTyp.Location = New System.Drawing.Point(96, 32)
        Me.lstObecnoscTyp.Modified = False
        Me.lstObecnoscTyp.Name = "lstObecnoscTyp"
        Me.lstObecnoscTyp.Size = New System.Drawing.Size(280, 21)
        Me.lstObecnoscTyp.TabIndex = 0
        Me.lstObecnoscTyp.Type = GetType(String)
        Me.lstObecnoscTyp.Value = Nothing
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Rodzaj:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "W wymiarze:"
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnOK.Location = New System.Drawing.Point(424, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(232, 32)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "&Wprowadź obecność"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chkNieobecnosci)
        Me.Panel3.Controls.Add(Me.chkUmowy)
        Me.Panel3.Controls.Add(Me.chkWolne)
        Me.Panel3.Controls.Add(Me.lstOkres)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.ForeColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(8, 372)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 136)
        Me.Panel3.TabIndex = 2
        '
        'chkNieobecnosci
        '
        Me.chkNieobecnosci.Checked = True
        Me.chkNieobecnosci.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNieobecnosci.Enabled = False
        Me.chkNieobecnosci.Location = New System.Drawing.Point(96, 112)
        Me.chkNieobecnosci.Name = "chkNieobecnosci"
        Me.chkNieobecnosci.Size = New System.Drawing.Size(256, 16)
        Me.chkNieobecnosci.TabIndex = 12
        Me.chkNieobecnosci.Text = "Uwzględnij nieobecności"
        '
        'chkUmowy
        '
        Me.chkUmowy.Location = New System.Drawing.Point(96, 88)
        Me.chkUmowy.Name = "chkUmowy"
        Me.chkUmowy.Size = New System.Drawing.Size(256, 16)
        Me.chkUmowy.TabIndex = 11
        Me.chkUmowy.Text = "Uwzględnij umowy o pracę"
        '
        'chkWolne
        '
        Me.chkWolne.Checked = True
        Me.chkWolne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWolne.Location = New System.Drawing.Point(96, 64)
        Me.chkWolne.Name = "chkWolne"
        Me.chkWolne.Size = New System.Drawing.Size(256, 16)
        Me.chkWolne.TabIndex = 10
        Me.chkWolne.Text = "Uwzględnij dni wolne"
        '
        'lstOkres
        '
        Me.lstOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstOkres.ErrorMessage = ""
        Me.lstOkres.Items.AddRange(New Object() {"W miesiącu:", "W tygodniu:", "W ciągu 5dni:", "W dniu:"})
        Me.lstOkres.Location = New System.Drawing.Point(96, 32)
        Me.lstOkres.Modified = False
        Me.lstOkres.Name = "lstOkres"
        Me.lstOkres.Size = New System.Drawing.Size(280, 21)
        Me.lstOkres.TabIndex = 9
        Me.lstOkres.Type = GetType(String)
        Me.lstOkres.Value = Nothing
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "W okresie:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lstPrac)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(8, 294)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(400, 72)
        Me.Panel2.TabIndex = 1
        '
        'lstPrac
        '
        Me.lstPrac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPrac.ErrorMessage = ""
        Me.lstPrac.Items.AddRange(New Object() {"Wybrana grupa:", "Wybrany pracownik: "})
        Me.lstPrac.Location = New System.Drawing.Point(96, 32)
        Me.lstPrac.Modified = False
        Me.lstPrac.Name = "lstPrac"
        Me.lstPrac.Size = New System.Drawing.Size(280, 21)
        Me.lstPrac.TabIndex = 8
        Me.lstPrac.Type = GetType(String)
        Me.lstPrac.Value = Nothing
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(32, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Rodzaj:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Dla pracowników:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.DsGrid1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(970, 601)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Przeglądanie"
        '
        'DsGrid1
        '
        Me.DsGrid1.BackColor = System.Drawing.Color.White
        Me.DsGrid1.Background2Color = True
        Me.DsGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DsGrid1.FullRowSelect = True
        Me.DsGrid1.GridLines = True
        Me.DsGrid1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.DsGrid1.InfoLines = CType(0, Byte)
        Me.DsGrid1.InsertLine = Nothing
        Me.DsGrid1.InsertMode = False
        Me.DsGrid1.ItemImageList = Nothing
        Me.DsGrid1.Location = New System.Drawing.Point(0, 0)
        Me.DsGrid1.Name = "DsGrid1"
        Me.DsGrid1.NoRefresh = False
        Me.DsGrid1.SelectedItemColumnIndex = -1
        Me.DsGrid1.SelectedItemIndex = -1
        Me.DsGrid1.Size = New System.Drawing.Size(970, 601)
        Me.DsGrid1.SortedColumnIndex = -1
        Me.DsGrid1.SortOrder = System.Windows.Forms.SortOrder.None
        Me.DsGrid1.TabIndex = 0
        '
        'frmObecnoscDetail
        '
        Me.ClientSize = New System.Drawing.Size(986, 661)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmObecnoscDetail"
        Me.Padding = New System.Windows.Forms.Padding(4, 30, 4, 4)
        Me.Text = "Obecność - detale"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DsGrid1 As Lanlerix.Controls.dsGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstObecnoscTyp As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsGodzin As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsGodzinyNocne As Lanlerix.Controls.dsTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lstPrac As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstOkres As Lanlerix.Controls.dsComboBox
    Friend WithEvents chkWolne As System.Windows.Forms.CheckBox
    Friend WithEvents chkUmowy As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkNieobecnosci As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblGodzinyNormalne As System.Windows.Forms.Label
    Friend WithEvents lblNadgodziny As System.Windows.Forms.Label
    Friend WithEvents lblGodzinyNocne As System.Windows.Forms.Label
    Friend WithEvents lblNadgodzinyNocne As System.Windows.Forms.Label
    Friend WithEvents lblGodzinyRazem As System.Windows.Forms.Label
    Friend WithEvents dsN0 As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsN1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsN2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsN3 As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsGodzinyRazem As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dsOdpracowane As Lanlerix.Controls.dsTextBox
    Friend WithEvents chkAutomatSet As System.Windows.Forms.CheckBox
End Class
