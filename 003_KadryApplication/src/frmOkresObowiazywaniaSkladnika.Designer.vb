<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOkresObowiazywaniaSkladnika
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAnuluj As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dsMiesOd As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsRokOd As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsRokDo As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsMIesDO As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAnuluj = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dsMiesOd = New Lanlerix.Controls.dsTextBox
        Me.dsRokOd = New Lanlerix.Controls.dsTextBox
        Me.dsRokDo = New Lanlerix.Controls.dsTextBox
        Me.dsMIesDO = New Lanlerix.Controls.dsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(72, 8)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(128, 32)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "Zatwierdź"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAnuluj, Me.cmdOK})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 264)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 48)
        Me.Panel1.TabIndex = 3
        '
        'btnAnuluj
        '
        Me.btnAnuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnuluj.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAnuluj.Location = New System.Drawing.Point(216, 8)
        Me.btnAnuluj.Name = "btnAnuluj"
        Me.btnAnuluj.Size = New System.Drawing.Size(128, 32)
        Me.btnAnuluj.TabIndex = 3
        Me.btnAnuluj.Text = "Anuluj"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Od:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Do:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(64, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 24)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Miesiąc:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(64, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 24)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Miesiąc:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(64, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 24)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Rok:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(64, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 24)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Rok:"
        '
        'dsMiesOd
        '
        Me.dsMiesOd.AutoCompleteItems = Nothing
        Me.dsMiesOd.BackColor = System.Drawing.Color.White
        Me.dsMiesOd.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMiesOd.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMiesOd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMiesOd.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMiesOd.EditMode = True
        Me.dsMiesOd.ErrorMessage = ""
        Me.dsMiesOd.Location = New System.Drawing.Point(144, 80)
        Me.dsMiesOd.Name = "dsMiesOd"
        Me.dsMiesOd.Size = New System.Drawing.Size(160, 20)
        Me.dsMiesOd.TabIndex = 10
        Me.dsMiesOd.Text = ""
        Me.dsMiesOd.Type = GetType(Short)
        '
        'dsRokOd
        '
        Me.dsRokOd.AutoCompleteItems = Nothing
        Me.dsRokOd.BackColor = System.Drawing.Color.White
        Me.dsRokOd.BorderColorActive = System.Drawing.Color.Blue
        Me.dsRokOd.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsRokOd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsRokOd.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsRokOd.EditMode = True
        Me.dsRokOd.ErrorMessage = ""
        Me.dsRokOd.Location = New System.Drawing.Point(144, 112)
        Me.dsRokOd.Name = "dsRokOd"
        Me.dsRokOd.Size = New System.Drawing.Size(160, 20)
        Me.dsRokOd.TabIndex = 11
        Me.dsRokOd.Text = ""
        Me.dsRokOd.Type = GetType(Short)
        '
        'dsRokDo
        '
        Me.dsRokDo.AutoCompleteItems = Nothing
        Me.dsRokDo.BackColor = System.Drawing.Color.White
        Me.dsRokDo.BorderColorActive = System.Drawing.Color.Blue
        Me.dsRokDo.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsRokDo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsRokDo.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsRokDo.EditMode = True
        Me.dsRokDo.ErrorMessage = ""
        Me.dsRokDo.Location = New System.Drawing.Point(144, 216)
        Me.dsRokDo.Name = "dsRokDo"
        Me.dsRokDo.Size = New System.Drawing.Size(160, 20)
        Me.dsRokDo.TabIndex = 13
        Me.dsRokDo.Text = ""
        Me.dsRokDo.Type = GetType(Short)
        '
        'dsMIesDO
        '
        Me.dsMIesDO.AutoCompleteItems = Nothing
        Me.dsMIesDO.BackColor = System.Drawing.Color.White
        Me.dsMIesDO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMIesDO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMIesDO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMIesDO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMIesDO.EditMode = True
        Me.dsMIesDO.ErrorMessage = ""
        Me.dsMIesDO.Location = New System.Drawing.Point(144, 184)
        Me.dsMIesDO.Name = "dsMIesDO"
        Me.dsMIesDO.Size = New System.Drawing.Size(160, 20)
        Me.dsMIesDO.TabIndex = 12
        Me.dsMIesDO.Text = ""
        Me.dsMIesDO.Type = GetType(Short)
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(312, 24)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Okres obowiązywania składnika płacowego:"
        '
        'frmOkresObowiazywaniaSkladnika
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnAnuluj
        Me.ClientSize = New System.Drawing.Size(354, 312)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.dsRokDo, Me.dsMIesDO, Me.dsRokOd, Me.dsMiesOd, Me.Label6, Me.Label5, Me.Label4, Me.Label3, Me.Label2, Me.Label1, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOkresObowiazywaniaSkladnika"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wprowadź dane"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
