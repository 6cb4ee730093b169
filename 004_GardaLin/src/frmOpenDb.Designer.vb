Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenDb
	Inherits System.Windows.Forms.Form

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

	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents chkDefaultDB As System.Windows.Forms.CheckBox
	Friend WithEvents XPanelCommand1 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents XPanelWidok As Lanlerix.Controls.XPanelCommand
    Friend WithEvents XPanelServer As Lanlerix.Controls.XPanelCommand
    Friend WithEvents DsGrid1 As Lanlerix.Controls.dsGrid
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.chkDefaultDB = New System.Windows.Forms.CheckBox
        Me.XPanelCommand1 = New Lanlerix.Controls.XPanelCommand
        Me.XPanelWidok = New Lanlerix.Controls.XPanelCommand
        Me.XPanelServer = New Lanlerix.Controls.XPanelCommand
        Me.DsGrid1 = New Lanlerix.Controls.dsGrid
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.Filter = "MSDE file|*.mdf"
        Me.OpenFileDialog1.Title = "Wskaż plik"
        '
        'chkDefaultDB
        '
        Me.chkDefaultDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDefaultDB.Location = New System.Drawing.Point(8, 424)
        Me.chkDefaultDB.Name = "chkDefaultDB"
        Me.chkDefaultDB.Size = New System.Drawing.Size(324, 16)
        Me.chkDefaultDB.TabIndex = 6
        Me.chkDefaultDB.Text = "Otwieraj wybraną firmę automatycznie przy starcie aplikacji"
        '
        'XPanelCommand1
        '
        Me.XPanelCommand1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XPanelCommand1.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand1.CanToggle = False
        Me.XPanelCommand1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand1.CaptionLeftColor = System.Drawing.Color.White
        Me.XPanelCommand1.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand1.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelCommand1.CaptionText = "Polecenia"
        Me.XPanelCommand1.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand1.CurrentIndex = 0
        Me.XPanelCommand1.ExpandAtLoad = True
        Me.XPanelCommand1.Location = New System.Drawing.Point(528, 48)
        Me.XPanelCommand1.Name = "XPanelCommand1"
        Me.XPanelCommand1.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelCommand1.ShowTooltips = True
        Me.XPanelCommand1.Size = New System.Drawing.Size(224, 33)
        Me.XPanelCommand1.TabIndex = 8
        Me.XPanelCommand1.TooltipText = Nothing
        Me.XPanelCommand1.WaterMark = Nothing
        Me.XPanelCommand1.WaterMarkSize = 1
        '
        'XPanelWidok
        '
        Me.XPanelWidok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XPanelWidok.AutoCollapse = True
        Me.XPanelWidok.AutoExpand = True
        Me.XPanelWidok.BackColor = System.Drawing.Color.Transparent
        Me.XPanelWidok.CanToggle = True
        Me.XPanelWidok.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelWidok.CaptionLeftColor = System.Drawing.Color.White
        Me.XPanelWidok.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelWidok.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelWidok.CaptionText = "Widok: Bazy z modułem kadrowym"
        Me.XPanelWidok.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelWidok.CurrentIndex = 0
        Me.XPanelWidok.ExpandAtLoad = True
        Me.XPanelWidok.Location = New System.Drawing.Point(296, 8)
        Me.XPanelWidok.Name = "XPanelWidok"
        Me.XPanelWidok.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelWidok.ShowTooltips = True
        Me.XPanelWidok.Size = New System.Drawing.Size(224, 33)
        Me.XPanelWidok.TabIndex = 9
        Me.XPanelWidok.TooltipText = Nothing
        Me.XPanelWidok.WaterMark = Nothing
        Me.XPanelWidok.WaterMarkSize = 1
        '
        'XPanelServer
        '
        Me.XPanelServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XPanelServer.BackColor = System.Drawing.Color.Transparent
        Me.XPanelServer.CanToggle = False
        Me.XPanelServer.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelServer.CaptionLeftColor = System.Drawing.Color.White
        Me.XPanelServer.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelServer.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XPanelServer.CaptionText = "Serwer SQl: "
        Me.XPanelServer.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelServer.CurrentIndex = 0
        Me.XPanelServer.ExpandAtLoad = False
        Me.XPanelServer.Location = New System.Drawing.Point(8, 8)
        Me.XPanelServer.Name = "XPanelServer"
        Me.XPanelServer.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XPanelServer.ShowTooltips = True
        Me.XPanelServer.Size = New System.Drawing.Size(280, 25)
        Me.XPanelServer.TabIndex = 10
        Me.XPanelServer.TooltipText = Nothing
        Me.XPanelServer.WaterMark = Nothing
        Me.XPanelServer.WaterMarkSize = 1
        '
        'DsGrid1
        '
        Me.DsGrid1.BackColor = System.Drawing.Color.White
        Me.DsGrid1.Background2Color = True
        Me.DsGrid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsGrid1.FullRowSelect = True
        Me.DsGrid1.GridLines = True
        Me.DsGrid1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Me.DsGrid1.InfoLines = CType(0, Byte)
        Me.DsGrid1.InsertLine = Nothing
        Me.DsGrid1.InsertMode = False
        Me.DsGrid1.ItemImageList = Nothing
        Me.DsGrid1.Location = New System.Drawing.Point(8, 48)
        Me.DsGrid1.Name = "DsGrid1"
        Me.DsGrid1.NoRefresh = False
        Me.DsGrid1.SelectedItemColumnIndex = -1
        Me.DsGrid1.SelectedItemIndex = -1
        Me.DsGrid1.Size = New System.Drawing.Size(512, 368)
        Me.DsGrid1.SortedColumnIndex = 0
        Me.DsGrid1.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.DsGrid1.TabIndex = 11
        '
        'frmOpenDb
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(762, 448)
        Me.Controls.Add(Me.XPanelServer)
        Me.Controls.Add(Me.XPanelWidok)
        Me.Controls.Add(Me.XPanelCommand1)
        Me.Controls.Add(Me.chkDefaultDB)
        Me.Controls.Add(Me.DsGrid1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpenDb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Otwórz firmę"
        Me.ResumeLayout(False)

    End Sub

End Class
