<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracWojsko
    Inherits KadryApplication.Controls.BaseFormList

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dsWOJ_STOSUNEK As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWOJ_STOSUNEK As System.Windows.Forms.Label
    Friend WithEvents dsWOJ_STOPIEN As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWOJ_STOPIEN As System.Windows.Forms.Label
    Friend WithEvents dsWOJ_NRSPEC As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWOJ_NRSPEC As System.Windows.Forms.Label
    Friend WithEvents dsWOJ_PRZYNALEZN As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWOJ_PRZYNALEZN As System.Windows.Forms.Label
    Friend WithEvents dsWOJ_NRKSIAZ As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWOJ_NRKSIAZ As System.Windows.Forms.Label
    Friend WithEvents dsWOJ_PRZYDZIAL As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblWOJ_PRZYDZIAL As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsWOJ_STOSUNEK = New Lanlerix.Controls.dsTextBox
        Me.lblWOJ_STOSUNEK = New System.Windows.Forms.Label
        Me.dsWOJ_STOPIEN = New Lanlerix.Controls.dsTextBox
        Me.lblWOJ_STOPIEN = New System.Windows.Forms.Label
        Me.dsWOJ_NRSPEC = New Lanlerix.Controls.dsTextBox
        Me.lblWOJ_NRSPEC = New System.Windows.Forms.Label
        Me.dsWOJ_PRZYNALEZN = New Lanlerix.Controls.dsTextBox
        Me.lblWOJ_PRZYNALEZN = New System.Windows.Forms.Label
        Me.dsWOJ_NRKSIAZ = New Lanlerix.Controls.dsTextBox
        Me.lblWOJ_NRKSIAZ = New System.Windows.Forms.Label
        Me.dsWOJ_PRZYDZIAL = New Lanlerix.Controls.dsTextBox
        Me.lblWOJ_PRZYDZIAL = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsWOJ_STOSUNEK
        '
        Me.dsWOJ_STOSUNEK.AutoCompleteItems = Nothing
        Me.dsWOJ_STOSUNEK.BackColor = System.Drawing.Color.White
        Me.dsWOJ_STOSUNEK.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJ_STOSUNEK.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJ_STOSUNEK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJ_STOSUNEK.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWOJ_STOSUNEK.DbFieldName = "WOJ_STOSUNEK"
        Me.dsWOJ_STOSUNEK.ErrorMessage = ""
        Me.dsWOJ_STOSUNEK.Location = New System.Drawing.Point(176, 56)
        Me.dsWOJ_STOSUNEK.MaxLength = 20
        Me.dsWOJ_STOSUNEK.Name = "dsWOJ_STOSUNEK"
        Me.dsWOJ_STOSUNEK.ReadOnly = True
        Me.dsWOJ_STOSUNEK.Size = New System.Drawing.Size(220, 20)
        Me.dsWOJ_STOSUNEK.TabIndex = 1
        Me.dsWOJ_STOSUNEK.Text = ""
        Me.dsWOJ_STOSUNEK.Type = GetType(String)
        '
        'lblWOJ_STOSUNEK
        '
        Me.lblWOJ_STOSUNEK.BackColor = System.Drawing.Color.Transparent
        Me.lblWOJ_STOSUNEK.Location = New System.Drawing.Point(24, 56)
        Me.lblWOJ_STOSUNEK.Name = "lblWOJ_STOSUNEK"
        Me.lblWOJ_STOSUNEK.Size = New System.Drawing.Size(120, 20)
        Me.lblWOJ_STOSUNEK.TabIndex = 11
        Me.lblWOJ_STOSUNEK.Text = "Stosunek do służby:"
        Me.lblWOJ_STOSUNEK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWOJ_STOPIEN
        '
        Me.dsWOJ_STOPIEN.AutoCompleteItems = Nothing
        Me.dsWOJ_STOPIEN.BackColor = System.Drawing.Color.White
        Me.dsWOJ_STOPIEN.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJ_STOPIEN.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJ_STOPIEN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJ_STOPIEN.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWOJ_STOPIEN.DbFieldName = "WOJ_STOPIEN"
        Me.dsWOJ_STOPIEN.ErrorMessage = ""
        Me.dsWOJ_STOPIEN.Location = New System.Drawing.Point(176, 88)
        Me.dsWOJ_STOPIEN.MaxLength = 20
        Me.dsWOJ_STOPIEN.Name = "dsWOJ_STOPIEN"
        Me.dsWOJ_STOPIEN.ReadOnly = True
        Me.dsWOJ_STOPIEN.Size = New System.Drawing.Size(220, 20)
        Me.dsWOJ_STOPIEN.TabIndex = 2
        Me.dsWOJ_STOPIEN.Text = ""
        Me.dsWOJ_STOPIEN.Type = GetType(String)
        '
        'lblWOJ_STOPIEN
        '
        Me.lblWOJ_STOPIEN.BackColor = System.Drawing.Color.Transparent
        Me.lblWOJ_STOPIEN.Location = New System.Drawing.Point(24, 88)
        Me.lblWOJ_STOPIEN.Name = "lblWOJ_STOPIEN"
        Me.lblWOJ_STOPIEN.Size = New System.Drawing.Size(120, 20)
        Me.lblWOJ_STOPIEN.TabIndex = 12
        Me.lblWOJ_STOPIEN.Text = "Stopień wojskowy:"
        Me.lblWOJ_STOPIEN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWOJ_NRSPEC
        '
        Me.dsWOJ_NRSPEC.AutoCompleteItems = Nothing
        Me.dsWOJ_NRSPEC.BackColor = System.Drawing.Color.White
        Me.dsWOJ_NRSPEC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJ_NRSPEC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJ_NRSPEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJ_NRSPEC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWOJ_NRSPEC.DbFieldName = "WOJ_NRSPEC"
        Me.dsWOJ_NRSPEC.ErrorMessage = ""
        Me.dsWOJ_NRSPEC.Location = New System.Drawing.Point(176, 120)
        Me.dsWOJ_NRSPEC.MaxLength = 20
        Me.dsWOJ_NRSPEC.Name = "dsWOJ_NRSPEC"
        Me.dsWOJ_NRSPEC.ReadOnly = True
        Me.dsWOJ_NRSPEC.Size = New System.Drawing.Size(220, 20)
        Me.dsWOJ_NRSPEC.TabIndex = 3
        Me.dsWOJ_NRSPEC.Text = ""
        Me.dsWOJ_NRSPEC.Type = GetType(String)
        '
        'lblWOJ_NRSPEC
        '
        Me.lblWOJ_NRSPEC.BackColor = System.Drawing.Color.Transparent
        Me.lblWOJ_NRSPEC.Location = New System.Drawing.Point(24, 120)
        Me.lblWOJ_NRSPEC.Name = "lblWOJ_NRSPEC"
        Me.lblWOJ_NRSPEC.Size = New System.Drawing.Size(120, 20)
        Me.lblWOJ_NRSPEC.TabIndex = 13
        Me.lblWOJ_NRSPEC.Text = "Numer specjalności:"
        Me.lblWOJ_NRSPEC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWOJ_PRZYNALEZN
        '
        Me.dsWOJ_PRZYNALEZN.AutoCompleteItems = Nothing
        Me.dsWOJ_PRZYNALEZN.BackColor = System.Drawing.Color.White
        Me.dsWOJ_PRZYNALEZN.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJ_PRZYNALEZN.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJ_PRZYNALEZN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJ_PRZYNALEZN.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWOJ_PRZYNALEZN.DbFieldName = "WOJ_PRZYNALEZN"
        Me.dsWOJ_PRZYNALEZN.ErrorMessage = ""
        Me.dsWOJ_PRZYNALEZN.Location = New System.Drawing.Point(176, 152)
        Me.dsWOJ_PRZYNALEZN.MaxLength = 20
        Me.dsWOJ_PRZYNALEZN.Name = "dsWOJ_PRZYNALEZN"
        Me.dsWOJ_PRZYNALEZN.ReadOnly = True
        Me.dsWOJ_PRZYNALEZN.Size = New System.Drawing.Size(220, 20)
        Me.dsWOJ_PRZYNALEZN.TabIndex = 4
        Me.dsWOJ_PRZYNALEZN.Text = ""
        Me.dsWOJ_PRZYNALEZN.Type = GetType(String)
        '
        'lblWOJ_PRZYNALEZN
        '
        Me.lblWOJ_PRZYNALEZN.BackColor = System.Drawing.Color.Transparent
        Me.lblWOJ_PRZYNALEZN.Location = New System.Drawing.Point(24, 152)
        Me.lblWOJ_PRZYNALEZN.Name = "lblWOJ_PRZYNALEZN"
        Me.lblWOJ_PRZYNALEZN.Size = New System.Drawing.Size(136, 20)
        Me.lblWOJ_PRZYNALEZN.TabIndex = 14
        Me.lblWOJ_PRZYNALEZN.Text = "Przynależność do WKU:"
        Me.lblWOJ_PRZYNALEZN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWOJ_NRKSIAZ
        '
        Me.dsWOJ_NRKSIAZ.AutoCompleteItems = Nothing
        Me.dsWOJ_NRKSIAZ.BackColor = System.Drawing.Color.White
        Me.dsWOJ_NRKSIAZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJ_NRKSIAZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJ_NRKSIAZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJ_NRKSIAZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWOJ_NRKSIAZ.DbFieldName = "WOJ_NRKSIAZ"
        Me.dsWOJ_NRKSIAZ.ErrorMessage = ""
        Me.dsWOJ_NRKSIAZ.Location = New System.Drawing.Point(176, 184)
        Me.dsWOJ_NRKSIAZ.MaxLength = 20
        Me.dsWOJ_NRKSIAZ.Name = "dsWOJ_NRKSIAZ"
        Me.dsWOJ_NRKSIAZ.ReadOnly = True
        Me.dsWOJ_NRKSIAZ.Size = New System.Drawing.Size(220, 20)
        Me.dsWOJ_NRKSIAZ.TabIndex = 5
        Me.dsWOJ_NRKSIAZ.Text = ""
        Me.dsWOJ_NRKSIAZ.Type = GetType(String)
        '
        'lblWOJ_NRKSIAZ
        '
        Me.lblWOJ_NRKSIAZ.BackColor = System.Drawing.Color.Transparent
        Me.lblWOJ_NRKSIAZ.Location = New System.Drawing.Point(24, 184)
        Me.lblWOJ_NRKSIAZ.Name = "lblWOJ_NRKSIAZ"
        Me.lblWOJ_NRKSIAZ.Size = New System.Drawing.Size(120, 20)
        Me.lblWOJ_NRKSIAZ.TabIndex = 15
        Me.lblWOJ_NRKSIAZ.Text = "Numer książeczki:"
        Me.lblWOJ_NRKSIAZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWOJ_PRZYDZIAL
        '
        Me.dsWOJ_PRZYDZIAL.AutoCompleteItems = Nothing
        Me.dsWOJ_PRZYDZIAL.BackColor = System.Drawing.Color.White
        Me.dsWOJ_PRZYDZIAL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJ_PRZYDZIAL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJ_PRZYDZIAL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJ_PRZYDZIAL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWOJ_PRZYDZIAL.DbFieldName = "WOJ_PRZYDZIAL"
        Me.dsWOJ_PRZYDZIAL.ErrorMessage = ""
        Me.dsWOJ_PRZYDZIAL.Location = New System.Drawing.Point(176, 216)
        Me.dsWOJ_PRZYDZIAL.MaxLength = 20
        Me.dsWOJ_PRZYDZIAL.Name = "dsWOJ_PRZYDZIAL"
        Me.dsWOJ_PRZYDZIAL.ReadOnly = True
        Me.dsWOJ_PRZYDZIAL.Size = New System.Drawing.Size(220, 20)
        Me.dsWOJ_PRZYDZIAL.TabIndex = 6
        Me.dsWOJ_PRZYDZIAL.Text = ""
        Me.dsWOJ_PRZYDZIAL.Type = GetType(String)
        '
        'lblWOJ_PRZYDZIAL
        '
        Me.lblWOJ_PRZYDZIAL.BackColor = System.Drawing.Color.Transparent
        Me.lblWOJ_PRZYDZIAL.Location = New System.Drawing.Point(24, 216)
        Me.lblWOJ_PRZYDZIAL.Name = "lblWOJ_PRZYDZIAL"
        Me.lblWOJ_PRZYDZIAL.Size = New System.Drawing.Size(120, 20)
        Me.lblWOJ_PRZYDZIAL.TabIndex = 16
        Me.lblWOJ_PRZYDZIAL.Text = "Przydział:"
        Me.lblWOJ_PRZYDZIAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracWojsko
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(604, 486)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsWOJ_STOSUNEK, Me.lblWOJ_STOSUNEK, Me.dsWOJ_STOPIEN, Me.lblWOJ_STOPIEN, Me.dsWOJ_NRSPEC, Me.lblWOJ_NRSPEC, Me.dsWOJ_PRZYNALEZN, Me.lblWOJ_PRZYNALEZN, Me.dsWOJ_NRKSIAZ, Me.lblWOJ_NRKSIAZ, Me.dsWOJ_PRZYDZIAL, Me.lblWOJ_PRZYDZIAL})
        Me.Name = "frmPracWojsko"
        Me.Text = "Pracownik - służba wojskowa"
        Me.ResumeLayout(False)

    End Sub

End Class
