<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKalWyjatki
    Inherits KadryApplication.Controls.BaseFormSplit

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

    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATA As System.Windows.Forms.Label
    Friend WithEvents dsG As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG As System.Windows.Forms.Label
    Friend WithEvents dsKAL_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblKAL_ID As System.Windows.Forms.Label
    Friend WithEvents btnStandard As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox()
        Me.lblNAZWA = New System.Windows.Forms.Label()
        Me.dsDATA = New Lanlerix.Controls.dsTextBox()
        Me.lblDATA = New System.Windows.Forms.Label()
        Me.dsG = New Lanlerix.Controls.dsTextBox()
        Me.lblG = New System.Windows.Forms.Label()
        Me.dsKAL_ID = New Lanlerix.Controls.dsComboBox()
        Me.lblKAL_ID = New System.Windows.Forms.Label()
        Me.btnStandard = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'dsNAZWA
        '
        Me.dsNAZWA.AutoCompleteItems = Nothing
        Me.dsNAZWA.BackColor = System.Drawing.Color.White
        Me.dsNAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWA.DbFieldName = "NAZWA"
        Me.dsNAZWA.ErrorMessage = ""
        Me.dsNAZWA.Location = New System.Drawing.Point(130, 10)
        Me.dsNAZWA.MaxLength = 30
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Required = True
        Me.dsNAZWA.Size = New System.Drawing.Size(330, 20)
        Me.dsNAZWA.TabIndex = 1
        Me.dsNAZWA.Text = ""
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(24, 10)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(96, 20)
        Me.lblNAZWA.TabIndex = 2
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATA
        '
        Me.dsDATA.AutoCompleteItems = Nothing
        Me.dsDATA.BackColor = System.Drawing.Color.White
        Me.dsDATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATA.DbFieldName = "DATA"
        Me.dsDATA.ErrorMessage = ""
        Me.dsDATA.Location = New System.Drawing.Point(130, 40)
        Me.dsDATA.MaxLength = 10
        Me.dsDATA.Name = "dsDATA"
        Me.dsDATA.ReadOnly = True
        Me.dsDATA.Required = True
        Me.dsDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsDATA.TabIndex = 2
        Me.dsDATA.Text = ""
        Me.dsDATA.Type = GetType(Date)
        '
        'lblDATA
        '
        Me.lblDATA.BackColor = System.Drawing.Color.Transparent
        Me.lblDATA.Location = New System.Drawing.Point(24, 40)
        Me.lblDATA.Name = "lblDATA"
        Me.lblDATA.Size = New System.Drawing.Size(96, 20)
        Me.lblDATA.TabIndex = 3
        Me.lblDATA.Text = "Data:"
        Me.lblDATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG
        '
        Me.dsG.AutoCompleteItems = Nothing
        Me.dsG.BackColor = System.Drawing.Color.White
        Me.dsG.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsG.DbFieldName = "G"
        Me.dsG.DefaultValue = "0"
        Me.dsG.ErrorMessage = ""
        Me.dsG.Location = New System.Drawing.Point(130, 70)
        Me.dsG.MaxLength = 15
        Me.dsG.Name = "dsG"
        Me.dsG.ReadOnly = True
        Me.dsG.Required = True
        Me.dsG.Size = New System.Drawing.Size(110, 20)
        Me.dsG.TabIndex = 3
        Me.dsG.Text = ""
        Me.dsG.Type = GetType(Decimal)
        '
        'lblG
        '
        Me.lblG.BackColor = System.Drawing.Color.Transparent
        Me.lblG.Location = New System.Drawing.Point(24, 70)
        Me.lblG.Name = "lblG"
        Me.lblG.Size = New System.Drawing.Size(96, 20)
        Me.lblG.TabIndex = 4
        Me.lblG.Text = "Godziny robocze:"
        Me.lblG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKAL_ID
        '
        Me.dsKAL_ID.BackColor = System.Drawing.Color.White
        Me.dsKAL_ID.DbFieldName = "KAL_ID"
        Me.dsKAL_ID.DefaultValue = "0"
        Me.dsKAL_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsKAL_ID.EditMode = False
        Me.dsKAL_ID.ErrorMessage = ""
        Me.dsKAL_ID.Location = New System.Drawing.Point(130, 100)
        Me.dsKAL_ID.MaxLength = 6
        Me.dsKAL_ID.Modified = False
        Me.dsKAL_ID.Name = "dsKAL_ID"
        Me.dsKAL_ID.Required = True
        Me.dsKAL_ID.Size = New System.Drawing.Size(318, 21)
        Me.dsKAL_ID.TabIndex = 4
        Me.dsKAL_ID.Type = GetType(String)
        Me.dsKAL_ID.Value = Nothing
        '
        'lblKAL_ID
        '
        Me.lblKAL_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblKAL_ID.Location = New System.Drawing.Point(24, 100)
        Me.lblKAL_ID.Name = "lblKAL_ID"
        Me.lblKAL_ID.Size = New System.Drawing.Size(96, 20)
        Me.lblKAL_ID.TabIndex = 5
        Me.lblKAL_ID.Text = "Kalendarz:"
        Me.lblKAL_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnStandard
        '
        Me.btnStandard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStandard.Location = New System.Drawing.Point(648, 40)
        Me.btnStandard.Name = "btnStandard"
        Me.btnStandard.Size = New System.Drawing.Size(168, 32)
        Me.btnStandard.TabIndex = 15
        Me.btnStandard.Text = "Utwórz standardowe święta"
        '
        'frmKalWyjatki
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNAZWA, Me.lblNAZWA, Me.dsDATA, Me.lblDATA, Me.dsG, Me.lblG, Me.dsKAL_ID, Me.lblKAL_ID})
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(818, 472)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnStandard})
        Me.DockPadding.Top = 33
        Me.Name = "frmKalWyjatki"
        Me.Text = "Święta / Wyjątki w kalendarzu"
        Me.ResumeLayout(False)

    End Sub

End Class
