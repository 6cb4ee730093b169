<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrzelewy
    Inherits Controls.BaseForm

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmbTyp = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblOkres = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstDokumenty = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbKonta = New System.Windows.Forms.ComboBox
        Me.lblBank = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbRodzaj = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblPath = New System.Windows.Forms.Label
        Me.txtPlik = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.XPanelCommand1 = New Lanlerix.Controls.XPanelCommand
        Me.frmElektroniczny = New System.Windows.Forms.GroupBox
        Me.cmbStronaKodowa = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.fraWydruk = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtY = New System.Windows.Forms.TextBox
        Me.txtX = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbNazwaROdzaj = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbWydrukROdzaj = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbIleBlankietow = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDataPrzelwu = New System.Windows.Forms.TextBox
        Me.txtSymbolFormularza = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lstOkresy = New System.Windows.Forms.CheckedListBox
        Me.txtTytulem = New System.Windows.Forms.TextBox
        Me.frmElektroniczny.SuspendLayout()
        Me.fraWydruk.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbTyp
        '
        Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTyp.Items.AddRange(New Object() {"Za wypłaty na konta osobiste", "Za deklarację PIT4", "Za umowy zlecenia", "Za podatek z umów zleceń", "Za zaliczki na wypłatę", "Za podatek zryczałtowany z umów zleceń"})
        Me.cmbTyp.Location = New System.Drawing.Point(120, 40)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(328, 21)
        Me.cmbTyp.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Typ przelewu:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Okres:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOkres
        '
        Me.lblOkres.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOkres.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblOkres.Location = New System.Drawing.Point(120, 215)
        Me.lblOkres.Name = "lblOkres"
        Me.lblOkres.Size = New System.Drawing.Size(328, 24)
        Me.lblOkres.TabIndex = 4
        Me.lblOkres.Text = "Label3"
        Me.lblOkres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 56)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Lista dokumentów:"
        '
        'lstDokumenty
        '
        Me.lstDokumenty.Location = New System.Drawing.Point(117, 249)
        Me.lstDokumenty.Name = "lstDokumenty"
        Me.lstDokumenty.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstDokumenty.Size = New System.Drawing.Size(328, 160)
        Me.lstDokumenty.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 447)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Z konta:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbKonta
        '
        Me.cmbKonta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKonta.Location = New System.Drawing.Point(120, 447)
        Me.cmbKonta.Name = "cmbKonta"
        Me.cmbKonta.Size = New System.Drawing.Size(328, 21)
        Me.cmbKonta.TabIndex = 5
        '
        'lblBank
        '
        Me.lblBank.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBank.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblBank.Location = New System.Drawing.Point(120, 471)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(328, 24)
        Me.lblBank.TabIndex = 9
        Me.lblBank.Text = "Label3"
        Me.lblBank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 24)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Rodzaj przelewu:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbRodzaj
        '
        Me.cmbRodzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRodzaj.Items.AddRange(New Object() {"Przelew papierowy - wydruk", "Elektroniczny - Elixir-O", "Elektroniczny - PKO BP", "Elektroniczny - Bank BPH", "Elektroniczny - Banki spółdzielcze", "Elektroniczny - Milenium", "Elektroniczny - WBK SA", "Elektroniczny - Kredyt Bank", "Elektroniczny - City Handlowy", "Elektroniczny - MultiBank"})
        Me.cmbRodzaj.Location = New System.Drawing.Point(120, 72)
        Me.cmbRodzaj.Name = "cmbRodzaj"
        Me.cmbRodzaj.Size = New System.Drawing.Size(328, 21)
        Me.cmbRodzaj.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 24)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Do katalogu:"
        '
        'lblPath
        '
        Me.lblPath.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPath.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblPath.Location = New System.Drawing.Point(112, 24)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(213, 88)
        Me.lblPath.TabIndex = 13
        Me.lblPath.Text = "Label3"
        Me.lblPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPlik
        '
        Me.txtPlik.Location = New System.Drawing.Point(112, 120)
        Me.txtPlik.Name = "txtPlik"
        Me.txtPlik.Size = New System.Drawing.Size(213, 20)
        Me.txtPlik.TabIndex = 14
        Me.txtPlik.Text = "Przelew.PLI"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 24)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Do pliku:"
        '
        'XPanelCommand1
        '
        Me.XPanelCommand1.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand1.CanToggle = False
        Me.XPanelCommand1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand1.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand1.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand1.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Flat
        Me.XPanelCommand1.CaptionText = "Generuj przelew ..."
        Me.XPanelCommand1.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand1.CurrentIndex = 0
        Me.XPanelCommand1.ExpandAtLoad = True
        Me.XPanelCommand1.Location = New System.Drawing.Point(472, 40)
        Me.XPanelCommand1.Name = "XPanelCommand1"
        Me.XPanelCommand1.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand1.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand1.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand1.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand1.ShowTooltips = True
        Me.XPanelCommand1.Size = New System.Drawing.Size(288, 33)
        Me.XPanelCommand1.TabIndex = 17
        Me.XPanelCommand1.TooltipText = Nothing
        Me.XPanelCommand1.WaterMark = Nothing
        Me.XPanelCommand1.WaterMarkSize = 1
        '
        'frmElektroniczny
        '
        Me.frmElektroniczny.Controls.Add(Me.cmbStronaKodowa)
        Me.frmElektroniczny.Controls.Add(Me.Label14)
        Me.frmElektroniczny.Controls.Add(Me.lblPath)
        Me.frmElektroniczny.Controls.Add(Me.txtPlik)
        Me.frmElektroniczny.Controls.Add(Me.Label7)
        Me.frmElektroniczny.Controls.Add(Me.Label6)
        Me.frmElektroniczny.Location = New System.Drawing.Point(468, 223)
        Me.frmElektroniczny.Name = "frmElektroniczny"
        Me.frmElektroniczny.Size = New System.Drawing.Size(331, 197)
        Me.frmElektroniczny.TabIndex = 18
        Me.frmElektroniczny.TabStop = False
        Me.frmElektroniczny.Text = "Opcje: przelewy elektroniczne:"
        Me.frmElektroniczny.Visible = False
        '
        'cmbStronaKodowa
        '
        Me.cmbStronaKodowa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStronaKodowa.Items.AddRange(New Object() {"852", "1250"})
        Me.cmbStronaKodowa.Location = New System.Drawing.Point(112, 149)
        Me.cmbStronaKodowa.Name = "cmbStronaKodowa"
        Me.cmbStronaKodowa.Size = New System.Drawing.Size(117, 21)
        Me.cmbStronaKodowa.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 24)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Strona kodowa:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraWydruk
        '
        Me.fraWydruk.Controls.Add(Me.Label13)
        Me.fraWydruk.Controls.Add(Me.txtY)
        Me.fraWydruk.Controls.Add(Me.txtX)
        Me.fraWydruk.Controls.Add(Me.Label12)
        Me.fraWydruk.Controls.Add(Me.cmbNazwaROdzaj)
        Me.fraWydruk.Controls.Add(Me.Label10)
        Me.fraWydruk.Controls.Add(Me.cmbWydrukROdzaj)
        Me.fraWydruk.Controls.Add(Me.Label9)
        Me.fraWydruk.Controls.Add(Me.cmbIleBlankietow)
        Me.fraWydruk.Controls.Add(Me.Label8)
        Me.fraWydruk.Location = New System.Drawing.Point(468, 223)
        Me.fraWydruk.Name = "fraWydruk"
        Me.fraWydruk.Size = New System.Drawing.Size(331, 152)
        Me.fraWydruk.TabIndex = 19
        Me.fraWydruk.TabStop = False
        Me.fraWydruk.Text = "Opcje: przelewy drukowane"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(256, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 24)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "mm"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(184, 56)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(64, 20)
        Me.txtY.TabIndex = 23
        Me.txtY.Text = "0"
        Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtY.Visible = False
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(112, 56)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(64, 20)
        Me.txtX.TabIndex = 22
        Me.txtX.Text = "0"
        Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtX.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 24)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Marginesy (x,y):"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbNazwaROdzaj
        '
        Me.cmbNazwaROdzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNazwaROdzaj.Items.AddRange(New Object() {"Nazwa", "Nazwa skrócona", "Nazwa + nazwa skrócona"})
        Me.cmbNazwaROdzaj.Location = New System.Drawing.Point(112, 120)
        Me.cmbNazwaROdzaj.Name = "cmbNazwaROdzaj"
        Me.cmbNazwaROdzaj.Size = New System.Drawing.Size(208, 21)
        Me.cmbNazwaROdzaj.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 24)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Zleceniodawca:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbWydrukROdzaj
        '
        Me.cmbWydrukROdzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWydrukROdzaj.Items.AddRange(New Object() {"Wydruk pełny", "Wydruk wstrzeliwany", "Wydruk pełny bez tła"})
        Me.cmbWydrukROdzaj.Location = New System.Drawing.Point(112, 24)
        Me.cmbWydrukROdzaj.Name = "cmbWydrukROdzaj"
        Me.cmbWydrukROdzaj.Size = New System.Drawing.Size(208, 21)
        Me.cmbWydrukROdzaj.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 24)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Rodzaj:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbIleBlankietow
        '
        Me.cmbIleBlankietow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIleBlankietow.Items.AddRange(New Object() {"2", "4"})
        Me.cmbIleBlankietow.Location = New System.Drawing.Point(112, 88)
        Me.cmbIleBlankietow.Name = "cmbIleBlankietow"
        Me.cmbIleBlankietow.Size = New System.Drawing.Size(64, 21)
        Me.cmbIleBlankietow.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Ilość blankietów:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 415)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 24)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Tytułem:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDataPrzelwu
        '
        Me.txtDataPrzelwu.Location = New System.Drawing.Point(120, 498)
        Me.txtDataPrzelwu.Name = "txtDataPrzelwu"
        Me.txtDataPrzelwu.Size = New System.Drawing.Size(115, 20)
        Me.txtDataPrzelwu.TabIndex = 6
        '
        'txtSymbolFormularza
        '
        Me.txtSymbolFormularza.Enabled = False
        Me.txtSymbolFormularza.Location = New System.Drawing.Point(120, 415)
        Me.txtSymbolFormularza.Name = "txtSymbolFormularza"
        Me.txtSymbolFormularza.Size = New System.Drawing.Size(64, 20)
        Me.txtSymbolFormularza.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 495)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 24)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Data przelewu:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstOkresy
        '
        Me.lstOkresy.CheckOnClick = True
        Me.lstOkresy.FormattingEnabled = True
        Me.lstOkresy.Location = New System.Drawing.Point(120, 99)
        Me.lstOkresy.Name = "lstOkresy"
        Me.lstOkresy.Size = New System.Drawing.Size(325, 109)
        Me.lstOkresy.TabIndex = 3
        '
        'txtTytulem
        '
        Me.txtTytulem.Location = New System.Drawing.Point(190, 415)
        Me.txtTytulem.Name = "txtTytulem"
        Me.txtTytulem.Size = New System.Drawing.Size(255, 20)
        Me.txtTytulem.TabIndex = 5
        '
        'frmPrzelewy
        '
        Me.ClientSize = New System.Drawing.Size(814, 568)
        Me.Controls.Add(Me.txtTytulem)
        Me.Controls.Add(Me.fraWydruk)
        Me.Controls.Add(Me.lstOkresy)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtSymbolFormularza)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtDataPrzelwu)
        Me.Controls.Add(Me.XPanelCommand1)
        Me.Controls.Add(Me.cmbRodzaj)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblBank)
        Me.Controls.Add(Me.cmbKonta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lstDokumenty)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblOkres)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTyp)
        Me.Controls.Add(Me.frmElektroniczny)
        Me.Name = "frmPrzelewy"
        Me.Text = "Przelewy"
        Me.Controls.SetChildIndex(Me.frmElektroniczny, 0)
        Me.Controls.SetChildIndex(Me.cmbTyp, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.lblOkres, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.lstDokumenty, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.cmbKonta, 0)
        Me.Controls.SetChildIndex(Me.lblBank, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.cmbRodzaj, 0)
        Me.Controls.SetChildIndex(Me.XPanelCommand1, 0)
        Me.Controls.SetChildIndex(Me.txtDataPrzelwu, 0)
        Me.Controls.SetChildIndex(Me.Label11, 0)
        Me.Controls.SetChildIndex(Me.txtSymbolFormularza, 0)
        Me.Controls.SetChildIndex(Me.Label15, 0)
        Me.Controls.SetChildIndex(Me.lstOkresy, 0)
        Me.Controls.SetChildIndex(Me.fraWydruk, 0)
        Me.Controls.SetChildIndex(Me.txtTytulem, 0)
        Me.frmElektroniczny.ResumeLayout(False)
        Me.frmElektroniczny.PerformLayout()
        Me.fraWydruk.ResumeLayout(False)
        Me.fraWydruk.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

    Friend WithEvents cmbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblOkres As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstDokumenty As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbRodzaj As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents txtPlik As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents XPanelCommand1 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents cmbKonta As System.Windows.Forms.ComboBox
    Friend WithEvents frmElektroniczny As System.Windows.Forms.GroupBox
    Friend WithEvents fraWydruk As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbIleBlankietow As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbWydrukROdzaj As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbNazwaROdzaj As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDataPrzelwu As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbStronaKodowa As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lstOkresy As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtTytulem As System.Windows.Forms.TextBox
    Friend WithEvents txtSymbolFormularza As System.Windows.Forms.TextBox
End Class
