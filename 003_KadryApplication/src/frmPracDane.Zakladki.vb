Imports Lanlerix.Controls
Imports KadryLogic
Imports Lanlerix.Extensions
Imports System.Data.Common

Partial Public Class frmPracDane
    Inherits Controls.BaseFormFiltr

#Region " Windows Form Designer generated code "

    ' UWAGA: Procedura niezbędna dla Projektanta formularzy systemu Windows
    ' Może ona być modyfikowana przy użyciu Projektanta formularzy systemu Windows.  
    ' Nie należy modyfikować przy użyciu edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.dsNRDOMU.DbFieldName = "NRDOMU"
        Me.dsNRDOMU.ErrorMessage = ""
        Me.dsNRDOMU.Location = New System.Drawing.Point(136, 48)
        Me.dsNRDOMU.MaxLength = 10
        Me.dsNRDOMU.Name = "dsNRDOMU"
        Me.dsNRDOMU.ReadOnly = True
        Me.dsNRDOMU.Size = New System.Drawing.Size(110, 20)
        Me.dsNRDOMU.TabIndex = 2
        Me.dsNRDOMU.Type = GetType(String)
        '
        'lblNRDOMU
        '
        Me.lblNRDOMU.BackColor = System.Drawing.Color.Transparent
        Me.lblNRDOMU.Location = New System.Drawing.Point(24, 48)
        Me.lblNRDOMU.Name = "lblNRDOMU"
        Me.lblNRDOMU.Size = New System.Drawing.Size(96, 20)
        Me.lblNRDOMU.TabIndex = 16
        Me.lblNRDOMU.Text = "Numer domu:"
        Me.lblNRDOMU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNRMIESZKANIA
        '
        Me.dsNRMIESZKANIA.AutoCompleteItems = Nothing
        Me.dsNRMIESZKANIA.BackColor = System.Drawing.Color.White
        Me.dsNRMIESZKANIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNRMIESZKANIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNRMIESZKANIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNRMIESZKANIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNRMIESZKANIA.DbFieldName = "NRMIESZKANIA"
        Me.dsNRMIESZKANIA.ErrorMessage = ""
        Me.dsNRMIESZKANIA.Location = New System.Drawing.Point(368, 48)
        Me.dsNRMIESZKANIA.MaxLength = 10
        Me.dsNRMIESZKANIA.Name = "dsNRMIESZKANIA"
        Me.dsNRMIESZKANIA.ReadOnly = True
        Me.dsNRMIESZKANIA.Size = New System.Drawing.Size(110, 20)
        Me.dsNRMIESZKANIA.TabIndex = 3
        Me.dsNRMIESZKANIA.Type = GetType(String)
        '
        'lblNRMIESZKANIA
        '
        Me.lblNRMIESZKANIA.BackColor = System.Drawing.Color.Transparent
        Me.lblNRMIESZKANIA.Location = New System.Drawing.Point(256, 48)
        Me.lblNRMIESZKANIA.Name = "lblNRMIESZKANIA"
        Me.lblNRMIESZKANIA.Size = New System.Drawing.Size(120, 20)
        Me.lblNRMIESZKANIA.TabIndex = 17
        Me.lblNRMIESZKANIA.Text = "Numer mieszkania:"
        Me.lblNRMIESZKANIA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTELEFON1
        '
        Me.dsTELEFON1.AutoCompleteItems = Nothing
        Me.dsTELEFON1.BackColor = System.Drawing.Color.White
        Me.dsTELEFON1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTELEFON1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTELEFON1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTELEFON1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsTELEFON1.DbFieldName = "TELEFON1"
        Me.dsTELEFON1.ErrorMessage = ""
        Me.dsTELEFON1.Location = New System.Drawing.Point(136, 304)
        Me.dsTELEFON1.MaxLength = 20
        Me.dsTELEFON1.Name = "dsTELEFON1"
        Me.dsTELEFON1.ReadOnly = True
        Me.dsTELEFON1.Size = New System.Drawing.Size(184, 20)
        Me.dsTELEFON1.TabIndex = 11
        Me.dsTELEFON1.Type = GetType(String)
        '
        'lblTELEFON1
        '
        Me.lblTELEFON1.BackColor = System.Drawing.Color.Transparent
        Me.lblTELEFON1.Location = New System.Drawing.Point(24, 304)
        Me.lblTELEFON1.Name = "lblTELEFON1"
        Me.lblTELEFON1.Size = New System.Drawing.Size(96, 20)
        Me.lblTELEFON1.TabIndex = 18
        Me.lblTELEFON1.Text = "Telefon:"
        Me.lblTELEFON1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsTELEFON2
        '
        Me.dsTELEFON2.AcceptsTab = True
        Me.dsTELEFON2.AutoCompleteItems = Nothing
        Me.dsTELEFON2.BackColor = System.Drawing.Color.White
        Me.dsTELEFON2.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTELEFON2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTELEFON2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTELEFON2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsTELEFON2.DbFieldName = "TELEFON2"
        Me.dsTELEFON2.ErrorMessage = ""
        Me.dsTELEFON2.Location = New System.Drawing.Point(384, 304)
        Me.dsTELEFON2.MaxLength = 20
        Me.dsTELEFON2.Name = "dsTELEFON2"
        Me.dsTELEFON2.ReadOnly = True
        Me.dsTELEFON2.Size = New System.Drawing.Size(208, 20)
        Me.dsTELEFON2.TabIndex = 12
        Me.dsTELEFON2.Type = GetType(String)
        '
        'lblTELEFON2
        '
        Me.lblTELEFON2.BackColor = System.Drawing.Color.Transparent
        Me.lblTELEFON2.Location = New System.Drawing.Point(312, 304)
        Me.lblTELEFON2.Name = "lblTELEFON2"
        Me.lblTELEFON2.Size = New System.Drawing.Size(72, 20)
        Me.lblTELEFON2.TabIndex = 19
        Me.lblTELEFON2.Text = "Tel.kom."
        Me.lblTELEFON2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWOJEWODZTWO
        '
        Me.dsWOJEWODZTWO.AutoCompleteItems = Nothing
        Me.dsWOJEWODZTWO.BackColor = System.Drawing.Color.White
        Me.dsWOJEWODZTWO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWOJEWODZTWO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWOJEWODZTWO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWOJEWODZTWO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsWOJEWODZTWO.DbDictionaryName = "Pracownicy"
        Me.dsWOJEWODZTWO.DbFieldName = "WOJEWODZTWO"
        Me.dsWOJEWODZTWO.ErrorMessage = ""
        Me.dsWOJEWODZTWO.Location = New System.Drawing.Point(136, 181)
        Me.dsWOJEWODZTWO.MaxLength = 30
        Me.dsWOJEWODZTWO.Name = "dsWOJEWODZTWO"
        Me.dsWOJEWODZTWO.ReadOnly = True
        Me.dsWOJEWODZTWO.Size = New System.Drawing.Size(344, 20)
        Me.dsWOJEWODZTWO.TabIndex = 8
        Me.dsWOJEWODZTWO.Type = GetType(String)
        '
        'lblWOJEWODZTWO
        '
        Me.lblWOJEWODZTWO.BackColor = System.Drawing.Color.Transparent
        Me.lblWOJEWODZTWO.Location = New System.Drawing.Point(24, 181)
        Me.lblWOJEWODZTWO.Name = "lblWOJEWODZTWO"
        Me.lblWOJEWODZTWO.Size = New System.Drawing.Size(96, 20)
        Me.lblWOJEWODZTWO.TabIndex = 20
        Me.lblWOJEWODZTWO.Text = "Województwo:"
        Me.lblWOJEWODZTWO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsPOCZTA
        '
        Me.dsPOCZTA.AutoCompleteItems = Nothing
        Me.dsPOCZTA.BackColor = System.Drawing.Color.White
        Me.dsPOCZTA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsPOCZTA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsPOCZTA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsPOCZTA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsPOCZTA.DbFieldName = "POCZTA"
        Me.dsPOCZTA.ErrorMessage = ""
        Me.dsPOCZTA.Location = New System.Drawing.Point(312, 112)
        Me.dsPOCZTA.MaxLength = 30
        Me.dsPOCZTA.Name = "dsPOCZTA"
        Me.dsPOCZTA.ReadOnly = True
        Me.dsPOCZTA.Size = New System.Drawing.Size(280, 20)
        Me.dsPOCZTA.TabIndex = 6
        Me.dsPOCZTA.Type = GetType(String)
        '
        'lblPOCZTA
        '
        Me.lblPOCZTA.BackColor = System.Drawing.Color.Transparent
        Me.lblPOCZTA.Location = New System.Drawing.Point(256, 112)
        Me.lblPOCZTA.Name = "lblPOCZTA"
        Me.lblPOCZTA.Size = New System.Drawing.Size(56, 20)
        Me.lblPOCZTA.TabIndex = 21
        Me.lblPOCZTA.Text = "Poczta:"
        Me.lblPOCZTA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox1
        '
        Me.DsTextBox1.AutoCompleteItems = Nothing
        Me.DsTextBox1.BackColor = System.Drawing.Color.White
        Me.DsTextBox1.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox1.DbFieldName = "AM_ULICA"
        Me.DsTextBox1.ErrorMessage = ""
        Me.DsTextBox1.Location = New System.Drawing.Point(136, 40)
        Me.DsTextBox1.MaxLength = 50
        Me.DsTextBox1.Name = "DsTextBox1"
        Me.DsTextBox1.ReadOnly = True
        Me.DsTextBox1.Size = New System.Drawing.Size(456, 20)
        Me.DsTextBox1.TabIndex = 1
        Me.DsTextBox1.Type = GetType(String)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Ulica:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox2
        '
        Me.DsTextBox2.AutoCompleteItems = Nothing
        Me.DsTextBox2.BackColor = System.Drawing.Color.White
        Me.DsTextBox2.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox2.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox2.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox2.DbFieldName = "AM_NRDOMU"
        Me.DsTextBox2.ErrorMessage = ""
        Me.DsTextBox2.Location = New System.Drawing.Point(136, 72)
        Me.DsTextBox2.MaxLength = 10
        Me.DsTextBox2.Name = "DsTextBox2"
        Me.DsTextBox2.ReadOnly = True
        Me.DsTextBox2.Size = New System.Drawing.Size(110, 20)
        Me.DsTextBox2.TabIndex = 2
        Me.DsTextBox2.Type = GetType(String)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Numer domu:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(256, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Numer mieszkania:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox3
        '
        Me.DsTextBox3.AutoCompleteItems = Nothing
        Me.DsTextBox3.BackColor = System.Drawing.Color.White
        Me.DsTextBox3.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox3.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox3.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox3.DbFieldName = "AM_NRMIESZKANIA"
        Me.DsTextBox3.ErrorMessage = ""
        Me.DsTextBox3.Location = New System.Drawing.Point(368, 72)
        Me.DsTextBox3.MaxLength = 10
        Me.DsTextBox3.Name = "DsTextBox3"
        Me.DsTextBox3.ReadOnly = True
        Me.DsTextBox3.Size = New System.Drawing.Size(110, 20)
        Me.DsTextBox3.TabIndex = 3
        Me.DsTextBox3.Type = GetType(String)
        '
        'DsTextBox4
        '
        Me.DsTextBox4.AutoCompleteItems = Nothing
        Me.DsTextBox4.BackColor = System.Drawing.Color.White
        Me.DsTextBox4.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox4.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox4.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBox4.DbDictionaryName = "Pracownicy"
        Me.DsTextBox4.DbFieldName = "AM_GMINADZIELNICA"
        Me.DsTextBox4.ErrorMessage = ""
        Me.DsTextBox4.Location = New System.Drawing.Point(136, 248)
        Me.DsTextBox4.MaxLength = 30
        Me.DsTextBox4.Name = "DsTextBox4"
        Me.DsTextBox4.ReadOnly = True
        Me.DsTextBox4.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox4.TabIndex = 9
        Me.DsTextBox4.Type = GetType(String)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Gmina/dzielnica:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox5
        '
        Me.DsTextBox5.AutoCompleteItems = Nothing
        Me.DsTextBox5.BackColor = System.Drawing.Color.White
        Me.DsTextBox5.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox5.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox5.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBox5.DbDictionaryName = "Pracownicy"
        Me.DsTextBox5.DbFieldName = "AM_POWIAT"
        Me.DsTextBox5.ErrorMessage = ""
        Me.DsTextBox5.Location = New System.Drawing.Point(136, 216)
        Me.DsTextBox5.MaxLength = 50
        Me.DsTextBox5.Name = "DsTextBox5"
        Me.DsTextBox5.ReadOnly = True
        Me.DsTextBox5.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox5.TabIndex = 8
        Me.DsTextBox5.Type = GetType(String)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(24, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 20)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Powiat:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(24, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Miasto:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox6
        '
        Me.DsTextBox6.AutoCompleteItems = Nothing
        Me.DsTextBox6.BackColor = System.Drawing.Color.White
        Me.DsTextBox6.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox6.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox6.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox6.DbFieldName = "AM_MIASTO"
        Me.DsTextBox6.ErrorMessage = ""
        Me.DsTextBox6.Location = New System.Drawing.Point(136, 104)
        Me.DsTextBox6.MaxLength = 30
        Me.DsTextBox6.Name = "DsTextBox6"
        Me.DsTextBox6.ReadOnly = True
        Me.DsTextBox6.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox6.TabIndex = 4
        Me.DsTextBox6.Type = GetType(String)
        '
        'DsTextBox7
        '
        Me.DsTextBox7.AutoCompleteItems = Nothing
        Me.DsTextBox7.BackColor = System.Drawing.Color.White
        Me.DsTextBox7.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox7.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox7.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox7.DbFieldName = "AM_KOD"
        Me.DsTextBox7.ErrorMessage = ""
        Me.DsTextBox7.Location = New System.Drawing.Point(136, 136)
        Me.DsTextBox7.MaxLength = 8
        Me.DsTextBox7.Name = "DsTextBox7"
        Me.DsTextBox7.ReadOnly = True
        Me.DsTextBox7.Size = New System.Drawing.Size(110, 20)
        Me.DsTextBox7.TabIndex = 5
        Me.DsTextBox7.Type = GetType(String)
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(24, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 20)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Kod:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox8
        '
        Me.DsTextBox8.AutoCompleteItems = Nothing
        Me.DsTextBox8.BackColor = System.Drawing.Color.White
        Me.DsTextBox8.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox8.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox8.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox8.DbFieldName = "AM_POCZTA"
        Me.DsTextBox8.ErrorMessage = ""
        Me.DsTextBox8.Location = New System.Drawing.Point(312, 136)
        Me.DsTextBox8.MaxLength = 30
        Me.DsTextBox8.Name = "DsTextBox8"
        Me.DsTextBox8.ReadOnly = True
        Me.DsTextBox8.Size = New System.Drawing.Size(280, 20)
        Me.DsTextBox8.TabIndex = 6
        Me.DsTextBox8.Type = GetType(String)
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(256, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Poczta:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox9
        '
        Me.DsTextBox9.AutoCompleteItems = Nothing
        Me.DsTextBox9.BackColor = System.Drawing.Color.White
        Me.DsTextBox9.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox9.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox9.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTextBox9.DbDictionaryName = "Pracownicy"
        Me.DsTextBox9.DbFieldName = "AM_WOJEWODZTWO"
        Me.DsTextBox9.ErrorMessage = ""
        Me.DsTextBox9.Location = New System.Drawing.Point(136, 184)
        Me.DsTextBox9.MaxLength = 30
        Me.DsTextBox9.Name = "DsTextBox9"
        Me.DsTextBox9.ReadOnly = True
        Me.DsTextBox9.Size = New System.Drawing.Size(344, 20)
        Me.DsTextBox9.TabIndex = 7
        Me.DsTextBox9.Type = GetType(String)
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(24, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 20)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Województwo:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox10
        '
        Me.DsTextBox10.AutoCompleteItems = Nothing
        Me.DsTextBox10.BackColor = System.Drawing.Color.White
        Me.DsTextBox10.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox10.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox10.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox10.DbFieldName = "AM_TELEFON1"
        Me.DsTextBox10.ErrorMessage = ""
        Me.DsTextBox10.Location = New System.Drawing.Point(136, 296)
        Me.DsTextBox10.MaxLength = 20
        Me.DsTextBox10.Name = "DsTextBox10"
        Me.DsTextBox10.ReadOnly = True
        Me.DsTextBox10.Size = New System.Drawing.Size(184, 20)
        Me.DsTextBox10.TabIndex = 10
        Me.DsTextBox10.Type = GetType(String)
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(24, 296)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 20)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Telefon:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox11
        '
        Me.DsTextBox11.AutoCompleteItems = Nothing
        Me.DsTextBox11.BackColor = System.Drawing.Color.White
        Me.DsTextBox11.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox11.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox11.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox11.DbFieldName = "AM_TELEFON2"
        Me.DsTextBox11.ErrorMessage = ""
        Me.DsTextBox11.Location = New System.Drawing.Point(384, 296)
        Me.DsTextBox11.MaxLength = 20
        Me.DsTextBox11.Name = "DsTextBox11"
        Me.DsTextBox11.ReadOnly = True
        Me.DsTextBox11.Size = New System.Drawing.Size(208, 20)
        Me.DsTextBox11.TabIndex = 11
        Me.DsTextBox11.Type = GetType(String)
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(312, 296)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 20)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Tel.kom."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(8, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(792, 616)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.dsdo_termin)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.DsTextBox23)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.dsNAZWISKO)
        Me.TabPage1.Controls.Add(Me.DsTypZawodowy)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.dsNumerKartoteki)
        Me.TabPage1.Controls.Add(Me.lblDOWODWYDANY)
        Me.TabPage1.Controls.Add(Me.dsDOWODWYDANY)
        Me.TabPage1.Controls.Add(Me.dsPESEL)
        Me.TabPage1.Controls.Add(Me.dsDOKRODZ)
        Me.TabPage1.Controls.Add(Me.dsNAZWISKOPAN)
        Me.TabPage1.Controls.Add(Me.lblPESEL)
        Me.TabPage1.Controls.Add(Me.lblDOKRODZ)
        Me.TabPage1.Controls.Add(Me.dsMIEJSCEURODZ)
        Me.TabPage1.Controls.Add(Me.dsIMIE2)
        Me.TabPage1.Controls.Add(Me.lblMIEJSCEURODZ)
        Me.TabPage1.Controls.Add(Me.dsDokNumer)
        Me.TabPage1.Controls.Add(Me.lblIMIE2)
        Me.TabPage1.Controls.Add(Me.lblNumerKartoteki)
        Me.TabPage1.Controls.Add(Me.lblDokNumer)
        Me.TabPage1.Controls.Add(Me.dsDATAURODZ)
        Me.TabPage1.Controls.Add(Me.lblNAZWISKO)
        Me.TabPage1.Controls.Add(Me.dsIMIE1)
        Me.TabPage1.Controls.Add(Me.dsNIP)
        Me.TabPage1.Controls.Add(Me.lblDATAURODZ)
        Me.TabPage1.Controls.Add(Me.lblIMIE1)
        Me.TabPage1.Controls.Add(Me.lblNIP)
        Me.TabPage1.Controls.Add(Me.DsPracodawca_typ)
        Me.TabPage1.Controls.Add(Me.dsSTANOWISKO)
        Me.TabPage1.Controls.Add(Me.lblETAT1)
        Me.TabPage1.Controls.Add(Me.DsPrac_typ)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.dsDATAZWOLNIENIA)
        Me.TabPage1.Controls.Add(Me.dsETAT1)
        Me.TabPage1.Controls.Add(Me.lblDATAPRZYJECIA)
        Me.TabPage1.Controls.Add(Me.DsPracodawca_typ_dla)
        Me.TabPage1.Controls.Add(Me.Dsgrupa_id)
        Me.TabPage1.Controls.Add(Me.lblSTANOWISKO)
        Me.TabPage1.Controls.Add(Me.dsDATAPRZYJECIA)
        Me.TabPage1.Controls.Add(Me.dsETAT)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.lblDATAZWOLNIENIA)
        Me.TabPage1.Controls.Add(Me.lblETAT)
        Me.TabPage1.Controls.Add(Me.lblNAZWISKOPAN)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(784, 590)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane identyfikacyjne / zatrudnienie"
        '
        'dsdo_termin
        '
        Me.dsdo_termin.AutoCompleteItems = Nothing
        Me.dsdo_termin.BackColor = System.Drawing.Color.White
        Me.dsdo_termin.BorderColorActive = System.Drawing.Color.Blue
        Me.dsdo_termin.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsdo_termin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdo_termin.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdo_termin.DbFieldName = "do_termin"
        Me.dsdo_termin.ErrorMessage = ""
        Me.dsdo_termin.Location = New System.Drawing.Point(560, 226)
        Me.dsdo_termin.Name = "dsdo_termin"
        Me.dsdo_termin.ReadOnly = True
        Me.dsdo_termin.Size = New System.Drawing.Size(100, 20)
        Me.dsdo_termin.TabIndex = 12
        Me.dsdo_termin.Type = GetType(Date)
        Me.dsdo_termin.Value = Nothing
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(477, 227)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(120, 20)
        Me.Label50.TabIndex = 73
        Me.Label50.Text = "Data ważności:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTextBox23
        '
        Me.DsTextBox23.AutoCompleteItems = Nothing
        Me.DsTextBox23.BackColor = System.Drawing.Color.White
        Me.DsTextBox23.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTextBox23.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTextBox23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTextBox23.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.DsTextBox23.DbFieldName = "datawyddok"
        Me.DsTextBox23.ErrorMessage = ""
        Me.DsTextBox23.Location = New System.Drawing.Point(560, 192)
        Me.DsTextBox23.Name = "DsTextBox23"
        Me.DsTextBox23.ReadOnly = True
        Me.DsTextBox23.Size = New System.Drawing.Size(100, 20)
        Me.DsTextBox23.TabIndex = 10
        Me.DsTextBox23.Type = GetType(Date)
        Me.DsTextBox23.Value = Nothing
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(477, 193)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(120, 20)
        Me.Label47.TabIndex = 71
        Me.Label47.Text = "Data wydania:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsTypZawodowy
        '
        Me.DsTypZawodowy.AutoCompleteItems = Nothing
        Me.DsTypZawodowy.BackColor = System.Drawing.Color.White
        Me.DsTypZawodowy.BorderColorActive = System.Drawing.Color.Blue
        Me.DsTypZawodowy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.DsTypZawodowy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DsTypZawodowy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.DsTypZawodowy.DbDictionaryName = "Pracownicy"
        Me.DsTypZawodowy.DbFieldName = "typzawodowy"
        Me.DsTypZawodowy.ErrorMessage = ""
        Me.DsTypZawodowy.Location = New System.Drawing.Point(136, 484)
        Me.DsTypZawodowy.MaxLength = 50
        Me.DsTypZawodowy.Name = "DsTypZawodowy"
        Me.DsTypZawodowy.ReadOnly = True
        Me.DsTypZawodowy.Size = New System.Drawing.Size(368, 20)
        Me.DsTypZawodowy.TabIndex = 22
        Me.DsTypZawodowy.Type = GetType(String)
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(16, 484)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(110, 20)
        Me.Label37.TabIndex = 69
        Me.Label37.Text = "Typ zawodowy:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label26.Location = New System.Drawing.Point(8, 256)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 20)
        Me.Label26.TabIndex = 68
        Me.Label26.Text = "Zatrudnienie:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsPracodawca_typ
        '
        Me.DsPracodawca_typ.BackColor = System.Drawing.Color.White
        Me.DsPracodawca_typ.DbFieldName = "Pracodawca_typ"
        Me.DsPracodawca_typ.DefaultValue = "0"
        Me.DsPracodawca_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsPracodawca_typ.EditMode = False
        Me.DsPracodawca_typ.ErrorMessage = ""
        Me.DsPracodawca_typ.Location = New System.Drawing.Point(136, 392)
        Me.DsPracodawca_typ.MaxLength = 6
        Me.DsPracodawca_typ.Modified = False
        Me.DsPracodawca_typ.Name = "DsPracodawca_typ"
        Me.DsPracodawca_typ.Required = True
        Me.DsPracodawca_typ.Size = New System.Drawing.Size(240, 21)
        Me.DsPracodawca_typ.TabIndex = 18
        Me.DsPracodawca_typ.Type = GetType(String)
        Me.DsPracodawca_typ.Value = Nothing
        '
        'dsSTANOWISKO
        '
        Me.dsSTANOWISKO.AutoCompleteItems = Nothing
        Me.dsSTANOWISKO.BackColor = System.Drawing.Color.White
        Me.dsSTANOWISKO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsSTANOWISKO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsSTANOWISKO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsSTANOWISKO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsSTANOWISKO.DbDictionaryName = "Pracownicy"
        Me.dsSTANOWISKO.DbFieldName = "STANOWISKO"
        Me.dsSTANOWISKO.ErrorMessage = ""
        Me.dsSTANOWISKO.Location = New System.Drawing.Point(136, 320)
        Me.dsSTANOWISKO.MaxLength = 100
        Me.dsSTANOWISKO.Name = "dsSTANOWISKO"
        Me.dsSTANOWISKO.ReadOnly = True
        Me.dsSTANOWISKO.Size = New System.Drawing.Size(629, 20)
        Me.dsSTANOWISKO.TabIndex = 15
        Me.dsSTANOWISKO.Type = GetType(String)
        '
        'lblETAT1
        '
        Me.lblETAT1.BackColor = System.Drawing.Color.Transparent
        Me.lblETAT1.Location = New System.Drawing.Point(192, 352)
        Me.lblETAT1.Name = "lblETAT1"
        Me.lblETAT1.Size = New System.Drawing.Size(8, 20)
        Me.lblETAT1.TabIndex = 6
        Me.lblETAT1.Text = "/"
        Me.lblETAT1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DsPrac_typ
        '
        Me.DsPrac_typ.BackColor = System.Drawing.Color.White
        Me.DsPrac_typ.DbFieldName = "Prac_typ"
        Me.DsPrac_typ.DefaultValue = "0"
        Me.DsPrac_typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsPrac_typ.EditMode = False
        Me.DsPrac_typ.ErrorMessage = ""
        Me.DsPrac_typ.Location = New System.Drawing.Point(136, 424)
        Me.DsPrac_typ.MaxLength = 6
        Me.DsPrac_typ.Modified = False
        Me.DsPrac_typ.Name = "DsPrac_typ"
        Me.DsPrac_typ.Required = True
        Me.DsPrac_typ.Size = New System.Drawing.Size(240, 21)
        Me.DsPrac_typ.TabIndex = 20
        Me.DsPrac_typ.Type = GetType(String)
        Me.DsPrac_typ.Value = Nothing
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(16, 456)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(110, 20)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "Dział pracownika:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAZWOLNIENIA
        '
        Me.dsDATAZWOLNIENIA.AutoCompleteItems = Nothing
        Me.dsDATAZWOLNIENIA.BackColor = System.Drawing.Color.White
        Me.dsDATAZWOLNIENIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAZWOLNIENIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAZWOLNIENIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAZWOLNIENIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAZWOLNIENIA.DbFieldName = "datazwolnienia"
        Me.dsDATAZWOLNIENIA.ErrorMessage = ""
        Me.dsDATAZWOLNIENIA.Location = New System.Drawing.Point(404, 288)
        Me.dsDATAZWOLNIENIA.Name = "dsDATAZWOLNIENIA"
        Me.dsDATAZWOLNIENIA.ReadOnly = True
        Me.dsDATAZWOLNIENIA.Size = New System.Drawing.Size(100, 20)
        Me.dsDATAZWOLNIENIA.TabIndex = 14
        Me.dsDATAZWOLNIENIA.Type = GetType(Date)
        Me.dsDATAZWOLNIENIA.Value = Nothing
        '
        'dsETAT1
        '
        Me.dsETAT1.AutoCompleteItems = Nothing
        Me.dsETAT1.BackColor = System.Drawing.Color.White
        Me.dsETAT1.BorderColorActive = System.Drawing.Color.Blue
        Me.dsETAT1.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsETAT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsETAT1.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsETAT1.DbFieldName = "ETAT1"
        Me.dsETAT1.DefaultValue = "1"
        Me.dsETAT1.ErrorMessage = ""
        Me.dsETAT1.Location = New System.Drawing.Point(208, 352)
        Me.dsETAT1.MaxLength = 6
        Me.dsETAT1.Name = "dsETAT1"
        Me.dsETAT1.ReadOnly = True
        Me.dsETAT1.Size = New System.Drawing.Size(48, 20)
        Me.dsETAT1.TabIndex = 17
        Me.dsETAT1.Text = "0"
        Me.dsETAT1.Type = GetType(Integer)
        Me.dsETAT1.Value = 0
        '
        'lblDATAPRZYJECIA
        '
        Me.lblDATAPRZYJECIA.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAPRZYJECIA.Location = New System.Drawing.Point(16, 288)
        Me.lblDATAPRZYJECIA.Name = "lblDATAPRZYJECIA"
        Me.lblDATAPRZYJECIA.Size = New System.Drawing.Size(110, 20)
        Me.lblDATAPRZYJECIA.TabIndex = 2
        Me.lblDATAPRZYJECIA.Text = "Data przyjęcia:"
        Me.lblDATAPRZYJECIA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DsPracodawca_typ_dla
        '
        Me.DsPracodawca_typ_dla.BackColor = System.Drawing.Color.White
        Me.DsPracodawca_typ_dla.DbFieldName = "Pracodawca_typ_dla"
        Me.DsPracodawca_typ_dla.DefaultValue = "0"
        Me.DsPracodawca_typ_dla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DsPracodawca_typ_dla.EditMode = False
        Me.DsPracodawca_typ_dla.ErrorMessage = ""
        Me.DsPracodawca_typ_dla.Location = New System.Drawing.Point(392, 392)
        Me.DsPracodawca_typ_dla.MaxLength = 6
        Me.DsPracodawca_typ_dla.Modified = False
        Me.DsPracodawca_typ_dla.Name = "DsPracodawca_typ_dla"
        Me.DsPracodawca_typ_dla.Size = New System.Drawing.Size(256, 21)
        Me.DsPracodawca_typ_dla.TabIndex = 19
        Me.DsPracodawca_typ_dla.Type = GetType(String)
        Me.DsPracodawca_typ_dla.Value = Nothing
        Me.DsPracodawca_typ_dla.Visible = False
        '
        'Dsgrupa_id
        '
        Me.Dsgrupa_id.BackColor = System.Drawing.Color.White
        Me.Dsgrupa_id.DbFieldName = "grupa_id"
        Me.Dsgrupa_id.DefaultValue = "0"
        Me.Dsgrupa_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Dsgrupa_id.EditMode = False
        Me.Dsgrupa_id.ErrorMessage = ""
        Me.Dsgrupa_id.Location = New System.Drawing.Point(136, 456)
        Me.Dsgrupa_id.MaxLength = 6
        Me.Dsgrupa_id.Modified = False
        Me.Dsgrupa_id.Name = "Dsgrupa_id"
        Me.Dsgrupa_id.Required = True
        Me.Dsgrupa_id.Size = New System.Drawing.Size(368, 21)
        Me.Dsgrupa_id.TabIndex = 21
        Me.Dsgrupa_id.Type = GetType(String)
        Me.Dsgrupa_id.Value = Nothing
        '
        'lblSTANOWISKO
        '
        Me.lblSTANOWISKO.BackColor = System.Drawing.Color.Transparent
        Me.lblSTANOWISKO.Location = New System.Drawing.Point(16, 320)
        Me.lblSTANOWISKO.Name = "lblSTANOWISKO"
        Me.lblSTANOWISKO.Size = New System.Drawing.Size(110, 20)
        Me.lblSTANOWISKO.TabIndex = 4
        Me.lblSTANOWISKO.Text = "Stanowisko:"
        Me.lblSTANOWISKO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAPRZYJECIA
        '
        Me.dsDATAPRZYJECIA.AutoCompleteItems = Nothing
        Me.dsDATAPRZYJECIA.BackColor = System.Drawing.Color.White
        Me.dsDATAPRZYJECIA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAPRZYJECIA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAPRZYJECIA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAPRZYJECIA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAPRZYJECIA.DbFieldName = "dataprzyjecia"
        Me.dsDATAPRZYJECIA.ErrorMessage = ""
        Me.dsDATAPRZYJECIA.Location = New System.Drawing.Point(136, 290)
        Me.dsDATAPRZYJECIA.Name = "dsDATAPRZYJECIA"
        Me.dsDATAPRZYJECIA.ReadOnly = True
        Me.dsDATAPRZYJECIA.Size = New System.Drawing.Size(100, 20)
        Me.dsDATAPRZYJECIA.TabIndex = 13
        Me.dsDATAPRZYJECIA.Type = GetType(Date)
        Me.dsDATAPRZYJECIA.Value = Nothing
        '
        'dsETAT
        '
        Me.dsETAT.AutoCompleteItems = Nothing
        Me.dsETAT.BackColor = System.Drawing.Color.White
        Me.dsETAT.BorderColorActive = System.Drawing.Color.Blue
        Me.dsETAT.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsETAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsETAT.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsETAT.DbFieldName = "ETAT"
        Me.dsETAT.DefaultValue = "1"
        Me.dsETAT.ErrorMessage = ""
        Me.dsETAT.Location = New System.Drawing.Point(136, 352)
        Me.dsETAT.MaxLength = 6
        Me.dsETAT.Name = "dsETAT"
        Me.dsETAT.ReadOnly = True
        Me.dsETAT.Size = New System.Drawing.Size(48, 20)
        Me.dsETAT.TabIndex = 16
        Me.dsETAT.Text = "0"
        Me.dsETAT.Type = GetType(Integer)
        Me.dsETAT.Value = 0
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(16, 392)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 20)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "Typ pracownika:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDATAZWOLNIENIA
        '
        Me.lblDATAZWOLNIENIA.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAZWOLNIENIA.Location = New System.Drawing.Point(264, 288)
        Me.lblDATAZWOLNIENIA.Name = "lblDATAZWOLNIENIA"
        Me.lblDATAZWOLNIENIA.Size = New System.Drawing.Size(120, 20)
        Me.lblDATAZWOLNIENIA.TabIndex = 3
        Me.lblDATAZWOLNIENIA.Text = "Data zwolnienia:"
        Me.lblDATAZWOLNIENIA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblETAT
        '
        Me.lblETAT.BackColor = System.Drawing.Color.Transparent
        Me.lblETAT.Location = New System.Drawing.Point(16, 352)
        Me.lblETAT.Name = "lblETAT"
        Me.lblETAT.Size = New System.Drawing.Size(110, 20)
        Me.lblETAT.TabIndex = 5
        Me.lblETAT.Text = "Wymiar etatu:"
        Me.lblETAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Dssad_pracy_ind)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.DsComboBoxBool1)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.Dsszczegolnewarunki)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.dsstanowisko_robotnicze)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.dspierwsza_praca)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.dslegitymacja_datawaznosci)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.dslegitymacja_numer)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.dslegitymacja_datawydania)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.DsTextBox24)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.Dsdataprawozawodu)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.lblZUS_PPE)
        Me.TabPage2.Controls.Add(Me.dsdziennanormaczp)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.lblSTANCYWILNY)
        Me.TabPage2.Controls.Add(Me.dsDATASLUBU)
        Me.TabPage2.Controls.Add(Me.lblDATASLUBU)
        Me.TabPage2.Controls.Add(Me.dsNARODOWOSC)
        Me.TabPage2.Controls.Add(Me.lblNARODOWOSC)
    End Sub

#End Region


End Class
