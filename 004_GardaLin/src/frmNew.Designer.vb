Partial Class frmNew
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
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtLokalizacja As System.Windows.Forms.TextBox
    Friend WithEvents txtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LocalPanel As System.Windows.Forms.Panel
    Friend WithEvents cLokalizacjaDomyslna As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cLokalizacja As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtLokalizacja = New System.Windows.Forms.TextBox
        Me.txtNazwa = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdAnuluj = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.LocalPanel = New System.Windows.Forms.Panel
        Me.cLokalizacja = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cLokalizacjaDomyslna = New System.Windows.Forms.CheckBox
        Me.LocalPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(16, 24)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(536, 112)
        Me.ListView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'txtLokalizacja
        '
        Me.txtLokalizacja.Location = New System.Drawing.Point(8, 24)
        Me.txtLokalizacja.MaxLength = 255
        Me.txtLokalizacja.Name = "txtLokalizacja"
        Me.txtLokalizacja.Size = New System.Drawing.Size(456, 20)
        Me.txtLokalizacja.TabIndex = 1
        Me.txtLokalizacja.Text = ""
        '
        'txtNazwa
        '
        Me.txtNazwa.Location = New System.Drawing.Point(16, 160)
        Me.txtNazwa.MaxLength = 100
        Me.txtNazwa.Name = "txtNazwa"
        Me.txtNazwa.Size = New System.Drawing.Size(536, 20)
        Me.txtNazwa.TabIndex = 2
        Me.txtNazwa.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Lokalizacja"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nazwa firmy (skrócona)"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(480, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Wybierz ..."
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(312, 287)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(112, 32)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "Utwórz"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 279)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(566, 44)
        Me.Panel1.TabIndex = 8
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAnuluj.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAnuluj.Location = New System.Drawing.Point(440, 287)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(112, 32)
        Me.cmdAnuluj.TabIndex = 9
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(264, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Rodzaj firmy:"
        '
        'LocalPanel
        '
        Me.LocalPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.cLokalizacja, Me.Panel2})
        Me.LocalPanel.Location = New System.Drawing.Point(8, 184)
        Me.LocalPanel.Name = "LocalPanel"
        Me.LocalPanel.Size = New System.Drawing.Size(552, 96)
        Me.LocalPanel.TabIndex = 11
        '
        'cLokalizacja
        '
        Me.cLokalizacja.Location = New System.Drawing.Point(8, 0)
        Me.cLokalizacja.Name = "cLokalizacja"
        Me.cLokalizacja.Size = New System.Drawing.Size(368, 24)
        Me.cLokalizacja.TabIndex = 8
        Me.cLokalizacja.Text = "Użyj domyślnej lokalizacji"
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.cLokalizacjaDomyslna, Me.txtLokalizacja, Me.Label1})
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(544, 72)
        Me.Panel2.TabIndex = 7
        '
        'cLokalizacjaDomyslna
        '
        Me.cLokalizacjaDomyslna.Location = New System.Drawing.Point(8, 48)
        Me.cLokalizacjaDomyslna.Name = "cLokalizacjaDomyslna"
        Me.cLokalizacjaDomyslna.Size = New System.Drawing.Size(456, 24)
        Me.cLokalizacjaDomyslna.TabIndex = 6
        Me.cLokalizacjaDomyslna.Text = "Ustaw jako lokalizację domyślną"
        Me.cLokalizacjaDomyslna.Visible = False
        '
        'frmNew
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(566, 323)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LocalPanel, Me.Label3, Me.cmdAnuluj, Me.cmdOK, Me.Label2, Me.txtNazwa, Me.ListView1, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nowa firma (baza)"
        Me.LocalPanel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
