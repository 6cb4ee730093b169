<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinanse
    Inherits KadryApplication.Controls.BaseFormSplit

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents dsWARTOSC As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWARTOSC As System.Windows.Forms.Label
    Friend WithEvents dsWAZNOSC_OD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWAZNOSC_OD As System.Windows.Forms.Label
    Friend WithEvents dsWAZNOSC_DO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWAZNOSC_DO As System.Windows.Forms.Label
    Friend WithEvents dsGRUPA_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblGRUPA_ID As System.Windows.Forms.Label
    Friend WithEvents dsTYPE As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblTYPE As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsID = New Lanlerix.Controls.dsComboBox
        Me.lblID = New System.Windows.Forms.Label
        Me.dsWARTOSC = New Lanlerix.Controls.dsTextBox
        Me.lblWARTOSC = New System.Windows.Forms.Label
        Me.dsWAZNOSC_OD = New Lanlerix.Controls.dsTextBox
        Me.lblWAZNOSC_OD = New System.Windows.Forms.Label
        Me.dsWAZNOSC_DO = New Lanlerix.Controls.dsTextBox
        Me.lblWAZNOSC_DO = New System.Windows.Forms.Label
        Me.dsGRUPA_ID = New Lanlerix.Controls.dsComboBox
        Me.lblGRUPA_ID = New System.Windows.Forms.Label
        Me.dsTYPE = New Lanlerix.Controls.dsComboBox
        Me.lblTYPE = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'dsID
        '
        Me.dsID.BackColor = System.Drawing.Color.White
        Me.dsID.DbFieldName = "ZMN_ID"
        Me.dsID.DefaultValue = "1"
        Me.dsID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsID.EditMode = False
        Me.dsID.ErrorMessage = ""
        Me.dsID.Location = New System.Drawing.Point(130, 10)
        Me.dsID.MaxLength = 6
        Me.dsID.Modified = False
        Me.dsID.Name = "dsID"
        Me.dsID.Size = New System.Drawing.Size(350, 21)
        Me.dsID.TabIndex = 1
        Me.dsID.Type = GetType(Integer)
        Me.dsID.Value = Nothing
        '
        'lblID
        '
        Me.lblID.BackColor = System.Drawing.Color.Transparent
        Me.lblID.Location = New System.Drawing.Point(10, 10)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(120, 20)
        Me.lblID.TabIndex = 2
        Me.lblID.Text = "Typ:"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWARTOSC
        '
        Me.dsWARTOSC.AutoCompleteItems = Nothing
        Me.dsWARTOSC.BackColor = System.Drawing.Color.White
        Me.dsWARTOSC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWARTOSC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWARTOSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWARTOSC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWARTOSC.DbFieldName = "WARTOSC"
        Me.dsWARTOSC.DefaultValue = "0"
        Me.dsWARTOSC.ErrorMessage = ""
        Me.dsWARTOSC.Location = New System.Drawing.Point(130, 40)
        Me.dsWARTOSC.MaxLength = 15
        Me.dsWARTOSC.Name = "dsWARTOSC"
        Me.dsWARTOSC.ReadOnly = True
        Me.dsWARTOSC.Size = New System.Drawing.Size(165, 20)
        Me.dsWARTOSC.TabIndex = 2
        Me.dsWARTOSC.Text = "0,00"
        Me.dsWARTOSC.Type = GetType(Double)
        Me.dsWARTOSC.Value = 0
        '
        'lblWARTOSC
        '
        Me.lblWARTOSC.BackColor = System.Drawing.Color.Transparent
        Me.lblWARTOSC.Location = New System.Drawing.Point(10, 40)
        Me.lblWARTOSC.Name = "lblWARTOSC"
        Me.lblWARTOSC.Size = New System.Drawing.Size(120, 20)
        Me.lblWARTOSC.TabIndex = 3
        Me.lblWARTOSC.Text = "Wartość:"
        Me.lblWARTOSC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWAZNOSC_OD
        '
        Me.dsWAZNOSC_OD.AutoCompleteItems = Nothing
        Me.dsWAZNOSC_OD.BackColor = System.Drawing.Color.White
        Me.dsWAZNOSC_OD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWAZNOSC_OD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWAZNOSC_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWAZNOSC_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWAZNOSC_OD.DbFieldName = "WAZNOSC_OD"
        Me.dsWAZNOSC_OD.ErrorMessage = ""
        Me.dsWAZNOSC_OD.Location = New System.Drawing.Point(130, 70)
        Me.dsWAZNOSC_OD.MaxLength = 10
        Me.dsWAZNOSC_OD.Name = "dsWAZNOSC_OD"
        Me.dsWAZNOSC_OD.ReadOnly = True
        Me.dsWAZNOSC_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsWAZNOSC_OD.TabIndex = 3
        Me.dsWAZNOSC_OD.Text = ""
        Me.dsWAZNOSC_OD.Type = GetType(Date)
        '
        'lblWAZNOSC_OD
        '
        Me.lblWAZNOSC_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblWAZNOSC_OD.Location = New System.Drawing.Point(10, 70)
        Me.lblWAZNOSC_OD.Name = "lblWAZNOSC_OD"
        Me.lblWAZNOSC_OD.Size = New System.Drawing.Size(120, 20)
        Me.lblWAZNOSC_OD.TabIndex = 4
        Me.lblWAZNOSC_OD.Text = "Ważność od:"
        Me.lblWAZNOSC_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWAZNOSC_DO
        '
        Me.dsWAZNOSC_DO.AutoCompleteItems = Nothing
        Me.dsWAZNOSC_DO.BackColor = System.Drawing.Color.White
        Me.dsWAZNOSC_DO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWAZNOSC_DO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWAZNOSC_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWAZNOSC_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWAZNOSC_DO.DbFieldName = "WAZNOSC_DO"
        Me.dsWAZNOSC_DO.ErrorMessage = ""
        Me.dsWAZNOSC_DO.Location = New System.Drawing.Point(130, 100)
        Me.dsWAZNOSC_DO.MaxLength = 10
        Me.dsWAZNOSC_DO.Name = "dsWAZNOSC_DO"
        Me.dsWAZNOSC_DO.ReadOnly = True
        Me.dsWAZNOSC_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsWAZNOSC_DO.TabIndex = 4
        Me.dsWAZNOSC_DO.Text = ""
        Me.dsWAZNOSC_DO.Type = GetType(Date)
        '
        'lblWAZNOSC_DO
        '
        Me.lblWAZNOSC_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblWAZNOSC_DO.Location = New System.Drawing.Point(10, 100)
        Me.lblWAZNOSC_DO.Name = "lblWAZNOSC_DO"
        Me.lblWAZNOSC_DO.Size = New System.Drawing.Size(120, 20)
        Me.lblWAZNOSC_DO.TabIndex = 5
        Me.lblWAZNOSC_DO.Text = "Ważność do:"
        Me.lblWAZNOSC_DO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGRUPA_ID
        '
        Me.dsGRUPA_ID.BackColor = System.Drawing.Color.White
        Me.dsGRUPA_ID.DbFieldName = "GRUPA_ID"
        Me.dsGRUPA_ID.DefaultValue = "1"
        Me.dsGRUPA_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsGRUPA_ID.EditMode = False
        Me.dsGRUPA_ID.ErrorMessage = ""
        Me.dsGRUPA_ID.Location = New System.Drawing.Point(130, 130)
        Me.dsGRUPA_ID.MaxLength = 6
        Me.dsGRUPA_ID.Modified = False
        Me.dsGRUPA_ID.Name = "dsGRUPA_ID"
        Me.dsGRUPA_ID.Size = New System.Drawing.Size(350, 21)
        Me.dsGRUPA_ID.TabIndex = 5
        Me.dsGRUPA_ID.Type = GetType(Integer)
        Me.dsGRUPA_ID.Value = Nothing
        '
        'lblGRUPA_ID
        '
        Me.lblGRUPA_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblGRUPA_ID.Location = New System.Drawing.Point(10, 130)
        Me.lblGRUPA_ID.Name = "lblGRUPA_ID"
        Me.lblGRUPA_ID.Size = New System.Drawing.Size(120, 20)
        Me.lblGRUPA_ID.TabIndex = 6
        Me.lblGRUPA_ID.Text = "Grupa:"
        Me.lblGRUPA_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTYPE
        '
        Me.dsTYPE.BackColor = System.Drawing.Color.White
        Me.dsTYPE.DbFieldName = "TYPE"
        Me.dsTYPE.DefaultValue = "0"
        Me.dsTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsTYPE.EditMode = False
        Me.dsTYPE.ErrorMessage = ""
        Me.dsTYPE.Location = New System.Drawing.Point(130, 160)
        Me.dsTYPE.MaxLength = 6
        Me.dsTYPE.Modified = False
        Me.dsTYPE.Name = "dsTYPE"
        Me.dsTYPE.Size = New System.Drawing.Size(350, 21)
        Me.dsTYPE.TabIndex = 6
        Me.dsTYPE.Type = GetType(Integer)
        Me.dsTYPE.Value = Nothing
        '
        'lblTYPE
        '
        Me.lblTYPE.BackColor = System.Drawing.Color.Transparent
        Me.lblTYPE.Location = New System.Drawing.Point(10, 160)
        Me.lblTYPE.Name = "lblTYPE"
        Me.lblTYPE.Size = New System.Drawing.Size(120, 20)
        Me.lblTYPE.TabIndex = 7
        Me.lblTYPE.Text = "Typ wartości:"
        Me.lblTYPE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(496, 40)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(280, 24)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Importuj zmienne finansowe z pliku ..."
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsID, Me.lblID, Me.dsWARTOSC, Me.lblWARTOSC, Me.dsWAZNOSC_OD, Me.lblWAZNOSC_OD, Me.dsWAZNOSC_DO, Me.lblWAZNOSC_DO, Me.dsGRUPA_ID, Me.lblGRUPA_ID, Me.dsTYPE, Me.lblTYPE})
        '
        'frmFinanse
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(794, 456)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LinkLabel1})
        Me.DockPadding.Top = 33
        Me.Name = "frmFinanse"
        Me.Text = "Zmienne finansowe"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
