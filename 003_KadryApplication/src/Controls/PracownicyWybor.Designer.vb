Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PracownicyWybor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmbPracownicy As System.Windows.Forms.ComboBox
    Friend WithEvents CmbDzialy As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmbPracownicy = New System.Windows.Forms.ComboBox
        Me.CmbDzialy = New System.Windows.Forms.ComboBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cmbPracownicy
        '
        Me.cmbPracownicy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPracownicy.Location = New System.Drawing.Point(216, 0)
        Me.cmbPracownicy.MaxDropDownItems = 20
        Me.cmbPracownicy.Name = "cmbPracownicy"
        Me.cmbPracownicy.Size = New System.Drawing.Size(200, 21)
        Me.cmbPracownicy.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmbPracownicy, "Wybrana osoba(y) w kontekście której(ych) dokonywane będą operacje")
        '
        'CmbDzialy
        '
        Me.CmbDzialy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmbDzialy.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CmbDzialy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDzialy.ItemHeight = 18
        Me.CmbDzialy.Location = New System.Drawing.Point(0, 0)
        Me.CmbDzialy.MaxDropDownItems = 35
        Me.CmbDzialy.Name = "CmbDzialy"
        Me.CmbDzialy.Size = New System.Drawing.Size(208, 24)
        Me.CmbDzialy.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.CmbDzialy, "Grupy - wypełniają listę osób")
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PracownicyWybor
        '
        Me.Controls.Add(Me.CmbDzialy)
        Me.Controls.Add(Me.cmbPracownicy)
        Me.Name = "PracownicyWybor"
        Me.Size = New System.Drawing.Size(416, 25)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
