Partial Public Class frmKreatorPlacPrac
    Inherits KadryApplication.Controls.BaseKreator

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKreatorPlacPrac))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.dsEkwiwalentZaUrlop = New Lanlerix.Controls.dsComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dstxtDodatekNazwa = New Lanlerix.Controls.dsTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dstxtDodatekWartosc = New Lanlerix.Controls.dsTextBox
        Me.dscbDodatek = New Lanlerix.Controls.dsComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dscbPodstawaTyp = New Lanlerix.Controls.dsComboBox
        Me.dstxtPodstawaNazwa = New Lanlerix.Controls.dsTextBox
        Me.dstxtPodstawaWartosc = New Lanlerix.Controls.dsTextBox
        Me.dscbPodstawa = New Lanlerix.Controls.dsComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.dscbNadgodziny = New Lanlerix.Controls.dsComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.dsNadgodzinyNazwa = New Lanlerix.Controls.dsTextBox
        Me.dsnadgozinyWartosc = New Lanlerix.Controls.dsTextBox
        Me.bllbPremia2 = New System.Windows.Forms.Label
        Me.dscbPremia = New Lanlerix.Controls.dsComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblPremia = New System.Windows.Forms.Label
        Me.dstxtPremiaNazwa = New Lanlerix.Controls.dsTextBox
        Me.dstxtPremiaWartosc = New Lanlerix.Controls.dsTextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dsKwotaOdliczeniaOdPodatku = New Lanlerix.Controls.dsTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.dscbProgPodatkowy = New Lanlerix.Controls.dsComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.dscbKUP = New Lanlerix.Controls.dsComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.dscbUlgapodatkowa = New Lanlerix.Controls.dsComboBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dsCBZasilekWychowawczy = New Lanlerix.Controls.dsComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.dscbZasilekPielegnacyjny = New Lanlerix.Controls.dsComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.dscbZasilekRodzinny = New Lanlerix.Controls.dsComboBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.dscbDRRehabilitacja2 = New Lanlerix.Controls.dsComboBox
        Me.dscbDRReabilitacja = New Lanlerix.Controls.dsComboBox
        Me.dscbDRrozpoczecieroku = New Lanlerix.Controls.dsComboBox
        Me.dscbUrodzenieDziecka = New Lanlerix.Controls.dsComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.dscbDRNauka2 = New Lanlerix.Controls.dsComboBox
        Me.dscbDRNauka = New Lanlerix.Controls.dsComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.dsPotraceniaInneNazwa = New Lanlerix.Controls.dsTextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.dsPotraceniaInneWartosc = New Lanlerix.Controls.dsTextBox
        Me.dsPotracenieInne = New Lanlerix.Controls.dsComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dstxtPotracenieNazwa = New Lanlerix.Controls.dsTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.dstxtPotraceniaWartosc = New Lanlerix.Controls.dsTextBox
        Me.dscbPotracenie = New Lanlerix.Controls.dsComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label31 = New System.Windows.Forms.Label
        Me.dsRORKwota = New Lanlerix.Controls.dsTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.dscbROR = New Lanlerix.Controls.dsComboBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.dsZasilkiWyplacaZus = New Lanlerix.Controls.dsComboBox
        Me.dsMacierzynskiDodatkowy = New Lanlerix.Controls.dsTextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.dsPodstawaUrlopowaMies = New Lanlerix.Controls.dsComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.dsPodstawaChorobowaMies = New Lanlerix.Controls.dsComboBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.dsZerowaniePodstawyFPFGSP = New Lanlerix.Controls.dsComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.dsWlascicielPodstawa30 = New Lanlerix.Controls.dsComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.dsOddelegowanieZaGranice = New Lanlerix.Controls.dsComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.dsWlascPOdstZdrowMnoz = New Lanlerix.Controls.dsComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.dsRodzicielskiDodatkowy = New Lanlerix.Controls.dsTextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelHeader.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 410)
        Me.Panel1.Size = New System.Drawing.Size(710, 40)
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(459, 6)
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Location = New System.Drawing.Point(596, 6)
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(323, 6)
        '
        'PanelInfo
        '
        Me.PanelInfo.Location = New System.Drawing.Point(0, 342)
        Me.PanelInfo.Size = New System.Drawing.Size(710, 68)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        '
        'lblInfoMsg
        '
        Me.lblInfoMsg.Size = New System.Drawing.Size(2900, 58)
        '
        'panelHeader
        '
        Me.panelHeader.Size = New System.Drawing.Size(710, 52)
        '
        'chkShow1
        '
        Me.chkShow1.Location = New System.Drawing.Point(120, 372)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(8, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(696, 280)
        Me.TabControl1.TabIndex = 11
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.dsEkwiwalentZaUrlop)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.dstxtDodatekNazwa)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.dstxtDodatekWartosc)
        Me.TabPage1.Controls.Add(Me.dscbDodatek)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.dscbPodstawaTyp)
        Me.TabPage1.Controls.Add(Me.dstxtPodstawaNazwa)
        Me.TabPage1.Controls.Add(Me.dstxtPodstawaWartosc)
        Me.TabPage1.Controls.Add(Me.dscbPodstawa)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(688, 254)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Zasadnicza / dodatek"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 230)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(146, 21)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Ekwiwalent za urlop"
        '
        'dsEkwiwalentZaUrlop
        '
        Me.dsEkwiwalentZaUrlop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsEkwiwalentZaUrlop.ErrorMessage = ""
        Me.dsEkwiwalentZaUrlop.Items.AddRange(New Object() {"Nie", "Tak"})
        Me.dsEkwiwalentZaUrlop.Location = New System.Drawing.Point(160, 230)
        Me.dsEkwiwalentZaUrlop.Modified = False
        Me.dsEkwiwalentZaUrlop.Name = "dsEkwiwalentZaUrlop"
        Me.dsEkwiwalentZaUrlop.Size = New System.Drawing.Size(328, 21)
        Me.dsEkwiwalentZaUrlop.TabIndex = 7
        Me.dsEkwiwalentZaUrlop.Type = GetType(String)
        Me.dsEkwiwalentZaUrlop.Value = Nothing
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(64, 196)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Nazwa"
        '
        'dstxtDodatekNazwa
        '
        Me.dstxtDodatekNazwa.AutoCompleteItems = Nothing
        Me.dstxtDodatekNazwa.BackColor = System.Drawing.Color.White
        Me.dstxtDodatekNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtDodatekNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtDodatekNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtDodatekNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtDodatekNazwa.Enabled = False
        Me.dstxtDodatekNazwa.ErrorMessage = ""
        Me.dstxtDodatekNazwa.Location = New System.Drawing.Point(160, 196)
        Me.dstxtDodatekNazwa.Name = "dstxtDodatekNazwa"
        Me.dstxtDodatekNazwa.ReadOnly = True
        Me.dstxtDodatekNazwa.Size = New System.Drawing.Size(160, 20)
        Me.dstxtDodatekNazwa.TabIndex = 6
        Me.dstxtDodatekNazwa.Type = GetType(String)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(64, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Wartość"
        '
        'dstxtDodatekWartosc
        '
        Me.dstxtDodatekWartosc.AutoCompleteItems = Nothing
        Me.dstxtDodatekWartosc.BackColor = System.Drawing.Color.White
        Me.dstxtDodatekWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtDodatekWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtDodatekWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtDodatekWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtDodatekWartosc.Enabled = False
        Me.dstxtDodatekWartosc.ErrorMessage = ""
        Me.dstxtDodatekWartosc.Location = New System.Drawing.Point(160, 164)
        Me.dstxtDodatekWartosc.Name = "dstxtDodatekWartosc"
        Me.dstxtDodatekWartosc.ReadOnly = True
        Me.dstxtDodatekWartosc.Size = New System.Drawing.Size(160, 20)
        Me.dstxtDodatekWartosc.TabIndex = 5
        Me.dstxtDodatekWartosc.Text = "0"
        Me.dstxtDodatekWartosc.Type = GetType(String)
        Me.dstxtDodatekWartosc.Value = "0"
        '
        'dscbDodatek
        '
        Me.dscbDodatek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbDodatek.EditMode = False
        Me.dscbDodatek.ErrorMessage = ""
        Me.dscbDodatek.Location = New System.Drawing.Point(160, 132)
        Me.dscbDodatek.Modified = False
        Me.dscbDodatek.Name = "dscbDodatek"
        Me.dscbDodatek.Size = New System.Drawing.Size(408, 21)
        Me.dscbDodatek.TabIndex = 4
        Me.dscbDodatek.Type = GetType(String)
        Me.dscbDodatek.Value = Nothing
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Dodatek"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(64, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Nazwa"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(64, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Typ"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(64, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Wartość"
        '
        'dscbPodstawaTyp
        '
        Me.dscbPodstawaTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbPodstawaTyp.ErrorMessage = ""
        Me.dscbPodstawaTyp.Items.AddRange(New Object() {"Miesięczna", "Za godzinę", "Akord"})
        Me.dscbPodstawaTyp.Location = New System.Drawing.Point(160, 72)
        Me.dscbPodstawaTyp.Modified = False
        Me.dscbPodstawaTyp.Name = "dscbPodstawaTyp"
        Me.dscbPodstawaTyp.Size = New System.Drawing.Size(160, 21)
        Me.dscbPodstawaTyp.TabIndex = 2
        Me.dscbPodstawaTyp.Type = GetType(String)
        Me.dscbPodstawaTyp.Value = Nothing
        '
        'dstxtPodstawaNazwa
        '
        Me.dstxtPodstawaNazwa.AutoCompleteItems = Nothing
        Me.dstxtPodstawaNazwa.BackColor = System.Drawing.Color.White
        Me.dstxtPodstawaNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtPodstawaNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtPodstawaNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtPodstawaNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtPodstawaNazwa.Enabled = False
        Me.dstxtPodstawaNazwa.ErrorMessage = ""
        Me.dstxtPodstawaNazwa.Location = New System.Drawing.Point(160, 99)
        Me.dstxtPodstawaNazwa.Name = "dstxtPodstawaNazwa"
        Me.dstxtPodstawaNazwa.ReadOnly = True
        Me.dstxtPodstawaNazwa.Size = New System.Drawing.Size(160, 20)
        Me.dstxtPodstawaNazwa.TabIndex = 3
        Me.dstxtPodstawaNazwa.Type = GetType(String)
        '
        'dstxtPodstawaWartosc
        '
        Me.dstxtPodstawaWartosc.AutoCompleteItems = Nothing
        Me.dstxtPodstawaWartosc.BackColor = System.Drawing.Color.White
        Me.dstxtPodstawaWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtPodstawaWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtPodstawaWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtPodstawaWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtPodstawaWartosc.Enabled = False
        Me.dstxtPodstawaWartosc.ErrorMessage = ""
        Me.dstxtPodstawaWartosc.Location = New System.Drawing.Point(160, 40)
        Me.dstxtPodstawaWartosc.Name = "dstxtPodstawaWartosc"
        Me.dstxtPodstawaWartosc.ReadOnly = True
        Me.dstxtPodstawaWartosc.Size = New System.Drawing.Size(160, 20)
        Me.dstxtPodstawaWartosc.TabIndex = 1
        Me.dstxtPodstawaWartosc.Text = "0"
        Me.dstxtPodstawaWartosc.Type = GetType(String)
        Me.dstxtPodstawaWartosc.Value = "0"
        '
        'dscbPodstawa
        '
        Me.dscbPodstawa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbPodstawa.EditMode = False
        Me.dscbPodstawa.ErrorMessage = ""
        Me.dscbPodstawa.Location = New System.Drawing.Point(160, 8)
        Me.dscbPodstawa.Modified = False
        Me.dscbPodstawa.Name = "dscbPodstawa"
        Me.dscbPodstawa.Size = New System.Drawing.Size(408, 21)
        Me.dscbPodstawa.TabIndex = 0
        Me.dscbPodstawa.Type = GetType(String)
        Me.dscbPodstawa.Value = Nothing
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Zasadnicza"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.dscbNadgodziny)
        Me.TabPage6.Controls.Add(Me.Label19)
        Me.TabPage6.Controls.Add(Me.Label42)
        Me.TabPage6.Controls.Add(Me.Label43)
        Me.TabPage6.Controls.Add(Me.dsNadgodzinyNazwa)
        Me.TabPage6.Controls.Add(Me.dsnadgozinyWartosc)
        Me.TabPage6.Controls.Add(Me.bllbPremia2)
        Me.TabPage6.Controls.Add(Me.dscbPremia)
        Me.TabPage6.Controls.Add(Me.Label20)
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Controls.Add(Me.lblPremia)
        Me.TabPage6.Controls.Add(Me.dstxtPremiaNazwa)
        Me.TabPage6.Controls.Add(Me.dstxtPremiaWartosc)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(688, 254)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Premie, nadgodziny"
        '
        'dscbNadgodziny
        '
        Me.dscbNadgodziny.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbNadgodziny.EditMode = False
        Me.dscbNadgodziny.ErrorMessage = ""
        Me.dscbNadgodziny.Location = New System.Drawing.Point(168, 131)
        Me.dscbNadgodziny.Modified = False
        Me.dscbNadgodziny.Name = "dscbNadgodziny"
        Me.dscbNadgodziny.Size = New System.Drawing.Size(408, 21)
        Me.dscbNadgodziny.TabIndex = 16
        Me.dscbNadgodziny.Type = GetType(String)
        Me.dscbNadgodziny.Value = Nothing
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 131)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 16)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Nadgodziny:"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(72, 198)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(80, 16)
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "Nazwa"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(72, 166)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(80, 16)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "Wartość"
        '
        'dsNadgodzinyNazwa
        '
        Me.dsNadgodzinyNazwa.AutoCompleteItems = Nothing
        Me.dsNadgodzinyNazwa.BackColor = System.Drawing.Color.White
        Me.dsNadgodzinyNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNadgodzinyNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNadgodzinyNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNadgodzinyNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNadgodzinyNazwa.Enabled = False
        Me.dsNadgodzinyNazwa.ErrorMessage = ""
        Me.dsNadgodzinyNazwa.Location = New System.Drawing.Point(168, 198)
        Me.dsNadgodzinyNazwa.Name = "dsNadgodzinyNazwa"
        Me.dsNadgodzinyNazwa.ReadOnly = True
        Me.dsNadgodzinyNazwa.Size = New System.Drawing.Size(336, 20)
        Me.dsNadgodzinyNazwa.TabIndex = 18
        Me.dsNadgodzinyNazwa.Type = GetType(String)
        '
        'dsnadgozinyWartosc
        '
        Me.dsnadgozinyWartosc.AutoCompleteItems = Nothing
        Me.dsnadgozinyWartosc.BackColor = System.Drawing.Color.White
        Me.dsnadgozinyWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dsnadgozinyWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsnadgozinyWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsnadgozinyWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsnadgozinyWartosc.Enabled = False
        Me.dsnadgozinyWartosc.ErrorMessage = ""
        Me.dsnadgozinyWartosc.Location = New System.Drawing.Point(168, 166)
        Me.dsnadgozinyWartosc.Name = "dsnadgozinyWartosc"
        Me.dsnadgozinyWartosc.ReadOnly = True
        Me.dsnadgozinyWartosc.Size = New System.Drawing.Size(160, 20)
        Me.dsnadgozinyWartosc.TabIndex = 17
        Me.dsnadgozinyWartosc.Text = "0"
        Me.dsnadgozinyWartosc.Type = GetType(String)
        Me.dsnadgozinyWartosc.Value = "0"
        '
        'bllbPremia2
        '
        Me.bllbPremia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.bllbPremia2.ForeColor = System.Drawing.Color.Gray
        Me.bllbPremia2.Location = New System.Drawing.Point(336, 43)
        Me.bllbPremia2.Name = "bllbPremia2"
        Me.bllbPremia2.Size = New System.Drawing.Size(264, 16)
        Me.bllbPremia2.TabIndex = 15
        Me.bllbPremia2.Text = "od podstawy premii"
        '
        'dscbPremia
        '
        Me.dscbPremia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbPremia.EditMode = False
        Me.dscbPremia.ErrorMessage = ""
        Me.dscbPremia.Location = New System.Drawing.Point(168, 8)
        Me.dscbPremia.Modified = False
        Me.dscbPremia.Name = "dscbPremia"
        Me.dscbPremia.Size = New System.Drawing.Size(408, 21)
        Me.dscbPremia.TabIndex = 0
        Me.dscbPremia.Type = GetType(String)
        Me.dscbPremia.Value = Nothing
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label20.Location = New System.Drawing.Point(16, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 16)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Premia:"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(72, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Nazwa"
        '
        'lblPremia
        '
        Me.lblPremia.Location = New System.Drawing.Point(72, 43)
        Me.lblPremia.Name = "lblPremia"
        Me.lblPremia.Size = New System.Drawing.Size(80, 16)
        Me.lblPremia.TabIndex = 11
        Me.lblPremia.Text = "Procent premii"
        '
        'dstxtPremiaNazwa
        '
        Me.dstxtPremiaNazwa.AutoCompleteItems = Nothing
        Me.dstxtPremiaNazwa.BackColor = System.Drawing.Color.White
        Me.dstxtPremiaNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtPremiaNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtPremiaNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtPremiaNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtPremiaNazwa.Enabled = False
        Me.dstxtPremiaNazwa.ErrorMessage = ""
        Me.dstxtPremiaNazwa.Location = New System.Drawing.Point(168, 75)
        Me.dstxtPremiaNazwa.Name = "dstxtPremiaNazwa"
        Me.dstxtPremiaNazwa.ReadOnly = True
        Me.dstxtPremiaNazwa.Size = New System.Drawing.Size(336, 20)
        Me.dstxtPremiaNazwa.TabIndex = 3
        Me.dstxtPremiaNazwa.Type = GetType(String)
        '
        'dstxtPremiaWartosc
        '
        Me.dstxtPremiaWartosc.AutoCompleteItems = Nothing
        Me.dstxtPremiaWartosc.BackColor = System.Drawing.Color.White
        Me.dstxtPremiaWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtPremiaWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtPremiaWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtPremiaWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtPremiaWartosc.Enabled = False
        Me.dstxtPremiaWartosc.ErrorMessage = ""
        Me.dstxtPremiaWartosc.Location = New System.Drawing.Point(168, 43)
        Me.dstxtPremiaWartosc.Name = "dstxtPremiaWartosc"
        Me.dstxtPremiaWartosc.ReadOnly = True
        Me.dstxtPremiaWartosc.Size = New System.Drawing.Size(160, 20)
        Me.dstxtPremiaWartosc.TabIndex = 2
        Me.dstxtPremiaWartosc.Text = "0"
        Me.dstxtPremiaWartosc.Type = GetType(String)
        Me.dstxtPremiaWartosc.Value = "0"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dsKwotaOdliczeniaOdPodatku)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.dscbProgPodatkowy)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.dscbKUP)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.dscbUlgapodatkowa)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(688, 254)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Podatki"
        '
        'dsKwotaOdliczeniaOdPodatku
        '
        Me.dsKwotaOdliczeniaOdPodatku.AutoCompleteItems = Nothing
        Me.dsKwotaOdliczeniaOdPodatku.BackColor = System.Drawing.Color.White
        Me.dsKwotaOdliczeniaOdPodatku.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKwotaOdliczeniaOdPodatku.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKwotaOdliczeniaOdPodatku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKwotaOdliczeniaOdPodatku.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKwotaOdliczeniaOdPodatku.EditMode = True
        Me.dsKwotaOdliczeniaOdPodatku.ErrorMessage = ""
        Me.dsKwotaOdliczeniaOdPodatku.Location = New System.Drawing.Point(200, 120)
        Me.dsKwotaOdliczeniaOdPodatku.Name = "dsKwotaOdliczeniaOdPodatku"
        Me.dsKwotaOdliczeniaOdPodatku.Size = New System.Drawing.Size(160, 20)
        Me.dsKwotaOdliczeniaOdPodatku.TabIndex = 3
        Me.dsKwotaOdliczeniaOdPodatku.Text = "0"
        Me.dsKwotaOdliczeniaOdPodatku.Type = GetType(String)
        Me.dsKwotaOdliczeniaOdPodatku.Value = "0"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 16)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Kwota odliczenia od podatku:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(168, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Próg podatkowy:"
        '
        'dscbProgPodatkowy
        '
        Me.dscbProgPodatkowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbProgPodatkowy.ErrorMessage = ""
        Me.dscbProgPodatkowy.Items.AddRange(New Object() {"Standardowy", "Obniż próg poddatkow", "Zastosuj próg 1", "Zastosuj próg 2", "Zastosuj próg 3"})
        Me.dscbProgPodatkowy.Location = New System.Drawing.Point(200, 88)
        Me.dscbProgPodatkowy.Modified = False
        Me.dscbProgPodatkowy.Name = "dscbProgPodatkowy"
        Me.dscbProgPodatkowy.Size = New System.Drawing.Size(376, 21)
        Me.dscbProgPodatkowy.TabIndex = 2
        Me.dscbProgPodatkowy.Type = GetType(String)
        Me.dscbProgPodatkowy.Value = Nothing
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(168, 16)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Koszty uzyskania przychodu:"
        '
        'dscbKUP
        '
        Me.dscbKUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbKUP.ErrorMessage = ""
        Me.dscbKUP.Items.AddRange(New Object() {"Zwykłe", "Podwyższone", "Zerowe", "Zerowe koszty autorskie"})
        Me.dscbKUP.Location = New System.Drawing.Point(200, 40)
        Me.dscbKUP.Modified = False
        Me.dscbKUP.Name = "dscbKUP"
        Me.dscbKUP.Size = New System.Drawing.Size(256, 21)
        Me.dscbKUP.TabIndex = 1
        Me.dscbKUP.Type = GetType(String)
        Me.dscbKUP.Value = Nothing
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 16)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Ulga podatkowa:"
        '
        'dscbUlgapodatkowa
        '
        Me.dscbUlgapodatkowa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbUlgapodatkowa.ErrorMessage = ""
        Me.dscbUlgapodatkowa.Items.AddRange(New Object() {"Standardowa", "Brak", "Podwójna"})
        Me.dscbUlgapodatkowa.Location = New System.Drawing.Point(200, 8)
        Me.dscbUlgapodatkowa.Modified = False
        Me.dscbUlgapodatkowa.Name = "dscbUlgapodatkowa"
        Me.dscbUlgapodatkowa.Size = New System.Drawing.Size(256, 21)
        Me.dscbUlgapodatkowa.TabIndex = 0
        Me.dscbUlgapodatkowa.Type = GetType(String)
        Me.dscbUlgapodatkowa.Value = Nothing
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.dsCBZasilekWychowawczy)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.dscbZasilekPielegnacyjny)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.dscbZasilekRodzinny)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(688, 254)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Zasiłki"
        '
        'dsCBZasilekWychowawczy
        '
        Me.dsCBZasilekWychowawczy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsCBZasilekWychowawczy.ErrorMessage = ""
        Me.dsCBZasilekWychowawczy.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci"})
        Me.dsCBZasilekWychowawczy.Location = New System.Drawing.Point(200, 72)
        Me.dsCBZasilekWychowawczy.Modified = False
        Me.dsCBZasilekWychowawczy.Name = "dsCBZasilekWychowawczy"
        Me.dsCBZasilekWychowawczy.Size = New System.Drawing.Size(376, 21)
        Me.dsCBZasilekWychowawczy.TabIndex = 2
        Me.dsCBZasilekWychowawczy.Type = GetType(String)
        Me.dsCBZasilekWychowawczy.Value = Nothing
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(24, 72)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(168, 16)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "Zasiłek wychowawczy:"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(24, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(168, 16)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Zasiłek pielęgnacyjny:"
        '
        'dscbZasilekPielegnacyjny
        '
        Me.dscbZasilekPielegnacyjny.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbZasilekPielegnacyjny.ErrorMessage = ""
        Me.dscbZasilekPielegnacyjny.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci"})
        Me.dscbZasilekPielegnacyjny.Location = New System.Drawing.Point(200, 40)
        Me.dscbZasilekPielegnacyjny.Modified = False
        Me.dscbZasilekPielegnacyjny.Name = "dscbZasilekPielegnacyjny"
        Me.dscbZasilekPielegnacyjny.Size = New System.Drawing.Size(376, 21)
        Me.dscbZasilekPielegnacyjny.TabIndex = 1
        Me.dscbZasilekPielegnacyjny.Type = GetType(String)
        Me.dscbZasilekPielegnacyjny.Value = Nothing
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(24, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(168, 16)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Zasiłek rodzinny:"
        '
        'dscbZasilekRodzinny
        '
        Me.dscbZasilekRodzinny.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbZasilekRodzinny.ErrorMessage = ""
        Me.dscbZasilekRodzinny.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci", "Na 3 dzieci", "Na 4 dzieci", "Na 5 dzieci", "Na 6 dzieci", "Na 7 dzieci", "Na 8 dzieci", "Na 9 dzieci", "Na 10 dzieci"})
        Me.dscbZasilekRodzinny.Location = New System.Drawing.Point(200, 8)
        Me.dscbZasilekRodzinny.Modified = False
        Me.dscbZasilekRodzinny.Name = "dscbZasilekRodzinny"
        Me.dscbZasilekRodzinny.Size = New System.Drawing.Size(376, 21)
        Me.dscbZasilekRodzinny.TabIndex = 0
        Me.dscbZasilekRodzinny.Type = GetType(String)
        Me.dscbZasilekRodzinny.Value = Nothing
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.dscbDRRehabilitacja2)
        Me.TabPage7.Controls.Add(Me.dscbDRReabilitacja)
        Me.TabPage7.Controls.Add(Me.dscbDRrozpoczecieroku)
        Me.TabPage7.Controls.Add(Me.dscbUrodzenieDziecka)
        Me.TabPage7.Controls.Add(Me.Label28)
        Me.TabPage7.Controls.Add(Me.dscbDRNauka2)
        Me.TabPage7.Controls.Add(Me.dscbDRNauka)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.Controls.Add(Me.Label30)
        Me.TabPage7.Controls.Add(Me.Label27)
        Me.TabPage7.Controls.Add(Me.Label26)
        Me.TabPage7.Controls.Add(Me.Label29)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(688, 254)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Dodatki rodzinne"
        '
        'dscbDRRehabilitacja2
        '
        Me.dscbDRRehabilitacja2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbDRRehabilitacja2.ErrorMessage = ""
        Me.dscbDRRehabilitacja2.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci", "Na 3 dzieci", "Na 4 dzieci", "Na 5 dzieci", "Na 6 dzieci", "Na 7 dzieci", "Na 8 dzieci", "Na 9 dzieci", "Na 10 dzieci"})
        Me.dscbDRRehabilitacja2.Location = New System.Drawing.Point(272, 104)
        Me.dscbDRRehabilitacja2.Modified = False
        Me.dscbDRRehabilitacja2.Name = "dscbDRRehabilitacja2"
        Me.dscbDRRehabilitacja2.Size = New System.Drawing.Size(304, 21)
        Me.dscbDRRehabilitacja2.TabIndex = 3
        Me.dscbDRRehabilitacja2.Type = GetType(String)
        Me.dscbDRRehabilitacja2.Value = Nothing
        '
        'dscbDRReabilitacja
        '
        Me.dscbDRReabilitacja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbDRReabilitacja.ErrorMessage = ""
        Me.dscbDRReabilitacja.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci", "Na 3 dzieci", "Na 4 dzieci", "Na 5 dzieci", "Na 6 dzieci", "Na 7 dzieci", "Na 8 dzieci", "Na 9 dzieci", "Na 10 dzieci"})
        Me.dscbDRReabilitacja.Location = New System.Drawing.Point(272, 72)
        Me.dscbDRReabilitacja.Modified = False
        Me.dscbDRReabilitacja.Name = "dscbDRReabilitacja"
        Me.dscbDRReabilitacja.Size = New System.Drawing.Size(304, 21)
        Me.dscbDRReabilitacja.TabIndex = 2
        Me.dscbDRReabilitacja.Type = GetType(String)
        Me.dscbDRReabilitacja.Value = Nothing
        '
        'dscbDRrozpoczecieroku
        '
        Me.dscbDRrozpoczecieroku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbDRrozpoczecieroku.ErrorMessage = ""
        Me.dscbDRrozpoczecieroku.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci", "Na 3 dzieci", "Na 4 dzieci", "Na 5 dzieci", "Na 6 dzieci", "Na 7 dzieci", "Na 8 dzieci", "Na 9 dzieci", "Na 10 dzieci"})
        Me.dscbDRrozpoczecieroku.Location = New System.Drawing.Point(272, 136)
        Me.dscbDRrozpoczecieroku.Modified = False
        Me.dscbDRrozpoczecieroku.Name = "dscbDRrozpoczecieroku"
        Me.dscbDRrozpoczecieroku.Size = New System.Drawing.Size(304, 21)
        Me.dscbDRrozpoczecieroku.TabIndex = 4
        Me.dscbDRrozpoczecieroku.Type = GetType(String)
        Me.dscbDRrozpoczecieroku.Value = Nothing
        '
        'dscbUrodzenieDziecka
        '
        Me.dscbUrodzenieDziecka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbUrodzenieDziecka.ErrorMessage = ""
        Me.dscbUrodzenieDziecka.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci", "Na 3 dzieci", "Na 4 dzieci", "Na 5 dzieci", "Na 6 dzieci", "Na 7 dzieci", "Na 8 dzieci", "Na 9 dzieci", "Na 10 dzieci"})
        Me.dscbUrodzenieDziecka.Location = New System.Drawing.Point(272, 168)
        Me.dscbUrodzenieDziecka.Modified = False
        Me.dscbUrodzenieDziecka.Name = "dscbUrodzenieDziecka"
        Me.dscbUrodzenieDziecka.Size = New System.Drawing.Size(304, 21)
        Me.dscbUrodzenieDziecka.TabIndex = 5
        Me.dscbUrodzenieDziecka.Type = GetType(String)
        Me.dscbUrodzenieDziecka.Value = Nothing
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 168)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(184, 16)
        Me.Label28.TabIndex = 30
        Me.Label28.Text = "Urodzenie dziecka:"
        '
        'dscbDRNauka2
        '
        Me.dscbDRNauka2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbDRNauka2.ErrorMessage = ""
        Me.dscbDRNauka2.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci", "Na 3 dzieci", "Na 4 dzieci", "Na 5 dzieci", "Na 6 dzieci", "Na 7 dzieci", "Na 8 dzieci", "Na 9 dzieci", "Na 10 dzieci"})
        Me.dscbDRNauka2.Location = New System.Drawing.Point(272, 40)
        Me.dscbDRNauka2.Modified = False
        Me.dscbDRNauka2.Name = "dscbDRNauka2"
        Me.dscbDRNauka2.Size = New System.Drawing.Size(304, 21)
        Me.dscbDRNauka2.TabIndex = 1
        Me.dscbDRNauka2.Type = GetType(String)
        Me.dscbDRNauka2.Value = Nothing
        '
        'dscbDRNauka
        '
        Me.dscbDRNauka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbDRNauka.ErrorMessage = ""
        Me.dscbDRNauka.Items.AddRange(New Object() {"Brak", "Na 1 dziecko", "Na 2 dzieci", "Na 3 dzieci", "Na 4 dzieci", "Na 5 dzieci", "Na 6 dzieci", "Na 7 dzieci", "Na 8 dzieci", "Na 9 dzieci", "Na 10 dzieci"})
        Me.dscbDRNauka.Location = New System.Drawing.Point(272, 8)
        Me.dscbDRNauka.Modified = False
        Me.dscbDRNauka.Name = "dscbDRNauka"
        Me.dscbDRNauka.Size = New System.Drawing.Size(304, 21)
        Me.dscbDRNauka.TabIndex = 0
        Me.dscbDRNauka.Type = GetType(String)
        Me.dscbDRNauka.Value = Nothing
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(184, 16)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "Rehabilitacja dziecka ( > 5 lat):"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(264, 16)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "Nauka poza miejscem zamieszk. (podwyższone):"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(184, 16)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Rehabilitacja dziecka (< 5 lat):"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(264, 16)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Nauka poza miejscem zamieszk.:"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 136)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(184, 16)
        Me.Label29.TabIndex = 33
        Me.Label29.Text = "Rozpoczęcie roku szkolnego:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.dsPotraceniaInneNazwa)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.dsPotraceniaInneWartosc)
        Me.TabPage2.Controls.Add(Me.dsPotracenieInne)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.dstxtPotracenieNazwa)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.dstxtPotraceniaWartosc)
        Me.TabPage2.Controls.Add(Me.dscbPotracenie)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(688, 254)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Potrącenia"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(72, 168)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Nazwa"
        '
        'dsPotraceniaInneNazwa
        '
        Me.dsPotraceniaInneNazwa.AutoCompleteItems = Nothing
        Me.dsPotraceniaInneNazwa.BackColor = System.Drawing.Color.White
        Me.dsPotraceniaInneNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPotraceniaInneNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPotraceniaInneNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPotraceniaInneNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPotraceniaInneNazwa.Enabled = False
        Me.dsPotraceniaInneNazwa.ErrorMessage = ""
        Me.dsPotraceniaInneNazwa.Location = New System.Drawing.Point(168, 168)
        Me.dsPotraceniaInneNazwa.Name = "dsPotraceniaInneNazwa"
        Me.dsPotraceniaInneNazwa.ReadOnly = True
        Me.dsPotraceniaInneNazwa.Size = New System.Drawing.Size(160, 20)
        Me.dsPotraceniaInneNazwa.TabIndex = 5
        Me.dsPotraceniaInneNazwa.Type = GetType(String)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(72, 136)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 16)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Wartość"
        '
        'dsPotraceniaInneWartosc
        '
        Me.dsPotraceniaInneWartosc.AutoCompleteItems = Nothing
        Me.dsPotraceniaInneWartosc.BackColor = System.Drawing.Color.White
        Me.dsPotraceniaInneWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPotraceniaInneWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPotraceniaInneWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPotraceniaInneWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPotraceniaInneWartosc.Enabled = False
        Me.dsPotraceniaInneWartosc.ErrorMessage = ""
        Me.dsPotraceniaInneWartosc.Location = New System.Drawing.Point(168, 136)
        Me.dsPotraceniaInneWartosc.Name = "dsPotraceniaInneWartosc"
        Me.dsPotraceniaInneWartosc.ReadOnly = True
        Me.dsPotraceniaInneWartosc.Size = New System.Drawing.Size(160, 20)
        Me.dsPotraceniaInneWartosc.TabIndex = 4
        Me.dsPotraceniaInneWartosc.Text = "0"
        Me.dsPotraceniaInneWartosc.Type = GetType(String)
        Me.dsPotraceniaInneWartosc.Value = "0"
        '
        'dsPotracenieInne
        '
        Me.dsPotracenieInne.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPotracenieInne.EditMode = False
        Me.dsPotracenieInne.ErrorMessage = ""
        Me.dsPotracenieInne.Location = New System.Drawing.Point(168, 104)
        Me.dsPotracenieInne.Modified = False
        Me.dsPotracenieInne.Name = "dsPotracenieInne"
        Me.dsPotracenieInne.Size = New System.Drawing.Size(408, 21)
        Me.dsPotracenieInne.TabIndex = 3
        Me.dsPotracenieInne.Type = GetType(String)
        Me.dsPotracenieInne.Value = Nothing
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label22.Location = New System.Drawing.Point(16, 104)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 16)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Potrącenie"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(72, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Nazwa"
        '
        'dstxtPotracenieNazwa
        '
        Me.dstxtPotracenieNazwa.AutoCompleteItems = Nothing
        Me.dstxtPotracenieNazwa.BackColor = System.Drawing.Color.White
        Me.dstxtPotracenieNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtPotracenieNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtPotracenieNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtPotracenieNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtPotracenieNazwa.Enabled = False
        Me.dstxtPotracenieNazwa.ErrorMessage = ""
        Me.dstxtPotracenieNazwa.Location = New System.Drawing.Point(168, 72)
        Me.dstxtPotracenieNazwa.Name = "dstxtPotracenieNazwa"
        Me.dstxtPotracenieNazwa.ReadOnly = True
        Me.dstxtPotracenieNazwa.Size = New System.Drawing.Size(160, 20)
        Me.dstxtPotracenieNazwa.TabIndex = 2
        Me.dstxtPotracenieNazwa.Type = GetType(String)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(72, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Wartość"
        '
        'dstxtPotraceniaWartosc
        '
        Me.dstxtPotraceniaWartosc.AutoCompleteItems = Nothing
        Me.dstxtPotraceniaWartosc.BackColor = System.Drawing.Color.White
        Me.dstxtPotraceniaWartosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtPotraceniaWartosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtPotraceniaWartosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtPotraceniaWartosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtPotraceniaWartosc.Enabled = False
        Me.dstxtPotraceniaWartosc.ErrorMessage = ""
        Me.dstxtPotraceniaWartosc.Location = New System.Drawing.Point(168, 40)
        Me.dstxtPotraceniaWartosc.Name = "dstxtPotraceniaWartosc"
        Me.dstxtPotraceniaWartosc.ReadOnly = True
        Me.dstxtPotraceniaWartosc.Size = New System.Drawing.Size(160, 20)
        Me.dstxtPotraceniaWartosc.TabIndex = 1
        Me.dstxtPotraceniaWartosc.Text = "0"
        Me.dstxtPotraceniaWartosc.Type = GetType(String)
        Me.dstxtPotraceniaWartosc.Value = "0"
        '
        'dscbPotracenie
        '
        Me.dscbPotracenie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbPotracenie.EditMode = False
        Me.dscbPotracenie.ErrorMessage = ""
        Me.dscbPotracenie.Location = New System.Drawing.Point(168, 8)
        Me.dscbPotracenie.Modified = False
        Me.dscbPotracenie.Name = "dscbPotracenie"
        Me.dscbPotracenie.Size = New System.Drawing.Size(408, 21)
        Me.dscbPotracenie.TabIndex = 0
        Me.dscbPotracenie.Type = GetType(String)
        Me.dscbPotracenie.Value = Nothing
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Ubezpieczenia"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.Label31)
        Me.TabPage5.Controls.Add(Me.dsRORKwota)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.dscbROR)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(688, 254)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ROR"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(104, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 16)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Wartość"
        '
        'dsRORKwota
        '
        Me.dsRORKwota.AutoCompleteItems = Nothing
        Me.dsRORKwota.BackColor = System.Drawing.Color.White
        Me.dsRORKwota.BorderColorActive = System.Drawing.Color.Blue
        Me.dsRORKwota.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsRORKwota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsRORKwota.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsRORKwota.Enabled = False
        Me.dsRORKwota.ErrorMessage = ""
        Me.dsRORKwota.Location = New System.Drawing.Point(200, 40)
        Me.dsRORKwota.Name = "dsRORKwota"
        Me.dsRORKwota.ReadOnly = True
        Me.dsRORKwota.Size = New System.Drawing.Size(160, 20)
        Me.dsRORKwota.TabIndex = 1
        Me.dsRORKwota.Text = "0"
        Me.dsRORKwota.Type = GetType(String)
        Me.dsRORKwota.Value = "0"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(168, 16)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Przekazywanie wypłaty na ROR:"
        '
        'dscbROR
        '
        Me.dscbROR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbROR.ErrorMessage = ""
        Me.dscbROR.Items.AddRange(New Object() {"Nie", "Tak w całości", "Tak w kwocie", "Tak jako procent wynagrodzenia (0,1 = 10%)"})
        Me.dscbROR.Location = New System.Drawing.Point(200, 8)
        Me.dscbROR.Modified = False
        Me.dscbROR.Name = "dscbROR"
        Me.dscbROR.Size = New System.Drawing.Size(368, 21)
        Me.dscbROR.TabIndex = 0
        Me.dscbROR.Type = GetType(String)
        Me.dscbROR.Value = Nothing
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.Controls.Add(Me.dsRodzicielskiDodatkowy)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.Controls.Add(Me.Label41)
        Me.TabPage8.Controls.Add(Me.dsZasilkiWyplacaZus)
        Me.TabPage8.Controls.Add(Me.dsMacierzynskiDodatkowy)
        Me.TabPage8.Controls.Add(Me.Label40)
        Me.TabPage8.Controls.Add(Me.Label35)
        Me.TabPage8.Controls.Add(Me.dsPodstawaUrlopowaMies)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.dsPodstawaChorobowaMies)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(688, 254)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Nieobecności"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(24, 142)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(216, 16)
        Me.Label41.TabIndex = 18
        Me.Label41.Text = "Zasiłki wypłaca ZUS"
        '
        'dsZasilkiWyplacaZus
        '
        Me.dsZasilkiWyplacaZus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZasilkiWyplacaZus.ErrorMessage = ""
        Me.dsZasilkiWyplacaZus.Items.AddRange(New Object() {"Nie", "Tak"})
        Me.dsZasilkiWyplacaZus.Location = New System.Drawing.Point(256, 142)
        Me.dsZasilkiWyplacaZus.Modified = False
        Me.dsZasilkiWyplacaZus.Name = "dsZasilkiWyplacaZus"
        Me.dsZasilkiWyplacaZus.Size = New System.Drawing.Size(328, 21)
        Me.dsZasilkiWyplacaZus.TabIndex = 4
        Me.dsZasilkiWyplacaZus.Type = GetType(String)
        Me.dsZasilkiWyplacaZus.Value = Nothing
        '
        'dsMacierzynskiDodatkowy
        '
        Me.dsMacierzynskiDodatkowy.AutoCompleteItems = Nothing
        Me.dsMacierzynskiDodatkowy.BackColor = System.Drawing.Color.White
        Me.dsMacierzynskiDodatkowy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMacierzynskiDodatkowy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMacierzynskiDodatkowy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMacierzynskiDodatkowy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMacierzynskiDodatkowy.DefaultValue = "1"
        Me.dsMacierzynskiDodatkowy.EditMode = True
        Me.dsMacierzynskiDodatkowy.ErrorMessage = ""
        Me.dsMacierzynskiDodatkowy.Location = New System.Drawing.Point(256, 84)
        Me.dsMacierzynskiDodatkowy.Name = "dsMacierzynskiDodatkowy"
        Me.dsMacierzynskiDodatkowy.Size = New System.Drawing.Size(160, 20)
        Me.dsMacierzynskiDodatkowy.TabIndex = 2
        Me.dsMacierzynskiDodatkowy.Text = "1"
        Me.dsMacierzynskiDodatkowy.Type = GetType(String)
        Me.dsMacierzynskiDodatkowy.Value = "1"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(24, 84)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(243, 33)
        Me.Label40.TabIndex = 16
        Me.Label40.Text = "Wymiar dodatkowego urlopu macierzyńskiego:"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(24, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(216, 16)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "Podstawa średnia urlopowa z miesięcy:"
        '
        'dsPodstawaUrlopowaMies
        '
        Me.dsPodstawaUrlopowaMies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPodstawaUrlopowaMies.ErrorMessage = ""
        Me.dsPodstawaUrlopowaMies.Items.AddRange(New Object() {"Standardowo", "z 1 miesiąca", "z 2 miesięcy", "z 3 miesięcy", "z 4 miesięcy", "z 5 miesięcy", "z 6 miesięcy", "z 7 miesięcy", "z 8 miesięcy", "z 9 miesięcy", "z 10 miesięcy", "z 11 miesięcy", "z 12 miesięcy"})
        Me.dsPodstawaUrlopowaMies.Location = New System.Drawing.Point(256, 48)
        Me.dsPodstawaUrlopowaMies.Modified = False
        Me.dsPodstawaUrlopowaMies.Name = "dsPodstawaUrlopowaMies"
        Me.dsPodstawaUrlopowaMies.Size = New System.Drawing.Size(328, 21)
        Me.dsPodstawaUrlopowaMies.TabIndex = 1
        Me.dsPodstawaUrlopowaMies.Type = GetType(String)
        Me.dsPodstawaUrlopowaMies.Value = Nothing
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(24, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(216, 16)
        Me.Label34.TabIndex = 12
        Me.Label34.Text = "Podstawa średnia chorobowa z miesięcy:"
        '
        'dsPodstawaChorobowaMies
        '
        Me.dsPodstawaChorobowaMies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPodstawaChorobowaMies.ErrorMessage = ""
        Me.dsPodstawaChorobowaMies.Items.AddRange(New Object() {"Standardowo", "z 1 miesiąca", "z 2 miesięcy", "z 3 miesięcy", "z 4 miesięcy", "z 5 miesięcy", "z 6 miesięcy", "z 7 miesięcy", "z 8 miesięcy", "z 9 miesięcy", "z 10 miesięcy", "z 11 miesięcy", "z 12 miesięcy"})
        Me.dsPodstawaChorobowaMies.Location = New System.Drawing.Point(256, 16)
        Me.dsPodstawaChorobowaMies.Modified = False
        Me.dsPodstawaChorobowaMies.Name = "dsPodstawaChorobowaMies"
        Me.dsPodstawaChorobowaMies.Size = New System.Drawing.Size(328, 21)
        Me.dsPodstawaChorobowaMies.TabIndex = 0
        Me.dsPodstawaChorobowaMies.Type = GetType(String)
        Me.dsPodstawaChorobowaMies.Value = Nothing
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.Controls.Add(Me.dsZerowaniePodstawyFPFGSP)
        Me.TabPage9.Controls.Add(Me.Label39)
        Me.TabPage9.Controls.Add(Me.dsWlascicielPodstawa30)
        Me.TabPage9.Controls.Add(Me.Label38)
        Me.TabPage9.Controls.Add(Me.dsOddelegowanieZaGranice)
        Me.TabPage9.Controls.Add(Me.Label37)
        Me.TabPage9.Controls.Add(Me.dsWlascPOdstZdrowMnoz)
        Me.TabPage9.Controls.Add(Me.Label36)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(688, 254)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Podst.Ubezp."
        '
        'dsZerowaniePodstawyFPFGSP
        '
        Me.dsZerowaniePodstawyFPFGSP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsZerowaniePodstawyFPFGSP.ErrorMessage = ""
        Me.dsZerowaniePodstawyFPFGSP.Items.AddRange(New Object() {"Nie", "Tak"})
        Me.dsZerowaniePodstawyFPFGSP.Location = New System.Drawing.Point(304, 95)
        Me.dsZerowaniePodstawyFPFGSP.Modified = False
        Me.dsZerowaniePodstawyFPFGSP.Name = "dsZerowaniePodstawyFPFGSP"
        Me.dsZerowaniePodstawyFPFGSP.Size = New System.Drawing.Size(92, 21)
        Me.dsZerowaniePodstawyFPFGSP.TabIndex = 37
        Me.dsZerowaniePodstawyFPFGSP.Type = GetType(String)
        Me.dsZerowaniePodstawyFPFGSP.Value = Nothing
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(12, 95)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(284, 16)
        Me.Label39.TabIndex = 38
        Me.Label39.Text = "Wyzerowanie podstawy FP i FGŚP"
        '
        'dsWlascicielPodstawa30
        '
        Me.dsWlascicielPodstawa30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWlascicielPodstawa30.ErrorMessage = ""
        Me.dsWlascicielPodstawa30.Items.AddRange(New Object() {"Nie", "Tak"})
        Me.dsWlascicielPodstawa30.Location = New System.Drawing.Point(304, 68)
        Me.dsWlascicielPodstawa30.Modified = False
        Me.dsWlascicielPodstawa30.Name = "dsWlascicielPodstawa30"
        Me.dsWlascicielPodstawa30.Size = New System.Drawing.Size(92, 21)
        Me.dsWlascicielPodstawa30.TabIndex = 35
        Me.dsWlascicielPodstawa30.Type = GetType(String)
        Me.dsWlascicielPodstawa30.Value = Nothing
        Me.dsWlascicielPodstawa30.Visible = False
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(12, 68)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(284, 16)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "Podstawa ZUS właściciela od 30% minimalnej płacy:"
        Me.Label38.Visible = False
        '
        'dsOddelegowanieZaGranice
        '
        Me.dsOddelegowanieZaGranice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsOddelegowanieZaGranice.ErrorMessage = ""
        Me.dsOddelegowanieZaGranice.Items.AddRange(New Object() {"Nie", "Tak"})
        Me.dsOddelegowanieZaGranice.Location = New System.Drawing.Point(304, 43)
        Me.dsOddelegowanieZaGranice.Modified = False
        Me.dsOddelegowanieZaGranice.Name = "dsOddelegowanieZaGranice"
        Me.dsOddelegowanieZaGranice.Size = New System.Drawing.Size(92, 21)
        Me.dsOddelegowanieZaGranice.TabIndex = 33
        Me.dsOddelegowanieZaGranice.Type = GetType(String)
        Me.dsOddelegowanieZaGranice.Value = Nothing
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(12, 43)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(284, 16)
        Me.Label37.TabIndex = 34
        Me.Label37.Text = "Pracownik oddelegowany do pracy za granicą:"
        '
        'dsWlascPOdstZdrowMnoz
        '
        Me.dsWlascPOdstZdrowMnoz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWlascPOdstZdrowMnoz.ErrorMessage = ""
        Me.dsWlascPOdstZdrowMnoz.Items.AddRange(New Object() {"Brak - multiplikowania", "* 2", "* 3", "* 4", "* 5", "* 6", "* 7", "* 8", "* 9", "* 10"})
        Me.dsWlascPOdstZdrowMnoz.Location = New System.Drawing.Point(304, 12)
        Me.dsWlascPOdstZdrowMnoz.Modified = False
        Me.dsWlascPOdstZdrowMnoz.Name = "dsWlascPOdstZdrowMnoz"
        Me.dsWlascPOdstZdrowMnoz.Size = New System.Drawing.Size(216, 21)
        Me.dsWlascPOdstZdrowMnoz.TabIndex = 31
        Me.dsWlascPOdstZdrowMnoz.Type = GetType(String)
        Me.dsWlascPOdstZdrowMnoz.Value = Nothing
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(12, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(284, 16)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "Multiplikowanie podstawy zdrowotnej dla właściciela:"
        '
        'dsRodzicielskiDodatkowy
        '
        Me.dsRodzicielskiDodatkowy.AutoCompleteItems = Nothing
        Me.dsRodzicielskiDodatkowy.BackColor = System.Drawing.Color.White
        Me.dsRodzicielskiDodatkowy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsRodzicielskiDodatkowy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsRodzicielskiDodatkowy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsRodzicielskiDodatkowy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsRodzicielskiDodatkowy.DefaultValue = "1"
        Me.dsRodzicielskiDodatkowy.EditMode = True
        Me.dsRodzicielskiDodatkowy.ErrorMessage = ""
        Me.dsRodzicielskiDodatkowy.Location = New System.Drawing.Point(256, 106)
        Me.dsRodzicielskiDodatkowy.Name = "dsRodzicielskiDodatkowy"
        Me.dsRodzicielskiDodatkowy.Size = New System.Drawing.Size(160, 20)
        Me.dsRodzicielskiDodatkowy.TabIndex = 3
        Me.dsRodzicielskiDodatkowy.Text = "1"
        Me.dsRodzicielskiDodatkowy.Type = GetType(String)
        Me.dsRodzicielskiDodatkowy.Value = "1"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(24, 106)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(243, 33)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "Wymiar urlopu rodzicielskiego:"
        '
        'frmKreatorPlacPrac
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(710, 450)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmKreatorPlacPrac"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.PanelInfo, 0)
        Me.Controls.SetChildIndex(Me.panelHeader, 0)
        Me.Controls.SetChildIndex(Me.chkShow1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.PanelInfo.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelHeader.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
