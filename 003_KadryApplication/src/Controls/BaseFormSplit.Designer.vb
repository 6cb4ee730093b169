Option Strict Off
Option Explicit On 

Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class BaseFormSplit
    Inherits BaseFormFiltr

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lblListaGlowna = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(8, 56)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(416, 69)
        Me.ListBox1.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.DockPadding.All = 3
        Me.Panel1.Location = New System.Drawing.Point(0, 168)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(814, 300)
        Me.Panel1.TabIndex = 13
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 165)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(814, 3)
        Me.Splitter1.TabIndex = 14
        Me.Splitter1.TabStop = False
        '
        'lblListaGlowna
        '
        Me.lblListaGlowna.BackColor = System.Drawing.Color.Lavender
        Me.lblListaGlowna.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblListaGlowna.Location = New System.Drawing.Point(8, 40)
        Me.lblListaGlowna.Name = "lblListaGlowna"
        Me.lblListaGlowna.Size = New System.Drawing.Size(416, 18)
        Me.lblListaGlowna.TabIndex = 15
        Me.lblListaGlowna.Text = "  Lista pozycji:"
        Me.lblListaGlowna.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BaseFormSplit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(814, 468)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Splitter1, Me.Panel1, Me.ListBox1, Me.lblListaGlowna})
        Me.DockPadding.Top = 33
        Me.Name = "BaseFormSplit"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lblListaGlowna As System.Windows.Forms.Label

End Class
End Namespace
