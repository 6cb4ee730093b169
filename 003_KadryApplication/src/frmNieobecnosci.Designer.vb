<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNieobecnosci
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dstyp = New Lanlerix.Controls.dsComboBox
        Me.lbltyp = New System.Windows.Forms.Label
        Me.dsdata_od = New Lanlerix.Controls.dsTextBox
        Me.lbldata_od = New System.Windows.Forms.Label
        Me.dsdata_do = New Lanlerix.Controls.dsTextBox
        Me.lbldata_do = New System.Windows.Forms.Label
        Me.dsdninb = New Lanlerix.Controls.dsTextBox
        Me.lbldninb = New System.Windows.Forms.Label
        Me.dsdninbr = New Lanlerix.Controls.dsTextBox
        Me.lbldninbr = New System.Windows.Forms.Label
        Me.dsgodzinnbr = New Lanlerix.Controls.dsTextBox
        Me.lblgodzinnbr = New System.Windows.Forms.Label
        Me.dskodnieobecnosci = New Lanlerix.Controls.dsTextBox
        Me.lblkodnieobecnosci = New System.Windows.Forms.Label
        Me.dskodchoroby = New Lanlerix.Controls.dsTextBox
        Me.lblkodchoroby = New System.Windows.Forms.Label
        Me.dsplatna_rok = New Lanlerix.Controls.dsTextBox
        Me.lblplatna_rok = New System.Windows.Forms.Label
        Me.dsplatna_mies = New Lanlerix.Controls.dsTextBox
        Me.lblplatna_mies = New System.Windows.Forms.Label
        Me.dsrok_id = New Lanlerix.Controls.dsTextBox
        Me.lblrok_id = New System.Windows.Forms.Label
        Me.dsmies_id = New Lanlerix.Controls.dsTextBox
        Me.lblmies_id = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dstyp
        '
        Me.dstyp.DbFieldName = "typ"
        Me.dstyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dstyp.EditMode = False
        Me.dstyp.ErrorMessage = ""
        Me.dstyp.Location = New System.Drawing.Point(136, 10)
        Me.dstyp.Name = "dstyp"
        Me.dstyp.Size = New System.Drawing.Size(300, 21)
        Me.dstyp.TabIndex = 1
        Me.dstyp.Type = GetType(Integer)
        '
        'lbltyp
        '
        Me.lbltyp.BackColor = System.Drawing.Color.Transparent
        Me.lbltyp.Location = New System.Drawing.Point(16, 10)
        Me.lbltyp.Name = "lbltyp"
        Me.lbltyp.Size = New System.Drawing.Size(116, 20)
        Me.lbltyp.TabIndex = 2
        Me.lbltyp.Text = "Rodzaj nieobecności:"
        Me.lbltyp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdata_od
        '
        Me.dsdata_od.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdata_od.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdata_od.DbFieldName = "data_od"
        Me.dsdata_od.ErrorMessage = "To pole jest wymagane!"
        Me.dsdata_od.Location = New System.Drawing.Point(136, 40)
        Me.dsdata_od.MaxLength = 10
        Me.dsdata_od.Name = "dsdata_od"
        Me.dsdata_od.Required = True
        Me.dsdata_od.Size = New System.Drawing.Size(110, 20)
        Me.dsdata_od.TabIndex = 3
        Me.dsdata_od.Type = GetType(Date)
        '
        'lbldata_od
        '
        Me.lbldata_od.BackColor = System.Drawing.Color.Transparent
        Me.lbldata_od.Location = New System.Drawing.Point(16, 40)
        Me.lbldata_od.Name = "lbldata_od"
        Me.lbldata_od.Size = New System.Drawing.Size(116, 20)
        Me.lbldata_od.TabIndex = 4
        Me.lbldata_od.Text = "Od dnia:"
        Me.lbldata_od.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdata_do
        '
        Me.dsdata_do.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdata_do.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdata_do.DbFieldName = "data_do"
        Me.dsdata_do.ErrorMessage = "To pole jest wymagane!"
        Me.dsdata_do.Location = New System.Drawing.Point(380, 40)
        Me.dsdata_do.MaxLength = 10
        Me.dsdata_do.Name = "dsdata_do"
        Me.dsdata_do.Required = True
        Me.dsdata_do.Size = New System.Drawing.Size(110, 20)
        Me.dsdata_do.TabIndex = 5
        Me.dsdata_do.Type = GetType(Date)
        '
        'lbldata_do
        '
        Me.lbldata_do.BackColor = System.Drawing.Color.Transparent
        Me.lbldata_do.Location = New System.Drawing.Point(260, 40)
        Me.lbldata_do.Name = "lbldata_do"
        Me.lbldata_do.Size = New System.Drawing.Size(116, 20)
        Me.lbldata_do.TabIndex = 6
        Me.lbldata_do.Text = "Do dnia:"
        Me.lbldata_do.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdninb
        '
        Me.dsdninb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdninb.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdninb.DbFieldName = "dninb"
        Me.dsdninb.ErrorMessage = ""
        Me.dsdninb.Location = New System.Drawing.Point(136, 70)
        Me.dsdninb.Name = "dsdninb"
        Me.dsdninb.Size = New System.Drawing.Size(60, 20)
        Me.dsdninb.TabIndex = 7
        Me.dsdninb.Type = GetType(Integer)
        '
        'lbldninb
        '
        Me.lbldninb.BackColor = System.Drawing.Color.Transparent
        Me.lbldninb.Location = New System.Drawing.Point(16, 70)
        Me.lbldninb.Name = "lbldninb"
        Me.lbldninb.Size = New System.Drawing.Size(116, 20)
        Me.lbldninb.TabIndex = 8
        Me.lbldninb.Text = "Dni kalendarzowych:"
        Me.lbldninb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdninbr
        '
        Me.dsdninbr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdninbr.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdninbr.DbFieldName = "dninbr"
        Me.dsdninbr.ErrorMessage = ""
        Me.dsdninbr.Location = New System.Drawing.Point(380, 70)
        Me.dsdninbr.Name = "dsdninbr"
        Me.dsdninbr.Size = New System.Drawing.Size(60, 20)
        Me.dsdninbr.TabIndex = 9
        Me.dsdninbr.Type = GetType(Integer)
        '
        'lbldninbr
        '
        Me.lbldninbr.BackColor = System.Drawing.Color.Transparent
        Me.lbldninbr.Location = New System.Drawing.Point(260, 70)
        Me.lbldninbr.Name = "lbldninbr"
        Me.lbldninbr.Size = New System.Drawing.Size(116, 20)
        Me.lbldninbr.TabIndex = 10
        Me.lbldninbr.Text = "Dni roboczych:"
        Me.lbldninbr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsgodzinnbr
        '
        Me.dsgodzinnbr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsgodzinnbr.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsgodzinnbr.DbFieldName = "godzinnbr"
        Me.dsgodzinnbr.ErrorMessage = ""
        Me.dsgodzinnbr.Location = New System.Drawing.Point(620, 70)
        Me.dsgodzinnbr.Name = "dsgodzinnbr"
        Me.dsgodzinnbr.Size = New System.Drawing.Size(60, 20)
        Me.dsgodzinnbr.TabIndex = 11
        Me.dsgodzinnbr.Type = GetType(Decimal)
        '
        'lblgodzinnbr
        '
        Me.lblgodzinnbr.BackColor = System.Drawing.Color.Transparent
        Me.lblgodzinnbr.Location = New System.Drawing.Point(500, 70)
        Me.lblgodzinnbr.Name = "lblgodzinnbr"
        Me.lblgodzinnbr.Size = New System.Drawing.Size(116, 20)
        Me.lblgodzinnbr.TabIndex = 12
        Me.lblgodzinnbr.Text = "Godzin:"
        Me.lblgodzinnbr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dskodnieobecnosci
        '
        Me.dskodnieobecnosci.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskodnieobecnosci.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dskodnieobecnosci.DbFieldName = "kodnieobecnosci"
        Me.dskodnieobecnosci.ErrorMessage = ""
        Me.dskodnieobecnosci.Location = New System.Drawing.Point(136, 100)
        Me.dskodnieobecnosci.MaxLength = 10
        Me.dskodnieobecnosci.Name = "dskodnieobecnosci"
        Me.dskodnieobecnosci.Size = New System.Drawing.Size(60, 20)
        Me.dskodnieobecnosci.TabIndex = 13
        Me.dskodnieobecnosci.Type = GetType(String)
        '
        'lblkodnieobecnosci
        '
        Me.lblkodnieobecnosci.BackColor = System.Drawing.Color.Transparent
        Me.lblkodnieobecnosci.Location = New System.Drawing.Point(16, 100)
        Me.lblkodnieobecnosci.Name = "lblkodnieobecnosci"
        Me.lblkodnieobecnosci.Size = New System.Drawing.Size(116, 20)
        Me.lblkodnieobecnosci.TabIndex = 14
        Me.lblkodnieobecnosci.Text = "Kod (ZUS):"
        Me.lblkodnieobecnosci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dskodchoroby
        '
        Me.dskodchoroby.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskodchoroby.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dskodchoroby.DbFieldName = "kodchoroby"
        Me.dskodchoroby.ErrorMessage = ""
        Me.dskodchoroby.Location = New System.Drawing.Point(380, 100)
        Me.dskodchoroby.MaxLength = 10
        Me.dskodchoroby.Name = "dskodchoroby"
        Me.dskodchoroby.Size = New System.Drawing.Size(60, 20)
        Me.dskodchoroby.TabIndex = 15
        Me.dskodchoroby.Type = GetType(String)
        '
        'lblkodchoroby
        '
        Me.lblkodchoroby.BackColor = System.Drawing.Color.Transparent
        Me.lblkodchoroby.Location = New System.Drawing.Point(260, 100)
        Me.lblkodchoroby.Name = "lblkodchoroby"
        Me.lblkodchoroby.Size = New System.Drawing.Size(116, 20)
        Me.lblkodchoroby.TabIndex = 16
        Me.lblkodchoroby.Text = "Kod choroby:"
        Me.lblkodchoroby.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsplatna_rok
        '
        Me.dsplatna_rok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsplatna_rok.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsplatna_rok.DbFieldName = "platna_rok"
        Me.dsplatna_rok.ErrorMessage = ""
        Me.dsplatna_rok.Location = New System.Drawing.Point(136, 130)
        Me.dsplatna_rok.Name = "dsplatna_rok"
        Me.dsplatna_rok.Size = New System.Drawing.Size(60, 20)
        Me.dsplatna_rok.TabIndex = 17
        Me.dsplatna_rok.Type = GetType(Integer)
        '
        'lblplatna_rok
        '
        Me.lblplatna_rok.BackColor = System.Drawing.Color.Transparent
        Me.lblplatna_rok.Location = New System.Drawing.Point(16, 130)
        Me.lblplatna_rok.Name = "lblplatna_rok"
        Me.lblplatna_rok.Size = New System.Drawing.Size(116, 20)
        Me.lblplatna_rok.TabIndex = 18
        Me.lblplatna_rok.Text = "Płatna w roku:"
        Me.lblplatna_rok.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsplatna_mies
        '
        Me.dsplatna_mies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsplatna_mies.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsplatna_mies.DbFieldName = "platna_mies"
        Me.dsplatna_mies.ErrorMessage = ""
        Me.dsplatna_mies.Location = New System.Drawing.Point(380, 130)
        Me.dsplatna_mies.Name = "dsplatna_mies"
        Me.dsplatna_mies.Size = New System.Drawing.Size(60, 20)
        Me.dsplatna_mies.TabIndex = 19
        Me.dsplatna_mies.Type = GetType(Integer)
        '
        'lblplatna_mies
        '
        Me.lblplatna_mies.BackColor = System.Drawing.Color.Transparent
        Me.lblplatna_mies.Location = New System.Drawing.Point(260, 130)
        Me.lblplatna_mies.Name = "lblplatna_mies"
        Me.lblplatna_mies.Size = New System.Drawing.Size(116, 20)
        Me.lblplatna_mies.TabIndex = 20
        Me.lblplatna_mies.Text = "Płatna w miesiącu:"
        Me.lblplatna_mies.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrok_id
        '
        Me.dsrok_id.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrok_id.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsrok_id.DbFieldName = "rok_id"
        Me.dsrok_id.ErrorMessage = ""
        Me.dsrok_id.Location = New System.Drawing.Point(136, 160)
        Me.dsrok_id.Name = "dsrok_id"
        Me.dsrok_id.Size = New System.Drawing.Size(60, 20)
        Me.dsrok_id.TabIndex = 21
        Me.dsrok_id.Type = GetType(Integer)
        '
        'lblrok_id
        '
        Me.lblrok_id.BackColor = System.Drawing.Color.Transparent
        Me.lblrok_id.Location = New System.Drawing.Point(16, 160)
        Me.lblrok_id.Name = "lblrok_id"
        Me.lblrok_id.Size = New System.Drawing.Size(116, 20)
        Me.lblrok_id.TabIndex = 22
        Me.lblrok_id.Text = "Rok:"
        Me.lblrok_id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsmies_id
        '
        Me.dsmies_id.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsmies_id.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsmies_id.DbFieldName = "mies_id"
        Me.dsmies_id.ErrorMessage = ""
        Me.dsmies_id.Location = New System.Drawing.Point(380, 160)
        Me.dsmies_id.Name = "dsmies_id"
        Me.dsmies_id.Size = New System.Drawing.Size(60, 20)
        Me.dsmies_id.TabIndex = 23
        Me.dsmies_id.Type = GetType(Integer)
        '
        'lblmies_id
        '
        Me.lblmies_id.BackColor = System.Drawing.Color.Transparent
        Me.lblmies_id.Location = New System.Drawing.Point(260, 160)
        Me.lblmies_id.Name = "lblmies_id"
        Me.lblmies_id.Size = New System.Drawing.Size(116, 20)
        Me.lblmies_id.TabIndex = 24
        Me.lblmies_id.Text = "Miesiąc:"
        Me.lblmies_id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1})
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 330)
        Me.TabControl1.TabIndex = 25
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dstyp, Me.lbltyp, Me.dsdata_od, Me.lbldata_od, Me.dsdata_do, Me.lbldata_do, Me.dsdninb, Me.lbldninb, Me.dsdninbr, Me.lbldninbr, Me.dsgodzinnbr, Me.lblgodzinnbr, Me.dskodnieobecnosci, Me.lblkodnieobecnosci, Me.dskodchoroby, Me.lblkodchoroby, Me.dsplatna_rok, Me.lblplatna_rok, Me.dsplatna_mies, Me.lblplatna_mies, Me.dsrok_id, Me.lblrok_id, Me.dsmies_id, Me.lblmies_id})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nieobecność"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        '
        'frmNieobecnosci
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(834, 480)
        Me.DockPadding.Top = 33
        Me.Name = "frmNieobecnosci"
        Me.Text = "Nieobecności"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dstyp As Lanlerix.Controls.dsComboBox
    Friend WithEvents lbltyp As System.Windows.Forms.Label
    Friend WithEvents dsdata_od As Lanlerix.Controls.dsTextBox
    Friend WithEvents lbldata_od As System.Windows.Forms.Label
    Friend WithEvents dsdata_do As Lanlerix.Controls.dsTextBox
    Friend WithEvents lbldata_do As System.Windows.Forms.Label
    Friend WithEvents dsdninb As Lanlerix.Controls.dsTextBox
    Friend WithEvents lbldninb As System.Windows.Forms.Label
    Friend WithEvents dsdninbr As Lanlerix.Controls.dsTextBox
    Friend WithEvents lbldninbr As System.Windows.Forms.Label
    Friend WithEvents dsgodzinnbr As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblgodzinnbr As System.Windows.Forms.Label
    Friend WithEvents dskodnieobecnosci As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblkodnieobecnosci As System.Windows.Forms.Label
    Friend WithEvents dskodchoroby As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblkodchoroby As System.Windows.Forms.Label
    Friend WithEvents dsplatna_rok As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblplatna_rok As System.Windows.Forms.Label
    Friend WithEvents dsplatna_mies As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblplatna_mies As System.Windows.Forms.Label
    Friend WithEvents dsrok_id As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblrok_id As System.Windows.Forms.Label
    Friend WithEvents dsmies_id As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblmies_id As System.Windows.Forms.Label
End Class
