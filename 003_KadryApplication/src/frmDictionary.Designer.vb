<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDictionary
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DsGrid1 As Lanlerix.Controls.dsGrid
    Friend WithEvents lblOpis As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnuluj As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DsGrid1 = New Lanlerix.Controls.dsGrid
        Me.lblOpis = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdAnuluj = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dostępny słownik:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Wybrany element:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsGrid1
        '
        Me.DsGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DsGrid1.BackColor = System.Drawing.Color.White
        Me.DsGrid1.Background2Color = True
        Me.DsGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DsGrid1.FullRowSelect = True
        Me.DsGrid1.GridLines = True
        Me.DsGrid1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Me.DsGrid1.ItemImageList = Nothing
        Me.DsGrid1.Location = New System.Drawing.Point(16, 32)
        Me.DsGrid1.Name = "DsGrid1"
        Me.DsGrid1.NoRefresh = False
        Me.DsGrid1.SelectedItemColumnIndex = -1
        Me.DsGrid1.SelectedItemIndex = -1
        Me.DsGrid1.Size = New System.Drawing.Size(720, 256)
        Me.DsGrid1.SortedColumnIndex = -1
        Me.DsGrid1.SortOrder = System.Windows.Forms.SortOrder.None
        Me.DsGrid1.TabIndex = 4
        '
        'lblOpis
        '
        Me.lblOpis.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblOpis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOpis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblOpis.Location = New System.Drawing.Point(6, 6)
        Me.lblOpis.Name = "lblOpis"
        Me.lblOpis.Size = New System.Drawing.Size(704, 96)
        Me.lblOpis.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(448, 456)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(136, 32)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "Wybierz"
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAnuluj.Location = New System.Drawing.Point(600, 456)
        Me.cmdAnuluj.Name = "cmdAnuluj"
        Me.cmdAnuluj.Size = New System.Drawing.Size(136, 32)
        Me.cmdAnuluj.TabIndex = 7
        Me.cmdAnuluj.Text = "Anuluj"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblOpis})
        Me.Panel1.DockPadding.All = 6
        Me.Panel1.Location = New System.Drawing.Point(16, 320)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 112)
        Me.Panel1.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 446)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(752, 48)
        Me.Panel2.TabIndex = 9
        '
        'frmDictionary
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdAnuluj
        Me.ClientSize = New System.Drawing.Size(752, 494)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.cmdAnuluj, Me.cmdOK, Me.DsGrid1, Me.Label4, Me.Label1, Me.Panel2})
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "frmDictionary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Słownik"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
