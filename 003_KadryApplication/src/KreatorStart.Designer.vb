<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KreatorStart
    Inherits KadryApplication.BaseKreatorNew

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KreatorStart))
        Me.chkStandardowyKalendarz = New System.Windows.Forms.CheckBox
        Me.lblSchemat = New System.Windows.Forms.Label
        Me.cmbSchemat = New System.Windows.Forms.ComboBox
        Me.chkKalPrac = New System.Windows.Forms.CheckBox
        Me.chkStandardoweswieta = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkWYnZasDoPrac = New System.Windows.Forms.CheckBox
        Me.dsWynZasKwota = New Lanlerix.Controls.dsTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkWynZasadnicze = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDataWyplaty = New System.Windows.Forms.ComboBox
        Me.chkOKresyRozliczeniowe = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.chkSkladkaWypadkowa = New System.Windows.Forms.CheckBox
        Me.chkFirmaUprawniona = New System.Windows.Forms.CheckBox
        Me.dsSkladkaWypadkowa = New Lanlerix.Controls.dsTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInfoMsg
        '
        Me.lblInfoMsg.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblInfoMsg.Size = New System.Drawing.Size(256, 282)
        Me.lblInfoMsg.Text = ""
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(457, 6)
        '
        'cmdAnuluj
        '
        Me.cmdAnuluj.Location = New System.Drawing.Point(674, 6)
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(565, 6)
        Me.cmdNext.Text = "Wykonaj"
        '
        'Panel1
        '
        Me.Panel1.Size = New System.Drawing.Size(770, 40)
        '
        'PanelInfo
        '
        Me.PanelInfo.Location = New System.Drawing.Point(503, 39)
        Me.PanelInfo.Size = New System.Drawing.Size(267, 333)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Size = New System.Drawing.Size(498, 333)
        Me.TabControl1.Controls.SetChildIndex(Me.TabPage3, 0)
        Me.TabControl1.Controls.SetChildIndex(Me.TabPage2, 0)
        Me.TabControl1.Controls.SetChildIndex(Me.TabPage1, 0)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkStandardoweswieta)
        Me.TabPage1.Controls.Add(Me.chkKalPrac)
        Me.TabPage1.Controls.Add(Me.lblSchemat)
        Me.TabPage1.Controls.Add(Me.cmbSchemat)
        Me.TabPage1.Controls.Add(Me.chkStandardowyKalendarz)
        Me.TabPage1.Size = New System.Drawing.Size(534, 304)
        Me.TabPage1.Text = "Krok 1 - kalendarz"
        '
        'chkStandardowyKalendarz
        '
        Me.chkStandardowyKalendarz.AutoSize = True
        Me.chkStandardowyKalendarz.Checked = True
        Me.chkStandardowyKalendarz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStandardowyKalendarz.Location = New System.Drawing.Point(28, 28)
        Me.chkStandardowyKalendarz.Name = "chkStandardowyKalendarz"
        Me.chkStandardowyKalendarz.Size = New System.Drawing.Size(182, 17)
        Me.chkStandardowyKalendarz.TabIndex = 0
        Me.chkStandardowyKalendarz.Text = "Utworzyć standardowy kalendarz"
        Me.chkStandardowyKalendarz.UseVisualStyleBackColor = True
        '
        'lblSchemat
        '
        Me.lblSchemat.Location = New System.Drawing.Point(59, 62)
        Me.lblSchemat.Name = "lblSchemat"
        Me.lblSchemat.Size = New System.Drawing.Size(113, 18)
        Me.lblSchemat.TabIndex = 18
        Me.lblSchemat.Text = "Schemat tygodnia:"
        '
        'cmbSchemat
        '
        Me.cmbSchemat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSchemat.Items.AddRange(New Object() {"Pięć dni po 8h", "Pięć dni po 4h", "Pięć dni po 6h", "Pięć dni po 2 h", "Pięć dni po 7h", "Pięć dni po 3,5h"})
        Me.cmbSchemat.Location = New System.Drawing.Point(184, 59)
        Me.cmbSchemat.Name = "cmbSchemat"
        Me.cmbSchemat.Size = New System.Drawing.Size(168, 21)
        Me.cmbSchemat.TabIndex = 1
        '
        'chkKalPrac
        '
        Me.chkKalPrac.AutoSize = True
        Me.chkKalPrac.Checked = True
        Me.chkKalPrac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKalPrac.Location = New System.Drawing.Point(62, 145)
        Me.chkKalPrac.Name = "chkKalPrac"
        Me.chkKalPrac.Size = New System.Drawing.Size(268, 17)
        Me.chkKalPrac.TabIndex = 3
        Me.chkKalPrac.Text = "Przyporządkować pracowników do ww. kalendarza"
        Me.chkKalPrac.UseVisualStyleBackColor = True
        '
        'chkStandardoweswieta
        '
        Me.chkStandardoweswieta.AutoSize = True
        Me.chkStandardoweswieta.Checked = True
        Me.chkStandardoweswieta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStandardoweswieta.Location = New System.Drawing.Point(62, 101)
        Me.chkStandardoweswieta.Name = "chkStandardoweswieta"
        Me.chkStandardoweswieta.Size = New System.Drawing.Size(167, 17)
        Me.chkStandardoweswieta.TabIndex = 2
        Me.chkStandardoweswieta.Text = "Utworzyć standardowe święta"
        Me.chkStandardoweswieta.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.cmbDataWyplaty)
        Me.TabPage2.Controls.Add(Me.chkWYnZasDoPrac)
        Me.TabPage2.Controls.Add(Me.dsWynZasKwota)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.chkWynZasadnicze)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.chkOKresyRozliczeniowe)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(490, 304)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Krok 2 - płace"
        '
        'chkWYnZasDoPrac
        '
        Me.chkWYnZasDoPrac.AutoSize = True
        Me.chkWYnZasDoPrac.Checked = True
        Me.chkWYnZasDoPrac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWYnZasDoPrac.Location = New System.Drawing.Point(59, 170)
        Me.chkWYnZasDoPrac.Name = "chkWYnZasDoPrac"
        Me.chkWYnZasDoPrac.Size = New System.Drawing.Size(250, 17)
        Me.chkWYnZasDoPrac.TabIndex = 4
        Me.chkWYnZasDoPrac.Text = "Jako standardowe dla wszystkich pracowników"
        Me.chkWYnZasDoPrac.UseVisualStyleBackColor = True
        '
        'dsWynZasKwota
        '
        Me.dsWynZasKwota.AutoCompleteItems = Nothing
        Me.dsWynZasKwota.BackColor = System.Drawing.Color.White
        Me.dsWynZasKwota.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWynZasKwota.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWynZasKwota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWynZasKwota.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsWynZasKwota.EditMode = True
        Me.dsWynZasKwota.ErrorMessage = ""
        Me.dsWynZasKwota.Location = New System.Drawing.Point(153, 133)
        Me.dsWynZasKwota.Name = "dsWynZasKwota"
        Me.dsWynZasKwota.Size = New System.Drawing.Size(165, 20)
        Me.dsWynZasKwota.TabIndex = 3
        Me.dsWynZasKwota.Text = "0,00"
        Me.dsWynZasKwota.Type = GetType(Decimal)
        Me.dsWynZasKwota.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(56, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 18)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Wartość:"
        '
        'chkWynZasadnicze
        '
        Me.chkWynZasadnicze.AutoSize = True
        Me.chkWynZasadnicze.Checked = True
        Me.chkWynZasadnicze.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWynZasadnicze.Location = New System.Drawing.Point(32, 101)
        Me.chkWynZasadnicze.Name = "chkWynZasadnicze"
        Me.chkWynZasadnicze.Size = New System.Drawing.Size(276, 17)
        Me.chkWynZasadnicze.TabIndex = 2
        Me.chkWynZasadnicze.Text = "Definiować standardowe wynagrodzenie zasadnicze:"
        Me.chkWynZasadnicze.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(56, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 18)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Data wypłaty:"
        '
        'cmbDataWyplaty
        '
        Me.cmbDataWyplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataWyplaty.Items.AddRange(New Object() {"Na koniec miesiąca", "10-tego dnia następnego miesiąca"})
        Me.cmbDataWyplaty.Location = New System.Drawing.Point(148, 59)
        Me.cmbDataWyplaty.Name = "cmbDataWyplaty"
        Me.cmbDataWyplaty.Size = New System.Drawing.Size(283, 21)
        Me.cmbDataWyplaty.TabIndex = 1
        '
        'chkOKresyRozliczeniowe
        '
        Me.chkOKresyRozliczeniowe.AutoSize = True
        Me.chkOKresyRozliczeniowe.Checked = True
        Me.chkOKresyRozliczeniowe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOKresyRozliczeniowe.Location = New System.Drawing.Point(32, 26)
        Me.chkOKresyRozliczeniowe.Name = "chkOKresyRozliczeniowe"
        Me.chkOKresyRozliczeniowe.Size = New System.Drawing.Size(243, 17)
        Me.chkOKresyRozliczeniowe.TabIndex = 0
        Me.chkOKresyRozliczeniowe.Text = "Definiować standardowe okresy rozliczeniowe"
        Me.chkOKresyRozliczeniowe.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.chkSkladkaWypadkowa)
        Me.TabPage3.Controls.Add(Me.chkFirmaUprawniona)
        Me.TabPage3.Controls.Add(Me.dsSkladkaWypadkowa)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(490, 304)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Krok 3 - Firma"
        '
        'chkSkladkaWypadkowa
        '
        Me.chkSkladkaWypadkowa.AutoSize = True
        Me.chkSkladkaWypadkowa.Checked = True
        Me.chkSkladkaWypadkowa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSkladkaWypadkowa.Location = New System.Drawing.Point(28, 21)
        Me.chkSkladkaWypadkowa.Name = "chkSkladkaWypadkowa"
        Me.chkSkladkaWypadkowa.Size = New System.Drawing.Size(187, 17)
        Me.chkSkladkaWypadkowa.TabIndex = 0
        Me.chkSkladkaWypadkowa.Text = "Definiowanie składki wypadkowej"
        Me.chkSkladkaWypadkowa.UseVisualStyleBackColor = True
        '
        'chkFirmaUprawniona
        '
        Me.chkFirmaUprawniona.AutoSize = True
        Me.chkFirmaUprawniona.Location = New System.Drawing.Point(28, 99)
        Me.chkFirmaUprawniona.Name = "chkFirmaUprawniona"
        Me.chkFirmaUprawniona.Size = New System.Drawing.Size(313, 17)
        Me.chkFirmaUprawniona.TabIndex = 2
        Me.chkFirmaUprawniona.Text = "Firma jest uprawniona do wypłacania zasiłków chorobowych"
        Me.chkFirmaUprawniona.UseVisualStyleBackColor = True
        '
        'dsSkladkaWypadkowa
        '
        Me.dsSkladkaWypadkowa.AutoCompleteItems = Nothing
        Me.dsSkladkaWypadkowa.BackColor = System.Drawing.Color.White
        Me.dsSkladkaWypadkowa.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSkladkaWypadkowa.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSkladkaWypadkowa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSkladkaWypadkowa.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsSkladkaWypadkowa.EditMode = True
        Me.dsSkladkaWypadkowa.ErrorMessage = ""
        Me.dsSkladkaWypadkowa.Location = New System.Drawing.Point(236, 56)
        Me.dsSkladkaWypadkowa.Name = "dsSkladkaWypadkowa"
        Me.dsSkladkaWypadkowa.Size = New System.Drawing.Size(165, 20)
        Me.dsSkladkaWypadkowa.TabIndex = 1
        Me.dsSkladkaWypadkowa.Text = "0,00"
        Me.dsSkladkaWypadkowa.Type = GetType(Decimal)
        Me.dsSkladkaWypadkowa.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(49, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 18)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Wysokość składki wypadkowej:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.PeachPuff
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Location = New System.Drawing.Point(3, 219)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(484, 82)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Zawsze w późniejszym czasie będziesz mógł zmienić wszystkie występujące w oknie us" & _
            "tawienia." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Okno to można ponownie otworzyć z Menu: System/Szybka pomoc/Pierwsz" & _
            "y start"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KreatorStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(770, 442)
        Me.Name = "KreatorStart"
        Me.Text = "Pierwszy start"
        Me.Panel1.ResumeLayout(False)
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkStandardowyKalendarz As System.Windows.Forms.CheckBox
    Friend WithEvents lblSchemat As System.Windows.Forms.Label
    Friend WithEvents cmbSchemat As System.Windows.Forms.ComboBox
    Friend WithEvents chkKalPrac As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkWynZasadnicze As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDataWyplaty As System.Windows.Forms.ComboBox
    Friend WithEvents chkOKresyRozliczeniowe As System.Windows.Forms.CheckBox
    Friend WithEvents chkStandardoweswieta As System.Windows.Forms.CheckBox
    Friend WithEvents dsWynZasKwota As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkWYnZasDoPrac As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chkFirmaUprawniona As System.Windows.Forms.CheckBox
    Friend WithEvents dsSkladkaWypadkowa As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkSkladkaWypadkowa As System.Windows.Forms.CheckBox
End Class
