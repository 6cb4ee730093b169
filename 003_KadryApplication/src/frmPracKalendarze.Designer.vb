<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracKalendarze
    Inherits KadryApplication.Controls.BaseFormFiltr

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dsGodzinnbr As Lanlerix.Controls.dsTextBox
    Friend WithEvents dscmbKalendarz As Lanlerix.Controls.dsComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dscmbKalendarz = New Lanlerix.Controls.dsComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dsGodzinnbr = New Lanlerix.Controls.dsTextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Kalendarz:"
        '
        'dscmbKalendarz
        '
        Me.dscmbKalendarz.DbFieldName = "KAL_ID"
        Me.dscmbKalendarz.DefaultValue = "0"
        Me.dscmbKalendarz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscmbKalendarz.EditMode = False
        Me.dscmbKalendarz.ErrorMessage = ""
        Me.dscmbKalendarz.Location = New System.Drawing.Point(128, 56)
        Me.dscmbKalendarz.Modified = False
        Me.dscmbKalendarz.Name = "dscmbKalendarz"
        Me.dscmbKalendarz.Required = True
        Me.dscmbKalendarz.Size = New System.Drawing.Size(520, 21)
        Me.dscmbKalendarz.TabIndex = 17
        Me.dscmbKalendarz.Type = GetType(String)
        Me.dscmbKalendarz.Value = Nothing
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 24)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Limit nadgodzin:"
        '
        'dsGodzinnbr
        '
        Me.dsGodzinnbr.AutoCompleteItems = Nothing
        Me.dsGodzinnbr.BackColor = System.Drawing.Color.White
        Me.dsGodzinnbr.BorderColorActive = System.Drawing.Color.Blue
        Me.dsGodzinnbr.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsGodzinnbr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsGodzinnbr.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsGodzinnbr.DbFieldName = "limitnadgodzin"
        Me.dsGodzinnbr.DefaultValue = "150"
        Me.dsGodzinnbr.ErrorMessage = ""
        Me.dsGodzinnbr.Location = New System.Drawing.Point(128, 102)
        Me.dsGodzinnbr.MaxLength = 6
        Me.dsGodzinnbr.Name = "dsGodzinnbr"
        Me.dsGodzinnbr.ReadOnly = True
        Me.dsGodzinnbr.Size = New System.Drawing.Size(110, 20)
        Me.dsGodzinnbr.TabIndex = 19
        Me.dsGodzinnbr.Text = "0,00"
        Me.dsGodzinnbr.Type = GetType(Decimal)
        Me.dsGodzinnbr.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'frmPracKalendarze
        '
        Me.ClientSize = New System.Drawing.Size(906, 520)
        Me.Controls.Add(Me.dsGodzinnbr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dscmbKalendarz)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmPracKalendarze"
        Me.Padding = New System.Windows.Forms.Padding(0, 33, 0, 0)
        Me.Text = "Pracownicy - kalendarze"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.dscmbKalendarz, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dsGodzinnbr, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
