<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDniZasilkowe
    Inherits KadryApplication.Controls.BaseFormFiltr

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dschorobowew As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblchorobowew As System.Windows.Forms.Label
    Friend WithEvents dschorobowez As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblchorobowez As System.Windows.Forms.Label
    Friend WithEvents dsmacierzynskie As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblmacierzynskie As System.Windows.Forms.Label
    Friend WithEvents dsopiekuncze As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblopiekuncze As System.Windows.Forms.Label
    Friend WithEvents dsrehabilitacyjne As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblrehabilitacyjne As System.Windows.Forms.Label
    Friend WithEvents dswychowawcze As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsMacierzynskieDod As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dsMacierzynskieOjcowskie As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dsopiekunczerodz As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dsrodzicielski As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblwychowawcze As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dschorobowew = New Lanlerix.Controls.dsTextBox
        Me.lblchorobowew = New System.Windows.Forms.Label
        Me.dschorobowez = New Lanlerix.Controls.dsTextBox
        Me.lblchorobowez = New System.Windows.Forms.Label
        Me.dsmacierzynskie = New Lanlerix.Controls.dsTextBox
        Me.lblmacierzynskie = New System.Windows.Forms.Label
        Me.dsopiekuncze = New Lanlerix.Controls.dsTextBox
        Me.lblopiekuncze = New System.Windows.Forms.Label
        Me.dsrehabilitacyjne = New Lanlerix.Controls.dsTextBox
        Me.lblrehabilitacyjne = New System.Windows.Forms.Label
        Me.dswychowawcze = New Lanlerix.Controls.dsTextBox
        Me.lblwychowawcze = New System.Windows.Forms.Label
        Me.dsMacierzynskieDod = New Lanlerix.Controls.dsTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dsMacierzynskieOjcowskie = New Lanlerix.Controls.dsTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dsopiekunczerodz = New Lanlerix.Controls.dsTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dsrodzicielski = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dschorobowew
        '
        Me.dschorobowew.AutoCompleteItems = Nothing
        Me.dschorobowew.BackColor = System.Drawing.Color.White
        Me.dschorobowew.BorderColorActive = System.Drawing.Color.Blue
        Me.dschorobowew.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dschorobowew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dschorobowew.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dschorobowew.DbFieldName = "chorobowew"
        Me.dschorobowew.DefaultValue = "0"
        Me.dschorobowew.ErrorMessage = ""
        Me.dschorobowew.Location = New System.Drawing.Point(192, 56)
        Me.dschorobowew.MaxLength = 6
        Me.dschorobowew.Name = "dschorobowew"
        Me.dschorobowew.ReadOnly = True
        Me.dschorobowew.Size = New System.Drawing.Size(110, 20)
        Me.dschorobowew.TabIndex = 0
        Me.dschorobowew.Text = "0"
        Me.dschorobowew.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dschorobowew.Type = GetType(Integer)
        Me.dschorobowew.Value = CObj(0)
        '
        'lblchorobowew
        '
        Me.lblchorobowew.BackColor = System.Drawing.Color.Transparent
        Me.lblchorobowew.Location = New System.Drawing.Point(24, 56)
        Me.lblchorobowew.Name = "lblchorobowew"
        Me.lblchorobowew.Size = New System.Drawing.Size(152, 20)
        Me.lblchorobowew.TabIndex = 11
        Me.lblchorobowew.Text = "Chorobowe (wynagrodzenie):"
        Me.lblchorobowew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dschorobowez
        '
        Me.dschorobowez.AutoCompleteItems = Nothing
        Me.dschorobowez.BackColor = System.Drawing.Color.White
        Me.dschorobowez.BorderColorActive = System.Drawing.Color.Blue
        Me.dschorobowez.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dschorobowez.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dschorobowez.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dschorobowez.DbFieldName = "chorobowez"
        Me.dschorobowez.DefaultValue = "0"
        Me.dschorobowez.ErrorMessage = ""
        Me.dschorobowez.Location = New System.Drawing.Point(192, 88)
        Me.dschorobowez.MaxLength = 6
        Me.dschorobowez.Name = "dschorobowez"
        Me.dschorobowez.ReadOnly = True
        Me.dschorobowez.Size = New System.Drawing.Size(110, 20)
        Me.dschorobowez.TabIndex = 1
        Me.dschorobowez.Text = "0"
        Me.dschorobowez.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dschorobowez.Type = GetType(Integer)
        Me.dschorobowez.Value = CObj(0)
        '
        'lblchorobowez
        '
        Me.lblchorobowez.BackColor = System.Drawing.Color.Transparent
        Me.lblchorobowez.Location = New System.Drawing.Point(24, 88)
        Me.lblchorobowez.Name = "lblchorobowez"
        Me.lblchorobowez.Size = New System.Drawing.Size(152, 20)
        Me.lblchorobowez.TabIndex = 12
        Me.lblchorobowez.Text = "Chorobowe (zasiłek):"
        Me.lblchorobowez.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsmacierzynskie
        '
        Me.dsmacierzynskie.AutoCompleteItems = Nothing
        Me.dsmacierzynskie.BackColor = System.Drawing.Color.White
        Me.dsmacierzynskie.BorderColorActive = System.Drawing.Color.Blue
        Me.dsmacierzynskie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsmacierzynskie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsmacierzynskie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsmacierzynskie.DbFieldName = "macierzynskie"
        Me.dsmacierzynskie.DefaultValue = "0"
        Me.dsmacierzynskie.ErrorMessage = ""
        Me.dsmacierzynskie.Location = New System.Drawing.Point(192, 128)
        Me.dsmacierzynskie.MaxLength = 6
        Me.dsmacierzynskie.Name = "dsmacierzynskie"
        Me.dsmacierzynskie.ReadOnly = True
        Me.dsmacierzynskie.Size = New System.Drawing.Size(110, 20)
        Me.dsmacierzynskie.TabIndex = 2
        Me.dsmacierzynskie.Text = "0"
        Me.dsmacierzynskie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsmacierzynskie.Type = GetType(Integer)
        Me.dsmacierzynskie.Value = CObj(0)
        '
        'lblmacierzynskie
        '
        Me.lblmacierzynskie.BackColor = System.Drawing.Color.Transparent
        Me.lblmacierzynskie.Location = New System.Drawing.Point(24, 128)
        Me.lblmacierzynskie.Name = "lblmacierzynskie"
        Me.lblmacierzynskie.Size = New System.Drawing.Size(152, 20)
        Me.lblmacierzynskie.TabIndex = 13
        Me.lblmacierzynskie.Text = "Macierzyńskie:"
        Me.lblmacierzynskie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsopiekuncze
        '
        Me.dsopiekuncze.AutoCompleteItems = Nothing
        Me.dsopiekuncze.BackColor = System.Drawing.Color.White
        Me.dsopiekuncze.BorderColorActive = System.Drawing.Color.Blue
        Me.dsopiekuncze.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsopiekuncze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsopiekuncze.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsopiekuncze.DbFieldName = "opiekuncze"
        Me.dsopiekuncze.DefaultValue = "0"
        Me.dsopiekuncze.ErrorMessage = ""
        Me.dsopiekuncze.Location = New System.Drawing.Point(192, 302)
        Me.dsopiekuncze.MaxLength = 6
        Me.dsopiekuncze.Name = "dsopiekuncze"
        Me.dsopiekuncze.ReadOnly = True
        Me.dsopiekuncze.Size = New System.Drawing.Size(110, 20)
        Me.dsopiekuncze.TabIndex = 6
        Me.dsopiekuncze.Text = "0"
        Me.dsopiekuncze.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsopiekuncze.Type = GetType(Integer)
        Me.dsopiekuncze.Value = CObj(0)
        '
        'lblopiekuncze
        '
        Me.lblopiekuncze.BackColor = System.Drawing.Color.Transparent
        Me.lblopiekuncze.Location = New System.Drawing.Point(24, 302)
        Me.lblopiekuncze.Name = "lblopiekuncze"
        Me.lblopiekuncze.Size = New System.Drawing.Size(152, 20)
        Me.lblopiekuncze.TabIndex = 14
        Me.lblopiekuncze.Text = "Opiekuńcze wszystkie:"
        Me.lblopiekuncze.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrehabilitacyjne
        '
        Me.dsrehabilitacyjne.AutoCompleteItems = Nothing
        Me.dsrehabilitacyjne.BackColor = System.Drawing.Color.White
        Me.dsrehabilitacyjne.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrehabilitacyjne.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsrehabilitacyjne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrehabilitacyjne.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsrehabilitacyjne.DbFieldName = "rehabilitacyjne"
        Me.dsrehabilitacyjne.DefaultValue = "0"
        Me.dsrehabilitacyjne.ErrorMessage = ""
        Me.dsrehabilitacyjne.Location = New System.Drawing.Point(192, 375)
        Me.dsrehabilitacyjne.MaxLength = 6
        Me.dsrehabilitacyjne.Name = "dsrehabilitacyjne"
        Me.dsrehabilitacyjne.ReadOnly = True
        Me.dsrehabilitacyjne.Size = New System.Drawing.Size(110, 20)
        Me.dsrehabilitacyjne.TabIndex = 8
        Me.dsrehabilitacyjne.Text = "0"
        Me.dsrehabilitacyjne.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsrehabilitacyjne.Type = GetType(Integer)
        Me.dsrehabilitacyjne.Value = CObj(0)
        '
        'lblrehabilitacyjne
        '
        Me.lblrehabilitacyjne.BackColor = System.Drawing.Color.Transparent
        Me.lblrehabilitacyjne.Location = New System.Drawing.Point(24, 375)
        Me.lblrehabilitacyjne.Name = "lblrehabilitacyjne"
        Me.lblrehabilitacyjne.Size = New System.Drawing.Size(152, 20)
        Me.lblrehabilitacyjne.TabIndex = 15
        Me.lblrehabilitacyjne.Text = "Rehabilitacyjne:"
        Me.lblrehabilitacyjne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswychowawcze
        '
        Me.dswychowawcze.AutoCompleteItems = Nothing
        Me.dswychowawcze.BackColor = System.Drawing.Color.White
        Me.dswychowawcze.BorderColorActive = System.Drawing.Color.Blue
        Me.dswychowawcze.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswychowawcze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswychowawcze.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dswychowawcze.DbFieldName = "wychowawcze"
        Me.dswychowawcze.DefaultValue = "0"
        Me.dswychowawcze.ErrorMessage = ""
        Me.dswychowawcze.Location = New System.Drawing.Point(192, 407)
        Me.dswychowawcze.MaxLength = 6
        Me.dswychowawcze.Name = "dswychowawcze"
        Me.dswychowawcze.ReadOnly = True
        Me.dswychowawcze.Size = New System.Drawing.Size(110, 20)
        Me.dswychowawcze.TabIndex = 9
        Me.dswychowawcze.Text = "0"
        Me.dswychowawcze.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dswychowawcze.Type = GetType(Integer)
        Me.dswychowawcze.Value = CObj(0)
        '
        'lblwychowawcze
        '
        Me.lblwychowawcze.BackColor = System.Drawing.Color.Transparent
        Me.lblwychowawcze.Location = New System.Drawing.Point(24, 407)
        Me.lblwychowawcze.Name = "lblwychowawcze"
        Me.lblwychowawcze.Size = New System.Drawing.Size(152, 20)
        Me.lblwychowawcze.TabIndex = 16
        Me.lblwychowawcze.Text = "Wychowawcze:"
        Me.lblwychowawcze.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsMacierzynskieDod
        '
        Me.dsMacierzynskieDod.AutoCompleteItems = Nothing
        Me.dsMacierzynskieDod.BackColor = System.Drawing.Color.White
        Me.dsMacierzynskieDod.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMacierzynskieDod.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMacierzynskieDod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMacierzynskieDod.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMacierzynskieDod.DbFieldName = "macierzynskiedod"
        Me.dsMacierzynskieDod.DefaultValue = "0"
        Me.dsMacierzynskieDod.ErrorMessage = ""
        Me.dsMacierzynskieDod.Location = New System.Drawing.Point(192, 163)
        Me.dsMacierzynskieDod.MaxLength = 6
        Me.dsMacierzynskieDod.Name = "dsMacierzynskieDod"
        Me.dsMacierzynskieDod.ReadOnly = True
        Me.dsMacierzynskieDod.Size = New System.Drawing.Size(110, 20)
        Me.dsMacierzynskieDod.TabIndex = 3
        Me.dsMacierzynskieDod.Text = "0"
        Me.dsMacierzynskieDod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsMacierzynskieDod.Type = GetType(Integer)
        Me.dsMacierzynskieDod.Value = CObj(0)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 163)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 20)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Macierzyńskie dodatkowe:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsMacierzynskieOjcowskie
        '
        Me.dsMacierzynskieOjcowskie.AutoCompleteItems = Nothing
        Me.dsMacierzynskieOjcowskie.BackColor = System.Drawing.Color.White
        Me.dsMacierzynskieOjcowskie.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMacierzynskieOjcowskie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMacierzynskieOjcowskie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMacierzynskieOjcowskie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMacierzynskieOjcowskie.DbFieldName = "macierzynskieojcowskie"
        Me.dsMacierzynskieOjcowskie.DefaultValue = "0"
        Me.dsMacierzynskieOjcowskie.ErrorMessage = ""
        Me.dsMacierzynskieOjcowskie.Location = New System.Drawing.Point(192, 256)
        Me.dsMacierzynskieOjcowskie.MaxLength = 6
        Me.dsMacierzynskieOjcowskie.Name = "dsMacierzynskieOjcowskie"
        Me.dsMacierzynskieOjcowskie.ReadOnly = True
        Me.dsMacierzynskieOjcowskie.Size = New System.Drawing.Size(110, 20)
        Me.dsMacierzynskieOjcowskie.TabIndex = 5
        Me.dsMacierzynskieOjcowskie.Text = "0"
        Me.dsMacierzynskieOjcowskie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsMacierzynskieOjcowskie.Type = GetType(Integer)
        Me.dsMacierzynskieOjcowskie.Value = CObj(0)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 256)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 20)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Ojcowski:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsopiekunczerodz
        '
        Me.dsopiekunczerodz.AutoCompleteItems = Nothing
        Me.dsopiekunczerodz.BackColor = System.Drawing.Color.White
        Me.dsopiekunczerodz.BorderColorActive = System.Drawing.Color.Blue
        Me.dsopiekunczerodz.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsopiekunczerodz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsopiekunczerodz.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsopiekunczerodz.DbFieldName = "opiekunczerodz"
        Me.dsopiekunczerodz.DefaultValue = "0"
        Me.dsopiekunczerodz.ErrorMessage = ""
        Me.dsopiekunczerodz.Location = New System.Drawing.Point(192, 335)
        Me.dsopiekunczerodz.MaxLength = 6
        Me.dsopiekunczerodz.Name = "dsopiekunczerodz"
        Me.dsopiekunczerodz.ReadOnly = True
        Me.dsopiekunczerodz.Size = New System.Drawing.Size(110, 20)
        Me.dsopiekunczerodz.TabIndex = 7
        Me.dsopiekunczerodz.Text = "0"
        Me.dsopiekunczerodz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsopiekunczerodz.Type = GetType(Integer)
        Me.dsopiekunczerodz.Value = CObj(0)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(24, 335)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 20)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Opiekuńcze dla członka rodziny:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrodzicielski
        '
        Me.dsrodzicielski.AutoCompleteItems = Nothing
        Me.dsrodzicielski.BackColor = System.Drawing.Color.White
        Me.dsrodzicielski.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrodzicielski.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsrodzicielski.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrodzicielski.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsrodzicielski.DbFieldName = "rodzicielski"
        Me.dsrodzicielski.DefaultValue = "0"
        Me.dsrodzicielski.ErrorMessage = ""
        Me.dsrodzicielski.Location = New System.Drawing.Point(192, 210)
        Me.dsrodzicielski.MaxLength = 6
        Me.dsrodzicielski.Name = "dsrodzicielski"
        Me.dsrodzicielski.ReadOnly = True
        Me.dsrodzicielski.Size = New System.Drawing.Size(110, 20)
        Me.dsrodzicielski.TabIndex = 4
        Me.dsrodzicielski.Text = "0"
        Me.dsrodzicielski.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.dsrodzicielski.Type = GetType(Integer)
        Me.dsrodzicielski.Value = CObj(0)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 20)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Rodzicielski:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDniZasilkowe
        '
        Me.ClientSize = New System.Drawing.Size(734, 503)
        Me.Controls.Add(Me.dsrodzicielski)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dsopiekunczerodz)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dsMacierzynskieOjcowskie)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dsMacierzynskieDod)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dschorobowew)
        Me.Controls.Add(Me.lblchorobowew)
        Me.Controls.Add(Me.dschorobowez)
        Me.Controls.Add(Me.lblchorobowez)
        Me.Controls.Add(Me.dsmacierzynskie)
        Me.Controls.Add(Me.lblmacierzynskie)
        Me.Controls.Add(Me.dsopiekuncze)
        Me.Controls.Add(Me.lblwychowawcze)
        Me.Controls.Add(Me.dswychowawcze)
        Me.Controls.Add(Me.lblrehabilitacyjne)
        Me.Controls.Add(Me.dsrehabilitacyjne)
        Me.Controls.Add(Me.lblopiekuncze)
        Me.Name = "frmDniZasilkowe"
        Me.Text = "Dni zasiłkowe"
        Me.Controls.SetChildIndex(Me.lblopiekuncze, 0)
        Me.Controls.SetChildIndex(Me.dsrehabilitacyjne, 0)
        Me.Controls.SetChildIndex(Me.lblrehabilitacyjne, 0)
        Me.Controls.SetChildIndex(Me.dswychowawcze, 0)
        Me.Controls.SetChildIndex(Me.lblwychowawcze, 0)
        Me.Controls.SetChildIndex(Me.dsopiekuncze, 0)
        Me.Controls.SetChildIndex(Me.lblmacierzynskie, 0)
        Me.Controls.SetChildIndex(Me.dsmacierzynskie, 0)
        Me.Controls.SetChildIndex(Me.lblchorobowez, 0)
        Me.Controls.SetChildIndex(Me.dschorobowez, 0)
        Me.Controls.SetChildIndex(Me.lblchorobowew, 0)
        Me.Controls.SetChildIndex(Me.dschorobowew, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.dsMacierzynskieDod, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dsMacierzynskieOjcowskie, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.dsopiekunczerodz, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.dsrodzicielski, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
