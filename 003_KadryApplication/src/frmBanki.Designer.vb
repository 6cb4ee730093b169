Option Strict Off
Option Explicit On
Partial Class frmBanki
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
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
    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsNUMER_BANKU As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNUMER_BANKU As System.Windows.Forms.Label
    Friend WithEvents dsULICA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblULICA As System.Windows.Forms.Label
    Friend WithEvents dsNRDOMU As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNRDOMU As System.Windows.Forms.Label
    Friend WithEvents dsNRMIESZKANIA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNRMIESZKANIA As System.Windows.Forms.Label
    Friend WithEvents dsKOD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKOD As System.Windows.Forms.Label
    Friend WithEvents dsGMINADZIELNICA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGMINADZIELNICA As System.Windows.Forms.Label
    Friend WithEvents dsMIASTO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblMIASTO As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
        Me.dsNUMER_BANKU = New Lanlerix.Controls.dsTextBox
        Me.lblNUMER_BANKU = New System.Windows.Forms.Label
        Me.dsULICA = New Lanlerix.Controls.dsTextBox
        Me.lblULICA = New System.Windows.Forms.Label
        Me.dsNRDOMU = New Lanlerix.Controls.dsTextBox
        Me.lblNRDOMU = New System.Windows.Forms.Label
        Me.dsNRMIESZKANIA = New Lanlerix.Controls.dsTextBox
        Me.lblNRMIESZKANIA = New System.Windows.Forms.Label
        Me.dsKOD = New Lanlerix.Controls.dsTextBox
        Me.lblKOD = New System.Windows.Forms.Label
        Me.dsGMINADZIELNICA = New Lanlerix.Controls.dsTextBox
        Me.lblGMINADZIELNICA = New System.Windows.Forms.Label
        Me.dsMIASTO = New Lanlerix.Controls.dsTextBox
        Me.lblMIASTO = New System.Windows.Forms.Label
        Me.SuspendLayout()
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
        Me.dsNAZWA.Location = New System.Drawing.Point(130, 10)
        Me.dsNAZWA.MaxLength = 100
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Required = True
        Me.dsNAZWA.Size = New System.Drawing.Size(494, 20)
        Me.dsNAZWA.TabIndex = 1
        Me.dsNAZWA.Text = ""
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(10, 10)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(110, 20)
        Me.lblNAZWA.TabIndex = 2
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNUMER_BANKU
        '
        Me.dsNUMER_BANKU.AutoCompleteItems = Nothing
        Me.dsNUMER_BANKU.BackColor = System.Drawing.Color.White
        Me.dsNUMER_BANKU.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNUMER_BANKU.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNUMER_BANKU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNUMER_BANKU.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNUMER_BANKU.DbFieldName = "NUMER_BANKU"
        Me.dsNUMER_BANKU.ErrorMessage = ""
        Me.dsNUMER_BANKU.Location = New System.Drawing.Point(130, 40)
        Me.dsNUMER_BANKU.MaxLength = 10
        Me.dsNUMER_BANKU.Name = "dsNUMER_BANKU"
        Me.dsNUMER_BANKU.ReadOnly = True
        Me.dsNUMER_BANKU.Required = False
        Me.dsNUMER_BANKU.Size = New System.Drawing.Size(110, 20)
        Me.dsNUMER_BANKU.TabIndex = 2
        Me.dsNUMER_BANKU.Text = ""
        Me.dsNUMER_BANKU.Type = GetType(String)
        '
        'lblNUMER_BANKU
        '
        Me.lblNUMER_BANKU.BackColor = System.Drawing.Color.Transparent
        Me.lblNUMER_BANKU.Location = New System.Drawing.Point(10, 40)
        Me.lblNUMER_BANKU.Name = "lblNUMER_BANKU"
        Me.lblNUMER_BANKU.Size = New System.Drawing.Size(110, 20)
        Me.lblNUMER_BANKU.TabIndex = 3
        Me.lblNUMER_BANKU.Text = "Numer banku:"
        Me.lblNUMER_BANKU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsULICA
        '
        Me.dsULICA.AutoCompleteItems = Nothing
        Me.dsULICA.BackColor = System.Drawing.Color.White
        Me.dsULICA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsULICA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsULICA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsULICA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsULICA.DbFieldName = "ULICA"
        Me.dsULICA.ErrorMessage = ""
        Me.dsULICA.Location = New System.Drawing.Point(130, 70)
        Me.dsULICA.MaxLength = 30
        Me.dsULICA.Name = "dsULICA"
        Me.dsULICA.ReadOnly = True
        Me.dsULICA.Size = New System.Drawing.Size(330, 20)
        Me.dsULICA.TabIndex = 3
        Me.dsULICA.Text = ""
        Me.dsULICA.Type = GetType(String)
        '
        'lblULICA
        '
        Me.lblULICA.BackColor = System.Drawing.Color.Transparent
        Me.lblULICA.Location = New System.Drawing.Point(10, 70)
        Me.lblULICA.Name = "lblULICA"
        Me.lblULICA.Size = New System.Drawing.Size(110, 20)
        Me.lblULICA.TabIndex = 4
        Me.lblULICA.Text = "Ulica:"
        Me.lblULICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNRDOMU
        '
        Me.dsNRDOMU.AutoCompleteItems = Nothing
        Me.dsNRDOMU.BackColor = System.Drawing.Color.White
        Me.dsNRDOMU.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNRDOMU.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNRDOMU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNRDOMU.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNRDOMU.DbFieldName = "NRDOMU"
        Me.dsNRDOMU.ErrorMessage = ""
        Me.dsNRDOMU.Location = New System.Drawing.Point(130, 100)
        Me.dsNRDOMU.MaxLength = 10
        Me.dsNRDOMU.Name = "dsNRDOMU"
        Me.dsNRDOMU.ReadOnly = True
        Me.dsNRDOMU.Size = New System.Drawing.Size(110, 20)
        Me.dsNRDOMU.TabIndex = 4
        Me.dsNRDOMU.Text = ""
        Me.dsNRDOMU.Type = GetType(String)
        '
        'lblNRDOMU
        '
        Me.lblNRDOMU.BackColor = System.Drawing.Color.Transparent
        Me.lblNRDOMU.Location = New System.Drawing.Point(10, 100)
        Me.lblNRDOMU.Name = "lblNRDOMU"
        Me.lblNRDOMU.Size = New System.Drawing.Size(110, 20)
        Me.lblNRDOMU.TabIndex = 5
        Me.lblNRDOMU.Text = "Numer domu:"
        Me.lblNRDOMU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNRMIESZKANIA
        '
        Me.dsNRMIESZKANIA.AutoCompleteItems = Nothing
        Me.dsNRMIESZKANIA.BackColor = System.Drawing.Color.White
        Me.dsNRMIESZKANIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNRMIESZKANIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNRMIESZKANIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNRMIESZKANIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNRMIESZKANIA.DbFieldName = "NRMIESZKANIA"
        Me.dsNRMIESZKANIA.ErrorMessage = ""
        Me.dsNRMIESZKANIA.Location = New System.Drawing.Point(130, 130)
        Me.dsNRMIESZKANIA.MaxLength = 10
        Me.dsNRMIESZKANIA.Name = "dsNRMIESZKANIA"
        Me.dsNRMIESZKANIA.ReadOnly = True
        Me.dsNRMIESZKANIA.Size = New System.Drawing.Size(110, 20)
        Me.dsNRMIESZKANIA.TabIndex = 5
        Me.dsNRMIESZKANIA.Text = ""
        Me.dsNRMIESZKANIA.Type = GetType(String)
        '
        'lblNRMIESZKANIA
        '
        Me.lblNRMIESZKANIA.BackColor = System.Drawing.Color.Transparent
        Me.lblNRMIESZKANIA.Location = New System.Drawing.Point(10, 130)
        Me.lblNRMIESZKANIA.Name = "lblNRMIESZKANIA"
        Me.lblNRMIESZKANIA.Size = New System.Drawing.Size(110, 20)
        Me.lblNRMIESZKANIA.TabIndex = 6
        Me.lblNRMIESZKANIA.Text = "Numer mieszkania:"
        Me.lblNRMIESZKANIA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKOD
        '
        Me.dsKOD.AutoCompleteItems = Nothing
        Me.dsKOD.BackColor = System.Drawing.Color.White
        Me.dsKOD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKOD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKOD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKOD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKOD.DbFieldName = "KOD"
        Me.dsKOD.ErrorMessage = ""
        Me.dsKOD.Location = New System.Drawing.Point(130, 160)
        Me.dsKOD.MaxLength = 8
        Me.dsKOD.Name = "dsKOD"
        Me.dsKOD.ReadOnly = True
        Me.dsKOD.RegularExpressions = "(\d){2}[-](\d){3}"
        Me.dsKOD.Size = New System.Drawing.Size(110, 20)
        Me.dsKOD.TabIndex = 6
        Me.dsKOD.Text = ""
        Me.dsKOD.Type = GetType(String)
        '
        'lblKOD
        '
        Me.lblKOD.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD.Location = New System.Drawing.Point(10, 160)
        Me.lblKOD.Name = "lblKOD"
        Me.lblKOD.Size = New System.Drawing.Size(110, 20)
        Me.lblKOD.TabIndex = 7
        Me.lblKOD.Text = "Kod:"
        Me.lblKOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsGMINADZIELNICA
        '
        Me.dsGMINADZIELNICA.AutoCompleteItems = Nothing
        Me.dsGMINADZIELNICA.BackColor = System.Drawing.Color.White
        Me.dsGMINADZIELNICA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGMINADZIELNICA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGMINADZIELNICA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGMINADZIELNICA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGMINADZIELNICA.DbFieldName = "GMINADZIELNICA"
        Me.dsGMINADZIELNICA.ErrorMessage = ""
        Me.dsGMINADZIELNICA.Location = New System.Drawing.Point(130, 190)
        Me.dsGMINADZIELNICA.MaxLength = 30
        Me.dsGMINADZIELNICA.Name = "dsGMINADZIELNICA"
        Me.dsGMINADZIELNICA.ReadOnly = True
        Me.dsGMINADZIELNICA.Size = New System.Drawing.Size(330, 20)
        Me.dsGMINADZIELNICA.TabIndex = 7
        Me.dsGMINADZIELNICA.Text = ""
        Me.dsGMINADZIELNICA.Type = GetType(String)
        '
        'lblGMINADZIELNICA
        '
        Me.lblGMINADZIELNICA.BackColor = System.Drawing.Color.Transparent
        Me.lblGMINADZIELNICA.Location = New System.Drawing.Point(10, 190)
        Me.lblGMINADZIELNICA.Name = "lblGMINADZIELNICA"
        Me.lblGMINADZIELNICA.Size = New System.Drawing.Size(110, 20)
        Me.lblGMINADZIELNICA.TabIndex = 8
        Me.lblGMINADZIELNICA.Text = "Gmina/dzielnica:"
        Me.lblGMINADZIELNICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsMIASTO
        '
        Me.dsMIASTO.AutoCompleteItems = Nothing
        Me.dsMIASTO.BackColor = System.Drawing.Color.White
        Me.dsMIASTO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMIASTO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMIASTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMIASTO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMIASTO.DbFieldName = "MIASTO"
        Me.dsMIASTO.ErrorMessage = ""
        Me.dsMIASTO.Location = New System.Drawing.Point(130, 220)
        Me.dsMIASTO.MaxLength = 30
        Me.dsMIASTO.Name = "dsMIASTO"
        Me.dsMIASTO.ReadOnly = True
        Me.dsMIASTO.Size = New System.Drawing.Size(330, 20)
        Me.dsMIASTO.TabIndex = 8
        Me.dsMIASTO.Text = ""
        Me.dsMIASTO.Type = GetType(String)
        '
        'lblMIASTO
        '
        Me.lblMIASTO.BackColor = System.Drawing.Color.Transparent
        Me.lblMIASTO.Location = New System.Drawing.Point(10, 220)
        Me.lblMIASTO.Name = "lblMIASTO"
        Me.lblMIASTO.Size = New System.Drawing.Size(110, 20)
        Me.lblMIASTO.TabIndex = 9
        Me.lblMIASTO.Text = "Miasto:"
        Me.lblMIASTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNAZWA, Me.lblNAZWA, Me.dsNUMER_BANKU, Me.lblNUMER_BANKU, Me.dsULICA, Me.lblULICA, Me.dsNRDOMU, Me.lblNRDOMU, Me.dsNRMIESZKANIA, Me.lblNRMIESZKANIA, Me.dsKOD, Me.lblKOD, Me.dsGMINADZIELNICA, Me.lblGMINADZIELNICA, Me.dsMIASTO, Me.lblMIASTO})
        '
        'frmBanki
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(818, 472)
        Me.DockPadding.Top = 33
        Me.Name = "frmBanki"
        Me.Text = "Banki"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
