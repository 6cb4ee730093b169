Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SkladnikiWybor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbGrupy As System.Windows.Forms.ComboBox
    Friend WithEvents lstSkladniki As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmbGrupy = New System.Windows.Forms.ComboBox
        Me.lstSkladniki = New System.Windows.Forms.ListBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cmbGrupy
        '
        Me.cmbGrupy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGrupy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrupy.ItemHeight = Me.cmbGrupy.Font.Height + 2
        Me.cmbGrupy.MaxDropDownItems = 25
        Me.cmbGrupy.Name = "cmbGrupy"
        Me.cmbGrupy.Size = New System.Drawing.Size(296, 21)
        Me.cmbGrupy.TabIndex = 4
        '
        'lstSkladniki
        '
        Me.lstSkladniki.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSkladniki.Location = New System.Drawing.Point(0, 24)
        Me.lstSkladniki.Name = "lstSkladniki"
        Me.lstSkladniki.Size = New System.Drawing.Size(296, 199)
        Me.lstSkladniki.TabIndex = 5
        '
        'SkladnikiWybor
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstSkladniki, Me.cmbGrupy})
        Me.Name = "SkladnikiWybor"
        Me.Size = New System.Drawing.Size(296, 224)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
