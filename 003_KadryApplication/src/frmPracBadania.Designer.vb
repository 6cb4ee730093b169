Partial Class frmPracBadania
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsBADANIE_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblBADANIE_ID As System.Windows.Forms.Label
    Friend WithEvents dsDataWykonania As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDataWykonania As System.Windows.Forms.Label
    Friend WithEvents dsDataWaznosci As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsOnReport As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWspolGosp As System.Windows.Forms.Label
    Friend WithEvents lblDataWaznosci As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsBADANIE_ID = New Lanlerix.Controls.dsComboBox
        Me.lblBADANIE_ID = New System.Windows.Forms.Label
        Me.dsDataWykonania = New Lanlerix.Controls.dsTextBox
        Me.lblDataWykonania = New System.Windows.Forms.Label
        Me.dsDataWaznosci = New Lanlerix.Controls.dsTextBox
        Me.lblDataWaznosci = New System.Windows.Forms.Label
        Me.dsOnReport = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWspolGosp = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsBADANIE_ID
        '
        Me.dsBADANIE_ID.DbFieldName = "BADANIE_ID"
        Me.dsBADANIE_ID.DefaultValue = "0"
        Me.dsBADANIE_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsBADANIE_ID.EditMode = False
        Me.dsBADANIE_ID.ErrorMessage = ""
        Me.dsBADANIE_ID.Location = New System.Drawing.Point(130, 10)
        Me.dsBADANIE_ID.MaxLength = 6
        Me.dsBADANIE_ID.Modified = False
        Me.dsBADANIE_ID.Name = "dsBADANIE_ID"
        Me.dsBADANIE_ID.Required = True
        Me.dsBADANIE_ID.Size = New System.Drawing.Size(502, 21)
        Me.dsBADANIE_ID.TabIndex = 1
        Me.dsBADANIE_ID.Type = GetType(Integer)
        Me.dsBADANIE_ID.Value = Nothing
        '
        'lblBADANIE_ID
        '
        Me.lblBADANIE_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblBADANIE_ID.Location = New System.Drawing.Point(24, 10)
        Me.lblBADANIE_ID.Name = "lblBADANIE_ID"
        Me.lblBADANIE_ID.Size = New System.Drawing.Size(96, 20)
        Me.lblBADANIE_ID.TabIndex = 2
        Me.lblBADANIE_ID.Text = "Badanie:"
        Me.lblBADANIE_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataWykonania
        '
        Me.dsDataWykonania.AutoCompleteItems = Nothing
        Me.dsDataWykonania.BackColor = System.Drawing.Color.White
        Me.dsDataWykonania.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataWykonania.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataWykonania.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataWykonania.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataWykonania.DbFieldName = "DataWykonania"
        Me.dsDataWykonania.ErrorMessage = ""
        Me.dsDataWykonania.Location = New System.Drawing.Point(130, 40)
        Me.dsDataWykonania.MaxLength = 10
        Me.dsDataWykonania.Name = "dsDataWykonania"
        Me.dsDataWykonania.ReadOnly = True
        Me.dsDataWykonania.Size = New System.Drawing.Size(110, 20)
        Me.dsDataWykonania.TabIndex = 2
        Me.dsDataWykonania.Type = GetType(Date)
        Me.dsDataWykonania.Value = Nothing
        '
        'lblDataWykonania
        '
        Me.lblDataWykonania.BackColor = System.Drawing.Color.Transparent
        Me.lblDataWykonania.Location = New System.Drawing.Point(24, 40)
        Me.lblDataWykonania.Name = "lblDataWykonania"
        Me.lblDataWykonania.Size = New System.Drawing.Size(96, 20)
        Me.lblDataWykonania.TabIndex = 3
        Me.lblDataWykonania.Text = "Data wykonania:"
        Me.lblDataWykonania.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataWaznosci
        '
        Me.dsDataWaznosci.AutoCompleteItems = Nothing
        Me.dsDataWaznosci.BackColor = System.Drawing.Color.White
        Me.dsDataWaznosci.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataWaznosci.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataWaznosci.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataWaznosci.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataWaznosci.DbFieldName = "DataWaznosci"
        Me.dsDataWaznosci.ErrorMessage = ""
        Me.dsDataWaznosci.Location = New System.Drawing.Point(130, 70)
        Me.dsDataWaznosci.MaxLength = 10
        Me.dsDataWaznosci.Name = "dsDataWaznosci"
        Me.dsDataWaznosci.ReadOnly = True
        Me.dsDataWaznosci.Size = New System.Drawing.Size(110, 20)
        Me.dsDataWaznosci.TabIndex = 3
        Me.dsDataWaznosci.Type = GetType(Date)
        Me.dsDataWaznosci.Value = Nothing
        '
        'lblDataWaznosci
        '
        Me.lblDataWaznosci.BackColor = System.Drawing.Color.Transparent
        Me.lblDataWaznosci.Location = New System.Drawing.Point(24, 70)
        Me.lblDataWaznosci.Name = "lblDataWaznosci"
        Me.lblDataWaznosci.Size = New System.Drawing.Size(96, 20)
        Me.lblDataWaznosci.TabIndex = 4
        Me.lblDataWaznosci.Text = "Data ważności:"
        Me.lblDataWaznosci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOnReport
        '
        Me.dsOnReport.BackColor = System.Drawing.Color.White
        Me.dsOnReport.DbFieldName = "onreport"
        Me.dsOnReport.DefaultValue = "1"
        Me.dsOnReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsOnReport.EditMode = False
        Me.dsOnReport.ErrorMessage = ""
        Me.dsOnReport.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsOnReport.Location = New System.Drawing.Point(131, 99)
        Me.dsOnReport.MaxLength = 3
        Me.dsOnReport.Modified = False
        Me.dsOnReport.Name = "dsOnReport"
        Me.dsOnReport.Size = New System.Drawing.Size(55, 21)
        Me.dsOnReport.TabIndex = 20
        Me.dsOnReport.Type = GetType(Boolean)
        Me.dsOnReport.Value = False
        '
        'lblWspolGosp
        '
        Me.lblWspolGosp.BackColor = System.Drawing.Color.Transparent
        Me.lblWspolGosp.Location = New System.Drawing.Point(27, 100)
        Me.lblWspolGosp.Name = "lblWspolGosp"
        Me.lblWspolGosp.Size = New System.Drawing.Size(176, 20)
        Me.lblWspolGosp.TabIndex = 21
        Me.lblWspolGosp.Text = "Na raportach:"
        Me.lblWspolGosp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracBadania
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsBADANIE_ID, Me.lblBADANIE_ID, Me.dsDataWykonania, Me.lblDataWykonania, Me.dsDataWaznosci, Me.lblDataWaznosci, Me.dsOnReport, Me.lblWspolGosp})
        Me.ClientSize = New System.Drawing.Size(834, 440)
        Me.Name = "frmPracBadania"
        Me.Text = "Badania pracowników"
        Me.ResumeLayout(False)

    End Sub

End Class
