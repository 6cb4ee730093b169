<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPlacePracownicy
    Inherits KadryApplication.Controls.BaseFormFiltr

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panelInfo As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.panelInfo = New System.Windows.Forms.Panel
        Me.panelInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(656, 20)
        Me.Label2.TabIndex = 13
        '
        'panelInfo
        '
        Me.panelInfo.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.panelInfo.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2})
        Me.panelInfo.Location = New System.Drawing.Point(8, 432)
        Me.panelInfo.Name = "panelInfo"
        Me.panelInfo.Size = New System.Drawing.Size(704, 32)
        Me.panelInfo.TabIndex = 14
        '
        'frmPlacePracownicy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(714, 473)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.panelInfo})
        Me.Name = "frmPlacePracownicy"
        Me.Text = "Płace pracownika"
        Me.panelInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
