<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracWyposazenie
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dsWYP_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblWYP_ID As System.Windows.Forms.Label
    Friend WithEvents dsILOSC As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblILOSC As System.Windows.Forms.Label
    Friend WithEvents dsDatawypozyczenia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDatawypozyczenia As System.Windows.Forms.Label
    Friend WithEvents dsDataZwrotu As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDataZwrotu As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsWYP_ID = New Lanlerix.Controls.dsComboBox
        Me.lblWYP_ID = New System.Windows.Forms.Label
        Me.dsILOSC = New Lanlerix.Controls.dsTextBox
        Me.lblILOSC = New System.Windows.Forms.Label
        Me.dsDatawypozyczenia = New Lanlerix.Controls.dsTextBox
        Me.lblDatawypozyczenia = New System.Windows.Forms.Label
        Me.dsDataZwrotu = New Lanlerix.Controls.dsTextBox
        Me.lblDataZwrotu = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsWYP_ID
        '
        Me.dsWYP_ID.DbFieldName = "WYP_ID"
        Me.dsWYP_ID.DefaultValue = "0"
        Me.dsWYP_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsWYP_ID.EditMode = False
        Me.dsWYP_ID.ErrorMessage = ""
        Me.dsWYP_ID.Location = New System.Drawing.Point(140, 32)
        Me.dsWYP_ID.MaxLength = 6
        Me.dsWYP_ID.Modified = False
        Me.dsWYP_ID.Name = "dsWYP_ID"
        Me.dsWYP_ID.Required = True
        Me.dsWYP_ID.Size = New System.Drawing.Size(500, 21)
        Me.dsWYP_ID.TabIndex = 1
        Me.dsWYP_ID.Type = GetType(Integer)
        Me.dsWYP_ID.Value = Nothing
        '
        'lblWYP_ID
        '
        Me.lblWYP_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblWYP_ID.Location = New System.Drawing.Point(10, 32)
        Me.lblWYP_ID.Name = "lblWYP_ID"
        Me.lblWYP_ID.Size = New System.Drawing.Size(120, 20)
        Me.lblWYP_ID.TabIndex = 2
        Me.lblWYP_ID.Text = "Element wyposażenia:"
        Me.lblWYP_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsILOSC
        '
        Me.dsILOSC.AutoCompleteItems = Nothing
        Me.dsILOSC.BackColor = System.Drawing.Color.White
        Me.dsILOSC.BorderColorActive = System.Drawing.Color.Blue
        Me.dsILOSC.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsILOSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsILOSC.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsILOSC.DbFieldName = "ILOSC"
        Me.dsILOSC.DefaultValue = "0"
        Me.dsILOSC.ErrorMessage = ""
        Me.dsILOSC.Location = New System.Drawing.Point(140, 64)
        Me.dsILOSC.MaxLength = 15
        Me.dsILOSC.Name = "dsILOSC"
        Me.dsILOSC.ReadOnly = True
        Me.dsILOSC.Size = New System.Drawing.Size(92, 20)
        Me.dsILOSC.TabIndex = 2
        Me.dsILOSC.Text = ""
        Me.dsILOSC.Type = GetType(Decimal)
        '
        'lblILOSC
        '
        Me.lblILOSC.BackColor = System.Drawing.Color.Transparent
        Me.lblILOSC.Location = New System.Drawing.Point(10, 64)
        Me.lblILOSC.Name = "lblILOSC"
        Me.lblILOSC.Size = New System.Drawing.Size(120, 20)
        Me.lblILOSC.TabIndex = 3
        Me.lblILOSC.Text = "Ilość:"
        Me.lblILOSC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDatawypozyczenia
        '
        Me.dsDatawypozyczenia.AutoCompleteItems = Nothing
        Me.dsDatawypozyczenia.BackColor = System.Drawing.Color.White
        Me.dsDatawypozyczenia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDatawypozyczenia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDatawypozyczenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDatawypozyczenia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDatawypozyczenia.DbFieldName = "Datawypozyczenia"
        Me.dsDatawypozyczenia.ErrorMessage = ""
        Me.dsDatawypozyczenia.Location = New System.Drawing.Point(140, 96)
        Me.dsDatawypozyczenia.MaxLength = 10
        Me.dsDatawypozyczenia.Name = "dsDatawypozyczenia"
        Me.dsDatawypozyczenia.ReadOnly = True
        Me.dsDatawypozyczenia.Size = New System.Drawing.Size(110, 20)
        Me.dsDatawypozyczenia.TabIndex = 3
        Me.dsDatawypozyczenia.Text = ""
        Me.dsDatawypozyczenia.Type = GetType(Date)
        '
        'lblDatawypozyczenia
        '
        Me.lblDatawypozyczenia.BackColor = System.Drawing.Color.Transparent
        Me.lblDatawypozyczenia.Location = New System.Drawing.Point(10, 96)
        Me.lblDatawypozyczenia.Name = "lblDatawypozyczenia"
        Me.lblDatawypozyczenia.Size = New System.Drawing.Size(120, 20)
        Me.lblDatawypozyczenia.TabIndex = 4
        Me.lblDatawypozyczenia.Text = "Data wypożyczenia:"
        Me.lblDatawypozyczenia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDataZwrotu
        '
        Me.dsDataZwrotu.AutoCompleteItems = Nothing
        Me.dsDataZwrotu.BackColor = System.Drawing.Color.White
        Me.dsDataZwrotu.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDataZwrotu.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDataZwrotu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDataZwrotu.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDataZwrotu.DbFieldName = "DataZwrotu"
        Me.dsDataZwrotu.ErrorMessage = ""
        Me.dsDataZwrotu.Location = New System.Drawing.Point(140, 120)
        Me.dsDataZwrotu.MaxLength = 10
        Me.dsDataZwrotu.Name = "dsDataZwrotu"
        Me.dsDataZwrotu.ReadOnly = True
        Me.dsDataZwrotu.Size = New System.Drawing.Size(110, 20)
        Me.dsDataZwrotu.TabIndex = 4
        Me.dsDataZwrotu.Text = ""
        Me.dsDataZwrotu.Type = GetType(Date)
        '
        'lblDataZwrotu
        '
        Me.lblDataZwrotu.BackColor = System.Drawing.Color.Transparent
        Me.lblDataZwrotu.Location = New System.Drawing.Point(10, 120)
        Me.lblDataZwrotu.Name = "lblDataZwrotu"
        Me.lblDataZwrotu.Size = New System.Drawing.Size(120, 20)
        Me.lblDataZwrotu.TabIndex = 5
        Me.lblDataZwrotu.Text = "Data zwrotu:"
        Me.lblDataZwrotu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(136, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 24)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Elementy wyposażenia należy wprowadzić w odpowiednim słowniku"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsWYP_ID, Me.lblWYP_ID, Me.dsILOSC, Me.lblILOSC, Me.dsDatawypozyczenia, Me.lblDatawypozyczenia, Me.dsDataZwrotu, Me.lblDataZwrotu, Me.Label1})
        '
        'frmPracWyposazenie
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(810, 432)
        Me.DockPadding.Top = 33
        Me.Name = "frmPracWyposazenie"
        Me.Text = "Pracownicy - wyposażenie"
        Me.ResumeLayout(False)

    End Sub

End Class
