<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerwis
    Inherits KadryApplication.Controls.BaseForm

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
    Private components As System.ComponentModel.Container

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.cmbDatabases = New System.Windows.Forms.ComboBox()
        Me.lstTables = New System.Windows.Forms.CheckedListBox()
        Me.cmdZapisz = New System.Windows.Forms.Button()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmbDb = New System.Windows.Forms.ComboBox()
        Me.btnGetQuery = New System.Windows.Forms.Button()
        Me.txtWynik = New System.Windows.Forms.TextBox()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.txtSql = New System.Windows.Forms.TextBox()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.btnSpec = New System.Windows.Forms.Button()
        Me.btnDetach = New System.Windows.Forms.Button()
        Me.btnAttach = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmdRepairDB = New System.Windows.Forms.Button()
        Me.cmdCheckDB = New System.Windows.Forms.Button()
        Me.txtDBCheckOut = New System.Windows.Forms.TextBox()
        Me.txtServer = New System.Windows.Forms.TextBox()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'cmbDatabases
        '
        Me.cmbDatabases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDatabases.Location = New System.Drawing.Point(4, 4)
        Me.cmbDatabases.Name = "cmbDatabases"
        Me.cmbDatabases.Size = New System.Drawing.Size(240, 21)
        Me.cmbDatabases.TabIndex = 1
        '
        'lstTables
        '
        Me.lstTables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstTables.Location = New System.Drawing.Point(4, 28)
        Me.lstTables.Name = "lstTables"
        Me.lstTables.ScrollAlwaysVisible = True
        Me.lstTables.Size = New System.Drawing.Size(240, 454)
        Me.lstTables.TabIndex = 2
        '
        'cmdZapisz
        '
        Me.cmdZapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZapisz.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdZapisz.Location = New System.Drawing.Point(736, 8)
        Me.cmdZapisz.Name = "cmdZapisz"
        Me.cmdZapisz.Size = New System.Drawing.Size(120, 24)
        Me.cmdZapisz.TabIndex = 5
        Me.cmdZapisz.Text = "Export danych"
        '
        'DataGrid1
        '
        Me.DataGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.FlatMode = True
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(248, 40)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(608, 448)
        Me.DataGrid1.TabIndex = 3
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(616, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(112, 16)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Tylko do odczytu"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(4, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(872, 520)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.cmbDb)
        Me.TabPage1.Controls.Add(Me.btnGetQuery)
        Me.TabPage1.Controls.Add(Me.txtWynik)
        Me.TabPage1.Controls.Add(Me.btnExecute)
        Me.TabPage1.Controls.Add(Me.txtSql)
        Me.TabPage1.Controls.Add(Me.btnShow)
        Me.TabPage1.Controls.Add(Me.btnSpec)
        Me.TabPage1.Controls.Add(Me.btnDetach)
        Me.TabPage1.Controls.Add(Me.btnAttach)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(864, 494)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Serwis"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmbDb
        '
        Me.cmbDb.Location = New System.Drawing.Point(192, 12)
        Me.cmbDb.Name = "cmbDb"
        Me.cmbDb.Size = New System.Drawing.Size(178, 21)
        Me.cmbDb.TabIndex = 1
        '
        'btnGetQuery
        '
        Me.btnGetQuery.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGetQuery.Location = New System.Drawing.Point(12, 192)
        Me.btnGetQuery.Name = "btnGetQuery"
        Me.btnGetQuery.Size = New System.Drawing.Size(152, 28)
        Me.btnGetQuery.TabIndex = 9
        Me.btnGetQuery.Text = "Get query"
        '
        'txtWynik
        '
        Me.txtWynik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWynik.Location = New System.Drawing.Point(192, 128)
        Me.txtWynik.Multiline = True
        Me.txtWynik.Name = "txtWynik"
        Me.txtWynik.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtWynik.Size = New System.Drawing.Size(665, 359)
        Me.txtWynik.TabIndex = 3
        '
        'btnExecute
        '
        Me.btnExecute.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExecute.Location = New System.Drawing.Point(12, 156)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(152, 28)
        Me.btnExecute.TabIndex = 8
        Me.btnExecute.Text = "Execute query"
        '
        'txtSql
        '
        Me.txtSql.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSql.Location = New System.Drawing.Point(192, 36)
        Me.txtSql.Multiline = True
        Me.txtSql.Name = "txtSql"
        Me.txtSql.Size = New System.Drawing.Size(665, 80)
        Me.txtSql.TabIndex = 2
        '
        'btnShow
        '
        Me.btnShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnShow.Location = New System.Drawing.Point(12, 116)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(152, 28)
        Me.btnShow.TabIndex = 7
        Me.btnShow.Text = "Show databases"
        '
        'btnSpec
        '
        Me.btnSpec.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSpec.Location = New System.Drawing.Point(12, 80)
        Me.btnSpec.Name = "btnSpec"
        Me.btnSpec.Size = New System.Drawing.Size(152, 28)
        Me.btnSpec.TabIndex = 6
        Me.btnSpec.Text = "Spec"
        '
        'btnDetach
        '
        Me.btnDetach.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDetach.Location = New System.Drawing.Point(12, 8)
        Me.btnDetach.Name = "btnDetach"
        Me.btnDetach.Size = New System.Drawing.Size(152, 28)
        Me.btnDetach.TabIndex = 4
        Me.btnDetach.Text = "Detach DB"
        '
        'btnAttach
        '
        Me.btnAttach.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAttach.Location = New System.Drawing.Point(12, 44)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(152, 28)
        Me.btnAttach.TabIndex = 5
        Me.btnAttach.Text = "Attach DB"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.lstTables)
        Me.TabPage2.Controls.Add(Me.DataGrid1)
        Me.TabPage2.Controls.Add(Me.cmbDatabases)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.cmdZapisz)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(864, 494)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Dostęp do danych"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.cmdRepairDB)
        Me.TabPage3.Controls.Add(Me.cmdCheckDB)
        Me.TabPage3.Controls.Add(Me.txtDBCheckOut)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(864, 494)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Naprawa"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cmdRepairDB
        '
        Me.cmdRepairDB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdRepairDB.Location = New System.Drawing.Point(12, 44)
        Me.cmdRepairDB.Name = "cmdRepairDB"
        Me.cmdRepairDB.Size = New System.Drawing.Size(152, 28)
        Me.cmdRepairDB.TabIndex = 2
        Me.cmdRepairDB.Text = "Napraw"
        '
        'cmdCheckDB
        '
        Me.cmdCheckDB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCheckDB.Location = New System.Drawing.Point(12, 8)
        Me.cmdCheckDB.Name = "cmdCheckDB"
        Me.cmdCheckDB.Size = New System.Drawing.Size(152, 28)
        Me.cmdCheckDB.TabIndex = 1
        Me.cmdCheckDB.Text = "Sprawdź"
        '
        'txtDBCheckOut
        '
        Me.txtDBCheckOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDBCheckOut.Location = New System.Drawing.Point(192, 12)
        Me.txtDBCheckOut.Multiline = True
        Me.txtDBCheckOut.Name = "txtDBCheckOut"
        Me.txtDBCheckOut.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDBCheckOut.Size = New System.Drawing.Size(665, 475)
        Me.txtDBCheckOut.TabIndex = 3
        '
        'txtServer
        '
        Me.txtServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServer.Location = New System.Drawing.Point(556, 6)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(320, 20)
        Me.txtServer.TabIndex = 1
        '
        'frmSerwis
        '
        Me.ClientSize = New System.Drawing.Size(882, 564)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmSerwis"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Serwis"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmbDatabases As System.Windows.Forms.ComboBox
    Friend WithEvents lstTables As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdZapisz As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents btnDetach As System.Windows.Forms.Button
    Friend WithEvents btnSpec As System.Windows.Forms.Button
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents txtSql As System.Windows.Forms.TextBox
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents txtWynik As System.Windows.Forms.TextBox
    Friend WithEvents cmdRepairDB As System.Windows.Forms.Button
    Friend WithEvents cmdCheckDB As System.Windows.Forms.Button
    Friend WithEvents txtDBCheckOut As System.Windows.Forms.TextBox
    Friend WithEvents cmbDb As System.Windows.Forms.ComboBox
    Friend WithEvents btnGetQuery As System.Windows.Forms.Button
End Class
