Partial Public Class frmPracDane
    Inherits Controls.BaseFormFiltr

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'DsTextBox17
        '
        Me.DsTextBox17.MaxLength = 10
        Me.DsTextBox17.Name = "DsTextBox17"
        Me.DsTextBox17.ReadOnly = True
        Me.DsTextBox17.Size = New System.Drawing.Size(110, 20)
        Me.DsTextBox17.TabIndex = 3
        Me.DsTextBox17.Type = GetType(String)
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(256, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 20)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Numer mieszkania:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(24, 184)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 20)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Województwo:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox18
        '
        Me.DsTextBox18.AutoCompleteItems = Nothing
        Me.DsTextBox18.BackColor = System.Drawing.Color.White
        Me.DsTextBox18.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox18.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox18.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBox18.DbDictionaryName = "Pracownicy"
        Me.DsTextBox18.DbFieldName = "AK_GMINADZIELNICA"
        Me.DsTextBox18.ErrorMessage = ""
        Me.DsTextBox18.Location = New System.Drawing.Point(136, 248)
        Me.DsTextBox18.MaxLength = 30
        Me.DsTextBox18.Name = "DsTextBox18"
        Me.DsTextBox18.ReadOnly = True
        Me.DsTextBox18.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox18.TabIndex = 9
        Me.DsTextBox18.Type = GetType(String)
        '
        'DsTextBox19
        '
        Me.DsTextBox19.AutoCompleteItems = Nothing
        Me.DsTextBox19.BackColor = System.Drawing.Color.White
        Me.DsTextBox19.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox19.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox19.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox19.DbFieldName = "AK_TELEFON1"
        Me.DsTextBox19.ErrorMessage = ""
        Me.DsTextBox19.Location = New System.Drawing.Point(136, 296)
        Me.DsTextBox19.MaxLength = 20
        Me.DsTextBox19.Name = "DsTextBox19"
        Me.DsTextBox19.ReadOnly = True
        Me.DsTextBox19.Size = New System.Drawing.Size(184, 20)
        Me.DsTextBox19.TabIndex = 10
        Me.DsTextBox19.Type = GetType(String)
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(24, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 20)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "Kod:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox20
        '
        Me.DsTextBox20.AutoCompleteItems = Nothing
        Me.DsTextBox20.BackColor = System.Drawing.Color.White
        Me.DsTextBox20.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox20.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox20.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox20.DbFieldName = "AK_POCZTA"
        Me.DsTextBox20.ErrorMessage = ""
        Me.DsTextBox20.Location = New System.Drawing.Point(312, 136)
        Me.DsTextBox20.MaxLength = 30
        Me.DsTextBox20.Name = "DsTextBox20"
        Me.DsTextBox20.ReadOnly = True
        Me.DsTextBox20.Size = New System.Drawing.Size(280, 20)
        Me.DsTextBox20.TabIndex = 6
        Me.DsTextBox20.Type = GetType(String)
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(24, 248)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 20)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Gmina/dzielnica:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox21
        '
        Me.DsTextBox21.AutoCompleteItems = Nothing
        Me.DsTextBox21.BackColor = System.Drawing.Color.White
        Me.DsTextBox21.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox21.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox21.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBox21.DbDictionaryName = "Pracownicy"
        Me.DsTextBox21.DbFieldName = "AK_POWIAT"
        Me.DsTextBox21.ErrorMessage = ""
        Me.DsTextBox21.Location = New System.Drawing.Point(136, 216)
        Me.DsTextBox21.MaxLength = 50
        Me.DsTextBox21.Name = "DsTextBox21"
        Me.DsTextBox21.ReadOnly = True
        Me.DsTextBox21.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox21.TabIndex = 8
        Me.DsTextBox21.Type = GetType(String)
        '
        'DsTextBox22
        '
        Me.DsTextBox22.AutoCompleteItems = Nothing
        Me.DsTextBox22.BackColor = System.Drawing.Color.White
        Me.DsTextBox22.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox22.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox22.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox22.DbFieldName = "AK_TELEFON2"
        Me.DsTextBox22.ErrorMessage = ""
        Me.DsTextBox22.Location = New System.Drawing.Point(384, 296)
        Me.DsTextBox22.MaxLength = 20
        Me.DsTextBox22.Name = "DsTextBox22"
        Me.DsTextBox22.ReadOnly = True
        Me.DsTextBox22.Size = New System.Drawing.Size(208, 20)
        Me.DsTextBox22.TabIndex = 11
        Me.DsTextBox22.Type = GetType(String)
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(24, 296)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 20)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Telefon:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsAK_EMAIL
        '
        Me.dsAK_EMAIL.AutoCompleteItems = Nothing
        Me.dsAK_EMAIL.BackColor = System.Drawing.Color.White
        Me.dsAK_EMAIL.BorderColorActive = System.Drawing.Color.Blue
        Me.dsAK_EMAIL.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsAK_EMAIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsAK_EMAIL.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsAK_EMAIL.DbFieldName = "AK_EMAIL"
        Me.dsAK_EMAIL.ErrorMessage = ""
        Me.dsAK_EMAIL.Location = New System.Drawing.Point(136, 328)
        Me.dsAK_EMAIL.MaxLength = 80
        Me.dsAK_EMAIL.Name = "dsAK_EMAIL"
        Me.dsAK_EMAIL.ReadOnly = True
        Me.dsAK_EMAIL.Size = New System.Drawing.Size(330, 20)
        Me.dsAK_EMAIL.TabIndex = 12
        Me.dsAK_EMAIL.Type = GetType(String)
        '
        'lblAK_EMAIL
        '
        Me.lblAK_EMAIL.BackColor = System.Drawing.Color.Transparent
        Me.lblAK_EMAIL.Location = New System.Drawing.Point(24, 328)
        Me.lblAK_EMAIL.Name = "lblAK_EMAIL"
        Me.lblAK_EMAIL.Size = New System.Drawing.Size(104, 20)
        Me.lblAK_EMAIL.TabIndex = 57
        Me.lblAK_EMAIL.Text = "Email:"
        Me.lblAK_EMAIL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.Label30)
        Me.TabPage6.Controls.Add(Me.Label29)
        Me.TabPage6.Controls.Add(Me.Label28)
        Me.TabPage6.Controls.Add(Me.dsOchr_Add_user)
        Me.TabPage6.Controls.Add(Me.lblOchr_Add_user)
        Me.TabPage6.Controls.Add(Me.dsOchr_Edit_user)
        Me.TabPage6.Controls.Add(Me.lblOchr_Edit_user)
        Me.TabPage6.Controls.Add(Me.dsOchr_Add_date)
        Me.TabPage6.Controls.Add(Me.lblOchr_Add_date)
        Me.TabPage6.Controls.Add(Me.dsOchr_edit_date)
        Me.TabPage6.Controls.Add(Me.lblOchr_edit_date)
        Me.TabPage6.Controls.Add(Me.dsOchr_zrodlo_danych)
        Me.TabPage6.Controls.Add(Me.lblOchr_zrodlo_danych)
        Me.TabPage6.Controls.Add(Me.dsOchr_sprzeciw)
        Me.TabPage6.Controls.Add(Me.lblOchr_sprzeciw)
        Me.TabPage6.Controls.Add(Me.dsOchr_udostepniono)
        Me.TabPage6.Controls.Add(Me.lblOchr_udostepniono)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(784, 590)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Ochrona"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label30.Location = New System.Drawing.Point(16, 192)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(128, 20)
        Me.Label30.TabIndex = 71
        Me.Label30.Text = "Inne informacje:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label29.Location = New System.Drawing.Point(16, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(128, 20)
        Me.Label29.TabIndex = 70
        Me.Label29.Text = "Zmiana danych:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label28.Location = New System.Drawing.Point(16, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(128, 20)
        Me.Label28.TabIndex = 69
        Me.Label28.Text = "Wprowadzenie danych:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOchr_Add_user
        '
        Me.dsOchr_Add_user.AutoCompleteItems = Nothing
        Me.dsOchr_Add_user.BackColor = System.Drawing.Color.White
        Me.dsOchr_Add_user.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOchr_Add_user.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOchr_Add_user.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOchr_Add_user.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOchr_Add_user.DbFieldName = "Ochr_Add_user"
        Me.dsOchr_Add_user.ErrorMessage = ""
        Me.dsOchr_Add_user.Location = New System.Drawing.Point(176, 32)
        Me.dsOchr_Add_user.MaxLength = 100
        Me.dsOchr_Add_user.Name = "dsOchr_Add_user"
        Me.dsOchr_Add_user.ReadOnly = True
        Me.dsOchr_Add_user.Size = New System.Drawing.Size(352, 20)
        Me.dsOchr_Add_user.TabIndex = 1
        Me.dsOchr_Add_user.Type = GetType(String)
        '
        'lblOchr_Add_user
        '
        Me.lblOchr_Add_user.BackColor = System.Drawing.Color.Transparent
        Me.lblOchr_Add_user.Location = New System.Drawing.Point(32, 32)
        Me.lblOchr_Add_user.Name = "lblOchr_Add_user"
        Me.lblOchr_Add_user.Size = New System.Drawing.Size(120, 20)
        Me.lblOchr_Add_user.TabIndex = 2
        Me.lblOchr_Add_user.Text = "Użytkownik:"
        Me.lblOchr_Add_user.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOchr_Edit_user
        '
        Me.dsOchr_Edit_user.AutoCompleteItems = Nothing
        Me.dsOchr_Edit_user.BackColor = System.Drawing.Color.White
        Me.dsOchr_Edit_user.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOchr_Edit_user.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOchr_Edit_user.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOchr_Edit_user.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOchr_Edit_user.DbFieldName = "Ochr_Edit_user"
        Me.dsOchr_Edit_user.ErrorMessage = ""
        Me.dsOchr_Edit_user.Location = New System.Drawing.Point(176, 120)
        Me.dsOchr_Edit_user.MaxLength = 100
        Me.dsOchr_Edit_user.Name = "dsOchr_Edit_user"
        Me.dsOchr_Edit_user.ReadOnly = True
        Me.dsOchr_Edit_user.Size = New System.Drawing.Size(352, 20)
        Me.dsOchr_Edit_user.TabIndex = 3
        Me.dsOchr_Edit_user.Type = GetType(String)
        '
        'lblOchr_Edit_user
        '
        Me.lblOchr_Edit_user.BackColor = System.Drawing.Color.Transparent
        Me.lblOchr_Edit_user.Location = New System.Drawing.Point(32, 120)
        Me.lblOchr_Edit_user.Name = "lblOchr_Edit_user"
        Me.lblOchr_Edit_user.Size = New System.Drawing.Size(120, 20)
        Me.lblOchr_Edit_user.TabIndex = 3
        Me.lblOchr_Edit_user.Text = "Użytkownik:"
        Me.lblOchr_Edit_user.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOchr_Add_date
        '
        Me.dsOchr_Add_date.AutoCompleteItems = Nothing
        Me.dsOchr_Add_date.BackColor = System.Drawing.Color.White
        Me.dsOchr_Add_date.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOchr_Add_date.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOchr_Add_date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOchr_Add_date.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOchr_Add_date.DbFieldName = "Ochr_Add_date"
        Me.dsOchr_Add_date.ErrorMessage = ""
        Me.dsOchr_Add_date.Location = New System.Drawing.Point(176, 66)
        Me.dsOchr_Add_date.Name = "dsOchr_Add_date"
        Me.dsOchr_Add_date.ReadOnly = True
        Me.dsOchr_Add_date.Size = New System.Drawing.Size(100, 20)
        Me.dsOchr_Add_date.TabIndex = 2
        Me.dsOchr_Add_date.Type = GetType(Date)
        Me.dsOchr_Add_date.Value = Nothing
        '
        'lblOchr_Add_date
        '
        Me.lblOchr_Add_date.BackColor = System.Drawing.Color.Transparent
        Me.lblOchr_Add_date.Location = New System.Drawing.Point(32, 64)
        Me.lblOchr_Add_date.Name = "lblOchr_Add_date"
        Me.lblOchr_Add_date.Size = New System.Drawing.Size(120, 20)
        Me.lblOchr_Add_date.TabIndex = 4
        Me.lblOchr_Add_date.Text = "Data:"
        Me.lblOchr_Add_date.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOchr_edit_date
        '
        Me.dsOchr_edit_date.AutoCompleteItems = Nothing
        Me.dsOchr_edit_date.BackColor = System.Drawing.Color.White
        Me.dsOchr_edit_date.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOchr_edit_date.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOchr_edit_date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOchr_edit_date.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOchr_edit_date.DbFieldName = "Ochr_edit_date"
        Me.dsOchr_edit_date.ErrorMessage = ""
        Me.dsOchr_edit_date.Location = New System.Drawing.Point(176, 154)
        Me.dsOchr_edit_date.Name = "dsOchr_edit_date"
        Me.dsOchr_edit_date.ReadOnly = True
        Me.dsOchr_edit_date.Size = New System.Drawing.Size(100, 20)
        Me.dsOchr_edit_date.TabIndex = 4
        Me.dsOchr_edit_date.Type = GetType(Date)
        Me.dsOchr_edit_date.Value = Nothing
        '
        'lblOchr_edit_date
        '
        Me.lblOchr_edit_date.BackColor = System.Drawing.Color.Transparent
        Me.lblOchr_edit_date.Location = New System.Drawing.Point(32, 152)
        Me.lblOchr_edit_date.Name = "lblOchr_edit_date"
        Me.lblOchr_edit_date.Size = New System.Drawing.Size(120, 20)
        Me.lblOchr_edit_date.TabIndex = 5
        Me.lblOchr_edit_date.Text = "Data:"
        Me.lblOchr_edit_date.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOchr_zrodlo_danych
        '
        Me.dsOchr_zrodlo_danych.AutoCompleteItems = Nothing
        Me.dsOchr_zrodlo_danych.BackColor = System.Drawing.Color.White
        Me.dsOchr_zrodlo_danych.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOchr_zrodlo_danych.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOchr_zrodlo_danych.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOchr_zrodlo_danych.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOchr_zrodlo_danych.DbFieldName = "Ochr_zrodlo_danych"
        Me.dsOchr_zrodlo_danych.ErrorMessage = ""
        Me.dsOchr_zrodlo_danych.Location = New System.Drawing.Point(176, 224)
        Me.dsOchr_zrodlo_danych.MaxLength = 200
        Me.dsOchr_zrodlo_danych.Name = "dsOchr_zrodlo_danych"
        Me.dsOchr_zrodlo_danych.ReadOnly = True
        Me.dsOchr_zrodlo_danych.Size = New System.Drawing.Size(504, 20)
        Me.dsOchr_zrodlo_danych.TabIndex = 5
        Me.dsOchr_zrodlo_danych.Type = GetType(String)
        '
        'lblOchr_zrodlo_danych
        '
        Me.lblOchr_zrodlo_danych.BackColor = System.Drawing.Color.Transparent
        Me.lblOchr_zrodlo_danych.Location = New System.Drawing.Point(24, 224)
        Me.lblOchr_zrodlo_danych.Name = "lblOchr_zrodlo_danych"
        Me.lblOchr_zrodlo_danych.Size = New System.Drawing.Size(144, 20)
        Me.lblOchr_zrodlo_danych.TabIndex = 6
        Me.lblOchr_zrodlo_danych.Text = "Pochodzenie danych:"
        Me.lblOchr_zrodlo_danych.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOchr_sprzeciw
        '
        Me.dsOchr_sprzeciw.AutoCompleteItems = Nothing
        Me.dsOchr_sprzeciw.BackColor = System.Drawing.Color.White
        Me.dsOchr_sprzeciw.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOchr_sprzeciw.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOchr_sprzeciw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOchr_sprzeciw.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOchr_sprzeciw.DbFieldName = "Ochr_sprzeciw"
        Me.dsOchr_sprzeciw.ErrorMessage = ""
        Me.dsOchr_sprzeciw.Location = New System.Drawing.Point(176, 256)
        Me.dsOchr_sprzeciw.MaxLength = 200
        Me.dsOchr_sprzeciw.Name = "dsOchr_sprzeciw"
        Me.dsOchr_sprzeciw.ReadOnly = True
        Me.dsOchr_sprzeciw.Size = New System.Drawing.Size(504, 20)
        Me.dsOchr_sprzeciw.TabIndex = 6
        Me.dsOchr_sprzeciw.Type = GetType(String)
        '
        'lblOchr_sprzeciw
        '
        Me.lblOchr_sprzeciw.BackColor = System.Drawing.Color.Transparent
        Me.lblOchr_sprzeciw.Location = New System.Drawing.Point(24, 256)
        Me.lblOchr_sprzeciw.Name = "lblOchr_sprzeciw"
        Me.lblOchr_sprzeciw.Size = New System.Drawing.Size(152, 20)
        Me.lblOchr_sprzeciw.TabIndex = 7
        Me.lblOchr_sprzeciw.Text = "Sprzeciw do przetwarzania:"
        Me.lblOchr_sprzeciw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOchr_udostepniono
        '
        Me.dsOchr_udostepniono.AutoCompleteItems = Nothing
        Me.dsOchr_udostepniono.BackColor = System.Drawing.Color.White
        Me.dsOchr_udostepniono.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOchr_udostepniono.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOchr_udostepniono.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOchr_udostepniono.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOchr_udostepniono.DbFieldName = "Ochr_udostepniono"
        Me.dsOchr_udostepniono.ErrorMessage = ""
        Me.dsOchr_udostepniono.Location = New System.Drawing.Point(176, 288)
        Me.dsOchr_udostepniono.MaxLength = 500
        Me.dsOchr_udostepniono.Multiline = True
        Me.dsOchr_udostepniono.Name = "dsOchr_udostepniono"
        Me.dsOchr_udostepniono.ReadOnly = True
        Me.dsOchr_udostepniono.Size = New System.Drawing.Size(500, 168)
        Me.dsOchr_udostepniono.TabIndex = 7
        Me.dsOchr_udostepniono.Type = GetType(String)
        '
        'lblOchr_udostepniono
        '
        Me.lblOchr_udostepniono.BackColor = System.Drawing.Color.Transparent
        Me.lblOchr_udostepniono.Location = New System.Drawing.Point(24, 288)
        Me.lblOchr_udostepniono.Name = "lblOchr_udostepniono"
        Me.lblOchr_udostepniono.Size = New System.Drawing.Size(144, 24)
        Me.lblOchr_udostepniono.TabIndex = 8
        Me.lblOchr_udostepniono.Text = "Informacje o udostępnieniu danych:"
        Me.lblOchr_udostepniono.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsKrajKod_AZ
        '
        Me.dsKrajKod_AZ.AutoCompleteItems = Nothing
        Me.dsKrajKod_AZ.BackColor = System.Drawing.Color.White
        Me.dsKrajKod_AZ.BorderColorActive = System.Drawing.Color.Blue
        Me.dsKrajKod_AZ.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsKrajKod_AZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsKrajKod_AZ.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsKrajKod_AZ.DbFieldName = "KRAJ_KOD"
        Me.dsKrajKod_AZ.ErrorMessage = ""
        Me.dsKrajKod_AZ.DefaultValue = "PL"
        Me.dsKrajKod_AZ.Location = New System.Drawing.Point(482, 348)
        Me.dsKrajKod_AZ.MaxLength = 9
        Me.dsKrajKod_AZ.Name = "dsKrajKod_AZ"
        Me.dsKrajKod_AZ.ReadOnly = True
        Me.dsKrajKod_AZ.Size = New System.Drawing.Size(110, 20)
        Me.dsKrajKod_AZ.TabIndex = 14
        Me.dsKrajKod_AZ.Type = GetType(String)
        '
        'lblPracaSpec_KOD
        '
        Me.lblPracaSpec_KOD.BackColor = System.Drawing.Color.Transparent
        Me.lblPracaSpec_KOD.Location = New System.Drawing.Point(412, 348)
        Me.lblPracaSpec_KOD.Name = "lblPracaSpec_KOD"
        Me.lblPracaSpec_KOD.Size = New System.Drawing.Size(64, 20)
        Me.lblPracaSpec_KOD.TabIndex = 41
        Me.lblPracaSpec_KOD.Text = "Kod:"
        Me.lblPracaSpec_KOD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dskrajkod_AM
        '
        Me.dskrajkod_AM.AutoCompleteItems = Nothing
        Me.dskrajkod_AM.BackColor = System.Drawing.Color.White
        Me.dskrajkod_AM.BorderColorActive = System.Drawing.Color.Blue
        Me.dskrajkod_AM.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dskrajkod_AM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskrajkod_AM.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dskrajkod_AM.DbFieldName = "AM_KRAJ_KOD"
        Me.dskrajkod_AM.ErrorMessage = ""
        Me.dskrajkod_AM.DefaultValue = "PL"
        Me.dskrajkod_AM.Location = New System.Drawing.Point(482, 342)
        Me.dskrajkod_AM.MaxLength = 9
        Me.dskrajkod_AM.Name = "dskrajkod_AM"
        Me.dskrajkod_AM.ReadOnly = True
        Me.dskrajkod_AM.Size = New System.Drawing.Size(110, 20)
        Me.dskrajkod_AM.TabIndex = 13
        Me.dskrajkod_AM.Type = GetType(String)
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(412, 342)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(64, 20)
        Me.Label52.TabIndex = 43
        Me.Label52.Text = "Kod:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dskrajkod_ak
        '
        Me.dskrajkod_ak.AutoCompleteItems = Nothing
        Me.dskrajkod_ak.BackColor = System.Drawing.Color.White
        Me.dskrajkod_ak.BorderColorActive = System.Drawing.Color.Blue
        Me.dskrajkod_ak.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dskrajkod_ak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskrajkod_ak.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dskrajkod_ak.DbFieldName = "AK_KRAJ_KOD"
        Me.dskrajkod_ak.ErrorMessage = ""
        Me.dskrajkod_ak.DefaultValue = "PL"
        Me.dskrajkod_ak.Location = New System.Drawing.Point(482, 370)
        Me.dskrajkod_ak.MaxLength = 9
        Me.dskrajkod_ak.Name = "dskrajkod_ak"
        Me.dskrajkod_ak.ReadOnly = True
        Me.dskrajkod_ak.Size = New System.Drawing.Size(110, 20)
        Me.dskrajkod_ak.TabIndex = 14
        Me.dskrajkod_ak.Type = GetType(String)
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(412, 370)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(64, 20)
        Me.Label53.TabIndex = 62
        Me.Label53.Text = "Kod:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracDane
        '
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(826, 600)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmPracDane"
        Me.Text = "Dane pracownika"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
