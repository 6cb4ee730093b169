Partial Public Class frmKalDef
    Inherits KadryApplication.Controls.BaseFormSplit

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
    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsG1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG1 As System.Windows.Forms.Label
    Friend WithEvents dsG2 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG2 As System.Windows.Forms.Label
    Friend WithEvents dsG3 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG3 As System.Windows.Forms.Label
    Friend WithEvents dsG4 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG4 As System.Windows.Forms.Label
    Friend WithEvents dsG5 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG5 As System.Windows.Forms.Label
    Friend WithEvents dsG6 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG6 As System.Windows.Forms.Label
    Friend WithEvents dsG7 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblG7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSchemat As System.Windows.Forms.ComboBox
    Friend WithEvents lblSchemat As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
        Me.dsG1 = New Lanlerix.Controls.dsTextBox
        Me.lblG1 = New System.Windows.Forms.Label
        Me.dsG2 = New Lanlerix.Controls.dsTextBox
        Me.lblG2 = New System.Windows.Forms.Label
        Me.dsG3 = New Lanlerix.Controls.dsTextBox
        Me.lblG3 = New System.Windows.Forms.Label
        Me.dsG4 = New Lanlerix.Controls.dsTextBox
        Me.lblG4 = New System.Windows.Forms.Label
        Me.dsG5 = New Lanlerix.Controls.dsTextBox
        Me.lblG5 = New System.Windows.Forms.Label
        Me.dsG6 = New Lanlerix.Controls.dsTextBox
        Me.lblG6 = New System.Windows.Forms.Label
        Me.dsG7 = New Lanlerix.Controls.dsTextBox
        Me.lblG7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbSchemat = New System.Windows.Forms.ComboBox
        Me.lblSchemat = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsNAZWA
        '
        Me.dsNAZWA.AutoCompleteItems = Nothing
        Me.dsNAZWA.BackColor = System.Drawing.Color.White
        Me.dsNAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWA.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsNAZWA.DbFieldName = "NAZWA"
        Me.dsNAZWA.ErrorMessage = ""
        Me.dsNAZWA.Location = New System.Drawing.Point(130, 10)
        Me.dsNAZWA.MaxLength = 60
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Size = New System.Drawing.Size(300, 20)
        Me.dsNAZWA.TabIndex = 1
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(32, 10)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(80, 20)
        Me.lblNAZWA.TabIndex = 2
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG1
        '
        Me.dsG1.AutoCompleteItems = Nothing
        Me.dsG1.BackColor = System.Drawing.Color.White
        Me.dsG1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG1.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsG1.DbFieldName = "G1"
        Me.dsG1.ErrorMessage = ""
        Me.dsG1.Location = New System.Drawing.Point(130, 70)
        Me.dsG1.MaxLength = 15
        Me.dsG1.Name = "dsG1"
        Me.dsG1.ReadOnly = True
        Me.dsG1.Size = New System.Drawing.Size(62, 20)
        Me.dsG1.TabIndex = 3
        Me.dsG1.Type = GetType(Decimal)
        Me.dsG1.Value = 0
        '
        'lblG1
        '
        Me.lblG1.BackColor = System.Drawing.Color.Transparent
        Me.lblG1.Location = New System.Drawing.Point(32, 70)
        Me.lblG1.Name = "lblG1"
        Me.lblG1.Size = New System.Drawing.Size(96, 20)
        Me.lblG1.TabIndex = 4
        Me.lblG1.Text = "Poniedziałek:"
        Me.lblG1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG2
        '
        Me.dsG2.AutoCompleteItems = Nothing
        Me.dsG2.BackColor = System.Drawing.Color.White
        Me.dsG2.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG2.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsG2.DbFieldName = "G2"
        Me.dsG2.ErrorMessage = ""
        Me.dsG2.Location = New System.Drawing.Point(130, 100)
        Me.dsG2.MaxLength = 15
        Me.dsG2.Name = "dsG2"
        Me.dsG2.ReadOnly = True
        Me.dsG2.Size = New System.Drawing.Size(62, 20)
        Me.dsG2.TabIndex = 4
        Me.dsG2.Type = GetType(Decimal)
        Me.dsG2.Value = 0
        '
        'lblG2
        '
        Me.lblG2.BackColor = System.Drawing.Color.Transparent
        Me.lblG2.Location = New System.Drawing.Point(32, 100)
        Me.lblG2.Name = "lblG2"
        Me.lblG2.Size = New System.Drawing.Size(92, 20)
        Me.lblG2.TabIndex = 5
        Me.lblG2.Text = "Wtorek:"
        Me.lblG2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG3
        '
        Me.dsG3.AutoCompleteItems = Nothing
        Me.dsG3.BackColor = System.Drawing.Color.White
        Me.dsG3.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG3.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsG3.DbFieldName = "G3"
        Me.dsG3.ErrorMessage = ""
        Me.dsG3.Location = New System.Drawing.Point(130, 130)
        Me.dsG3.MaxLength = 15
        Me.dsG3.Name = "dsG3"
        Me.dsG3.ReadOnly = True
        Me.dsG3.Size = New System.Drawing.Size(62, 20)
        Me.dsG3.TabIndex = 5
        Me.dsG3.Type = GetType(Decimal)
        Me.dsG3.Value = 0
        '
        'lblG3
        '
        Me.lblG3.BackColor = System.Drawing.Color.Transparent
        Me.lblG3.Location = New System.Drawing.Point(32, 130)
        Me.lblG3.Name = "lblG3"
        Me.lblG3.Size = New System.Drawing.Size(92, 20)
        Me.lblG3.TabIndex = 6
        Me.lblG3.Text = "Środa:"
        Me.lblG3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG4
        '
        Me.dsG4.AutoCompleteItems = Nothing
        Me.dsG4.BackColor = System.Drawing.Color.White
        Me.dsG4.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG4.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG4.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsG4.DbFieldName = "G4"
        Me.dsG4.ErrorMessage = ""
        Me.dsG4.Location = New System.Drawing.Point(130, 160)
        Me.dsG4.MaxLength = 15
        Me.dsG4.Name = "dsG4"
        Me.dsG4.ReadOnly = True
        Me.dsG4.Size = New System.Drawing.Size(62, 20)
        Me.dsG4.TabIndex = 6
        Me.dsG4.Type = GetType(Decimal)
        Me.dsG4.Value = 0
        '
        'lblG4
        '
        Me.lblG4.BackColor = System.Drawing.Color.Transparent
        Me.lblG4.Location = New System.Drawing.Point(32, 160)
        Me.lblG4.Name = "lblG4"
        Me.lblG4.Size = New System.Drawing.Size(92, 20)
        Me.lblG4.TabIndex = 7
        Me.lblG4.Text = "Czwartek:"
        Me.lblG4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG5
        '
        Me.dsG5.AutoCompleteItems = Nothing
        Me.dsG5.BackColor = System.Drawing.Color.White
        Me.dsG5.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG5.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG5.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsG5.DbFieldName = "G5"
        Me.dsG5.ErrorMessage = ""
        Me.dsG5.Location = New System.Drawing.Point(130, 190)
        Me.dsG5.MaxLength = 15
        Me.dsG5.Name = "dsG5"
        Me.dsG5.ReadOnly = True
        Me.dsG5.Size = New System.Drawing.Size(62, 20)
        Me.dsG5.TabIndex = 7
        Me.dsG5.Type = GetType(Decimal)
        Me.dsG5.Value = 0
        '
        'lblG5
        '
        Me.lblG5.BackColor = System.Drawing.Color.Transparent
        Me.lblG5.Location = New System.Drawing.Point(32, 190)
        Me.lblG5.Name = "lblG5"
        Me.lblG5.Size = New System.Drawing.Size(92, 20)
        Me.lblG5.TabIndex = 8
        Me.lblG5.Text = "Piątek:"
        Me.lblG5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG6
        '
        Me.dsG6.AutoCompleteItems = Nothing
        Me.dsG6.BackColor = System.Drawing.Color.White
        Me.dsG6.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG6.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG6.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsG6.DbFieldName = "G6"
        Me.dsG6.ErrorMessage = ""
        Me.dsG6.Location = New System.Drawing.Point(130, 220)
        Me.dsG6.MaxLength = 15
        Me.dsG6.Name = "dsG6"
        Me.dsG6.ReadOnly = True
        Me.dsG6.Size = New System.Drawing.Size(62, 20)
        Me.dsG6.TabIndex = 8
        Me.dsG6.Type = GetType(Decimal)
        Me.dsG6.Value = 0
        '
        'lblG6
        '
        Me.lblG6.BackColor = System.Drawing.Color.Transparent
        Me.lblG6.Location = New System.Drawing.Point(32, 220)
        Me.lblG6.Name = "lblG6"
        Me.lblG6.Size = New System.Drawing.Size(80, 20)
        Me.lblG6.TabIndex = 9
        Me.lblG6.Text = "Sobota:"
        Me.lblG6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsG7
        '
        Me.dsG7.AutoCompleteItems = Nothing
        Me.dsG7.BackColor = System.Drawing.Color.White
        Me.dsG7.BorderColorActive = System.Drawing.Color.Blue
        Me.dsG7.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsG7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsG7.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsG7.DbFieldName = "G7"
        Me.dsG7.ErrorMessage = ""
        Me.dsG7.Location = New System.Drawing.Point(130, 250)
        Me.dsG7.MaxLength = 15
        Me.dsG7.Name = "dsG7"
        Me.dsG7.ReadOnly = True
        Me.dsG7.Size = New System.Drawing.Size(62, 20)
        Me.dsG7.TabIndex = 9
        Me.dsG7.Type = GetType(Decimal)
        Me.dsG7.Value = 0
        '
        'lblG7
        '
        Me.lblG7.BackColor = System.Drawing.Color.Transparent
        Me.lblG7.Location = New System.Drawing.Point(32, 250)
        Me.lblG7.Name = "lblG7"
        Me.lblG7.Size = New System.Drawing.Size(80, 20)
        Me.lblG7.TabIndex = 10
        Me.lblG7.Text = "Niedziela:"
        Me.lblG7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Godziny robocze ( format dziesiętny):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSchemat
        '
        Me.cmbSchemat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSchemat.Items.AddRange(New Object() {"5 x 8h", "5 x 4h", "5 x 6h", "5 x 2 h", "5 x 7h", "5 x 3,5h"})
        Me.cmbSchemat.Location = New System.Drawing.Point(264, 88)
        Me.cmbSchemat.Name = "cmbSchemat"
        Me.cmbSchemat.Size = New System.Drawing.Size(168, 21)
        Me.cmbSchemat.TabIndex = 2
        Me.cmbSchemat.Visible = False
        '
        'lblSchemat
        '
        Me.lblSchemat.Location = New System.Drawing.Point(264, 70)
        Me.lblSchemat.Name = "lblSchemat"
        Me.lblSchemat.Size = New System.Drawing.Size(128, 16)
        Me.lblSchemat.TabIndex = 16
        Me.lblSchemat.Text = "Podpowiedz schemat:"
        Me.lblSchemat.Visible = False
        '
        'frmKalDef
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNAZWA, Me.lblNAZWA, Me.dsG1, Me.lblG1, Me.dsG2, Me.lblG2, Me.dsG3, Me.lblG3, Me.dsG4, Me.lblG4, Me.dsG5, Me.lblG5, Me.dsG6, Me.lblG6, Me.dsG7, Me.lblG7, Me.Label1, Me.lblSchemat, Me.cmbSchemat})
        Me.ClientSize = New System.Drawing.Size(810, 464)
        Me.Name = "frmKalDef"
        Me.Text = "Kalendarze"
        Me.ResumeLayout(False)

    End Sub

End Class
