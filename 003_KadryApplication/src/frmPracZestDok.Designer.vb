<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracZestDok
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsdok_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblWYP_ID As System.Windows.Forms.Label
    Friend WithEvents lblILOSC As System.Windows.Forms.Label
    Friend WithEvents dsDatawypozyczenia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDatawypozyczenia As System.Windows.Forms.Label
    Friend WithEvents dsDataZwrotu As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDataZwrotu As System.Windows.Forms.Label
    Friend WithEvents dsakta As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblakta1 As System.Windows.Forms.Label
    Friend WithEvents dsakta_numer As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblakta2 As System.Windows.Forms.Label
    Friend WithEvents lblakta0 As System.Windows.Forms.Label
    Friend WithEvents dsStan As Lanlerix.Controls.dsComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsdok_ID = New Lanlerix.Controls.dsComboBox
        Me.lblWYP_ID = New System.Windows.Forms.Label
        Me.lblILOSC = New System.Windows.Forms.Label
        Me.dsDatawypozyczenia = New Lanlerix.Controls.dsTextBox
        Me.lblDatawypozyczenia = New System.Windows.Forms.Label
        Me.dsDataZwrotu = New Lanlerix.Controls.dsTextBox
        Me.lblDataZwrotu = New System.Windows.Forms.Label
        Me.dsStan = New Lanlerix.Controls.dsComboBox
        Me.dsakta = New Lanlerix.Controls.dsComboBox
        Me.lblakta1 = New System.Windows.Forms.Label
        Me.dsakta_numer = New Lanlerix.Controls.dsTextBox
        Me.lblakta2 = New System.Windows.Forms.Label
        Me.lblakta0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsdok_ID
        '
        Me.dsdok_ID.DbFieldName = "dok_id"
        Me.dsdok_ID.DefaultValue = "0"
        CType(Me.dsdok_ID, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsdok_ID.EditMode = False
        Me.dsdok_ID.ErrorMessage = ""
        Me.dsdok_ID.Location = New System.Drawing.Point(140, 32)
        CType(Me.dsdok_ID, System.Windows.Forms.ComboBox).MaxLength = 6
        Me.dsdok_ID.Modified = False
        Me.dsdok_ID.Name = "dsdok_ID"
        Me.dsdok_ID.Required = True
        Me.dsdok_ID.Size = New System.Drawing.Size(500, 21)
        Me.dsdok_ID.TabIndex = 1
        Me.dsdok_ID.Type = GetType(Integer)
        Me.dsdok_ID.Value = Nothing
        '
        'lblWYP_ID
        '
        Me.lblWYP_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblWYP_ID.Location = New System.Drawing.Point(10, 32)
        Me.lblWYP_ID.Name = "lblWYP_ID"
        Me.lblWYP_ID.Size = New System.Drawing.Size(120, 20)
        Me.lblWYP_ID.TabIndex = 2
        Me.lblWYP_ID.Text = "Dokument:"
        Me.lblWYP_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblILOSC
        '
        Me.lblILOSC.BackColor = System.Drawing.Color.Transparent
        Me.lblILOSC.Location = New System.Drawing.Point(10, 64)
        Me.lblILOSC.Name = "lblILOSC"
        Me.lblILOSC.Size = New System.Drawing.Size(120, 20)
        Me.lblILOSC.TabIndex = 2
        Me.lblILOSC.Text = "Stan:"
        Me.lblILOSC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDatawypozyczenia
        '
        Me.dsDatawypozyczenia.AutoCompleteItems = Nothing
        Me.dsDatawypozyczenia.BackColor = System.Drawing.Color.White
        Me.dsDatawypozyczenia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDatawypozyczenia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDatawypozyczenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDatawypozyczenia.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsDatawypozyczenia.DbFieldName = "data_wystawienia"
        Me.dsDatawypozyczenia.ErrorMessage = ""
        Me.dsDatawypozyczenia.Location = New System.Drawing.Point(140, 98)
        Me.dsDatawypozyczenia.Name = "dsDatawypozyczenia"
        Me.dsDatawypozyczenia.ReadOnly = True
        Me.dsDatawypozyczenia.Size = New System.Drawing.Size(100, 20)
        Me.dsDatawypozyczenia.TabIndex = 3
        Me.dsDatawypozyczenia.Type = GetType(Date)
        Me.dsDatawypozyczenia.Value = Nothing
        '
        'lblDatawypozyczenia
        '
        Me.lblDatawypozyczenia.BackColor = System.Drawing.Color.Transparent
        Me.lblDatawypozyczenia.Location = New System.Drawing.Point(10, 96)
        Me.lblDatawypozyczenia.Name = "lblDatawypozyczenia"
        Me.lblDatawypozyczenia.Size = New System.Drawing.Size(120, 20)
        Me.lblDatawypozyczenia.TabIndex = 3
        Me.lblDatawypozyczenia.Text = "Data wystawienia:"
        Me.lblDatawypozyczenia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataZwrotu
        '
        Me.dsDataZwrotu.AutoCompleteItems = Nothing
        Me.dsDataZwrotu.BackColor = System.Drawing.Color.White
        Me.dsDataZwrotu.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataZwrotu.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataZwrotu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataZwrotu.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsDataZwrotu.DbFieldName = "data_waznosci"
        Me.dsDataZwrotu.ErrorMessage = ""
        Me.dsDataZwrotu.Location = New System.Drawing.Point(140, 124)
        Me.dsDataZwrotu.Name = "dsDataZwrotu"
        Me.dsDataZwrotu.ReadOnly = True
        Me.dsDataZwrotu.Size = New System.Drawing.Size(100, 20)
        Me.dsDataZwrotu.TabIndex = 4
        Me.dsDataZwrotu.Type = GetType(Date)
        Me.dsDataZwrotu.Value = Nothing
        '
        'lblDataZwrotu
        '
        Me.lblDataZwrotu.BackColor = System.Drawing.Color.Transparent
        Me.lblDataZwrotu.Location = New System.Drawing.Point(10, 120)
        Me.lblDataZwrotu.Name = "lblDataZwrotu"
        Me.lblDataZwrotu.Size = New System.Drawing.Size(120, 20)
        Me.lblDataZwrotu.TabIndex = 5
        Me.lblDataZwrotu.Text = "Data ważności:"
        Me.lblDataZwrotu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsStan
        '
        Me.dsStan.DbFieldName = "stan"
        Me.dsStan.DefaultValue = "0"
        CType(Me.dsStan, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsStan.EditMode = False
        Me.dsStan.ErrorMessage = ""
        Me.dsStan.Location = New System.Drawing.Point(140, 64)
        CType(Me.dsStan, System.Windows.Forms.ComboBox).MaxLength = 6
        Me.dsStan.Modified = False
        Me.dsStan.Name = "dsStan"
        Me.dsStan.Required = True
        Me.dsStan.Size = New System.Drawing.Size(292, 21)
        Me.dsStan.TabIndex = 2
        Me.dsStan.Type = GetType(Integer)
        Me.dsStan.Value = Nothing
        '
        'dsakta
        '
        Me.dsakta.DbFieldName = "akta"
        Me.dsakta.DefaultValue = "0"
        CType(Me.dsakta, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsakta.EditMode = False
        Me.dsakta.ErrorMessage = ""
        Me.dsakta.Location = New System.Drawing.Point(140, 190)
        CType(Me.dsakta, System.Windows.Forms.ComboBox).MaxLength = 6
        Me.dsakta.Modified = False
        Me.dsakta.Name = "dsakta"
        Me.dsakta.Required = True
        Me.dsakta.Size = New System.Drawing.Size(143, 21)
        Me.dsakta.TabIndex = 5
        Me.dsakta.Type = GetType(Integer)
        Me.dsakta.Value = Nothing
        '
        'lblakta1
        '
        Me.lblakta1.BackColor = System.Drawing.Color.Transparent
        Me.lblakta1.Location = New System.Drawing.Point(10, 190)
        Me.lblakta1.Name = "lblakta1"
        Me.lblakta1.Size = New System.Drawing.Size(67, 20)
        Me.lblakta1.TabIndex = 17
        Me.lblakta1.Text = "Część:"
        Me.lblakta1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsakta_numer
        '
        Me.dsakta_numer.AutoCompleteItems = Nothing
        Me.dsakta_numer.BackColor = System.Drawing.Color.White
        Me.dsakta_numer.BorderColorActive = System.Drawing.Color.Blue
        Me.dsakta_numer.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsakta_numer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsakta_numer.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsakta_numer.DbFieldName = "akta_numer"
        Me.dsakta_numer.Location = New System.Drawing.Point(140, 227)
        Me.dsakta_numer.MaxLength = 31
        Me.dsakta_numer.Name = "dsakta_numer"
        Me.dsakta_numer.ReadOnly = True
        Me.dsakta_numer.Size = New System.Drawing.Size(150, 20)
        Me.dsakta_numer.TabIndex = 6
        Me.dsakta_numer.Type = GetType(String)
        '
        'lblakta2
        '
        Me.lblakta2.BackColor = System.Drawing.Color.Transparent
        Me.lblakta2.ForeColor = System.Drawing.Color.Black
        Me.lblakta2.Location = New System.Drawing.Point(10, 227)
        Me.lblakta2.Name = "lblakta2"
        Me.lblakta2.Size = New System.Drawing.Size(110, 21)
        Me.lblakta2.TabIndex = 17
        Me.lblakta2.Text = "Numer:"
        Me.lblakta2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblakta0
        '
        Me.lblakta0.BackColor = System.Drawing.Color.Transparent
        Me.lblakta0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblakta0.ForeColor = System.Drawing.Color.Black
        Me.lblakta0.Location = New System.Drawing.Point(5, 157)
        Me.lblakta0.Name = "lblakta0"
        Me.lblakta0.Size = New System.Drawing.Size(110, 21)
        Me.lblakta0.TabIndex = 18
        Me.lblakta0.Text = "Akta osobowe"
        Me.lblakta0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracZestDok
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsdok_ID, Me.lblWYP_ID, Me.dsStan, Me.lblILOSC, Me.dsDatawypozyczenia, Me.lblDatawypozyczenia, Me.dsDataZwrotu, Me.lblDataZwrotu, Me.dsakta, Me.lblakta1, Me.lblakta0, Me.lblakta2, Me.dsakta_numer})
        Me.ClientSize = New System.Drawing.Size(810, 432)
        Me.Name = "frmPracZestDok"
        Me.Text = "Pracownicy - dokumenty kadrowe"
        Me.ResumeLayout(False)

    End Sub

End Class
