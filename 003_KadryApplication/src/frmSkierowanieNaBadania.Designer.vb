Partial Class frmSkierowanieNaBadania
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbTyp As Lanlerix.Controls.dsComboBox
    Friend WithEvents cmbBadanie As Lanlerix.Controls.dsComboBox
    Friend WithEvents cmbOrzeczenie As Lanlerix.Controls.dsComboBox
    Friend WithEvents txtStanowisko As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWzor As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dstxtczynniki1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtczynniki2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dstxtczynniki3 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dstxtczynniki4 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dstxtczynniki5 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dsCzynnikiIle As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtStanowiskoOpis As Lanlerix.Controls.dsTextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbTyp = New Lanlerix.Controls.dsComboBox()
        Me.cmbBadanie = New Lanlerix.Controls.dsComboBox()
        Me.cmbOrzeczenie = New Lanlerix.Controls.dsComboBox()
        Me.txtStanowisko = New Lanlerix.Controls.dsTextBox()
        Me.txtStanowiskoOpis = New Lanlerix.Controls.dsTextBox()
        Me.dsWzor = New Lanlerix.Controls.dsComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dstxtczynniki1 = New Lanlerix.Controls.dsTextBox()
        Me.dstxtczynniki2 = New Lanlerix.Controls.dsTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dstxtczynniki3 = New Lanlerix.Controls.dsTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dstxtczynniki4 = New Lanlerix.Controls.dsTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dstxtczynniki5 = New Lanlerix.Controls.dsTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dsCzynnikiIle = New Lanlerix.Controls.dsTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 590)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(762, 48)
        Me.Panel1.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(610, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(136, 32)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Anuluj"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(458, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(136, 32)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Typ pracownika:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Przeprowadzenie badania:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 24)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Wydanie orzeczenia:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 24)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Stanowisko:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 24)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Opis stanowiska:"
        '
        'cmbTyp
        '
        Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTyp.ErrorMessage = ""
        Me.cmbTyp.Items.AddRange(New Object() {"Zatrudniony", "Zatrudniany"})
        Me.cmbTyp.Location = New System.Drawing.Point(160, 45)
        Me.cmbTyp.Modified = False
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(224, 21)
        Me.cmbTyp.TabIndex = 0
        Me.cmbTyp.Type = GetType(String)
        Me.cmbTyp.Value = Nothing
        '
        'cmbBadanie
        '
        Me.cmbBadanie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBadanie.ErrorMessage = ""
        Me.cmbBadanie.Items.AddRange(New Object() {"brak", "wstępnego", "okresowego", "kontrolnego"})
        Me.cmbBadanie.Location = New System.Drawing.Point(160, 77)
        Me.cmbBadanie.Modified = False
        Me.cmbBadanie.Name = "cmbBadanie"
        Me.cmbBadanie.Size = New System.Drawing.Size(296, 21)
        Me.cmbBadanie.TabIndex = 1
        Me.cmbBadanie.Type = GetType(String)
        Me.cmbBadanie.Value = Nothing
        '
        'cmbOrzeczenie
        '
        Me.cmbOrzeczenie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrzeczenie.ErrorMessage = ""
        Me.cmbOrzeczenie.Items.AddRange(New Object() {"brak", "utracie przez pracownika zdolności do wykonywania dotychczasowej pracy", "konieczności przeniesienia pracownika do innej pracy", "stwierdzającego, że ze względu na stan ciąży  kobieta nie powinna wykonywać ...", "stwierdzającego, że dana praca  zagraża zdrowiu młodocianego", "braku przeciwwskazań  do wykonania pracy na określonym stanowisku ", "stwierdzającego u pracownika objawy wskazujące na powstanie choroby zawodowej", "stwierdzającego niezdolność do wykonywania dotychczasowej pracy u pracownika ..." & _
                    ""})
        Me.cmbOrzeczenie.Location = New System.Drawing.Point(160, 109)
        Me.cmbOrzeczenie.Modified = False
        Me.cmbOrzeczenie.Name = "cmbOrzeczenie"
        Me.cmbOrzeczenie.Size = New System.Drawing.Size(448, 21)
        Me.cmbOrzeczenie.TabIndex = 2
        Me.cmbOrzeczenie.Type = GetType(String)
        Me.cmbOrzeczenie.Value = Nothing
        '
        'txtStanowisko
        '
        Me.txtStanowisko.AutoCompleteItems = Nothing
        Me.txtStanowisko.BackColor = System.Drawing.Color.White
        Me.txtStanowisko.BorderColorActive = System.Drawing.Color.Blue
        Me.txtStanowisko.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtStanowisko.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStanowisko.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtStanowisko.EditMode = True
        Me.txtStanowisko.ErrorMessage = ""
        Me.txtStanowisko.Location = New System.Drawing.Point(160, 149)
        Me.txtStanowisko.MaxLength = 100
        Me.txtStanowisko.Name = "txtStanowisko"
        Me.txtStanowisko.Size = New System.Drawing.Size(574, 20)
        Me.txtStanowisko.TabIndex = 3
        Me.txtStanowisko.Type = GetType(String)
        '
        'txtStanowiskoOpis
        '
        Me.txtStanowiskoOpis.AutoCompleteItems = Nothing
        Me.txtStanowiskoOpis.BackColor = System.Drawing.Color.White
        Me.txtStanowiskoOpis.BorderColorActive = System.Drawing.Color.Blue
        Me.txtStanowiskoOpis.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.txtStanowiskoOpis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStanowiskoOpis.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.txtStanowiskoOpis.EditMode = True
        Me.txtStanowiskoOpis.ErrorMessage = ""
        Me.txtStanowiskoOpis.Location = New System.Drawing.Point(160, 185)
        Me.txtStanowiskoOpis.MaxLength = 400
        Me.txtStanowiskoOpis.Multiline = True
        Me.txtStanowiskoOpis.Name = "txtStanowiskoOpis"
        Me.txtStanowiskoOpis.Size = New System.Drawing.Size(574, 66)
        Me.txtStanowiskoOpis.TabIndex = 4
        Me.txtStanowiskoOpis.Type = GetType(String)
        '
        'dsWzor
        '
        Me.dsWzor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWzor.ErrorMessage = ""
        Me.dsWzor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dsWzor.Items.AddRange(New Object() {"Nowy wzór (od 1 kwietnia 2015)", "Stary wzór"})
        Me.dsWzor.Location = New System.Drawing.Point(160, 12)
        Me.dsWzor.Modified = False
        Me.dsWzor.Name = "dsWzor"
        Me.dsWzor.Size = New System.Drawing.Size(373, 21)
        Me.dsWzor.TabIndex = 8
        Me.dsWzor.Type = GetType(String)
        Me.dsWzor.Value = Nothing
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 24)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Czynniki fizyczne"
        '
        'dstxtczynniki1
        '
        Me.dstxtczynniki1.AutoCompleteItems = Nothing
        Me.dstxtczynniki1.BackColor = System.Drawing.Color.White
        Me.dstxtczynniki1.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtczynniki1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtczynniki1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtczynniki1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtczynniki1.EditMode = True
        Me.dstxtczynniki1.ErrorMessage = ""
        Me.dstxtczynniki1.Location = New System.Drawing.Point(160, 264)
        Me.dstxtczynniki1.MaxLength = 400
        Me.dstxtczynniki1.Multiline = True
        Me.dstxtczynniki1.Name = "dstxtczynniki1"
        Me.dstxtczynniki1.Size = New System.Drawing.Size(574, 47)
        Me.dstxtczynniki1.TabIndex = 5
        Me.dstxtczynniki1.Type = GetType(String)
        '
        'dstxtczynniki2
        '
        Me.dstxtczynniki2.AutoCompleteItems = Nothing
        Me.dstxtczynniki2.BackColor = System.Drawing.Color.White
        Me.dstxtczynniki2.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtczynniki2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtczynniki2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtczynniki2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtczynniki2.EditMode = True
        Me.dstxtczynniki2.ErrorMessage = ""
        Me.dstxtczynniki2.Location = New System.Drawing.Point(160, 317)
        Me.dstxtczynniki2.MaxLength = 400
        Me.dstxtczynniki2.Multiline = True
        Me.dstxtczynniki2.Name = "dstxtczynniki2"
        Me.dstxtczynniki2.Size = New System.Drawing.Size(574, 47)
        Me.dstxtczynniki2.TabIndex = 6
        Me.dstxtczynniki2.Type = GetType(String)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 317)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 24)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Pyły:"
        '
        'dstxtczynniki3
        '
        Me.dstxtczynniki3.AutoCompleteItems = Nothing
        Me.dstxtczynniki3.BackColor = System.Drawing.Color.White
        Me.dstxtczynniki3.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtczynniki3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtczynniki3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtczynniki3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtczynniki3.EditMode = True
        Me.dstxtczynniki3.ErrorMessage = ""
        Me.dstxtczynniki3.Location = New System.Drawing.Point(160, 370)
        Me.dstxtczynniki3.MaxLength = 400
        Me.dstxtczynniki3.Multiline = True
        Me.dstxtczynniki3.Name = "dstxtczynniki3"
        Me.dstxtczynniki3.Size = New System.Drawing.Size(574, 47)
        Me.dstxtczynniki3.TabIndex = 7
        Me.dstxtczynniki3.Type = GetType(String)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 370)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(168, 24)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Czynniki chemiczne"
        '
        'dstxtczynniki4
        '
        Me.dstxtczynniki4.AutoCompleteItems = Nothing
        Me.dstxtczynniki4.BackColor = System.Drawing.Color.White
        Me.dstxtczynniki4.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtczynniki4.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtczynniki4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtczynniki4.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtczynniki4.EditMode = True
        Me.dstxtczynniki4.ErrorMessage = ""
        Me.dstxtczynniki4.Location = New System.Drawing.Point(160, 423)
        Me.dstxtczynniki4.MaxLength = 400
        Me.dstxtczynniki4.Multiline = True
        Me.dstxtczynniki4.Name = "dstxtczynniki4"
        Me.dstxtczynniki4.Size = New System.Drawing.Size(574, 47)
        Me.dstxtczynniki4.TabIndex = 8
        Me.dstxtczynniki4.Type = GetType(String)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 423)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 24)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Czynniki biologiczne"
        '
        'dstxtczynniki5
        '
        Me.dstxtczynniki5.AutoCompleteItems = Nothing
        Me.dstxtczynniki5.BackColor = System.Drawing.Color.White
        Me.dstxtczynniki5.BorderColorActive = System.Drawing.Color.Blue
        Me.dstxtczynniki5.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dstxtczynniki5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dstxtczynniki5.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dstxtczynniki5.EditMode = True
        Me.dstxtczynniki5.ErrorMessage = ""
        Me.dstxtczynniki5.Location = New System.Drawing.Point(160, 476)
        Me.dstxtczynniki5.MaxLength = 400
        Me.dstxtczynniki5.Multiline = True
        Me.dstxtczynniki5.Name = "dstxtczynniki5"
        Me.dstxtczynniki5.Size = New System.Drawing.Size(574, 47)
        Me.dstxtczynniki5.TabIndex = 9
        Me.dstxtczynniki5.Type = GetType(String)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 476)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(133, 47)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Inne czynniki, w tym niebezpieczne"
        '
        'dsCzynnikiIle
        '
        Me.dsCzynnikiIle.AutoCompleteItems = Nothing
        Me.dsCzynnikiIle.BackColor = System.Drawing.Color.White
        Me.dsCzynnikiIle.BorderColorActive = System.Drawing.Color.Blue
        Me.dsCzynnikiIle.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsCzynnikiIle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsCzynnikiIle.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsCzynnikiIle.EditMode = True
        Me.dsCzynnikiIle.ErrorMessage = ""
        Me.dsCzynnikiIle.Location = New System.Drawing.Point(160, 529)
        Me.dsCzynnikiIle.MaxLength = 400
        Me.dsCzynnikiIle.Multiline = True
        Me.dsCzynnikiIle.Name = "dsCzynnikiIle"
        Me.dsCzynnikiIle.Size = New System.Drawing.Size(73, 27)
        Me.dsCzynnikiIle.TabIndex = 10
        Me.dsCzynnikiIle.Type = GetType(String)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 529)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 47)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Łączna liczba czynników niebezpiecznych:"
        '
        'frmSkierowanieNaBadania
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(762, 638)
        Me.Controls.Add(Me.dsCzynnikiIle)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.dstxtczynniki5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.dstxtczynniki4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dstxtczynniki3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dstxtczynniki2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dstxtczynniki1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dsWzor)
        Me.Controls.Add(Me.txtStanowiskoOpis)
        Me.Controls.Add(Me.txtStanowisko)
        Me.Controls.Add(Me.cmbOrzeczenie)
        Me.Controls.Add(Me.cmbBadanie)
        Me.Controls.Add(Me.cmbTyp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSkierowanieNaBadania"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Skierowanie na badania lekarskie - szczegóły"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
