<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmListyPlacZestawienie
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTyp As Lanlerix.Controls.dsComboBox
    Friend WithEvents cmbOkres As Lanlerix.Controls.dsComboBox
    Friend WithEvents cmbOkresTyp As Lanlerix.Controls.dsComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbTyp = New Lanlerix.Controls.dsComboBox
        Me.cmbOkres = New Lanlerix.Controls.dsComboBox
        Me.cmbOkresTyp = New Lanlerix.Controls.dsComboBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnOK})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(364, 48)
        Me.Panel1.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(212, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(136, 32)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Anuluj"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(60, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(136, 32)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Typ listy:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Za okres:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Za okres typ:"
        '
        'cmbTyp
        '
        Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTyp.ErrorMessage = ""
        Me.cmbTyp.Items.AddRange(New Object() {"Zatrudniony", "Zatrudniany"})
        Me.cmbTyp.Location = New System.Drawing.Point(116, 8)
        Me.cmbTyp.Modified = False
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(224, 21)
        Me.cmbTyp.TabIndex = 0
        Me.cmbTyp.Type = GetType(String)
        Me.cmbTyp.Value = Nothing
        '
        'cmbOkres
        '
        Me.cmbOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOkres.ErrorMessage = ""
        Me.cmbOkres.Items.AddRange(New Object() {"Rok", "Miesiąc", "Okres"})
        Me.cmbOkres.Location = New System.Drawing.Point(116, 40)
        Me.cmbOkres.Modified = False
        Me.cmbOkres.Name = "cmbOkres"
        Me.cmbOkres.Size = New System.Drawing.Size(224, 21)
        Me.cmbOkres.TabIndex = 1
        Me.cmbOkres.Type = GetType(String)
        Me.cmbOkres.Value = Nothing
        '
        'cmbOkresTyp
        '
        Me.cmbOkresTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOkresTyp.ErrorMessage = ""
        Me.cmbOkresTyp.Items.AddRange(New Object() {"Obliczana w okresie", "Wypłacana w okresie"})
        Me.cmbOkresTyp.Location = New System.Drawing.Point(116, 72)
        Me.cmbOkresTyp.Modified = False
        Me.cmbOkresTyp.Name = "cmbOkresTyp"
        Me.cmbOkresTyp.Size = New System.Drawing.Size(224, 21)
        Me.cmbOkresTyp.TabIndex = 2
        Me.cmbOkresTyp.Type = GetType(String)
        Me.cmbOkresTyp.Value = Nothing
        '
        'frmListyPlacZestawienie
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 158)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbOkresTyp, Me.cmbOkres, Me.cmbTyp, Me.Label3, Me.Label2, Me.Label1, Me.Panel1})
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListyPlacZestawienie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zestawienie list płac - rodzaj"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
