<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPlaceDefListy
    Inherits Controls.BaseFormFiltr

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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstListy As System.Windows.Forms.ListBox
    Friend WithEvents lstKolumny As System.Windows.Forms.ListBox
    Friend WithEvents lstSkladniki As System.Windows.Forms.ListBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dsColumn As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsOrientacja As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsWierszy As Lanlerix.Controls.dsComboBox
    Friend WithEvents XPanelCommand1 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNazwaKolumny As System.Windows.Forms.TextBox
    Friend WithEvents dsNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents XPanelCommand2 As Lanlerix.Controls.XPanelCommand

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lstListy = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.XPanelCommand2 = New Lanlerix.Controls.XPanelCommand
        Me.dsNazwa = New Lanlerix.Controls.dsTextBox
        Me.dsWierszy = New Lanlerix.Controls.dsComboBox
        Me.dsOrientacja = New Lanlerix.Controls.dsComboBox
        Me.dsColumn = New Lanlerix.Controls.dsComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtNazwaKolumny = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lstSkladniki = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstKolumny = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.XPanelCommand1 = New Lanlerix.Controls.XPanelCommand
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstListy
        '
        Me.lstListy.Location = New System.Drawing.Point(4, 20)
        Me.lstListy.Name = "lstListy"
        Me.lstListy.Size = New System.Drawing.Size(208, 212)
        Me.lstListy.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Dostępne wzory:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.lstListy})
        Me.Panel1.Location = New System.Drawing.Point(4, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 438)
        Me.Panel1.TabIndex = 3
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage2, Me.TabPage1})
        Me.TabControl1.Location = New System.Drawing.Point(224, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(656, 438)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.XPanelCommand2, Me.dsNazwa, Me.dsWierszy, Me.dsOrientacja, Me.dsColumn, Me.Label7, Me.Label6, Me.Label5, Me.Label4})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(648, 412)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Definicja listy/karty"
        '
        'XPanelCommand2
        '
        Me.XPanelCommand2.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand2.CanToggle = False
        Me.XPanelCommand2.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand2.CaptionLeftColor = System.Drawing.Color.FromArgb(198, 210, 248)
        Me.XPanelCommand2.CaptionRightColor = System.Drawing.Color.FromArgb(198, 210, 248)
        Me.XPanelCommand2.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand2.CaptionText = "Wzory list płac/kart wynagrodzeń"
        Me.XPanelCommand2.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand2.CurrentIndex = 0
        Me.XPanelCommand2.DockPadding.Top = 25
        Me.XPanelCommand2.ExpandAtLoad = True
        Me.XPanelCommand2.Location = New System.Drawing.Point(360, 20)
        Me.XPanelCommand2.Name = "XPanelCommand2"
        Me.XPanelCommand2.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand2.PaneOutlineColor = System.Drawing.Color.FromArgb(128, 200, 255)
        Me.XPanelCommand2.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand2.ShowTooltips = True
        Me.XPanelCommand2.Size = New System.Drawing.Size(160, 33)
        Me.XPanelCommand2.TabIndex = 20
        Me.XPanelCommand2.TooltipText = Nothing
        Me.XPanelCommand2.WaterMark = Nothing
        Me.XPanelCommand2.WaterMarkSize = 1
        '
        'dsNazwa
        '
        Me.dsNazwa.AutoCompleteItems = Nothing
        Me.dsNazwa.BackColor = System.Drawing.Color.White
        Me.dsNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNazwa.DefaultValue = "Bez nazwy 1"
        Me.dsNazwa.ErrorMessage = ""
        Me.dsNazwa.Location = New System.Drawing.Point(80, 24)
        Me.dsNazwa.MaxLength = 100
        Me.dsNazwa.Name = "dsNazwa"
        Me.dsNazwa.ReadOnly = True
        Me.dsNazwa.Required = True
        Me.dsNazwa.Size = New System.Drawing.Size(256, 20)
        Me.dsNazwa.TabIndex = 11
        Me.dsNazwa.Text = ""
        Me.dsNazwa.Type = GetType(String)
        '
        'dsWierszy
        '
        Me.dsWierszy.BackColor = System.Drawing.Color.White
        Me.dsWierszy.DefaultValue = "4"
        Me.dsWierszy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWierszy.EditMode = False
        Me.dsWierszy.ErrorMessage = ""
        Me.dsWierszy.Location = New System.Drawing.Point(80, 92)
        Me.dsWierszy.MaxLength = 6
        Me.dsWierszy.Modified = False
        Me.dsWierszy.Name = "dsWierszy"
        Me.dsWierszy.Size = New System.Drawing.Size(80, 21)
        Me.dsWierszy.TabIndex = 10
        Me.dsWierszy.Type = GetType(String)
        Me.dsWierszy.Value = Nothing
        '
        'dsOrientacja
        '
        Me.dsOrientacja.BackColor = System.Drawing.Color.White
        Me.dsOrientacja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsOrientacja.EditMode = False
        Me.dsOrientacja.ErrorMessage = ""
        Me.dsOrientacja.Location = New System.Drawing.Point(80, 56)
        Me.dsOrientacja.MaxLength = 6
        Me.dsOrientacja.Modified = False
        Me.dsOrientacja.Name = "dsOrientacja"
        Me.dsOrientacja.Size = New System.Drawing.Size(152, 21)
        Me.dsOrientacja.TabIndex = 9
        Me.dsOrientacja.Type = GetType(String)
        Me.dsOrientacja.Value = Nothing
        '
        'dsColumn
        '
        Me.dsColumn.BackColor = System.Drawing.Color.White
        Me.dsColumn.DefaultValue = "40"
        Me.dsColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsColumn.EditMode = False
        Me.dsColumn.ErrorMessage = ""
        Me.dsColumn.Location = New System.Drawing.Point(80, 120)
        Me.dsColumn.MaxLength = 6
        Me.dsColumn.Modified = False
        Me.dsColumn.Name = "dsColumn"
        Me.dsColumn.Required = True
        Me.dsColumn.Size = New System.Drawing.Size(80, 21)
        Me.dsColumn.TabIndex = 6
        Me.dsColumn.Type = GetType(String)
        Me.dsColumn.Value = Nothing
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Orientacja:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Wierszy:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Kolumn:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Nazwa:"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtNazwaKolumny, Me.Label8, Me.lstSkladniki, Me.Label3, Me.lstKolumny, Me.Label2, Me.XPanelCommand1})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(648, 412)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Zawartość"
        '
        'txtNazwaKolumny
        '
        Me.txtNazwaKolumny.Enabled = False
        Me.txtNazwaKolumny.Location = New System.Drawing.Point(148, 20)
        Me.txtNazwaKolumny.Name = "txtNazwaKolumny"
        Me.txtNazwaKolumny.Size = New System.Drawing.Size(240, 20)
        Me.txtNazwaKolumny.TabIndex = 20
        Me.txtNazwaKolumny.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(148, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 20)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Nazwa kolumny:"
        '
        'lstSkladniki
        '
        Me.lstSkladniki.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstSkladniki.Enabled = False
        Me.lstSkladniki.Location = New System.Drawing.Point(148, 60)
        Me.lstSkladniki.Name = "lstSkladniki"
        Me.lstSkladniki.Size = New System.Drawing.Size(240, 316)
        Me.lstSkladniki.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(148, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Zawartość kolumny:"
        '
        'lstKolumny
        '
        Me.lstKolumny.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstKolumny.Location = New System.Drawing.Point(8, 20)
        Me.lstKolumny.Name = "lstKolumny"
        Me.lstKolumny.Size = New System.Drawing.Size(124, 355)
        Me.lstKolumny.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Kolumny:"
        '
        'XPanelCommand1
        '
        Me.XPanelCommand1.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand1.CanToggle = False
        Me.XPanelCommand1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand1.CaptionLeftColor = System.Drawing.Color.FromArgb(198, 210, 248)
        Me.XPanelCommand1.CaptionRightColor = System.Drawing.Color.FromArgb(198, 210, 248)
        Me.XPanelCommand1.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand1.CaptionText = "Polecenia"
        Me.XPanelCommand1.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand1.CurrentIndex = 0
        Me.XPanelCommand1.DockPadding.Top = 25
        Me.XPanelCommand1.ExpandAtLoad = True
        Me.XPanelCommand1.Location = New System.Drawing.Point(404, 20)
        Me.XPanelCommand1.Name = "XPanelCommand1"
        Me.XPanelCommand1.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand1.PaneOutlineColor = System.Drawing.Color.FromArgb(128, 200, 255)
        Me.XPanelCommand1.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand1.ShowTooltips = True
        Me.XPanelCommand1.Size = New System.Drawing.Size(148, 33)
        Me.XPanelCommand1.TabIndex = 18
        Me.XPanelCommand1.TooltipText = Nothing
        Me.XPanelCommand1.Visible = False
        Me.XPanelCommand1.WaterMark = Nothing
        Me.XPanelCommand1.WaterMarkSize = 1
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'frmPlaceDefListy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(886, 476)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1, Me.Panel1})
        Me.Name = "frmPlaceDefListy"
        Me.Text = "Definiowanie list płac/kart wynagrodzeń"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
