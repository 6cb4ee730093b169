Partial Class frmWyposazenie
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
    Friend WithEvents dsname As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents dsilosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblilosc As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsname = New Lanlerix.Controls.dsTextBox
        Me.lblname = New System.Windows.Forms.Label
        Me.dsilosc = New Lanlerix.Controls.dsTextBox
        Me.lblilosc = New System.Windows.Forms.Label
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
        Me.dsname.Location = New System.Drawing.Point(140, 10)
        Me.dsname.MaxLength = 100
        Me.dsname.Name = "dsname"
        Me.dsname.ReadOnly = True
        Me.dsname.Required = True
        Me.dsname.Size = New System.Drawing.Size(574, 20)
        Me.dsname.TabIndex = 1
        Me.dsname.Text = ""
        Me.dsname.Type = GetType(String)
        '
        'lblname
        '
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Location = New System.Drawing.Point(10, 10)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(120, 20)
        Me.lblname.TabIndex = 2
        Me.lblname.Text = "Nazwa:"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsilosc
        '
        Me.dsilosc.AutoCompleteItems = Nothing
        Me.dsilosc.BackColor = System.Drawing.Color.White
        Me.dsilosc.BorderColorActive = System.Drawing.Color.Blue
        Me.dsilosc.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsilosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsilosc.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsilosc.DbFieldName = "ilosc"
        Me.dsilosc.DefaultValue = "0"
        Me.dsilosc.ErrorMessage = ""
        Me.dsilosc.Location = New System.Drawing.Point(140, 35)
        Me.dsilosc.MaxLength = 15
        Me.dsilosc.Name = "dsilosc"
        Me.dsilosc.ReadOnly = True
        Me.dsilosc.Required = True
        Me.dsilosc.Size = New System.Drawing.Size(165, 20)
        Me.dsilosc.TabIndex = 2
        Me.dsilosc.Text = ""
        Me.dsilosc.Type = GetType(Decimal)
        '
        'lblilosc
        '
        Me.lblilosc.BackColor = System.Drawing.Color.Transparent
        Me.lblilosc.Location = New System.Drawing.Point(10, 35)
        Me.lblilosc.Name = "lblilosc"
        Me.lblilosc.Size = New System.Drawing.Size(120, 20)
        Me.lblilosc.TabIndex = 3
        Me.lblilosc.Text = "Ilość:"
        Me.lblilosc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsname, Me.lblname, Me.dsilosc, Me.lblilosc})
        '
        'frmWyposazenie
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(818, 464)
        Me.DockPadding.Top = 33
        Me.Name = "frmWyposazenie"
        Me.Text = "Wyposażenie"
        Me.ResumeLayout(False)

    End Sub

End Class
