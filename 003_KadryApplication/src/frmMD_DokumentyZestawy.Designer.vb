Imports Lanlerix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMD_DokumentyZestawy
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents dsname1 As Lanlerix.Controls.dsComboBox
    Friend WithEvents Dsname2 As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblilosc As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblname = New System.Windows.Forms.Label
        Me.lblilosc = New System.Windows.Forms.Label
        Me.dsname1 = New Lanlerix.Controls.dsComboBox
        Me.Dsname2 = New Lanlerix.Controls.dsComboBox
        Me.SuspendLayout()
        '
        'lblname
        '
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Location = New System.Drawing.Point(10, 10)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(120, 20)
        Me.lblname.TabIndex = 2
        Me.lblname.Text = "Zestaw:"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblilosc
        '
        Me.lblilosc.BackColor = System.Drawing.Color.Transparent
        Me.lblilosc.Location = New System.Drawing.Point(10, 49)
        Me.lblilosc.Name = "lblilosc"
        Me.lblilosc.Size = New System.Drawing.Size(120, 20)
        Me.lblilosc.TabIndex = 3
        Me.lblilosc.Text = "Dokument:"
        Me.lblilosc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsname1
        '
        Me.dsname1.DbFieldName = "ID_zestawu"
        Me.dsname1.DefaultValue = "0"
        Me.dsname1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsname1.EditMode = False
        Me.dsname1.ErrorMessage = ""
        Me.dsname1.Location = New System.Drawing.Point(261, 10)
        Me.dsname1.MaxLength = 6
        Me.dsname1.Modified = False
        Me.dsname1.Name = "dsname1"
        Me.dsname1.Required = True
        Me.dsname1.Size = New System.Drawing.Size(500, 21)
        Me.dsname1.TabIndex = 16
        Me.dsname1.Type = GetType(Integer)
        Me.dsname1.Value = Nothing
        '
        'Dsname2
        '
        Me.Dsname2.DbFieldName = "ID_dokumentu"
        Me.Dsname2.DefaultValue = "0"
        Me.Dsname2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Dsname2.EditMode = False
        Me.Dsname2.ErrorMessage = ""
        Me.Dsname2.Location = New System.Drawing.Point(261, 49)
        Me.Dsname2.MaxLength = 6
        Me.Dsname2.Modified = False
        Me.Dsname2.Name = "Dsname2"
        Me.Dsname2.Required = True
        Me.Dsname2.Size = New System.Drawing.Size(500, 21)
        Me.Dsname2.TabIndex = 17
        Me.Dsname2.Type = GetType(Integer)
        Me.Dsname2.Value = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsname1, Me.lblname, Me.Dsname2, Me.lblilosc})
        '
        'frmMD_DokumentyZestawy
        '
        Me.ClientSize = New System.Drawing.Size(818, 464)
        Me.Name = "frmMD_DokumentyZestawy"
        Me.Text = "Zestawy dokumentów"
        Me.ResumeLayout(False)

    End Sub

End Class
