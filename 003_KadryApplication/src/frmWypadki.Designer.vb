<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWypadki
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
    Friend WithEvents dsDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATA As System.Windows.Forms.Label
    Friend WithEvents dsOPIS As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOPIS As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsDATA = New Lanlerix.Controls.dsTextBox
        Me.lblDATA = New System.Windows.Forms.Label
        Me.dsOPIS = New Lanlerix.Controls.dsTextBox
        Me.lblOPIS = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsDATA
        '
        Me.dsDATA.AutoCompleteItems = Nothing
        Me.dsDATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATA.DbFieldName = "DATA"
        Me.dsDATA.Location = New System.Drawing.Point(110, 10)
        Me.dsDATA.MaxLength = 10
        Me.dsDATA.Name = "dsDATA"
        Me.dsDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsDATA.TabIndex = 1
        Me.dsDATA.Text = ""
        Me.dsDATA.Type = GetType(Date)
        '
        'lblDATA
        '
        Me.lblDATA.BackColor = System.Drawing.Color.Transparent
        Me.lblDATA.Location = New System.Drawing.Point(10, 10)
        Me.lblDATA.Name = "lblDATA"
        Me.lblDATA.Size = New System.Drawing.Size(70, 20)
        Me.lblDATA.TabIndex = 2
        Me.lblDATA.Text = "Data:"
        Me.lblDATA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsOPIS
        '
        Me.dsOPIS.AutoCompleteItems = Nothing
        Me.dsOPIS.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOPIS.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOPIS.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOPIS.DbFieldName = "OPIS"
        Me.dsOPIS.Location = New System.Drawing.Point(110, 30)
        Me.dsOPIS.MaxLength = 500
        Me.dsOPIS.Multiline = True
        Me.dsOPIS.Name = "dsOPIS"
        Me.dsOPIS.Size = New System.Drawing.Size(530, 138)
        Me.dsOPIS.TabIndex = 2
        Me.dsOPIS.Text = ""
        Me.dsOPIS.Type = GetType(String)
        '
        'lblOPIS
        '
        Me.lblOPIS.BackColor = System.Drawing.Color.Transparent
        Me.lblOPIS.Location = New System.Drawing.Point(10, 30)
        Me.lblOPIS.Name = "lblOPIS"
        Me.lblOPIS.Size = New System.Drawing.Size(70, 20)
        Me.lblOPIS.TabIndex = 3
        Me.lblOPIS.Text = "Opis:"
        Me.lblOPIS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmWypadki
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(814, 468)
        Me.DockPadding.Top = 33
        Me.Name = "frmWypadki"
        Me.Text = "Wypadki"
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsDATA, Me.lblDATA, Me.dsOPIS, Me.lblOPIS})
        Me.ResumeLayout(False)

    End Sub

End Class
