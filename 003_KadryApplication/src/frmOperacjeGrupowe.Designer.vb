<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperacjeGrupowe
    Inherits KadryApplication.Controls.BaseForm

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dsDzial = New Lanlerix.Controls.dsComboBox
        Me.dsPracWyb = New Lanlerix.Controls.dsComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.dsBank = New Lanlerix.Controls.dsComboBox
        Me.dsUS = New Lanlerix.Controls.dsComboBox
        Me.dsIdentyfikatorPIT = New Lanlerix.Controls.dsComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.dsTypZawodowy = New KadryApplication.Controls.DsTextBoxDictionary
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Wykonywane dla:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Operacje:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Przenieś do działu:"
        '
        'dsDzial
        '
        Me.dsDzial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsDzial.ErrorMessage = ""
        Me.dsDzial.FormattingEnabled = True
        Me.dsDzial.Location = New System.Drawing.Point(162, 136)
        Me.dsDzial.Modified = False
        Me.dsDzial.Name = "dsDzial"
        Me.dsDzial.Size = New System.Drawing.Size(383, 21)
        Me.dsDzial.TabIndex = 5
        Me.dsDzial.Type = GetType(String)
        Me.dsDzial.Value = Nothing
        '
        'dsPracWyb
        '
        Me.dsPracWyb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsPracWyb.ErrorMessage = ""
        Me.dsPracWyb.FormattingEnabled = True
        Me.dsPracWyb.Location = New System.Drawing.Point(159, 47)
        Me.dsPracWyb.Modified = False
        Me.dsPracWyb.Name = "dsPracWyb"
        Me.dsPracWyb.Size = New System.Drawing.Size(386, 21)
        Me.dsPracWyb.TabIndex = 6
        Me.dsPracWyb.Type = GetType(String)
        Me.dsPracWyb.Value = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 217)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Wybierz Bank:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 257)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Wybierz Urząd Skarbowy:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 305)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Wybierz identyfikator dla PIT"
        '
        'dsBank
        '
        Me.dsBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsBank.ErrorMessage = ""
        Me.dsBank.FormattingEnabled = True
        Me.dsBank.Location = New System.Drawing.Point(162, 214)
        Me.dsBank.Modified = False
        Me.dsBank.Name = "dsBank"
        Me.dsBank.Size = New System.Drawing.Size(383, 21)
        Me.dsBank.TabIndex = 7
        Me.dsBank.Type = GetType(String)
        Me.dsBank.Value = Nothing
        '
        'dsUS
        '
        Me.dsUS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUS.ErrorMessage = ""
        Me.dsUS.FormattingEnabled = True
        Me.dsUS.Location = New System.Drawing.Point(162, 254)
        Me.dsUS.Modified = False
        Me.dsUS.Name = "dsUS"
        Me.dsUS.Size = New System.Drawing.Size(383, 21)
        Me.dsUS.TabIndex = 8
        Me.dsUS.Type = GetType(String)
        Me.dsUS.Value = Nothing
        '
        'dsIdentyfikatorPIT
        '
        Me.dsIdentyfikatorPIT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsIdentyfikatorPIT.ErrorMessage = ""
        Me.dsIdentyfikatorPIT.FormattingEnabled = True
        Me.dsIdentyfikatorPIT.Location = New System.Drawing.Point(162, 302)
        Me.dsIdentyfikatorPIT.Modified = False
        Me.dsIdentyfikatorPIT.Name = "dsIdentyfikatorPIT"
        Me.dsIdentyfikatorPIT.Size = New System.Drawing.Size(383, 21)
        Me.dsIdentyfikatorPIT.TabIndex = 9
        Me.dsIdentyfikatorPIT.Type = GetType(String)
        Me.dsIdentyfikatorPIT.Value = Nothing
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Location = New System.Drawing.Point(573, 40)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(180, 32)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "Wykonaj wybrane operacje"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Przenieś do typ zawodowy:"
        '
        'dsTypZawodowy
        '
        Me.dsTypZawodowy.AutoCompleteItems = Nothing
        Me.dsTypZawodowy.BackColor = System.Drawing.Color.White
        Me.dsTypZawodowy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTypZawodowy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTypZawodowy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTypZawodowy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsTypZawodowy.DbDictionaryName = "Pracownicy"
        Me.dsTypZawodowy.DbFieldName = "typzawodowy"
        Me.dsTypZawodowy.EditMode = True
        Me.dsTypZawodowy.ErrorMessage = ""
        Me.dsTypZawodowy.Location = New System.Drawing.Point(162, 177)
        Me.dsTypZawodowy.MaxLength = 50
        Me.dsTypZawodowy.Name = "dsTypZawodowy"
        Me.dsTypZawodowy.Size = New System.Drawing.Size(383, 20)
        Me.dsTypZawodowy.TabIndex = 6
        Me.dsTypZawodowy.Type = GetType(String)
        '
        'frmOperacjeGrupowe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(805, 523)
        Me.Controls.Add(Me.dsTypZawodowy)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.dsIdentyfikatorPIT)
        Me.Controls.Add(Me.dsUS)
        Me.Controls.Add(Me.dsBank)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dsPracWyb)
        Me.Controls.Add(Me.dsDzial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormName = ""
        Me.Name = "frmOperacjeGrupowe"
        Me.Text = "Operacje Grupowe"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.dsDzial, 0)
        Me.Controls.SetChildIndex(Me.dsPracWyb, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.dsBank, 0)
        Me.Controls.SetChildIndex(Me.dsUS, 0)
        Me.Controls.SetChildIndex(Me.dsIdentyfikatorPIT, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.dsTypZawodowy, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dsDzial As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsPracWyb As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dsBank As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsUS As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsIdentyfikatorPIT As Lanlerix.Controls.dsComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dsTypZawodowy As KadryApplication.Controls.DsTextBoxDictionary
End Class
