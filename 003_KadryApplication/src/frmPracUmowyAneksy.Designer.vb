<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracUmowyAneksy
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
        Me.dsDATAUMOWY = New Lanlerix.Controls.dsTextBox
        Me.dsDATAZATRUDnienia = New Lanlerix.Controls.dsTextBox
        Me.lblDATAZATRUDnienia = New System.Windows.Forms.Label
        Me.dsrodzajpracy = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblrodzajpracy = New System.Windows.Forms.Label
        Me.dsmiejscepracy = New Lanlerix.Controls.dsComboBox
        Me.lblmiejscepracy = New System.Windows.Forms.Label
        Me.dswymiaretatu = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblwymiaretatu = New System.Windows.Forms.Label
        Me.lblWynagrodzenie = New System.Windows.Forms.Label
        Me.lblinnewarunki = New System.Windows.Forms.Label
        Me.lblgodzindododatku = New System.Windows.Forms.Label
        Me.lblpostanowienia = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dsWynagrodzenie = New KadryApplication.Controls.DsTextBoxDictionary
        Me.dsinnewarunki = New KadryApplication.Controls.DsTextBoxDictionary
        Me.dspostanowienia = New KadryApplication.Controls.DsTextBoxDictionary
        Me.dsgodzindododatku = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstUmowy = New System.Windows.Forms.ListBox
        Me.cmdUmowaShow = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsDATAUMOWY
        '
        Me.dsDATAUMOWY.AutoCompleteItems = Nothing
        Me.dsDATAUMOWY.BackColor = System.Drawing.Color.White
        Me.dsDATAUMOWY.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAUMOWY.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAUMOWY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAUMOWY.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAUMOWY.DbFieldName = "DATAUMOWY"
        Me.dsDATAUMOWY.ErrorMessage = "To pole jest wymagane!"
        Me.dsDATAUMOWY.Location = New System.Drawing.Point(136, 10)
        Me.dsDATAUMOWY.MaxLength = 10
        Me.dsDATAUMOWY.Name = "dsDATAUMOWY"
        Me.dsDATAUMOWY.ReadOnly = True
        Me.dsDATAUMOWY.Required = True
        Me.dsDATAUMOWY.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAUMOWY.TabIndex = 1
        Me.dsDATAUMOWY.Text = ""
        Me.dsDATAUMOWY.Type = GetType(Date)
        '
        'dsDATAZATRUDnienia
        '
        Me.dsDATAZATRUDnienia.AutoCompleteItems = Nothing
        Me.dsDATAZATRUDnienia.BackColor = System.Drawing.Color.White
        Me.dsDATAZATRUDnienia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAZATRUDnienia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAZATRUDnienia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAZATRUDnienia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAZATRUDnienia.DbFieldName = "DATAZATRUDnienia"
        Me.dsDATAZATRUDnienia.ErrorMessage = ""
        Me.dsDATAZATRUDnienia.Location = New System.Drawing.Point(136, 40)
        Me.dsDATAZATRUDnienia.MaxLength = 10
        Me.dsDATAZATRUDnienia.Name = "dsDATAZATRUDnienia"
        Me.dsDATAZATRUDnienia.ReadOnly = True
        Me.dsDATAZATRUDnienia.Required = True
        Me.dsDATAZATRUDnienia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAZATRUDnienia.TabIndex = 2
        Me.dsDATAZATRUDnienia.Text = ""
        Me.dsDATAZATRUDnienia.Type = GetType(Date)
        '
        'lblDATAZATRUDnienia
        '
        Me.lblDATAZATRUDnienia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAZATRUDnienia.Location = New System.Drawing.Point(32, 40)
        Me.lblDATAZATRUDnienia.Name = "lblDATAZATRUDnienia"
        Me.lblDATAZATRUDnienia.Size = New System.Drawing.Size(94, 16)
        Me.lblDATAZATRUDnienia.TabIndex = 3
        Me.lblDATAZATRUDnienia.Text = "Obowiązuje od:"
        Me.lblDATAZATRUDnienia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrodzajpracy
        '
        Me.dsrodzajpracy.AutoCompleteItems = Nothing
        Me.dsrodzajpracy.BackColor = System.Drawing.Color.White
        Me.dsrodzajpracy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrodzajpracy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsrodzajpracy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrodzajpracy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsrodzajpracy.DbDictionaryName = "pracownicyumowy"
        Me.dsrodzajpracy.DbFieldName = "rodzajpracy"
        Me.dsrodzajpracy.ErrorMessage = ""
        Me.dsrodzajpracy.Location = New System.Drawing.Point(136, 112)
        Me.dsrodzajpracy.MaxLength = 100
        Me.dsrodzajpracy.Name = "dsrodzajpracy"
        Me.dsrodzajpracy.ReadOnly = True
        Me.dsrodzajpracy.Size = New System.Drawing.Size(624, 20)
        Me.dsrodzajpracy.TabIndex = 7
        Me.dsrodzajpracy.Text = ""
        Me.dsrodzajpracy.Type = GetType(String)
        '
        'lblrodzajpracy
        '
        Me.lblrodzajpracy.BackColor = System.Drawing.Color.Transparent
        Me.lblrodzajpracy.Location = New System.Drawing.Point(32, 112)
        Me.lblrodzajpracy.Name = "lblrodzajpracy"
        Me.lblrodzajpracy.Size = New System.Drawing.Size(94, 20)
        Me.lblrodzajpracy.TabIndex = 8
        Me.lblrodzajpracy.Text = "Rodzaj pracy:"
        Me.lblrodzajpracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsmiejscepracy
        '
        Me.dsmiejscepracy.BackColor = System.Drawing.Color.White
        Me.dsmiejscepracy.DbFieldName = "miejscepracy"
        Me.dsmiejscepracy.EditMode = False
        Me.dsmiejscepracy.ErrorMessage = ""
        Me.dsmiejscepracy.Location = New System.Drawing.Point(136, 144)
        Me.dsmiejscepracy.MaxLength = 100
        Me.dsmiejscepracy.Modified = False
        Me.dsmiejscepracy.Name = "dsmiejscepracy"
        Me.dsmiejscepracy.Size = New System.Drawing.Size(624, 21)
        Me.dsmiejscepracy.TabIndex = 8
        Me.dsmiejscepracy.Type = GetType(String)
        Me.dsmiejscepracy.Value = Nothing
        '
        'lblmiejscepracy
        '
        Me.lblmiejscepracy.BackColor = System.Drawing.Color.Transparent
        Me.lblmiejscepracy.Location = New System.Drawing.Point(32, 144)
        Me.lblmiejscepracy.Name = "lblmiejscepracy"
        Me.lblmiejscepracy.Size = New System.Drawing.Size(94, 20)
        Me.lblmiejscepracy.TabIndex = 9
        Me.lblmiejscepracy.Text = "Miejsce pracy:"
        Me.lblmiejscepracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswymiaretatu
        '
        Me.dswymiaretatu.AutoCompleteItems = Nothing
        Me.dswymiaretatu.BackColor = System.Drawing.Color.White
        Me.dswymiaretatu.BorderColorActive = System.Drawing.Color.Blue
        Me.dswymiaretatu.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswymiaretatu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswymiaretatu.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dswymiaretatu.DbDictionaryName = "pracownicyumowy"
        Me.dswymiaretatu.DbFieldName = "wymiaretatu"
        Me.dswymiaretatu.ErrorMessage = ""
        Me.dswymiaretatu.Location = New System.Drawing.Point(136, 176)
        Me.dswymiaretatu.MaxLength = 100
        Me.dswymiaretatu.Name = "dswymiaretatu"
        Me.dswymiaretatu.ReadOnly = True
        Me.dswymiaretatu.Size = New System.Drawing.Size(328, 20)
        Me.dswymiaretatu.TabIndex = 9
        Me.dswymiaretatu.Text = ""
        Me.dswymiaretatu.Type = GetType(String)
        '
        'lblwymiaretatu
        '
        Me.lblwymiaretatu.BackColor = System.Drawing.Color.Transparent
        Me.lblwymiaretatu.Location = New System.Drawing.Point(32, 176)
        Me.lblwymiaretatu.Name = "lblwymiaretatu"
        Me.lblwymiaretatu.Size = New System.Drawing.Size(94, 20)
        Me.lblwymiaretatu.TabIndex = 10
        Me.lblwymiaretatu.Text = "Wymiar etatu:"
        Me.lblwymiaretatu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWynagrodzenie
        '
        Me.lblWynagrodzenie.BackColor = System.Drawing.Color.Transparent
        Me.lblWynagrodzenie.Location = New System.Drawing.Point(16, 8)
        Me.lblWynagrodzenie.Name = "lblWynagrodzenie"
        Me.lblWynagrodzenie.Size = New System.Drawing.Size(104, 20)
        Me.lblWynagrodzenie.TabIndex = 11
        Me.lblWynagrodzenie.Text = "Wynagrodzenie:"
        Me.lblWynagrodzenie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblinnewarunki
        '
        Me.lblinnewarunki.BackColor = System.Drawing.Color.Transparent
        Me.lblinnewarunki.Location = New System.Drawing.Point(16, 88)
        Me.lblinnewarunki.Name = "lblinnewarunki"
        Me.lblinnewarunki.Size = New System.Drawing.Size(104, 20)
        Me.lblinnewarunki.TabIndex = 12
        Me.lblinnewarunki.Text = "Inne warunki:"
        Me.lblinnewarunki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblgodzindododatku
        '
        Me.lblgodzindododatku.BackColor = System.Drawing.Color.Transparent
        Me.lblgodzindododatku.Location = New System.Drawing.Point(16, 168)
        Me.lblgodzindododatku.Name = "lblgodzindododatku"
        Me.lblgodzindododatku.Size = New System.Drawing.Size(104, 20)
        Me.lblgodzindododatku.TabIndex = 13
        Me.lblgodzindododatku.Text = "Godzin dodatku:"
        Me.lblgodzindododatku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblpostanowienia
        '
        Me.lblpostanowienia.BackColor = System.Drawing.Color.Transparent
        Me.lblpostanowienia.Location = New System.Drawing.Point(16, 200)
        Me.lblpostanowienia.Name = "lblpostanowienia"
        Me.lblpostanowienia.Size = New System.Drawing.Size(104, 32)
        Me.lblpostanowienia.TabIndex = 14
        Me.lblpostanowienia.Text = "Postanowienia szczegółowe:"
        Me.lblpostanowienia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpostanowienia.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2})
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 304)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.Label6, Me.Label5, Me.Label2, Me.dsDATAUMOWY, Me.dsDATAZATRUDnienia, Me.lblDATAZATRUDnienia, Me.dsrodzajpracy, Me.lblrodzajpracy, Me.dsmiejscepracy, Me.lblmiejscepracy, Me.dswymiaretatu, Me.lblwymiaretatu})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 278)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane podstawowe"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(136, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(232, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Tylko warunki które ulegają zmianie."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Nowe warunki umowy:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(256, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Nowe warunki obowiązują od:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(32, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Data dokumentu:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblgodzindododatku, Me.lblpostanowienia, Me.lblinnewarunki, Me.lblWynagrodzenie, Me.dsWynagrodzenie, Me.dsinnewarunki, Me.dspostanowienia, Me.dsgodzindododatku})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 278)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dane szczegółowe"
        '
        'dsWynagrodzenie
        '
        Me.dsWynagrodzenie.AutoCompleteItems = Nothing
        Me.dsWynagrodzenie.BackColor = System.Drawing.Color.White
        Me.dsWynagrodzenie.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWynagrodzenie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWynagrodzenie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWynagrodzenie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsWynagrodzenie.DbDictionaryName = "pracownicyumowy"
        Me.dsWynagrodzenie.DbFieldName = "Wynagrodzenie"
        Me.dsWynagrodzenie.ErrorMessage = ""
        Me.dsWynagrodzenie.Location = New System.Drawing.Point(130, 8)
        Me.dsWynagrodzenie.MaxLength = 3000
        Me.dsWynagrodzenie.Multiline = True
        Me.dsWynagrodzenie.Name = "dsWynagrodzenie"
        Me.dsWynagrodzenie.ReadOnly = True
        Me.dsWynagrodzenie.Size = New System.Drawing.Size(630, 72)
        Me.dsWynagrodzenie.TabIndex = 1
        Me.dsWynagrodzenie.Text = ""
        Me.dsWynagrodzenie.Type = GetType(String)
        '
        'dsinnewarunki
        '
        Me.dsinnewarunki.AutoCompleteItems = Nothing
        Me.dsinnewarunki.BackColor = System.Drawing.Color.White
        Me.dsinnewarunki.BorderColorActive = System.Drawing.Color.Blue
        Me.dsinnewarunki.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsinnewarunki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsinnewarunki.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsinnewarunki.DbDictionaryName = "pracownicyumowy"
        Me.dsinnewarunki.DbFieldName = "innewarunki"
        Me.dsinnewarunki.ErrorMessage = ""
        Me.dsinnewarunki.Location = New System.Drawing.Point(130, 88)
        Me.dsinnewarunki.MaxLength = 500
        Me.dsinnewarunki.Multiline = True
        Me.dsinnewarunki.Name = "dsinnewarunki"
        Me.dsinnewarunki.ReadOnly = True
        Me.dsinnewarunki.Size = New System.Drawing.Size(630, 72)
        Me.dsinnewarunki.TabIndex = 2
        Me.dsinnewarunki.Text = ""
        Me.dsinnewarunki.Type = GetType(String)
        '
        'dspostanowienia
        '
        Me.dspostanowienia.AutoCompleteItems = Nothing
        Me.dspostanowienia.BackColor = System.Drawing.Color.White
        Me.dspostanowienia.BorderColorActive = System.Drawing.Color.Blue
        Me.dspostanowienia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dspostanowienia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dspostanowienia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dspostanowienia.DbDictionaryName = "pracownicyumowy"
        Me.dspostanowienia.DbFieldName = "postanowienia"
        Me.dspostanowienia.ErrorMessage = ""
        Me.dspostanowienia.Location = New System.Drawing.Point(130, 200)
        Me.dspostanowienia.MaxLength = 500
        Me.dspostanowienia.Multiline = True
        Me.dspostanowienia.Name = "dspostanowienia"
        Me.dspostanowienia.ReadOnly = True
        Me.dspostanowienia.Size = New System.Drawing.Size(630, 72)
        Me.dspostanowienia.TabIndex = 4
        Me.dspostanowienia.Text = ""
        Me.dspostanowienia.Type = GetType(String)
        Me.dspostanowienia.Visible = False
        '
        'dsgodzindododatku
        '
        Me.dsgodzindododatku.AutoCompleteItems = Nothing
        Me.dsgodzindododatku.BackColor = System.Drawing.Color.White
        Me.dsgodzindododatku.BorderColorActive = System.Drawing.Color.Blue
        Me.dsgodzindododatku.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsgodzindododatku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsgodzindododatku.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsgodzindododatku.DbDictionaryName = "pracownicyumowy"
        Me.dsgodzindododatku.DbFieldName = "godzindododatku"
        Me.dsgodzindododatku.ErrorMessage = ""
        Me.dsgodzindododatku.Location = New System.Drawing.Point(130, 168)
        Me.dsgodzindododatku.MaxLength = 100
        Me.dsgodzindododatku.Name = "dsgodzindododatku"
        Me.dsgodzindododatku.ReadOnly = True
        Me.dsgodzindododatku.Size = New System.Drawing.Size(630, 20)
        Me.dsgodzindododatku.TabIndex = 3
        Me.dsgodzindododatku.Text = ""
        Me.dsgodzindododatku.Type = GetType(String)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(488, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Do umowy (z dnia):"
        '
        'lstUmowy
        '
        Me.lstUmowy.Location = New System.Drawing.Point(488, 56)
        Me.lstUmowy.Name = "lstUmowy"
        Me.lstUmowy.Size = New System.Drawing.Size(200, 108)
        Me.lstUmowy.TabIndex = 16
        '
        'cmdUmowaShow
        '
        Me.cmdUmowaShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUmowaShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdUmowaShow.Location = New System.Drawing.Point(545, 2)
        Me.cmdUmowaShow.Name = "cmdUmowaShow"
        Me.cmdUmowaShow.Size = New System.Drawing.Size(232, 24)
        Me.cmdUmowaShow.TabIndex = 17
        Me.cmdUmowaShow.Text = "Pokaż dotychczasowe warunki umowy"
        Me.cmdUmowaShow.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdUmowaShow, Me.TabControl1})
        '
        'frmPracUmowyAneksy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(834, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstUmowy, Me.Label1})
        Me.DockPadding.Top = 33
        Me.Name = "frmPracUmowyAneksy"
        Me.Text = "Umowy o pracę - aneksy"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dsDATAUMOWY As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsDATAZATRUDnienia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAZATRUDnienia As System.Windows.Forms.Label
    Friend WithEvents dsrodzajpracy As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrodzajpracy As System.Windows.Forms.Label
    Friend WithEvents dsmiejscepracy As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblmiejscepracy As System.Windows.Forms.Label
    Friend WithEvents dswymiaretatu As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblwymiaretatu As System.Windows.Forms.Label
    Friend WithEvents dsWynagrodzenie As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblWynagrodzenie As System.Windows.Forms.Label
    Friend WithEvents dsinnewarunki As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblinnewarunki As System.Windows.Forms.Label
    Friend WithEvents dsgodzindododatku As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblgodzindododatku As System.Windows.Forms.Label
    Friend WithEvents dspostanowienia As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblpostanowienia As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstUmowy As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdUmowaShow As System.Windows.Forms.Button
End Class
