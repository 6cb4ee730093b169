Option Strict Off
Option Explicit On 

Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class BaseFormList
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            MyDispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents XPanelTryb As Lanlerix.Controls.XPanelCommand

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.XPanelTryb = New Lanlerix.Controls.XPanelCommand()
        Me.DsGridList = New Lanlerix.Controls.dsGrid()
        Me.SuspendLayout()
        '
        'XPanelTryb
        '
        Me.XPanelTryb.Animated = False
        Me.XPanelTryb.AutoCollapse = True
        Me.XPanelTryb.AutoExpand = True
        Me.XPanelTryb.BackColor = System.Drawing.Color.Transparent
        Me.XPanelTryb.CanToggle = True
        Me.XPanelTryb.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.XPanelTryb.CaptionHeight = 22
        Me.XPanelTryb.CaptionLeftColor = System.Drawing.Color.PowderBlue
        Me.XPanelTryb.CaptionRightColor = System.Drawing.Color.PowderBlue
        Me.XPanelTryb.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelTryb.CaptionText = "Tryb: detale"
        Me.XPanelTryb.CaptionTextColor = System.Drawing.Color.DarkBlue
        Me.XPanelTryb.DockPadding.Top = 22
        Me.XPanelTryb.ExpandAtLoad = False
        Me.XPanelTryb.Location = New System.Drawing.Point(488, 13)
        Me.XPanelTryb.Name = "XPanelTryb"
        Me.XPanelTryb.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelTryb.PaneOutlineColor = System.Drawing.Color.PowderBlue
        Me.XPanelTryb.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelTryb.ShowTooltips = True
        Me.XPanelTryb.Size = New System.Drawing.Size(106, 22)
        Me.XPanelTryb.TabIndex = 9
        Me.XPanelTryb.TooltipText = Nothing
        Me.XPanelTryb.WaterMark = Nothing
        Me.XPanelTryb.WaterMarkSize = 1
        '
        'DsGridList
        '
        Me.DsGridList.BackColor = System.Drawing.Color.White
        Me.DsGridList.Background2Color = True
        Me.DsGridList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DsGridList.FullRowSelect = True
        Me.DsGridList.GridLines = True
        Me.DsGridList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Me.DsGridList.ItemImageList = Nothing
        Me.DsGridList.Location = New System.Drawing.Point(8, 40)
        Me.DsGridList.Name = "DsGridList"
        Me.DsGridList.NoRefresh = False
        Me.DsGridList.SelectedItemColumnIndex = -1
        Me.DsGridList.SelectedItemIndex = -1
        Me.DsGridList.Size = New System.Drawing.Size(36, 352)
        Me.DsGridList.SortedColumnIndex = -1
        Me.DsGridList.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.DsGridList.TabIndex = 10
        Me.DsGridList.Visible = False
        '
        'BaseFormList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(604, 486)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DsGridList, Me.XPanelTryb})
        Me.Name = "BaseFormList"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DsGridList As Lanlerix.Controls.dsGrid

End Class
End Namespace
