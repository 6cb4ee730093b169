Partial Class frmGrupy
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsname = New Lanlerix.Controls.dsTextBox
        Me.lblname = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsname
        '
        Me.dsname.AutoCompleteItems = Nothing
        Me.dsname.BackColor = System.Drawing.Color.White
        Me.dsname.BorderColorActive = System.Drawing.Color.Blue
        Me.dsname.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsname.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsname.DbFieldName = "name"
        Me.dsname.ErrorMessage = ""
        Me.dsname.Location = New System.Drawing.Point(130, 30)
        Me.dsname.MaxLength = 30
        Me.dsname.Name = "dsname"
        Me.dsname.ReadOnly = True
        Me.dsname.Size = New System.Drawing.Size(502, 20)
        Me.dsname.TabIndex = 1
        Me.dsname.Text = ""
        Me.dsname.Type = GetType(String)
        '
        'lblname
        '
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Location = New System.Drawing.Point(10, 30)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(120, 20)
        Me.lblname.TabIndex = 2
        Me.lblname.Text = "Nazwa:"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsname, Me.lblname})
        '
        'frmGrupy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(814, 468)
        Me.DockPadding.Top = 33
        Me.Name = "frmGrupy"
        Me.Text = "Grupy pracowników"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dsname As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblname As System.Windows.Forms.Label

End Class
