<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracUmowyRozwiazania
    Inherits KadryApplication.Controls.BaseFormSplit

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dsrozw_typ As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblrozw_typ As System.Windows.Forms.Label
    Friend WithEvents dsrozw_okres As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrozw_okres As System.Windows.Forms.Label
    Friend WithEvents dsrozw_data As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblrozw_data As System.Windows.Forms.Label
    Friend WithEvents dsrozw_przyczyny As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrozw_przyczyny As System.Windows.Forms.Label
    Friend WithEvents dsrozwiazana As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents dsUplywaOpis As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrozwiazana As System.Windows.Forms.Label
    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsrozw_typ = New Lanlerix.Controls.dsComboBox()
        Me.lblrozw_typ = New System.Windows.Forms.Label()
        Me.dsrozw_okres = New KadryApplication.Controls.DsTextBoxDictionary()
        Me.lblrozw_okres = New System.Windows.Forms.Label()
        Me.dsrozw_data = New Lanlerix.Controls.dsTextBox()
        Me.lblrozw_data = New System.Windows.Forms.Label()
        Me.lblrozw_przyczyny = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dsUplywaOpis = New KadryApplication.Controls.DsTextBoxDictionary()
        Me.dsrozwiazana = New Lanlerix.Controls.dsComboBoxBool()
        Me.lblrozwiazana = New System.Windows.Forms.Label()
        Me.dsrozw_przyczyny = New KadryApplication.Controls.DsTextBoxDictionary()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsrozw_typ
        '
        DirectCast(Me.dsrozw_typ, System.Windows.Forms.ComboBox).BackColor = System.Drawing.Color.White
        Me.dsrozw_typ.DbFieldName = "rozw_typ"
        DirectCast(Me.dsrozw_typ, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsrozw_typ.EditMode = False
        Me.dsrozw_typ.ErrorMessage = ""
        Me.dsrozw_typ.Location = New System.Drawing.Point(136, 48)
        DirectCast(Me.dsrozw_typ, System.Windows.Forms.ComboBox).MaxLength = 6
        Me.dsrozw_typ.Modified = False
        Me.dsrozw_typ.Name = "dsrozw_typ"
        Me.dsrozw_typ.Size = New System.Drawing.Size(288, 21)
        Me.dsrozw_typ.TabIndex = 2
        Me.dsrozw_typ.Type = GetType(Integer)
        Me.dsrozw_typ.Value = Nothing
        '
        'lblrozw_typ
        '
        Me.lblrozw_typ.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_typ.Location = New System.Drawing.Point(16, 48)
        Me.lblrozw_typ.Name = "lblrozw_typ"
        Me.lblrozw_typ.Size = New System.Drawing.Size(104, 20)
        Me.lblrozw_typ.TabIndex = 16
        Me.lblrozw_typ.Text = "Typ:"
        Me.lblrozw_typ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_okres
        '
        Me.dsrozw_okres.AutoCompleteItems = Nothing
        DirectCast(Me.dsrozw_okres, System.Windows.Forms.TextBoxBase).BackColor = System.Drawing.Color.White
        Me.dsrozw_okres.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrozw_okres.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        DirectCast(Me.dsrozw_okres, System.Windows.Forms.TextBoxBase).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_okres.CommandMode = CType(2, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsrozw_okres.DbDictionaryName = "pracownicyumowy"
        Me.dsrozw_okres.DbFieldName = "rozw_okres"
        Me.dsrozw_okres.ErrorMessage = ""
        Me.dsrozw_okres.Location = New System.Drawing.Point(136, 80)
        DirectCast(Me.dsrozw_okres, System.Windows.Forms.TextBoxBase).MaxLength = 100
        Me.dsrozw_okres.Name = "dsrozw_okres"
        DirectCast(Me.dsrozw_okres, System.Windows.Forms.TextBoxBase).ReadOnly = True
        Me.dsrozw_okres.Size = New System.Drawing.Size(632, 20)
        Me.dsrozw_okres.TabIndex = 3
        Me.dsrozw_okres.Type = GetType(String)
        '
        'lblrozw_okres
        '
        Me.lblrozw_okres.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_okres.Location = New System.Drawing.Point(16, 80)
        Me.lblrozw_okres.Name = "lblrozw_okres"
        Me.lblrozw_okres.Size = New System.Drawing.Size(104, 20)
        Me.lblrozw_okres.TabIndex = 17
        Me.lblrozw_okres.Text = "Okres:"
        Me.lblrozw_okres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_data
        '
        Me.dsrozw_data.AutoCompleteItems = Nothing
        DirectCast(Me.dsrozw_data, System.Windows.Forms.TextBoxBase).BackColor = System.Drawing.Color.White
        Me.dsrozw_data.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrozw_data.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        DirectCast(Me.dsrozw_data, System.Windows.Forms.TextBoxBase).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_data.CommandMode = CType(0, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsrozw_data.DbFieldName = "rozw_data"
        Me.dsrozw_data.ErrorMessage = ""
        Me.dsrozw_data.Location = New System.Drawing.Point(136, 112)
        DirectCast(Me.dsrozw_data, System.Windows.Forms.TextBoxBase).MaxLength = 10
        Me.dsrozw_data.Name = "dsrozw_data"
        DirectCast(Me.dsrozw_data, System.Windows.Forms.TextBoxBase).ReadOnly = True
        Me.dsrozw_data.Size = New System.Drawing.Size(110, 20)
        Me.dsrozw_data.TabIndex = 4
        Me.dsrozw_data.Type = GetType(Date)
        Me.dsrozw_data.Value = Nothing
        '
        'lblrozw_data
        '
        Me.lblrozw_data.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_data.Location = New System.Drawing.Point(16, 112)
        Me.lblrozw_data.Name = "lblrozw_data"
        Me.lblrozw_data.Size = New System.Drawing.Size(104, 20)
        Me.lblrozw_data.TabIndex = 18
        Me.lblrozw_data.Text = "Upływa w dniu:"
        Me.lblrozw_data.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrozw_przyczyny
        '
        Me.lblrozw_przyczyny.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_przyczyny.Location = New System.Drawing.Point(16, 140)
        Me.lblrozw_przyczyny.Name = "lblrozw_przyczyny"
        Me.lblrozw_przyczyny.Size = New System.Drawing.Size(104, 20)
        Me.lblrozw_przyczyny.TabIndex = 19
        Me.lblrozw_przyczyny.Text = "Przyczyny:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 304)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dsUplywaOpis)
        Me.TabPage3.Controls.Add(Me.dsrozw_typ)
        Me.TabPage3.Controls.Add(Me.dsrozwiazana)
        Me.TabPage3.Controls.Add(Me.lblrozw_data)
        Me.TabPage3.Controls.Add(Me.lblrozw_typ)
        Me.TabPage3.Controls.Add(Me.lblrozw_przyczyny)
        Me.TabPage3.Controls.Add(Me.lblrozw_okres)
        Me.TabPage3.Controls.Add(Me.dsrozw_okres)
        Me.TabPage3.Controls.Add(Me.dsrozw_data)
        Me.TabPage3.Controls.Add(Me.lblrozwiazana)
        Me.TabPage3.Controls.Add(Me.dsrozw_przyczyny)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(776, 278)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Rozwiązanie"
        '
        'dsUplywaOpis
        '
        Me.dsUplywaOpis.AutoCompleteItems = Nothing
        DirectCast(Me.dsUplywaOpis, System.Windows.Forms.TextBoxBase).BackColor = System.Drawing.Color.White
        Me.dsUplywaOpis.BorderColorActive = System.Drawing.Color.Blue
        Me.dsUplywaOpis.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        DirectCast(Me.dsUplywaOpis, System.Windows.Forms.TextBoxBase).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsUplywaOpis.CommandMode = CType(2, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsUplywaOpis.DbDictionaryName = "pracownicyumowy"
        Me.dsUplywaOpis.DbFieldName = "rozw_data_opis"
        Me.dsUplywaOpis.ErrorMessage = ""
        Me.dsUplywaOpis.Location = New System.Drawing.Point(252, 114)
        DirectCast(Me.dsUplywaOpis, System.Windows.Forms.TextBoxBase).MaxLength = 100
        Me.dsUplywaOpis.Name = "dsUplywaOpis"
        DirectCast(Me.dsUplywaOpis, System.Windows.Forms.TextBoxBase).ReadOnly = True
        Me.dsUplywaOpis.Size = New System.Drawing.Size(507, 20)
        Me.dsUplywaOpis.TabIndex = 5
        Me.dsUplywaOpis.Type = GetType(String)
        '
        'dsrozwiazana
        '
        DirectCast(Me.dsrozwiazana, System.Windows.Forms.ComboBox).BackColor = System.Drawing.Color.White
        Me.dsrozwiazana.DbFieldName = "rozwiazana"
        Me.dsrozwiazana.DefaultValue = "0"
        DirectCast(Me.dsrozwiazana, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsrozwiazana.EditMode = False
        Me.dsrozwiazana.ErrorMessage = ""
        DirectCast(Me.dsrozwiazana, System.Windows.Forms.ComboBox).Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsrozwiazana.Location = New System.Drawing.Point(136, 16)
        DirectCast(Me.dsrozwiazana, System.Windows.Forms.ComboBox).MaxLength = 3
        Me.dsrozwiazana.Modified = False
        Me.dsrozwiazana.Name = "dsrozwiazana"
        Me.dsrozwiazana.Size = New System.Drawing.Size(55, 21)
        Me.dsrozwiazana.TabIndex = 1
        Me.dsrozwiazana.Type = GetType(Boolean)
        Me.dsrozwiazana.Value = False
        '
        'lblrozwiazana
        '
        Me.lblrozwiazana.BackColor = System.Drawing.Color.Transparent
        Me.lblrozwiazana.Location = New System.Drawing.Point(16, 16)
        Me.lblrozwiazana.Name = "lblrozwiazana"
        Me.lblrozwiazana.Size = New System.Drawing.Size(104, 20)
        Me.lblrozwiazana.TabIndex = 15
        Me.lblrozwiazana.Text = "Rozwiazana:"
        Me.lblrozwiazana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_przyczyny
        '
        Me.dsrozw_przyczyny.AutoCompleteItems = Nothing
        DirectCast(Me.dsrozw_przyczyny, System.Windows.Forms.TextBoxBase).BackColor = System.Drawing.Color.White
        Me.dsrozw_przyczyny.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrozw_przyczyny.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        DirectCast(Me.dsrozw_przyczyny, System.Windows.Forms.TextBoxBase).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_przyczyny.CommandMode = CType(2, Lanlerix.Controls.dsTextBox.enCommandMode)
        Me.dsrozw_przyczyny.DbDictionaryName = "pracownicyumowy"
        Me.dsrozw_przyczyny.DbFieldName = "rozw_przyczyny"
        Me.dsrozw_przyczyny.ErrorMessage = ""
        Me.dsrozw_przyczyny.Location = New System.Drawing.Point(136, 140)
        DirectCast(Me.dsrozw_przyczyny, System.Windows.Forms.TextBoxBase).MaxLength = 1000
        DirectCast(Me.dsrozw_przyczyny, System.Windows.Forms.TextBox).Multiline = True
        Me.dsrozw_przyczyny.Name = "dsrozw_przyczyny"
        DirectCast(Me.dsrozw_przyczyny, System.Windows.Forms.TextBoxBase).ReadOnly = True
        Me.dsrozw_przyczyny.Size = New System.Drawing.Size(632, 124)
        Me.dsrozw_przyczyny.TabIndex = 6
        Me.dsrozw_przyczyny.Type = GetType(String)
        '
        'frmPracUmowyRozwiazania
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        Me.ClientSize = New System.Drawing.Size(834, 480)
        Me.Name = "frmPracUmowyRozwiazania"
        Me.Text = "Umowy o pracę - rozwiązania"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
