Partial Class frmSettings
    Inherits KadryApplication.Controls.BaseFormList

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblNAZWASKR As System.Windows.Forms.Label
    Friend WithEvents btnDir As System.Windows.Forms.Button
    Friend WithEvents dsexportdir As Lanlerix.Controls.dsTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDir2 As System.Windows.Forms.Button
    Friend WithEvents dspathdoctemplate As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dscmbKalendarz As Lanlerix.Controls.dsComboBox
    Friend WithEvents btndir3 As System.Windows.Forms.Button
    Friend WithEvents dspathlog As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dsPlikNotatnika As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool1 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents dssystemgodzinowy As Lanlerix.Controls.dsComboBoxBool
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsexportdir = New Lanlerix.Controls.dsTextBox
        Me.lblNAZWASKR = New System.Windows.Forms.Label
        Me.btnDir = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.dssystemgodzinowy = New Lanlerix.Controls.dsComboBoxBool
        Me.btnDir2 = New System.Windows.Forms.Button
        Me.dspathdoctemplate = New Lanlerix.Controls.dsTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dscmbKalendarz = New Lanlerix.Controls.dsComboBox
        Me.btndir3 = New System.Windows.Forms.Button
        Me.dspathlog = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.dsPlikNotatnika = New Lanlerix.Controls.dsTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.DsComboBoxBool1 = New Lanlerix.Controls.dsComboBoxBool
        Me.Label6 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'dsexportdir
        '
        Me.dsexportdir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dsexportdir.AutoCompleteItems = Nothing
        Me.dsexportdir.BackColor = System.Drawing.Color.White
        Me.dsexportdir.BorderColorActive = System.Drawing.Color.Blue
        Me.dsexportdir.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsexportdir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsexportdir.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsexportdir.DbFieldName = "EXPORTDIR"
        Me.dsexportdir.ErrorMessage = ""
        Me.dsexportdir.Location = New System.Drawing.Point(144, 44)
        Me.dsexportdir.MaxLength = 31
        Me.dsexportdir.Name = "dsexportdir"
        Me.dsexportdir.ReadOnly = True
        Me.dsexportdir.Size = New System.Drawing.Size(616, 20)
        Me.dsexportdir.TabIndex = 1
        Me.dsexportdir.Type = GetType(String)
        '
        'lblNAZWASKR
        '
        Me.lblNAZWASKR.BackColor = System.Drawing.Color.Transparent
        Me.lblNAZWASKR.Location = New System.Drawing.Point(8, 44)
        Me.lblNAZWASKR.Name = "lblNAZWASKR"
        Me.lblNAZWASKR.Size = New System.Drawing.Size(128, 20)
        Me.lblNAZWASKR.TabIndex = 6
        Me.lblNAZWASKR.Text = "Katalog exportu danych:"
        Me.lblNAZWASKR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDir
        '
        Me.btnDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDir.Location = New System.Drawing.Point(764, 44)
        Me.btnDir.Name = "btnDir"
        Me.btnDir.Size = New System.Drawing.Size(72, 20)
        Me.btnDir.TabIndex = 2
        Me.btnDir.Text = "Wybierz"
        Me.btnDir.Visible = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "doc1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 36)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Godzinowy system czasu pracy:"
        '
        'dssystemgodzinowy
        '
        Me.dssystemgodzinowy.BackColor = System.Drawing.Color.White
        Me.dssystemgodzinowy.DbFieldName = "systemgodzinowy"
        Me.dssystemgodzinowy.DefaultValue = "0"
        Me.dssystemgodzinowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dssystemgodzinowy.EditMode = False
        Me.dssystemgodzinowy.ErrorMessage = ""
        Me.dssystemgodzinowy.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dssystemgodzinowy.Location = New System.Drawing.Point(144, 84)
        Me.dssystemgodzinowy.MaxLength = 3
        Me.dssystemgodzinowy.Modified = False
        Me.dssystemgodzinowy.Name = "dssystemgodzinowy"
        Me.dssystemgodzinowy.Size = New System.Drawing.Size(55, 21)
        Me.dssystemgodzinowy.TabIndex = 3
        Me.dssystemgodzinowy.Type = GetType(Boolean)
        Me.dssystemgodzinowy.Value = False
        '
        'btnDir2
        '
        Me.btnDir2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDir2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDir2.Location = New System.Drawing.Point(764, 172)
        Me.btnDir2.Name = "btnDir2"
        Me.btnDir2.Size = New System.Drawing.Size(72, 20)
        Me.btnDir2.TabIndex = 6
        Me.btnDir2.Text = "Wybierz"
        Me.btnDir2.Visible = False
        '
        'dspathdoctemplate
        '
        Me.dspathdoctemplate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dspathdoctemplate.AutoCompleteItems = Nothing
        Me.dspathdoctemplate.BackColor = System.Drawing.Color.White
        Me.dspathdoctemplate.BorderColorActive = System.Drawing.Color.Blue
        Me.dspathdoctemplate.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dspathdoctemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dspathdoctemplate.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dspathdoctemplate.DbFieldName = "pathdoctemplate"
        Me.dspathdoctemplate.ErrorMessage = ""
        Me.dspathdoctemplate.Location = New System.Drawing.Point(144, 172)
        Me.dspathdoctemplate.MaxLength = 31
        Me.dspathdoctemplate.Name = "dspathdoctemplate"
        Me.dspathdoctemplate.ReadOnly = True
        Me.dspathdoctemplate.Size = New System.Drawing.Size(616, 20)
        Me.dspathdoctemplate.TabIndex = 5
        Me.dspathdoctemplate.Type = GetType(String)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 44)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Katalog wzorców dokumentów:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 22)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Domyslny kalendarz"
        '
        'dscmbKalendarz
        '
        Me.dscmbKalendarz.DbFieldName = "DEF_KAL_ID"
        Me.dscmbKalendarz.DefaultValue = "0"
        Me.dscmbKalendarz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dscmbKalendarz.EditMode = False
        Me.dscmbKalendarz.ErrorMessage = ""
        Me.dscmbKalendarz.Location = New System.Drawing.Point(144, 128)
        Me.dscmbKalendarz.Modified = False
        Me.dscmbKalendarz.Name = "dscmbKalendarz"
        Me.dscmbKalendarz.Required = True
        Me.dscmbKalendarz.Size = New System.Drawing.Size(520, 21)
        Me.dscmbKalendarz.TabIndex = 4
        Me.dscmbKalendarz.Type = GetType(String)
        Me.dscmbKalendarz.Value = Nothing
        '
        'btndir3
        '
        Me.btndir3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btndir3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btndir3.Location = New System.Drawing.Point(764, 212)
        Me.btndir3.Name = "btndir3"
        Me.btndir3.Size = New System.Drawing.Size(72, 20)
        Me.btndir3.TabIndex = 8
        Me.btndir3.Text = "Wybierz"
        Me.btndir3.Visible = False
        '
        'dspathlog
        '
        Me.dspathlog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dspathlog.AutoCompleteItems = Nothing
        Me.dspathlog.BackColor = System.Drawing.Color.White
        Me.dspathlog.BorderColorActive = System.Drawing.Color.Blue
        Me.dspathlog.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dspathlog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dspathlog.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dspathlog.DbFieldName = "pathlog"
        Me.dspathlog.ErrorMessage = ""
        Me.dspathlog.Location = New System.Drawing.Point(144, 212)
        Me.dspathlog.MaxLength = 31
        Me.dspathlog.Name = "dspathlog"
        Me.dspathlog.ReadOnly = True
        Me.dspathlog.Size = New System.Drawing.Size(616, 20)
        Me.dspathlog.TabIndex = 7
        Me.dspathlog.Type = GetType(String)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(8, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 44)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Katalog plików LOG"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(764, 256)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 20)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Wybierz"
        Me.Button1.Visible = False
        '
        'dsPlikNotatnika
        '
        Me.dsPlikNotatnika.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dsPlikNotatnika.AutoCompleteItems = Nothing
        Me.dsPlikNotatnika.BackColor = System.Drawing.Color.White
        Me.dsPlikNotatnika.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPlikNotatnika.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPlikNotatnika.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPlikNotatnika.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPlikNotatnika.DbFieldName = "notatnikplik"
        Me.dsPlikNotatnika.ErrorMessage = ""
        Me.dsPlikNotatnika.Location = New System.Drawing.Point(144, 256)
        Me.dsPlikNotatnika.MaxLength = 31
        Me.dsPlikNotatnika.Name = "dsPlikNotatnika"
        Me.dsPlikNotatnika.ReadOnly = True
        Me.dsPlikNotatnika.Size = New System.Drawing.Size(616, 20)
        Me.dsPlikNotatnika.TabIndex = 9
        Me.dsPlikNotatnika.Type = GetType(String)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 249)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 44)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Plik notatnika:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsComboBoxBool1
        '
        Me.DsComboBoxBool1.BackColor = System.Drawing.Color.White
        Me.DsComboBoxBool1.DbFieldName = "notatnikautomat"
        Me.DsComboBoxBool1.DefaultValue = "0"
        Me.DsComboBoxBool1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsComboBoxBool1.EditMode = False
        Me.DsComboBoxBool1.ErrorMessage = ""
        Me.DsComboBoxBool1.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.DsComboBoxBool1.Location = New System.Drawing.Point(142, 296)
        Me.DsComboBoxBool1.MaxLength = 3
        Me.DsComboBoxBool1.Modified = False
        Me.DsComboBoxBool1.Name = "DsComboBoxBool1"
        Me.DsComboBoxBool1.Size = New System.Drawing.Size(55, 21)
        Me.DsComboBoxBool1.TabIndex = 11
        Me.DsComboBoxBool1.Type = GetType(Boolean)
        Me.DsComboBoxBool1.Value = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 47)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Wyświetlaj notatnik przy otwieraniu firmy"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmSettings
        '
        Me.ClientSize = New System.Drawing.Size(842, 364)
        Me.Controls.Add(Me.DsComboBoxBool1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dsPlikNotatnika)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btndir3)
        Me.Controls.Add(Me.dspathlog)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dscmbKalendarz)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnDir2)
        Me.Controls.Add(Me.dspathdoctemplate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dssystemgodzinowy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDir)
        Me.Controls.Add(Me.dsexportdir)
        Me.Controls.Add(Me.lblNAZWASKR)
        Me.Name = "frmSettings"
        Me.Text = "Ustawienia"
        Me.Controls.SetChildIndex(Me.lblNAZWASKR, 0)
        Me.Controls.SetChildIndex(Me.dsexportdir, 0)
        Me.Controls.SetChildIndex(Me.btnDir, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.dssystemgodzinowy, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dspathdoctemplate, 0)
        Me.Controls.SetChildIndex(Me.btnDir2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.dscmbKalendarz, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.dspathlog, 0)
        Me.Controls.SetChildIndex(Me.btndir3, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.dsPlikNotatnika, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.DsComboBoxBool1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
