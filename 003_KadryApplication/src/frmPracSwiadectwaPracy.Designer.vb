<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracSwiadectwaPracy
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATA As System.Windows.Forms.Label
    Friend WithEvents dsDATAOD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAOD As System.Windows.Forms.Label
    Friend WithEvents dsDATADO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATADO As System.Windows.Forms.Label
    Friend WithEvents lblDANE As System.Windows.Forms.Label
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dscbSPTyp As Lanlerix.Controls.dsComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dsDANE1 As Lanlerix.Controls.dsTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DsDane0 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DsRozwiazanie As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents Label3 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.dsDATA = New Lanlerix.Controls.dsTextBox
        Me.lblDATA = New System.Windows.Forms.Label
        Me.dsDATAOD = New Lanlerix.Controls.dsTextBox
        Me.lblDATAOD = New System.Windows.Forms.Label
        Me.dsDATADO = New Lanlerix.Controls.dsTextBox
        Me.lblDATADO = New System.Windows.Forms.Label
        Me.dsDANE1 = New Lanlerix.Controls.dsTextBox
        Me.lblDANE = New System.Windows.Forms.Label
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.dscbSPTyp = New Lanlerix.Controls.dsComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DsDane0 = New Lanlerix.Controls.dsTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DsRozwiazanie = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsDATA
        '
        Me.dsDATA.AutoCompleteItems = Nothing
        Me.dsDATA.BackColor = System.Drawing.Color.White
        Me.dsDATA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATA.DbFieldName = "DATA"
        Me.dsDATA.ErrorMessage = ""
        Me.dsDATA.Location = New System.Drawing.Point(130, 10)
        Me.dsDATA.MaxLength = 10
        Me.dsDATA.Name = "dsDATA"
        Me.dsDATA.ReadOnly = True
        Me.dsDATA.Required = True
        Me.dsDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsDATA.TabIndex = 1
        Me.dsDATA.Text = ""
        Me.dsDATA.Type = GetType(Date)
        '
        'lblDATA
        '
        Me.lblDATA.BackColor = System.Drawing.Color.Transparent
        Me.lblDATA.Location = New System.Drawing.Point(16, 10)
        Me.lblDATA.Name = "lblDATA"
        Me.lblDATA.Size = New System.Drawing.Size(120, 20)
        Me.lblDATA.TabIndex = 2
        Me.lblDATA.Text = "Data dokumentu:"
        Me.lblDATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAOD
        '
        Me.dsDATAOD.AutoCompleteItems = Nothing
        Me.dsDATAOD.BackColor = System.Drawing.Color.White
        Me.dsDATAOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAOD.DbFieldName = "DATAOD"
        Me.dsDATAOD.ErrorMessage = ""
        Me.dsDATAOD.Location = New System.Drawing.Point(130, 40)
        Me.dsDATAOD.MaxLength = 10
        Me.dsDATAOD.Name = "dsDATAOD"
        Me.dsDATAOD.ReadOnly = True
        Me.dsDATAOD.Required = True
        Me.dsDATAOD.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAOD.TabIndex = 2
        Me.dsDATAOD.Text = ""
        Me.dsDATAOD.Type = GetType(Date)
        '
        'lblDATAOD
        '
        Me.lblDATAOD.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAOD.Location = New System.Drawing.Point(16, 40)
        Me.lblDATAOD.Name = "lblDATAOD"
        Me.lblDATAOD.Size = New System.Drawing.Size(120, 20)
        Me.lblDATAOD.TabIndex = 3
        Me.lblDATAOD.Text = "Za okres od:"
        Me.lblDATAOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATADO
        '
        Me.dsDATADO.AutoCompleteItems = Nothing
        Me.dsDATADO.BackColor = System.Drawing.Color.White
        Me.dsDATADO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATADO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATADO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATADO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATADO.DbFieldName = "DATADO"
        Me.dsDATADO.ErrorMessage = ""
        Me.dsDATADO.Location = New System.Drawing.Point(312, 40)
        Me.dsDATADO.MaxLength = 10
        Me.dsDATADO.Name = "dsDATADO"
        Me.dsDATADO.ReadOnly = True
        Me.dsDATADO.Required = True
        Me.dsDATADO.Size = New System.Drawing.Size(110, 20)
        Me.dsDATADO.TabIndex = 3
        Me.dsDATADO.Text = ""
        Me.dsDATADO.Type = GetType(Date)
        '
        'lblDATADO
        '
        Me.lblDATADO.BackColor = System.Drawing.Color.Transparent
        Me.lblDATADO.Location = New System.Drawing.Point(240, 40)
        Me.lblDATADO.Name = "lblDATADO"
        Me.lblDATADO.Size = New System.Drawing.Size(72, 20)
        Me.lblDATADO.TabIndex = 4
        Me.lblDATADO.Text = "Okres do:"
        Me.lblDATADO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsDANE1
        '
        Me.dsDANE1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dsDANE1.AutoCompleteItems = Nothing
        Me.dsDANE1.BackColor = System.Drawing.Color.White
        Me.dsDANE1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDANE1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDANE1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDANE1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDANE1.DbFieldName = "DANE1"
        Me.dsDANE1.ErrorMessage = ""
        Me.dsDANE1.Location = New System.Drawing.Point(130, 200)
        Me.dsDANE1.MaxLength = 10000
        Me.dsDANE1.Multiline = True
        Me.dsDANE1.Name = "dsDANE1"
        Me.dsDANE1.ReadOnly = True
        Me.dsDANE1.Required = True
        Me.dsDANE1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.dsDANE1.Size = New System.Drawing.Size(662, 88)
        Me.dsDANE1.TabIndex = 7
        Me.dsDANE1.Text = ""
        Me.dsDANE1.Type = GetType(String)
        '
        'lblDANE
        '
        Me.lblDANE.BackColor = System.Drawing.Color.Transparent
        Me.lblDANE.Location = New System.Drawing.Point(16, 200)
        Me.lblDANE.Name = "lblDANE"
        Me.lblDANE.Size = New System.Drawing.Size(120, 20)
        Me.lblDANE.TabIndex = 5
        Me.lblDANE.Text = "Treść:"
        Me.lblDANE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGenerate
        '
        Me.btnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGenerate.Location = New System.Drawing.Point(622, 24)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(168, 32)
        Me.btnGenerate.TabIndex = 0
        Me.btnGenerate.Text = "Generuj treść"
        Me.btnGenerate.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Ustanie stosunku:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dscbSPTyp
        '
        Me.dscbSPTyp.DbFieldName = "RODZAJROZWIAZANIA"
        Me.dscbSPTyp.DefaultValue = "2"
        Me.dscbSPTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscbSPTyp.EditMode = False
        Me.dscbSPTyp.ErrorMessage = ""
        Me.dscbSPTyp.Location = New System.Drawing.Point(130, 136)
        Me.dscbSPTyp.Modified = False
        Me.dscbSPTyp.Name = "dscbSPTyp"
        Me.dscbSPTyp.Required = True
        Me.dscbSPTyp.Size = New System.Drawing.Size(662, 21)
        Me.dscbSPTyp.TabIndex = 5
        Me.dscbSPTyp.Type = GetType(String)
        Me.dscbSPTyp.Value = Nothing
        '
        'DsDane0
        '
        Me.DsDane0.AutoCompleteItems = Nothing
        Me.DsDane0.BackColor = System.Drawing.Color.White
        Me.DsDane0.BorderColorActive = System.Drawing.Color.Blue
        Me.DsDane0.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsDane0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsDane0.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsDane0.DbFieldName = "DANE0"
        Me.DsDane0.ErrorMessage = ""
        Me.DsDane0.Location = New System.Drawing.Point(131, 72)
        Me.DsDane0.MaxLength = 5000
        Me.DsDane0.Multiline = True
        Me.DsDane0.Name = "DsDane0"
        Me.DsDane0.ReadOnly = True
        Me.DsDane0.Required = True
        Me.DsDane0.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DsDane0.Size = New System.Drawing.Size(662, 56)
        Me.DsDane0.TabIndex = 4
        Me.DsDane0.Text = ""
        Me.DsDane0.Type = GetType(String)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(17, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Wykonywana praca:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsRozwiazanie
        '
        Me.DsRozwiazanie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DsRozwiazanie.AutoCompleteItems = Nothing
        Me.DsRozwiazanie.BackColor = System.Drawing.Color.White
        Me.DsRozwiazanie.BorderColorActive = System.Drawing.Color.Blue
        Me.DsRozwiazanie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsRozwiazanie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsRozwiazanie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsRozwiazanie.DbDictionaryName = "prac_SP"
        Me.DsRozwiazanie.DbFieldName = "ROZWIAZANIE"
        Me.DsRozwiazanie.ErrorMessage = ""
        Me.DsRozwiazanie.Location = New System.Drawing.Point(131, 168)
        Me.DsRozwiazanie.MaxLength = 5000
        Me.DsRozwiazanie.Name = "DsRozwiazanie"
        Me.DsRozwiazanie.ReadOnly = True
        Me.DsRozwiazanie.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DsRozwiazanie.Size = New System.Drawing.Size(662, 20)
        Me.DsRozwiazanie.TabIndex = 6
        Me.DsRozwiazanie.Text = ""
        Me.DsRozwiazanie.Type = GetType(String)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(17, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Szczegóły:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracSwiadectwaPracy
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsDATA, Me.lblDATA, Me.DsDane0, Me.Label2, Me.dsDATAOD, Me.lblDATAOD, Me.dsDATADO, Me.lblDATADO, Me.dsDANE1, Me.lblDANE, Me.btnGenerate, Me.dscbSPTyp, Me.Label1, Me.DsRozwiazanie, Me.Label3})
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(810, 480)
        Me.DockPadding.Top = 33
        Me.Name = "frmPracSwiadectwaPracy"
        Me.Text = "Świadectwa pracy"
        Me.ResumeLayout(False)

    End Sub

End Class
