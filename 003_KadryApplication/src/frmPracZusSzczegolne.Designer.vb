<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracZusSzczegolne
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsDataOd As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsKod As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblSygnatura As System.Windows.Forms.Label
    Friend WithEvents dsDataDo As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dsstatus As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblETAT1 As System.Windows.Forms.Label
    Friend WithEvents dsETAT1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsETAT As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblETAT As System.Windows.Forms.Label
    Friend WithEvents lblDataWykonania As System.Windows.Forms.Label
    Friend WithEvents lblAutomatWpis As System.Windows.Forms.LinkLabel
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsDataOd = New Lanlerix.Controls.dsTextBox
        Me.lblDataWykonania = New System.Windows.Forms.Label
        Me.dsKod = New Lanlerix.Controls.dsTextBox
        Me.lblSygnatura = New System.Windows.Forms.Label
        Me.dsDataDo = New Lanlerix.Controls.dsTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dsstatus = New Lanlerix.Controls.dsComboBox
        Me.lblETAT1 = New System.Windows.Forms.Label
        Me.dsETAT1 = New Lanlerix.Controls.dsTextBox
        Me.dsETAT = New Lanlerix.Controls.dsTextBox
        Me.lblETAT = New System.Windows.Forms.Label
        Me.lblAutomatWpis = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'dsDataOd
        '
        Me.dsDataOd.AutoCompleteItems = Nothing
        Me.dsDataOd.BackColor = System.Drawing.Color.White
        Me.dsDataOd.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataOd.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataOd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataOd.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataOd.DbFieldName = "data_od"
        Me.dsDataOd.ErrorMessage = ""
        Me.dsDataOd.Location = New System.Drawing.Point(130, 51)
        Me.dsDataOd.MaxLength = 10
        Me.dsDataOd.Name = "dsDataOd"
        Me.dsDataOd.ReadOnly = True
        Me.dsDataOd.Required = True
        Me.dsDataOd.Size = New System.Drawing.Size(110, 20)
        Me.dsDataOd.TabIndex = 1
        Me.dsDataOd.Type = GetType(Date)
        Me.dsDataOd.Value = Nothing
        '
        'lblDataWykonania
        '
        Me.lblDataWykonania.BackColor = System.Drawing.Color.Transparent
        Me.lblDataWykonania.Location = New System.Drawing.Point(32, 53)
        Me.lblDataWykonania.Name = "lblDataWykonania"
        Me.lblDataWykonania.Size = New System.Drawing.Size(96, 20)
        Me.lblDataWykonania.TabIndex = 3
        Me.lblDataWykonania.Text = "Data od:"
        Me.lblDataWykonania.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKod
        '
        Me.dsKod.AutoCompleteItems = Nothing
        Me.dsKod.BackColor = System.Drawing.Color.White
        Me.dsKod.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKod.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKod.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsKod.DbFieldName = "KOD"
        Me.dsKod.ErrorMessage = ""
        Me.dsKod.Location = New System.Drawing.Point(130, 14)
        Me.dsKod.MaxLength = 100
        Me.dsKod.Name = "dsKod"
        Me.dsKod.ReadOnly = True
        Me.dsKod.Required = True
        Me.dsKod.Size = New System.Drawing.Size(110, 20)
        Me.dsKod.TabIndex = 0
        Me.dsKod.Type = GetType(String)
        '
        'lblSygnatura
        '
        Me.lblSygnatura.BackColor = System.Drawing.Color.Transparent
        Me.lblSygnatura.Location = New System.Drawing.Point(32, 18)
        Me.lblSygnatura.Name = "lblSygnatura"
        Me.lblSygnatura.Size = New System.Drawing.Size(110, 20)
        Me.lblSygnatura.TabIndex = 19
        Me.lblSygnatura.Text = "Kod:"
        Me.lblSygnatura.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataDo
        '
        Me.dsDataDo.AutoCompleteItems = Nothing
        Me.dsDataDo.BackColor = System.Drawing.Color.White
        Me.dsDataDo.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataDo.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataDo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataDo.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataDo.DbFieldName = "data_do"
        Me.dsDataDo.ErrorMessage = ""
        Me.dsDataDo.Location = New System.Drawing.Point(130, 82)
        Me.dsDataDo.MaxLength = 10
        Me.dsDataDo.Name = "dsDataDo"
        Me.dsDataDo.ReadOnly = True
        Me.dsDataDo.Required = True
        Me.dsDataDo.Size = New System.Drawing.Size(110, 20)
        Me.dsDataDo.TabIndex = 2
        Me.dsDataDo.Type = GetType(Date)
        Me.dsDataDo.Value = Nothing
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(32, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Data do:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(32, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Status:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsstatus
        '
        Me.dsstatus.BackColor = System.Drawing.Color.White
        Me.dsstatus.DbFieldName = "status"
        Me.dsstatus.DefaultValue = "0"
        Me.dsstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsstatus.EditMode = False
        Me.dsstatus.ErrorMessage = ""
        Me.dsstatus.Location = New System.Drawing.Point(130, 153)
        Me.dsstatus.MaxLength = 1
        Me.dsstatus.Modified = False
        Me.dsstatus.Name = "dsstatus"
        Me.dsstatus.Required = True
        Me.dsstatus.Size = New System.Drawing.Size(242, 21)
        Me.dsstatus.TabIndex = 5
        Me.dsstatus.Type = GetType(String)
        Me.dsstatus.Value = Nothing
        '
        'lblETAT1
        '
        Me.lblETAT1.BackColor = System.Drawing.Color.Transparent
        Me.lblETAT1.Location = New System.Drawing.Point(188, 122)
        Me.lblETAT1.Name = "lblETAT1"
        Me.lblETAT1.Size = New System.Drawing.Size(8, 20)
        Me.lblETAT1.TabIndex = 20
        Me.lblETAT1.Text = "/"
        Me.lblETAT1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dsETAT1
        '
        Me.dsETAT1.AutoCompleteItems = Nothing
        Me.dsETAT1.BackColor = System.Drawing.Color.White
        Me.dsETAT1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsETAT1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsETAT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsETAT1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsETAT1.DbFieldName = "ETAT1"
        Me.dsETAT1.DefaultValue = "1"
        Me.dsETAT1.ErrorMessage = ""
        Me.dsETAT1.Location = New System.Drawing.Point(204, 122)
        Me.dsETAT1.MaxLength = 6
        Me.dsETAT1.Name = "dsETAT1"
        Me.dsETAT1.ReadOnly = True
        Me.dsETAT1.Size = New System.Drawing.Size(48, 20)
        Me.dsETAT1.TabIndex = 4
        Me.dsETAT1.Text = "0"
        Me.dsETAT1.Type = GetType(Integer)
        Me.dsETAT1.Value = 0
        '
        'dsETAT
        '
        Me.dsETAT.AutoCompleteItems = Nothing
        Me.dsETAT.BackColor = System.Drawing.Color.White
        Me.dsETAT.BorderColorActive = System.Drawing.Color.Blue
        Me.dsETAT.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsETAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsETAT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsETAT.DbFieldName = "ETAT"
        Me.dsETAT.DefaultValue = "1"
        Me.dsETAT.ErrorMessage = ""
        Me.dsETAT.Location = New System.Drawing.Point(132, 122)
        Me.dsETAT.MaxLength = 6
        Me.dsETAT.Name = "dsETAT"
        Me.dsETAT.ReadOnly = True
        Me.dsETAT.Size = New System.Drawing.Size(48, 20)
        Me.dsETAT.TabIndex = 3
        Me.dsETAT.Text = "0"
        Me.dsETAT.Type = GetType(Integer)
        Me.dsETAT.Value = 0
        '
        'lblETAT
        '
        Me.lblETAT.BackColor = System.Drawing.Color.Transparent
        Me.lblETAT.Location = New System.Drawing.Point(31, 122)
        Me.lblETAT.Name = "lblETAT"
        Me.lblETAT.Size = New System.Drawing.Size(110, 20)
        Me.lblETAT.TabIndex = 19
        Me.lblETAT.Text = "Wymiar etatu:"
        Me.lblETAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAutomatWpis
        '
        Me.lblAutomatWpis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAutomatWpis.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAutomatWpis.Location = New System.Drawing.Point(503, 56)
        Me.lblAutomatWpis.Name = "lblAutomatWpis"
        Me.lblAutomatWpis.Size = New System.Drawing.Size(319, 32)
        Me.lblAutomatWpis.TabIndex = 16
        Me.lblAutomatWpis.TabStop = True
        Me.lblAutomatWpis.Text = "Pokaż automatyczny wpis do historii"
        Me.lblAutomatWpis.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsKod, Me.lblDataWykonania, Me.lblSygnatura, Me.dsDataOd, Me.lblDataWykonania, Me.dsDataDo, Me.dsstatus, Me.Label1, Me.Label2, Me.lblETAT1, Me.dsETAT1, Me.dsETAT, Me.lblETAT})
        Me.ClientSize = New System.Drawing.Size(834, 440)
        Me.Controls.Add(Me.lblAutomatWpis)
        Me.Name = "frmPracZusSzczegolne"
        Me.Text = "Praca w szczególnych warunkach/charakterze"
        Me.Controls.SetChildIndex(Me.lblAutomatWpis, 0)
        Me.ResumeLayout(False)

    End Sub
End Class
