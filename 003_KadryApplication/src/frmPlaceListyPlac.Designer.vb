Partial Class frmPlaceListyPlac
    Inherits Controls.BaseFormSplit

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
    Friend WithEvents dsDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATA As System.Windows.Forms.Label
    Friend WithEvents dsNR As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNR As System.Windows.Forms.Label
    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsdla_prac As Lanlerix.Controls.dsTextBox
    Friend WithEvents lbldla_prac As System.Windows.Forms.Label
    Friend WithEvents dsDEFLISTA_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblDEFLISTA_ID As System.Windows.Forms.Label
    Friend WithEvents dsNumerStr As Lanlerix.Controls.dsTextBox
    Friend WithEvents btnPreviev As System.Windows.Forms.Button
    Friend WithEvents dsUZtyp As Lanlerix.Controls.dsComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsDATA = New Lanlerix.Controls.dsTextBox
        Me.lblDATA = New System.Windows.Forms.Label
        Me.dsNR = New Lanlerix.Controls.dsTextBox
        Me.lblNR = New System.Windows.Forms.Label
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
        Me.dsdla_prac = New Lanlerix.Controls.dsTextBox
        Me.lbldla_prac = New System.Windows.Forms.Label
        Me.dsDEFLISTA_ID = New Lanlerix.Controls.dsComboBox
        Me.lblDEFLISTA_ID = New System.Windows.Forms.Label
        Me.dsNumerStr = New Lanlerix.Controls.dsTextBox
        Me.btnPreviev = New System.Windows.Forms.Button
        Me.dsUZtyp = New Lanlerix.Controls.dsComboBox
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
        Me.dsDATA.Location = New System.Drawing.Point(130, 40)
        Me.dsDATA.MaxLength = 10
        Me.dsDATA.Name = "dsDATA"
        Me.dsDATA.ReadOnly = True
        Me.dsDATA.Size = New System.Drawing.Size(110, 20)
        Me.dsDATA.TabIndex = 2
        Me.dsDATA.Text = ""
        Me.dsDATA.Type = GetType(System.DateTime)
        '
        'lblDATA
        '
        Me.lblDATA.BackColor = System.Drawing.Color.Transparent
        Me.lblDATA.Location = New System.Drawing.Point(10, 40)
        Me.lblDATA.Name = "lblDATA"
        Me.lblDATA.Size = New System.Drawing.Size(120, 20)
        Me.lblDATA.TabIndex = 2
        Me.lblDATA.Text = "Data:"
        Me.lblDATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNR
        '
        Me.dsNR.AutoCompleteItems = Nothing
        Me.dsNR.BackColor = System.Drawing.Color.White
        Me.dsNR.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNR.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNR.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNR.DbFieldName = "NR"
        Me.dsNR.ErrorMessage = ""
        Me.dsNR.Location = New System.Drawing.Point(130, 70)
        Me.dsNR.MaxLength = 50
        Me.dsNR.Name = "dsNR"
        Me.dsNR.ReadOnly = True
        Me.dsNR.Size = New System.Drawing.Size(54, 20)
        Me.dsNR.TabIndex = 3
        Me.dsNR.Text = ""
        Me.dsNR.Type = GetType(Short)
        '
        'lblNR
        '
        Me.lblNR.BackColor = System.Drawing.Color.Transparent
        Me.lblNR.Location = New System.Drawing.Point(10, 70)
        Me.lblNR.Name = "lblNR"
        Me.lblNR.Size = New System.Drawing.Size(120, 20)
        Me.lblNR.TabIndex = 3
        Me.lblNR.Text = "Numer listy:"
        Me.lblNR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNAZWA
        '
        Me.dsNAZWA.AutoCompleteItems = Nothing
        Me.dsNAZWA.BackColor = System.Drawing.Color.White
        Me.dsNAZWA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNAZWA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNAZWA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNAZWA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNAZWA.DbFieldName = "NAZWA"
        Me.dsNAZWA.ErrorMessage = ""
        Me.dsNAZWA.Location = New System.Drawing.Point(130, 100)
        Me.dsNAZWA.MaxLength = 250
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Size = New System.Drawing.Size(630, 20)
        Me.dsNAZWA.TabIndex = 5
        Me.dsNAZWA.Text = ""
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(10, 100)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(120, 20)
        Me.lblNAZWA.TabIndex = 4
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdla_prac
        '
        Me.dsdla_prac.AutoCompleteItems = Nothing
        Me.dsdla_prac.BackColor = System.Drawing.Color.White
        Me.dsdla_prac.BorderColorActive = System.Drawing.Color.Blue
        Me.dsdla_prac.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsdla_prac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdla_prac.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdla_prac.DbFieldName = "DLA_PRAC"
        Me.dsdla_prac.ErrorMessage = ""
        Me.dsdla_prac.Location = New System.Drawing.Point(130, 130)
        Me.dsdla_prac.MaxLength = 250
        Me.dsdla_prac.Name = "dsdla_prac"
        Me.dsdla_prac.ReadOnly = True
        Me.dsdla_prac.Size = New System.Drawing.Size(622, 20)
        Me.dsdla_prac.TabIndex = 6
        Me.dsdla_prac.Text = ""
        Me.dsdla_prac.Type = GetType(String)
        '
        'lbldla_prac
        '
        Me.lbldla_prac.BackColor = System.Drawing.Color.Transparent
        Me.lbldla_prac.Location = New System.Drawing.Point(10, 130)
        Me.lbldla_prac.Name = "lbldla_prac"
        Me.lbldla_prac.Size = New System.Drawing.Size(120, 20)
        Me.lbldla_prac.TabIndex = 5
        Me.lbldla_prac.Text = "Grupa pracowników::"
        Me.lbldla_prac.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDEFLISTA_ID
        '
        Me.dsDEFLISTA_ID.BackColor = System.Drawing.Color.White
        Me.dsDEFLISTA_ID.DbFieldName = "DEFLISTA_ID"
        Me.dsDEFLISTA_ID.DefaultValue = "0"
        Me.dsDEFLISTA_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDEFLISTA_ID.EditMode = False
        Me.dsDEFLISTA_ID.ErrorMessage = ""
        Me.dsDEFLISTA_ID.Location = New System.Drawing.Point(130, 10)
        Me.dsDEFLISTA_ID.MaxLength = 6
        Me.dsDEFLISTA_ID.Modified = False
        Me.dsDEFLISTA_ID.Name = "dsDEFLISTA_ID"
        Me.dsDEFLISTA_ID.Required = True
        Me.dsDEFLISTA_ID.Size = New System.Drawing.Size(262, 21)
        Me.dsDEFLISTA_ID.TabIndex = 0
        Me.dsDEFLISTA_ID.Type = GetType(Integer)
        Me.dsDEFLISTA_ID.Value = Nothing
        '
        'lblDEFLISTA_ID
        '
        Me.lblDEFLISTA_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblDEFLISTA_ID.Location = New System.Drawing.Point(10, 10)
        Me.lblDEFLISTA_ID.Name = "lblDEFLISTA_ID"
        Me.lblDEFLISTA_ID.Size = New System.Drawing.Size(120, 20)
        Me.lblDEFLISTA_ID.TabIndex = 6
        Me.lblDEFLISTA_ID.Text = "Rodzaj listy:"
        Me.lblDEFLISTA_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNumerStr
        '
        Me.dsNumerStr.AutoCompleteItems = Nothing
        Me.dsNumerStr.BackColor = System.Drawing.Color.White
        Me.dsNumerStr.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNumerStr.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNumerStr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNumerStr.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNumerStr.DbFieldName = "NUMER"
        Me.dsNumerStr.ErrorMessage = ""
        Me.dsNumerStr.Location = New System.Drawing.Point(192, 70)
        Me.dsNumerStr.MaxLength = 50
        Me.dsNumerStr.Name = "dsNumerStr"
        Me.dsNumerStr.ReadOnly = True
        Me.dsNumerStr.Size = New System.Drawing.Size(200, 20)
        Me.dsNumerStr.TabIndex = 4
        Me.dsNumerStr.Text = ""
        Me.dsNumerStr.Type = GetType(String)
        '
        'btnPreviev
        '
        Me.btnPreviev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPreviev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPreviev.Location = New System.Drawing.Point(504, 40)
        Me.btnPreviev.Name = "btnPreviev"
        Me.btnPreviev.Size = New System.Drawing.Size(312, 32)
        Me.btnPreviev.TabIndex = 15
        Me.btnPreviev.Text = "Podgląd listy płac"
        '
        'dsUZtyp
        '
        Me.dsUZtyp.BackColor = System.Drawing.Color.White
        Me.dsUZtyp.DefaultValue = "0"
        Me.dsUZtyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUZtyp.EditMode = False
        Me.dsUZtyp.Enabled = False
        Me.dsUZtyp.ErrorMessage = ""
        Me.dsUZtyp.Location = New System.Drawing.Point(400, 10)
        Me.dsUZtyp.MaxLength = 6
        Me.dsUZtyp.Modified = False
        Me.dsUZtyp.Name = "dsUZtyp"
        Me.dsUZtyp.Required = True
        Me.dsUZtyp.Size = New System.Drawing.Size(360, 21)
        Me.dsUZtyp.TabIndex = 1
        Me.dsUZtyp.Type = GetType(Integer)
        Me.dsUZtyp.Value = Nothing
        Me.dsUZtyp.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsDEFLISTA_ID, Me.dsDATA, Me.lblDATA, Me.dsNR, Me.lblNR, Me.dsNAZWA, Me.lblNAZWA, Me.dsdla_prac, Me.lbldla_prac, Me.lblDEFLISTA_ID, Me.dsNumerStr, Me.dsUZtyp})
        '
        'frmPlaceListyPlac
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(826, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnPreviev})
        Me.DockPadding.Top = 33
        Me.Name = "frmPlaceListyPlac"
        Me.Text = "Listy płac"
        Me.ResumeLayout(False)

    End Sub

End Class
