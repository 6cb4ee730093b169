<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSzkolenia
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
    Friend WithEvents dsNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNazwa As System.Windows.Forms.Label
    Friend WithEvents dsProwadzacy As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblProwadzacy As System.Windows.Forms.Label
    Friend WithEvents dsOkresWaznosciMies As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOkresWaznosciMies As System.Windows.Forms.Label
    Friend WithEvents dsOPIS As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOPIS As System.Windows.Forms.Label
    Friend WithEvents dsDataRozpoczecia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDataRozpoczecia As System.Windows.Forms.Label

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsNazwa = New Lanlerix.Controls.dsTextBox
        Me.lblNazwa = New System.Windows.Forms.Label
        Me.dsProwadzacy = New Lanlerix.Controls.dsTextBox
        Me.lblProwadzacy = New System.Windows.Forms.Label
        Me.dsOkresWaznosciMies = New Lanlerix.Controls.dsTextBox
        Me.lblOkresWaznosciMies = New System.Windows.Forms.Label
        Me.dsOPIS = New Lanlerix.Controls.dsTextBox
        Me.lblOPIS = New System.Windows.Forms.Label
        Me.dsDataRozpoczecia = New Lanlerix.Controls.dsTextBox
        Me.lblDataRozpoczecia = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsNazwa
        '
        Me.dsNazwa.AutoCompleteItems = Nothing
        Me.dsNazwa.BackColor = System.Drawing.Color.White
        Me.dsNazwa.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNazwa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNazwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNazwa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNazwa.DbFieldName = "Nazwa"
        Me.dsNazwa.ErrorMessage = ""
        Me.dsNazwa.Location = New System.Drawing.Point(170, 10)
        Me.dsNazwa.MaxLength = 100
        Me.dsNazwa.Name = "dsNazwa"
        Me.dsNazwa.ReadOnly = True
        Me.dsNazwa.Required = True
        Me.dsNazwa.Size = New System.Drawing.Size(550, 20)
        Me.dsNazwa.TabIndex = 1
        Me.dsNazwa.Text = ""
        Me.dsNazwa.Type = GetType(String)
        '
        'lblNazwa
        '
        Me.lblNazwa.BackColor = System.Drawing.Color.Transparent
        Me.lblNazwa.Location = New System.Drawing.Point(16, 10)
        Me.lblNazwa.Name = "lblNazwa"
        Me.lblNazwa.Size = New System.Drawing.Size(150, 20)
        Me.lblNazwa.TabIndex = 2
        Me.lblNazwa.Text = "Nazwa:"
        Me.lblNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsProwadzacy
        '
        Me.dsProwadzacy.AutoCompleteItems = Nothing
        Me.dsProwadzacy.BackColor = System.Drawing.Color.White
        Me.dsProwadzacy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsProwadzacy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsProwadzacy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsProwadzacy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsProwadzacy.DbFieldName = "Prowadzacy"
        Me.dsProwadzacy.ErrorMessage = ""
        Me.dsProwadzacy.Location = New System.Drawing.Point(170, 40)
        Me.dsProwadzacy.MaxLength = 100
        Me.dsProwadzacy.Name = "dsProwadzacy"
        Me.dsProwadzacy.ReadOnly = True
        Me.dsProwadzacy.Size = New System.Drawing.Size(390, 20)
        Me.dsProwadzacy.TabIndex = 2
        Me.dsProwadzacy.Text = ""
        Me.dsProwadzacy.Type = GetType(String)
        '
        'lblProwadzacy
        '
        Me.lblProwadzacy.BackColor = System.Drawing.Color.Transparent
        Me.lblProwadzacy.Location = New System.Drawing.Point(16, 40)
        Me.lblProwadzacy.Name = "lblProwadzacy"
        Me.lblProwadzacy.Size = New System.Drawing.Size(150, 20)
        Me.lblProwadzacy.TabIndex = 3
        Me.lblProwadzacy.Text = "Prowadzący:"
        Me.lblProwadzacy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOkresWaznosciMies
        '
        Me.dsOkresWaznosciMies.AutoCompleteItems = Nothing
        Me.dsOkresWaznosciMies.BackColor = System.Drawing.Color.White
        Me.dsOkresWaznosciMies.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOkresWaznosciMies.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOkresWaznosciMies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOkresWaznosciMies.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOkresWaznosciMies.DbFieldName = "OkresWaznosciMies"
        Me.dsOkresWaznosciMies.ErrorMessage = ""
        Me.dsOkresWaznosciMies.Location = New System.Drawing.Point(170, 100)
        Me.dsOkresWaznosciMies.MaxLength = 6
        Me.dsOkresWaznosciMies.Name = "dsOkresWaznosciMies"
        Me.dsOkresWaznosciMies.ReadOnly = True
        Me.dsOkresWaznosciMies.Required = True
        Me.dsOkresWaznosciMies.Size = New System.Drawing.Size(110, 20)
        Me.dsOkresWaznosciMies.TabIndex = 4
        Me.dsOkresWaznosciMies.Text = ""
        Me.dsOkresWaznosciMies.Type = GetType(Integer)
        '
        'lblOkresWaznosciMies
        '
        Me.lblOkresWaznosciMies.BackColor = System.Drawing.Color.Transparent
        Me.lblOkresWaznosciMies.Location = New System.Drawing.Point(16, 100)
        Me.lblOkresWaznosciMies.Name = "lblOkresWaznosciMies"
        Me.lblOkresWaznosciMies.Size = New System.Drawing.Size(150, 20)
        Me.lblOkresWaznosciMies.TabIndex = 4
        Me.lblOkresWaznosciMies.Text = "Okres ważności (miesiące):"
        Me.lblOkresWaznosciMies.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOPIS
        '
        Me.dsOPIS.AutoCompleteItems = Nothing
        Me.dsOPIS.BackColor = System.Drawing.Color.White
        Me.dsOPIS.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOPIS.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOPIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOPIS.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOPIS.DbFieldName = "OPIS"
        Me.dsOPIS.ErrorMessage = ""
        Me.dsOPIS.Location = New System.Drawing.Point(170, 130)
        Me.dsOPIS.MaxLength = 500
        Me.dsOPIS.Multiline = True
        Me.dsOPIS.Name = "dsOPIS"
        Me.dsOPIS.ReadOnly = True
        Me.dsOPIS.Size = New System.Drawing.Size(550, 108)
        Me.dsOPIS.TabIndex = 5
        Me.dsOPIS.Text = ""
        Me.dsOPIS.Type = GetType(String)
        '
        'lblOPIS
        '
        Me.lblOPIS.BackColor = System.Drawing.Color.Transparent
        Me.lblOPIS.Location = New System.Drawing.Point(16, 130)
        Me.lblOPIS.Name = "lblOPIS"
        Me.lblOPIS.Size = New System.Drawing.Size(150, 20)
        Me.lblOPIS.TabIndex = 5
        Me.lblOPIS.Text = "Opis:"
        Me.lblOPIS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataRozpoczecia
        '
        Me.dsDataRozpoczecia.AutoCompleteItems = Nothing
        Me.dsDataRozpoczecia.BackColor = System.Drawing.Color.White
        Me.dsDataRozpoczecia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataRozpoczecia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataRozpoczecia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataRozpoczecia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataRozpoczecia.DbFieldName = "DataRozpoczecia"
        Me.dsDataRozpoczecia.ErrorMessage = ""
        Me.dsDataRozpoczecia.Location = New System.Drawing.Point(170, 70)
        Me.dsDataRozpoczecia.MaxLength = 10
        Me.dsDataRozpoczecia.Name = "dsDataRozpoczecia"
        Me.dsDataRozpoczecia.ReadOnly = True
        Me.dsDataRozpoczecia.Size = New System.Drawing.Size(110, 20)
        Me.dsDataRozpoczecia.TabIndex = 3
        Me.dsDataRozpoczecia.Text = ""
        Me.dsDataRozpoczecia.Type = GetType(Date)
        '
        'lblDataRozpoczecia
        '
        Me.lblDataRozpoczecia.BackColor = System.Drawing.Color.Transparent
        Me.lblDataRozpoczecia.Location = New System.Drawing.Point(16, 70)
        Me.lblDataRozpoczecia.Name = "lblDataRozpoczecia"
        Me.lblDataRozpoczecia.Size = New System.Drawing.Size(150, 20)
        Me.lblDataRozpoczecia.TabIndex = 4
        Me.lblDataRozpoczecia.Text = "Data rozpoczęcia:"
        Me.lblDataRozpoczecia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSzkolenia
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsNazwa, Me.lblNazwa, Me.dsProwadzacy, Me.lblProwadzacy, Me.dsOkresWaznosciMies, Me.lblOkresWaznosciMies, Me.dsOPIS, Me.lblOPIS, Me.dsDataRozpoczecia, Me.lblDataRozpoczecia})
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(818, 472)
        Me.DockPadding.Top = 33
        Me.Name = "frmSzkolenia"
        Me.Text = "Szkolenia"
        Me.ResumeLayout(False)

    End Sub

End Class
