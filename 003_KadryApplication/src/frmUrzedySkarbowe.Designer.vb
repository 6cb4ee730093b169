<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUrzedySkarbowe
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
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
    Friend WithEvents dsKONTO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblkodurzedupit As System.Windows.Forms.Label
    Friend WithEvents dsKodUrzedupit As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKONTO As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsNAZWA = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWA = New System.Windows.Forms.Label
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
        Me.dsKONTO = New Lanlerix.Controls.dsTextBox
        Me.lblKONTO = New System.Windows.Forms.Label
        Me.lblkodurzedupit = New System.Windows.Forms.Label
        Me.dsKodUrzedupit = New Lanlerix.Controls.dsTextBox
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
        Me.dsNAZWA.Location = New System.Drawing.Point(127, 38)
        Me.dsNAZWA.MaxLength = 100
        Me.dsNAZWA.Name = "dsNAZWA"
        Me.dsNAZWA.ReadOnly = True
        Me.dsNAZWA.Required = True
        Me.dsNAZWA.Size = New System.Drawing.Size(510, 20)
        Me.dsNAZWA.TabIndex = 2
        Me.dsNAZWA.Type = GetType(String)
        '
        'lblNAZWA
        '
        Me.lblNAZWA.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWA.Location = New System.Drawing.Point(7, 38)
        Me.lblNAZWA.Name = "lblNAZWA"
        Me.lblNAZWA.Size = New System.Drawing.Size(110, 20)
        Me.lblNAZWA.TabIndex = 2
        Me.lblNAZWA.Text = "Nazwa:"
        Me.lblNAZWA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dsULICA.Location = New System.Drawing.Point(127, 68)
        Me.dsULICA.MaxLength = 50
        Me.dsULICA.Name = "dsULICA"
        Me.dsULICA.ReadOnly = True
        Me.dsULICA.Size = New System.Drawing.Size(330, 20)
        Me.dsULICA.TabIndex = 3
        Me.dsULICA.Type = GetType(String)
        '
        'lblULICA
        '
        Me.lblULICA.BackColor = System.Drawing.Color.Transparent
        Me.lblULICA.Location = New System.Drawing.Point(7, 68)
        Me.lblULICA.Name = "lblULICA"
        Me.lblULICA.Size = New System.Drawing.Size(110, 20)
        Me.lblULICA.TabIndex = 3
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
        Me.dsNRDOMU.Location = New System.Drawing.Point(127, 98)
        Me.dsNRDOMU.MaxLength = 10
        Me.dsNRDOMU.Name = "dsNRDOMU"
        Me.dsNRDOMU.ReadOnly = True
        Me.dsNRDOMU.Size = New System.Drawing.Size(110, 20)
        Me.dsNRDOMU.TabIndex = 4
        Me.dsNRDOMU.Type = GetType(String)
        '
        'lblNRDOMU
        '
        Me.lblNRDOMU.BackColor = System.Drawing.Color.Transparent
        Me.lblNRDOMU.Location = New System.Drawing.Point(7, 98)
        Me.lblNRDOMU.Name = "lblNRDOMU"
        Me.lblNRDOMU.Size = New System.Drawing.Size(110, 20)
        Me.lblNRDOMU.TabIndex = 4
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
        Me.dsNRMIESZKANIA.Location = New System.Drawing.Point(127, 128)
        Me.dsNRMIESZKANIA.MaxLength = 10
        Me.dsNRMIESZKANIA.Name = "dsNRMIESZKANIA"
        Me.dsNRMIESZKANIA.ReadOnly = True
        Me.dsNRMIESZKANIA.Size = New System.Drawing.Size(110, 20)
        Me.dsNRMIESZKANIA.TabIndex = 5
        Me.dsNRMIESZKANIA.Type = GetType(String)
        '
        'lblNRMIESZKANIA
        '
        Me.lblNRMIESZKANIA.BackColor = System.Drawing.Color.Transparent
        Me.lblNRMIESZKANIA.Location = New System.Drawing.Point(7, 128)
        Me.lblNRMIESZKANIA.Name = "lblNRMIESZKANIA"
        Me.lblNRMIESZKANIA.Size = New System.Drawing.Size(110, 20)
        Me.lblNRMIESZKANIA.TabIndex = 5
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
        Me.dsKOD.Location = New System.Drawing.Point(127, 158)
        Me.dsKOD.MaxLength = 6
        Me.dsKOD.Name = "dsKOD"
        Me.dsKOD.ReadOnly = True
        Me.dsKOD.RegularExpressions = "(\d){2}[-](\d){3}"
        Me.dsKOD.Size = New System.Drawing.Size(110, 20)
        Me.dsKOD.TabIndex = 6
        Me.dsKOD.Type = GetType(String)
        '
        'lblKOD
        '
        Me.lblKOD.BackColor = System.Drawing.Color.Transparent
        Me.lblKOD.Location = New System.Drawing.Point(7, 158)
        Me.lblKOD.Name = "lblKOD"
        Me.lblKOD.Size = New System.Drawing.Size(110, 20)
        Me.lblKOD.TabIndex = 6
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
        Me.dsGMINADZIELNICA.Location = New System.Drawing.Point(127, 188)
        Me.dsGMINADZIELNICA.MaxLength = 30
        Me.dsGMINADZIELNICA.Name = "dsGMINADZIELNICA"
        Me.dsGMINADZIELNICA.ReadOnly = True
        Me.dsGMINADZIELNICA.Size = New System.Drawing.Size(330, 20)
        Me.dsGMINADZIELNICA.TabIndex = 7
        Me.dsGMINADZIELNICA.Type = GetType(String)
        '
        'lblGMINADZIELNICA
        '
        Me.lblGMINADZIELNICA.BackColor = System.Drawing.Color.Transparent
        Me.lblGMINADZIELNICA.Location = New System.Drawing.Point(7, 188)
        Me.lblGMINADZIELNICA.Name = "lblGMINADZIELNICA"
        Me.lblGMINADZIELNICA.Size = New System.Drawing.Size(110, 20)
        Me.lblGMINADZIELNICA.TabIndex = 7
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
        Me.dsMIASTO.Location = New System.Drawing.Point(127, 218)
        Me.dsMIASTO.MaxLength = 30
        Me.dsMIASTO.Name = "dsMIASTO"
        Me.dsMIASTO.ReadOnly = True
        Me.dsMIASTO.Size = New System.Drawing.Size(330, 20)
        Me.dsMIASTO.TabIndex = 8
        Me.dsMIASTO.Type = GetType(String)
        '
        'lblMIASTO
        '
        Me.lblMIASTO.BackColor = System.Drawing.Color.Transparent
        Me.lblMIASTO.Location = New System.Drawing.Point(7, 218)
        Me.lblMIASTO.Name = "lblMIASTO"
        Me.lblMIASTO.Size = New System.Drawing.Size(110, 20)
        Me.lblMIASTO.TabIndex = 8
        Me.lblMIASTO.Text = "Miasto:"
        Me.lblMIASTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKONTO
        '
        Me.dsKONTO.AutoCompleteItems = Nothing
        Me.dsKONTO.BackColor = System.Drawing.Color.White
        Me.dsKONTO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKONTO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKONTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKONTO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsKONTO.DbFieldName = "KONTO"
        Me.dsKONTO.ErrorMessage = ""
        Me.dsKONTO.Location = New System.Drawing.Point(127, 251)
        Me.dsKONTO.MaxLength = 100
        Me.dsKONTO.Name = "dsKONTO"
        Me.dsKONTO.ReadOnly = True
        Me.dsKONTO.Size = New System.Drawing.Size(330, 20)
        Me.dsKONTO.TabIndex = 9
        Me.dsKONTO.Type = GetType(String)
        '
        'lblKONTO
        '
        Me.lblKONTO.BackColor = System.Drawing.Color.Transparent
        Me.lblKONTO.Location = New System.Drawing.Point(7, 251)
        Me.lblKONTO.Name = "lblKONTO"
        Me.lblKONTO.Size = New System.Drawing.Size(110, 20)
        Me.lblKONTO.TabIndex = 10
        Me.lblKONTO.Text = "Konto:"
        Me.lblKONTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblkodurzedupit
        '
        Me.lblkodurzedupit.BackColor = System.Drawing.Color.Transparent
        Me.lblkodurzedupit.Location = New System.Drawing.Point(7, 12)
        Me.lblkodurzedupit.Name = "lblkodurzedupit"
        Me.lblkodurzedupit.Size = New System.Drawing.Size(110, 20)
        Me.lblkodurzedupit.TabIndex = 17
        Me.lblkodurzedupit.Text = "Kod urzędu (e-PIT):"
        Me.lblkodurzedupit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKodUrzedupit
        '
        Me.dsKodUrzedupit.AutoCompleteItems = Nothing
        Me.dsKodUrzedupit.BackColor = System.Drawing.Color.White
        Me.dsKodUrzedupit.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKodUrzedupit.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKodUrzedupit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKodUrzedupit.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsKodUrzedupit.DbFieldName = "kodurzedupit"
        Me.dsKodUrzedupit.ErrorMessage = ""
        Me.dsKodUrzedupit.Location = New System.Drawing.Point(127, 12)
        Me.dsKodUrzedupit.MaxLength = 100
        Me.dsKodUrzedupit.Name = "dsKodUrzedupit"
        Me.dsKodUrzedupit.ReadOnly = True
        Me.dsKodUrzedupit.Size = New System.Drawing.Size(110, 20)
        Me.dsKodUrzedupit.TabIndex = 1
        Me.dsKodUrzedupit.Type = GetType(String)
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNAZWA, Me.lblNAZWA, Me.dsULICA, Me.lblULICA, Me.dsNRDOMU, Me.lblNRDOMU, Me.dsNRMIESZKANIA, Me.lblNRMIESZKANIA, Me.dsKOD, Me.lblKOD, Me.dsGMINADZIELNICA, Me.lblGMINADZIELNICA, Me.dsMIASTO, Me.lblMIASTO, Me.lblKONTO, Me.dsKONTO, Me.lblkodurzedupit, Me.dsKodUrzedupit})
        '
        'frmUrzedySkarbowe
        '
        Me.ClientSize = New System.Drawing.Size(818, 472)
        Me.Name = "frmUrzedySkarbowe"
        Me.Text = "Urzędy skarbowe"
        Me.ResumeLayout(False)

    End Sub

End Class
