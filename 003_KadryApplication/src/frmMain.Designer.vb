<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PracownicyWybor1 As KadryApplication.Controls.PracownicyWybor
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents StatusBar2 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel6 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents xpCommand As Lanlerix.Controls.XPanelCommand
    Friend WithEvents XpanelWydruki As Lanlerix.Controls.XPanelCommand
    Friend WithEvents XpanelPrzewodnik As Lanlerix.Controls.XPanelCommand
    Friend WithEvents XpanelSeeAlso As Lanlerix.Controls.XPanelCommand
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents lstOkresy As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents XPanelList1 As Lanlerix.Controls.XPanelList

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.lstOkresy = New System.Windows.Forms.ComboBox
        Me.PracownicyWybor1 = New KadryApplication.Controls.PracownicyWybor
        Me.StatusBar2 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel6 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.xpCommand = New Lanlerix.Controls.XPanelCommand
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.XPanelList1 = New Lanlerix.Controls.XPanelList
        Me.XpanelWydruki = New Lanlerix.Controls.XPanelCommand
        Me.XpanelSeeAlso = New Lanlerix.Controls.XPanelCommand
        Me.XpanelPrzewodnik = New Lanlerix.Controls.XPanelCommand
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XPanelList1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 558
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 425)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(748, 20)
        Me.StatusBar1.TabIndex = 1
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel2.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = "ralveNix Calritix & ralveNix S.A.  "
        Me.StatusBarPanel2.Width = 173
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.cmdRefresh)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.lstOkresy)
        Me.Panel1.Controls.Add(Me.PracownicyWybor1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(748, 24)
        Me.Panel1.TabIndex = 11
        '
        'cmdRefresh
        '
        Me.cmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefresh.Location = New System.Drawing.Point(740, 0)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(70, 20)
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.Text = "Odśwież"
        Me.cmdRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(414, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(150, 20)
        Me.DateTimePicker1.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.DateTimePicker1, "Dzień, miesiąc, rok - w obrębie których będą dokonywane operacje")
        '
        'lstOkresy
        '
        Me.lstOkresy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstOkresy.Location = New System.Drawing.Point(575, 0)
        Me.lstOkresy.Name = "lstOkresy"
        Me.lstOkresy.Size = New System.Drawing.Size(150, 21)
        Me.lstOkresy.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.lstOkresy, "Okres rozliczeniowy - w obrębie którego będą dokonywane operacje")
        '
        'PracownicyWybor1
        '
        Me.PracownicyWybor1.CurrentID = -1
        Me.PracownicyWybor1.GroupIndex = -1
        Me.PracownicyWybor1.Location = New System.Drawing.Point(4, 0)
        Me.PracownicyWybor1.Name = "PracownicyWybor1"
        Me.PracownicyWybor1.PersonIndex = -1
        Me.PracownicyWybor1.Size = New System.Drawing.Size(400, 25)
        Me.PracownicyWybor1.TabIndex = 18
        '
        'StatusBar2
        '
        Me.StatusBar2.Location = New System.Drawing.Point(0, 529)
        Me.StatusBar2.Name = "StatusBar2"
        Me.StatusBar2.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel6, Me.StatusBarPanel3, Me.StatusBarPanel4, Me.StatusBarPanel5})
        Me.StatusBar2.ShowPanels = True
        Me.StatusBar2.Size = New System.Drawing.Size(748, 16)
        Me.StatusBar2.TabIndex = 22
        '
        'StatusBarPanel6
        '
        Me.StatusBarPanel6.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel6.Name = "StatusBarPanel6"
        Me.StatusBarPanel6.Text = "status"
        Me.StatusBarPanel6.Width = 398
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "Zalogowana osoba"
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Text = "firma"
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel5.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel5.Name = "StatusBarPanel5"
        Me.StatusBarPanel5.Text = "ralveNix-Calritix 2003"
        Me.StatusBarPanel5.Width = 133
        '
        'xpCommand
        '
        Me.xpCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xpCommand.BackColor = System.Drawing.Color.Transparent
        Me.xpCommand.CanToggle = True
        Me.xpCommand.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.xpCommand.CaptionLeftColor = System.Drawing.Color.White
        Me.xpCommand.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.xpCommand.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.xpCommand.CaptionText = "Zadania formularza"
        Me.xpCommand.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.xpCommand.CurrentIndex = 0
        Me.xpCommand.ExpandAtLoad = True
        Me.xpCommand.Location = New System.Drawing.Point(6, 8)
        Me.xpCommand.Name = "xpCommand"
        Me.xpCommand.Padding = New System.Windows.Forms.Padding(2, 25, 2, 6)
        Me.xpCommand.ShowTooltips = True
        Me.xpCommand.Size = New System.Drawing.Size(196, 33)
        Me.xpCommand.TabIndex = 0
        Me.xpCommand.Tag = 0
        Me.xpCommand.TooltipText = Nothing
        Me.xpCommand.WaterMark = Nothing
        Me.xpCommand.WaterMarkSize = 1
        '
        'XPanelList1
        '
        Me.XPanelList1.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.XPanelList1.Controls.Add(Me.xpCommand)
        Me.XPanelList1.Controls.Add(Me.XpanelWydruki)
        Me.XPanelList1.Controls.Add(Me.XpanelSeeAlso)
        Me.XPanelList1.Controls.Add(Me.XpanelPrzewodnik)
        Me.XPanelList1.Dock = System.Windows.Forms.DockStyle.Right
        Me.XPanelList1.Location = New System.Drawing.Point(540, 0)
        Me.XPanelList1.Name = "XPanelList1"
        Me.XPanelList1.Size = New System.Drawing.Size(208, 545)
        Me.XPanelList1.TabIndex = 0
        '
        'XpanelWydruki
        '
        Me.XpanelWydruki.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XpanelWydruki.BackColor = System.Drawing.Color.Transparent
        Me.XpanelWydruki.CanToggle = True
        Me.XpanelWydruki.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XpanelWydruki.CaptionLeftColor = System.Drawing.Color.White
        Me.XpanelWydruki.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XpanelWydruki.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XpanelWydruki.CaptionText = "Wydruki"
        Me.XpanelWydruki.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XpanelWydruki.CurrentIndex = 0
        Me.XpanelWydruki.ExpandAtLoad = True
        Me.XpanelWydruki.Location = New System.Drawing.Point(6, 49)
        Me.XpanelWydruki.Name = "XpanelWydruki"
        Me.XpanelWydruki.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XpanelWydruki.ShowTooltips = True
        Me.XpanelWydruki.Size = New System.Drawing.Size(196, 33)
        Me.XpanelWydruki.TabIndex = 1
        Me.XpanelWydruki.Tag = 1
        Me.XpanelWydruki.TooltipText = Nothing
        Me.XpanelWydruki.WaterMark = Nothing
        Me.XpanelWydruki.WaterMarkSize = 1
        '
        'XpanelSeeAlso
        '
        Me.XpanelSeeAlso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XpanelSeeAlso.BackColor = System.Drawing.Color.Transparent
        Me.XpanelSeeAlso.CanToggle = True
        Me.XpanelSeeAlso.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XpanelSeeAlso.CaptionLeftColor = System.Drawing.Color.White
        Me.XpanelSeeAlso.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XpanelSeeAlso.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XpanelSeeAlso.CaptionText = "Patrz także"
        Me.XpanelSeeAlso.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XpanelSeeAlso.CurrentIndex = 0
        Me.XpanelSeeAlso.ExpandAtLoad = True
        Me.XpanelSeeAlso.Location = New System.Drawing.Point(6, 90)
        Me.XpanelSeeAlso.Name = "XpanelSeeAlso"
        Me.XpanelSeeAlso.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XpanelSeeAlso.ShowTooltips = True
        Me.XpanelSeeAlso.Size = New System.Drawing.Size(196, 33)
        Me.XpanelSeeAlso.TabIndex = 2
        Me.XpanelSeeAlso.Tag = 2
        Me.XpanelSeeAlso.TooltipText = Nothing
        Me.XpanelSeeAlso.WaterMark = Nothing
        Me.XpanelSeeAlso.WaterMarkSize = 1
        '
        'XpanelPrzewodnik
        '
        Me.XpanelPrzewodnik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XpanelPrzewodnik.BackColor = System.Drawing.Color.Transparent
        Me.XpanelPrzewodnik.CanToggle = True
        Me.XpanelPrzewodnik.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XpanelPrzewodnik.CaptionLeftColor = System.Drawing.Color.White
        Me.XpanelPrzewodnik.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XpanelPrzewodnik.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Normal
        Me.XpanelPrzewodnik.CaptionText = "Przewodnik"
        Me.XpanelPrzewodnik.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XpanelPrzewodnik.CurrentIndex = 0
        Me.XpanelPrzewodnik.ExpandAtLoad = True
        Me.XpanelPrzewodnik.Location = New System.Drawing.Point(6, 131)
        Me.XpanelPrzewodnik.Name = "XpanelPrzewodnik"
        Me.XpanelPrzewodnik.Padding = New System.Windows.Forms.Padding(0, 25, 0, 0)
        Me.XpanelPrzewodnik.ShowTooltips = True
        Me.XpanelPrzewodnik.Size = New System.Drawing.Size(196, 33)
        Me.XpanelPrzewodnik.TabIndex = 3
        Me.XpanelPrzewodnik.Tag = 3
        Me.XpanelPrzewodnik.TooltipText = Nothing
        Me.XpanelPrzewodnik.WaterMark = Nothing
        Me.XpanelPrzewodnik.WaterMarkSize = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(748, 545)
        Me.Controls.Add(Me.XPanelList1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kadry, Płace i ZUS PRO"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XPanelList1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
