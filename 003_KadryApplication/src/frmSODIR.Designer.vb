<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSODIR
    Inherits KadryApplication.Controls.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents XPanelCommand2 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dsMiesiac As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dsROk As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsTyp As Lanlerix.Controls.dsComboBox
    Friend WithEvents cmbOsobyWybor As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.XPanelCommand2 = New Lanlerix.Controls.XPanelCommand
        Me.Label1 = New System.Windows.Forms.Label
        Me.dsMiesiac = New Lanlerix.Controls.dsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dsROk = New Lanlerix.Controls.dsTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.dsTyp = New Lanlerix.Controls.dsComboBox
        Me.cmbOsobyWybor = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'XPanelCommand2
        '
        Me.XPanelCommand2.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand2.CanToggle = False
        Me.XPanelCommand2.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand2.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand2.CaptionText = "Generuj zestawienie"
        Me.XPanelCommand2.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand2.CurrentIndex = 0
        Me.XPanelCommand2.ExpandAtLoad = True
        Me.XPanelCommand2.Location = New System.Drawing.Point(447, 51)
        Me.XPanelCommand2.Name = "XPanelCommand2"
        Me.XPanelCommand2.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand2.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand2.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand2.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand2.ShowTooltips = True
        Me.XPanelCommand2.Size = New System.Drawing.Size(224, 33)
        Me.XPanelCommand2.TabIndex = 20
        Me.XPanelCommand2.TooltipText = Nothing
        Me.XPanelCommand2.WaterMark = Nothing
        Me.XPanelCommand2.WaterMarkSize = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Rodzaj:"
        '
        'dsMiesiac
        '
        Me.dsMiesiac.AutoCompleteItems = Nothing
        Me.dsMiesiac.BackColor = System.Drawing.Color.White
        Me.dsMiesiac.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMiesiac.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMiesiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMiesiac.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMiesiac.EditMode = True
        Me.dsMiesiac.ErrorMessage = ""
        Me.dsMiesiac.Location = New System.Drawing.Point(176, 176)
        Me.dsMiesiac.Name = "dsMiesiac"
        Me.dsMiesiac.Size = New System.Drawing.Size(64, 20)
        Me.dsMiesiac.TabIndex = 1
        Me.dsMiesiac.Text = "1"
        Me.dsMiesiac.Type = GetType(Long)
        Me.dsMiesiac.Value = CType(1, Long)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(40, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 16)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Miesiąc:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 16)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Za okres"
        '
        'dsROk
        '
        Me.dsROk.AutoCompleteItems = Nothing
        Me.dsROk.BackColor = System.Drawing.Color.White
        Me.dsROk.BorderColorActive = System.Drawing.Color.Blue
        Me.dsROk.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsROk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsROk.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsROk.EditMode = True
        Me.dsROk.ErrorMessage = ""
        Me.dsROk.Location = New System.Drawing.Point(176, 200)
        Me.dsROk.Name = "dsROk"
        Me.dsROk.Size = New System.Drawing.Size(64, 20)
        Me.dsROk.TabIndex = 2
        Me.dsROk.Text = "1"
        Me.dsROk.Type = GetType(Long)
        Me.dsROk.Value = CType(1, Long)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(40, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Rok:"
        '
        'dsTyp
        '
        Me.dsTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsTyp.ErrorMessage = ""
        Me.dsTyp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.dsTyp.FormattingEnabled = True
        Me.dsTyp.Items.AddRange(New Object() {"INF-D-P + WND", "INF-U-P + WNU"})
        Me.dsTyp.Location = New System.Drawing.Point(176, 123)
        Me.dsTyp.Modified = False
        Me.dsTyp.Name = "dsTyp"
        Me.dsTyp.Size = New System.Drawing.Size(183, 21)
        Me.dsTyp.TabIndex = 28
        Me.dsTyp.Type = GetType(String)
        Me.dsTyp.Value = Nothing
        '
        'cmbOsobyWybor
        '
        Me.cmbOsobyWybor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOsobyWybor.Items.AddRange(New Object() {"Generowanie dla wybranej grupy", "Generowanie dla wybranej osoby"})
        Me.cmbOsobyWybor.Location = New System.Drawing.Point(11, 51)
        Me.cmbOsobyWybor.Name = "cmbOsobyWybor"
        Me.cmbOsobyWybor.Size = New System.Drawing.Size(348, 21)
        Me.cmbOsobyWybor.TabIndex = 29
        '
        'frmSODIR
        '
        Me.ClientSize = New System.Drawing.Size(706, 480)
        Me.Controls.Add(Me.cmbOsobyWybor)
        Me.Controls.Add(Me.dsTyp)
        Me.Controls.Add(Me.dsROk)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dsMiesiac)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.XPanelCommand2)
        Me.Name = "frmSODIR"
        Me.Text = "SODiR"
        Me.Controls.SetChildIndex(Me.XPanelCommand2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.dsMiesiac, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.dsROk, 0)
        Me.Controls.SetChildIndex(Me.dsTyp, 0)
        Me.Controls.SetChildIndex(Me.cmbOsobyWybor, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
