<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmChangePswd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblPswd As System.Windows.Forms.Label
    Friend WithEvents lblPswd2 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtPswd As System.Windows.Forms.TextBox
    Friend WithEvents txtPswd2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnuluj As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblUser = New System.Windows.Forms.Label
        Me.lblPswd = New System.Windows.Forms.Label
        Me.lblPswd2 = New System.Windows.Forms.Label
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtPswd = New System.Windows.Forms.TextBox
        Me.txtPswd2 = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAnuluj = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblUser
        '
        Me.lblUser.Location = New System.Drawing.Point(12, 15)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(110, 20)
        Me.lblUser.Text = "Użytkownik"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(128, 12)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        Me.txtUser.Size = New System.Drawing.Size(200, 20)
        Me.txtUser.TabStop = False
        '
        'lblPswd
        '
        Me.lblPswd.Location = New System.Drawing.Point(12, 45)
        Me.lblPswd.Name = "lblPswd"
        Me.lblPswd.Size = New System.Drawing.Size(110, 20)
        Me.lblPswd.Text = "Nowe hasło"
        '
        'txtPswd
        '
        Me.txtPswd.Location = New System.Drawing.Point(128, 42)
        Me.txtPswd.Name = "txtPswd"
        Me.txtPswd.Size = New System.Drawing.Size(200, 20)
        Me.txtPswd.TabIndex = 0
        Me.txtPswd.UseSystemPasswordChar = True
        '
        'lblPswd2
        '
        Me.lblPswd2.Location = New System.Drawing.Point(12, 75)
        Me.lblPswd2.Name = "lblPswd2"
        Me.lblPswd2.Size = New System.Drawing.Size(110, 20)
        Me.lblPswd2.Text = "Powtórz hasło"
        '
        'txtPswd2
        '
        Me.txtPswd2.Location = New System.Drawing.Point(128, 72)
        Me.txtPswd2.Name = "txtPswd2"
        Me.txtPswd2.Size = New System.Drawing.Size(200, 20)
        Me.txtPswd2.TabIndex = 1
        Me.txtPswd2.UseSystemPasswordChar = True
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(128, 108)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 28)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnAnuluj
        '
        Me.btnAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAnuluj.Location = New System.Drawing.Point(232, 108)
        Me.btnAnuluj.Name = "btnAnuluj"
        Me.btnAnuluj.Size = New System.Drawing.Size(96, 28)
        Me.btnAnuluj.TabIndex = 3
        Me.btnAnuluj.Text = "Anuluj"
        '
        'frmChangePswd
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAnuluj
        Me.ClientSize = New System.Drawing.Size(344, 150)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.lblPswd)
        Me.Controls.Add(Me.txtPswd)
        Me.Controls.Add(Me.lblPswd2)
        Me.Controls.Add(Me.txtPswd2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChangePswd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zmiana hasła"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
