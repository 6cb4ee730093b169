<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramSettings
    Inherits KadryApplication.Controls.BaseFormList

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
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkDeklaracje As System.Windows.Forms.CheckBox
    Friend WithEvents chkwylaczOpcjeZaawansowane As System.Windows.Forms.CheckBox
    Friend WithEvents chkRefresh As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.chkRefresh = New System.Windows.Forms.CheckBox
        Me.chkDeklaracje = New System.Windows.Forms.CheckBox
        Me.chkwylaczOpcjeZaawansowane = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'chkRefresh
        '
        Me.chkRefresh.Enabled = False
        Me.chkRefresh.Location = New System.Drawing.Point(28, 44)
        Me.chkRefresh.Name = "chkRefresh"
        Me.chkRefresh.Size = New System.Drawing.Size(600, 20)
        Me.chkRefresh.TabIndex = 11
        Me.chkRefresh.Text = "Odświeżaj automatycznie każde okno wg. aktualnych kryterii."
        '
        'chkDeklaracje
        '
        Me.chkDeklaracje.Checked = True
        Me.chkDeklaracje.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeklaracje.Enabled = False
        Me.chkDeklaracje.Location = New System.Drawing.Point(28, 70)
        Me.chkDeklaracje.Name = "chkDeklaracje"
        Me.chkDeklaracje.Size = New System.Drawing.Size(600, 20)
        Me.chkDeklaracje.TabIndex = 12
        Me.chkDeklaracje.Text = "Generuj deklaracje ZUS i PIT dla miesiąca poprzedniego"
        '
        'chkwylaczOpcjeZaawansowane
        '
        Me.chkwylaczOpcjeZaawansowane.Enabled = False
        Me.chkwylaczOpcjeZaawansowane.Location = New System.Drawing.Point(28, 96)
        Me.chkwylaczOpcjeZaawansowane.Name = "chkwylaczOpcjeZaawansowane"
        Me.chkwylaczOpcjeZaawansowane.Size = New System.Drawing.Size(600, 20)
        Me.chkwylaczOpcjeZaawansowane.TabIndex = 13
        Me.chkwylaczOpcjeZaawansowane.Text = "Wyłącz opcje zaawansowane"
        '
        'frmProgramSettings
        '
        Me.ClientSize = New System.Drawing.Size(842, 364)
        Me.Controls.Add(Me.chkwylaczOpcjeZaawansowane)
        Me.Controls.Add(Me.chkDeklaracje)
        Me.Controls.Add(Me.chkRefresh)
        Me.Name = "frmProgramSettings"
        Me.Text = "Ustawienia"
        Me.Controls.SetChildIndex(Me.chkRefresh, 0)
        Me.Controls.SetChildIndex(Me.chkDeklaracje, 0)
        Me.Controls.SetChildIndex(Me.chkwylaczOpcjeZaawansowane, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
