<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKodyGmin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbWojewodztwo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbPOwiat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGmina As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblKod As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbWojewodztwo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbPOwiat = New System.Windows.Forms.ComboBox()
        Me.cmbGmina = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblKod = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Województwo:"
        '
        'cmbWojewodztwo
        '
        Me.cmbWojewodztwo.DisplayMember = "name"
        Me.cmbWojewodztwo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWojewodztwo.Location = New System.Drawing.Point(128, 16)
        Me.cmbWojewodztwo.Name = "cmbWojewodztwo"
        Me.cmbWojewodztwo.Size = New System.Drawing.Size(368, 21)
        Me.cmbWojewodztwo.TabIndex = 1
        Me.cmbWojewodztwo.ValueMember = "id"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Powiat:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Gmina:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Rodzaj gminy:"
        '
        'cmbPOwiat
        '
        Me.cmbPOwiat.DisplayMember = "name"
        Me.cmbPOwiat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPOwiat.Location = New System.Drawing.Point(128, 48)
        Me.cmbPOwiat.Name = "cmbPOwiat"
        Me.cmbPOwiat.Size = New System.Drawing.Size(368, 21)
        Me.cmbPOwiat.TabIndex = 5
        Me.cmbPOwiat.ValueMember = "id"
        '
        'cmbGmina
        '
        Me.cmbGmina.DisplayMember = "name"
        Me.cmbGmina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGmina.Location = New System.Drawing.Point(128, 80)
        Me.cmbGmina.Name = "cmbGmina"
        Me.cmbGmina.Size = New System.Drawing.Size(368, 21)
        Me.cmbGmina.TabIndex = 6
        Me.cmbGmina.ValueMember = "id"
        '
        'ComboBox4
        '
        Me.ComboBox4.DisplayMember = "name"
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(128, 112)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(368, 21)
        Me.ComboBox4.TabIndex = 7
        Me.ComboBox4.ValueMember = "id"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(248, 216)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 32)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Wybierz"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(376, 216)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 32)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Anuluj"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Wybrany kod:"
        '
        'lblKod
        '
        Me.lblKod.BackColor = System.Drawing.Color.Khaki
        Me.lblKod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKod.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblKod.Location = New System.Drawing.Point(128, 160)
        Me.lblKod.Name = "lblKod"
        Me.lblKod.Size = New System.Drawing.Size(368, 24)
        Me.lblKod.TabIndex = 11
        Me.lblKod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(512, 48)
        Me.Panel1.TabIndex = 12
        '
        'frmKodyGmin
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(512, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblKod)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.cmbGmina)
        Me.Controls.Add(Me.cmbPOwiat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbWojewodztwo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKodyGmin"
        Me.Text = "Kody gmin"
        Me.ResumeLayout(False)

    End Sub

End Class
