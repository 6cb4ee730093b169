<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBadania
    Inherits KadryApplication.Controls.BaseFormSplit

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
    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsOkresWaznosciMies As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOkresWaznosciMies As System.Windows.Forms.Label
    Friend WithEvents dsDataRozpoczecia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDataRozpoczecia As System.Windows.Forms.Label
    Friend WithEvents dsOPIS As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOPIS As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
        Me.dsOkresWaznosciMies = New Lanlerix.Controls.dsTextBox
        Me.lblOkresWaznosciMies = New System.Windows.Forms.Label
        Me.dsDataRozpoczecia = New Lanlerix.Controls.dsTextBox
        Me.lblDataRozpoczecia = New System.Windows.Forms.Label
        Me.dsOPIS = New Lanlerix.Controls.dsTextBox
        Me.lblOPIS = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsNAZWA
        '
        Me.dsNAZWA.AutoCompleteItems = Nothing
        Me.dsNAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWA.DbFieldName = "NAZWA"
        Me.dsNAZWA.Location = New System.Drawing.Point(190, 10)
        Me.dsNAZWA.MaxLength = 100
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.Required = True
        Me.dsNAZWA.Size = New System.Drawing.Size(514, 20)
        Me.dsNAZWA.TabIndex = 1
        Me.dsNAZWA.Text = ""
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(10, 10)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(166, 20)
        Me.lblNAZWA.TabIndex = 1
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsOkresWaznosciMies
        '
        Me.dsOkresWaznosciMies.AutoCompleteItems = Nothing
        Me.dsOkresWaznosciMies.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOkresWaznosciMies.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOkresWaznosciMies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOkresWaznosciMies.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOkresWaznosciMies.DbFieldName = "OkresWaznosciMies"
        Me.dsOkresWaznosciMies.DefaultValue = "12"
        Me.dsOkresWaznosciMies.Location = New System.Drawing.Point(190, 40)
        Me.dsOkresWaznosciMies.MaxLength = 6
        Me.dsOkresWaznosciMies.Name = "dsOkresWaznosciMies"
        Me.dsOkresWaznosciMies.Required = True
        Me.dsOkresWaznosciMies.Size = New System.Drawing.Size(114, 20)
        Me.dsOkresWaznosciMies.TabIndex = 2
        Me.dsOkresWaznosciMies.Text = ""
        Me.dsOkresWaznosciMies.Type = GetType(Integer)
        '
        'lblOkresWaznosciMies
        '
        Me.lblOkresWaznosciMies.BackColor = System.Drawing.Color.Transparent
        Me.lblOkresWaznosciMies.Location = New System.Drawing.Point(10, 40)
        Me.lblOkresWaznosciMies.Name = "lblOkresWaznosciMies"
        Me.lblOkresWaznosciMies.Size = New System.Drawing.Size(166, 20)
        Me.lblOkresWaznosciMies.TabIndex = 3
        Me.lblOkresWaznosciMies.Text = "Okres ważności (miesiące):"
        Me.lblOkresWaznosciMies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsDataRozpoczecia
        '
        Me.dsDataRozpoczecia.AutoCompleteItems = Nothing
        Me.dsDataRozpoczecia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataRozpoczecia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataRozpoczecia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataRozpoczecia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataRozpoczecia.DbFieldName = "DataRozpoczecia"
        Me.dsDataRozpoczecia.Location = New System.Drawing.Point(190, 70)
        Me.dsDataRozpoczecia.MaxLength = 10
        Me.dsDataRozpoczecia.Name = "dsDataRozpoczecia"
        Me.dsDataRozpoczecia.Size = New System.Drawing.Size(110, 20)
        Me.dsDataRozpoczecia.TabIndex = 3
        Me.dsDataRozpoczecia.Text = ""
        Me.dsDataRozpoczecia.Type = GetType(Date)
        '
        'lblDataRozpoczecia
        '
        Me.lblDataRozpoczecia.BackColor = System.Drawing.Color.Transparent
        Me.lblDataRozpoczecia.Location = New System.Drawing.Point(10, 70)
        Me.lblDataRozpoczecia.Name = "lblDataRozpoczecia"
        Me.lblDataRozpoczecia.Size = New System.Drawing.Size(166, 20)
        Me.lblDataRozpoczecia.TabIndex = 4
        Me.lblDataRozpoczecia.Text = "Data rozpoczęcia:"
        Me.lblDataRozpoczecia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsOPIS
        '
        Me.dsOPIS.AutoCompleteItems = Nothing
        Me.dsOPIS.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOPIS.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOPIS.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOPIS.DbFieldName = "OPIS"
        Me.dsOPIS.Location = New System.Drawing.Point(190, 100)
        Me.dsOPIS.MaxLength = 500
        Me.dsOPIS.Multiline = True
        Me.dsOPIS.Name = "dsOPIS"
        Me.dsOPIS.Size = New System.Drawing.Size(514, 68)
        Me.dsOPIS.TabIndex = 4
        Me.dsOPIS.Text = ""
        Me.dsOPIS.Type = GetType(String)
        '
        'lblOPIS
        '
        Me.lblOPIS.BackColor = System.Drawing.Color.Transparent
        Me.lblOPIS.Location = New System.Drawing.Point(10, 100)
        Me.lblOPIS.Name = "lblOPIS"
        Me.lblOPIS.Size = New System.Drawing.Size(166, 20)
        Me.lblOPIS.TabIndex = 5
        Me.lblOPIS.Text = "Opis:"
        Me.lblOPIS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNAZWA, Me.lblNAZWA, Me.dsOkresWaznosciMies, Me.lblOkresWaznosciMies, Me.dsDataRozpoczecia, Me.lblDataRozpoczecia, Me.dsOPIS, Me.lblOPIS})
        '
        'frmBadania
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(814, 468)
        Me.DockPadding.Top = 33
        Me.Name = "frmBadania"
        Me.Text = "Badania okresowe"
        Me.ResumeLayout(False)

    End Sub

End Class
