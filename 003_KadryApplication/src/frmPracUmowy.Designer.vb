<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracUmowy
    Inherits KadryApplication.Controls.BaseFormSplit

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
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dsDATAUMOWY = New Lanlerix.Controls.dsTextBox
        Me.lblDATAUMOWY = New System.Windows.Forms.Label
        Me.dsDATAZATRUDnienia = New Lanlerix.Controls.dsTextBox
        Me.lblDATAZATRUDnienia = New System.Windows.Forms.Label
        Me.dsOKRES_PRACY_typ = New Lanlerix.Controls.dsComboBox
        Me.lblOKRES_PRACY_typ = New System.Windows.Forms.Label
        Me.dsOKRES_OD = New Lanlerix.Controls.dsTextBox
        Me.lblOKRES_OD = New System.Windows.Forms.Label
        Me.dsOKRES_DO = New Lanlerix.Controls.dsTextBox
        Me.lblOKRES_DO = New System.Windows.Forms.Label
        Me.dsrodzajpracy = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblrodzajpracy = New System.Windows.Forms.Label
        Me.dsmiejscepracy = New Lanlerix.Controls.dsComboBox
        Me.lblmiejscepracy = New System.Windows.Forms.Label
        Me.dswymiaretatu = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblwymiaretatu = New System.Windows.Forms.Label
        Me.dsWynagrodzenie = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblWynagrodzenie = New System.Windows.Forms.Label
        Me.dsinnewarunki = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblinnewarunki = New System.Windows.Forms.Label
        Me.dsgodzindododatku = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblgodzindododatku = New System.Windows.Forms.Label
        Me.dspostanowienia = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblpostanowienia = New System.Windows.Forms.Label
        Me.dsrozwiazana = New Lanlerix.Controls.dsComboBoxBool
        Me.lblrozwiazana = New System.Windows.Forms.Label
        Me.dsrozw_typ = New Lanlerix.Controls.dsComboBox
        Me.lblrozw_typ = New System.Windows.Forms.Label
        Me.dsrozw_data = New Lanlerix.Controls.dsTextBox
        Me.lblrozw_data = New System.Windows.Forms.Label
        Me.dsrozw_okres = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblrozw_okres = New System.Windows.Forms.Label
        Me.dsrozw_przyczyny = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblrozw_przyczyny = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsDATAUMOWY
        '
        Me.dsDATAUMOWY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAUMOWY.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAUMOWY.DbFieldName = "DATAUMOWY"
        Me.dsDATAUMOWY.ErrorMessage = "To pole jest wymagane!"
        Me.dsDATAUMOWY.Location = New System.Drawing.Point(136, 10)
        Me.dsDATAUMOWY.MaxLength = 10
        Me.dsDATAUMOWY.Name = "dsDATAUMOWY"
        Me.dsDATAUMOWY.Required = True
        Me.dsDATAUMOWY.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAUMOWY.TabIndex = 1
        Me.dsDATAUMOWY.Type = GetType(Date)
        '
        'lblDATAUMOWY
        '
        Me.lblDATAUMOWY.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAUMOWY.Location = New System.Drawing.Point(16, 10)
        Me.lblDATAUMOWY.Name = "lblDATAUMOWY"
        Me.lblDATAUMOWY.Size = New System.Drawing.Size(116, 20)
        Me.lblDATAUMOWY.TabIndex = 2
        Me.lblDATAUMOWY.Text = "Data umowy:"
        Me.lblDATAUMOWY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsDATAZATRUDnienia
        '
        Me.dsDATAZATRUDnienia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAZATRUDnienia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAZATRUDnienia.DbFieldName = "DATAZATRUDnienia"
        Me.dsDATAZATRUDnienia.ErrorMessage = "To pole jest wymagane!"
        Me.dsDATAZATRUDnienia.Location = New System.Drawing.Point(136, 40)
        Me.dsDATAZATRUDnienia.MaxLength = 10
        Me.dsDATAZATRUDnienia.Name = "dsDATAZATRUDnienia"
        Me.dsDATAZATRUDnienia.Required = True
        Me.dsDATAZATRUDnienia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAZATRUDnienia.TabIndex = 3
        Me.dsDATAZATRUDnienia.Type = GetType(Date)
        '
        'lblDATAZATRUDnienia
        '
        Me.lblDATAZATRUDnienia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAZATRUDnienia.Location = New System.Drawing.Point(16, 40)
        Me.lblDATAZATRUDnienia.Name = "lblDATAZATRUDnienia"
        Me.lblDATAZATRUDnienia.Size = New System.Drawing.Size(116, 20)
        Me.lblDATAZATRUDnienia.TabIndex = 4
        Me.lblDATAZATRUDnienia.Text = "Data zatrudnienia:"
        Me.lblDATAZATRUDnienia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOKRES_PRACY_typ
        '
        Me.dsOKRES_PRACY_typ.DbFieldName = "OKRES_PRACY_typ"
        DirectCast(Me.dsOKRES_PRACY_typ, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsOKRES_PRACY_typ.EditMode = False
        Me.dsOKRES_PRACY_typ.ErrorMessage = ""
        Me.dsOKRES_PRACY_typ.Location = New System.Drawing.Point(136, 70)
        Me.dsOKRES_PRACY_typ.Name = "dsOKRES_PRACY_typ"
        Me.dsOKRES_PRACY_typ.Size = New System.Drawing.Size(280, 21)
        Me.dsOKRES_PRACY_typ.TabIndex = 5
        Me.dsOKRES_PRACY_typ.Type = GetType(Integer)
        '
        'lblOKRES_PRACY_typ
        '
        Me.lblOKRES_PRACY_typ.BackColor = System.Drawing.Color.Transparent
        Me.lblOKRES_PRACY_typ.Location = New System.Drawing.Point(16, 70)
        Me.lblOKRES_PRACY_typ.Name = "lblOKRES_PRACY_typ"
        Me.lblOKRES_PRACY_typ.Size = New System.Drawing.Size(116, 20)
        Me.lblOKRES_PRACY_typ.TabIndex = 6
        Me.lblOKRES_PRACY_typ.Text = "Rodzaj umowy:"
        Me.lblOKRES_PRACY_typ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOKRES_OD
        '
        Me.dsOKRES_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOKRES_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOKRES_OD.DbFieldName = "OKRES_OD"
        Me.dsOKRES_OD.ErrorMessage = ""
        Me.dsOKRES_OD.Location = New System.Drawing.Point(136, 100)
        Me.dsOKRES_OD.MaxLength = 10
        Me.dsOKRES_OD.Name = "dsOKRES_OD"
        Me.dsOKRES_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsOKRES_OD.TabIndex = 7
        Me.dsOKRES_OD.Type = GetType(Date)
        '
        'lblOKRES_OD
        '
        Me.lblOKRES_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblOKRES_OD.Location = New System.Drawing.Point(16, 100)
        Me.lblOKRES_OD.Name = "lblOKRES_OD"
        Me.lblOKRES_OD.Size = New System.Drawing.Size(116, 20)
        Me.lblOKRES_OD.TabIndex = 8
        Me.lblOKRES_OD.Text = "Okres od:"
        Me.lblOKRES_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOKRES_DO
        '
        Me.dsOKRES_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOKRES_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOKRES_DO.DbFieldName = "OKRES_DO"
        Me.dsOKRES_DO.ErrorMessage = ""
        Me.dsOKRES_DO.Location = New System.Drawing.Point(380, 100)
        Me.dsOKRES_DO.MaxLength = 10
        Me.dsOKRES_DO.Name = "dsOKRES_DO"
        Me.dsOKRES_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsOKRES_DO.TabIndex = 9
        Me.dsOKRES_DO.Type = GetType(Date)
        '
        'lblOKRES_DO
        '
        Me.lblOKRES_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblOKRES_DO.Location = New System.Drawing.Point(260, 100)
        Me.lblOKRES_DO.Name = "lblOKRES_DO"
        Me.lblOKRES_DO.Size = New System.Drawing.Size(116, 20)
        Me.lblOKRES_DO.TabIndex = 10
        Me.lblOKRES_DO.Text = "Okres do:"
        Me.lblOKRES_DO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrodzajpracy
        '
        Me.dsrodzajpracy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrodzajpracy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsrodzajpracy.DbDictionaryName = "pracownicyumowy"
        Me.dsrodzajpracy.DbFieldName = "rodzajpracy"
        Me.dsrodzajpracy.ErrorMessage = ""
        Me.dsrodzajpracy.Location = New System.Drawing.Point(136, 130)
        Me.dsrodzajpracy.MaxLength = 100
        Me.dsrodzajpracy.Name = "dsrodzajpracy"
        Me.dsrodzajpracy.Size = New System.Drawing.Size(624, 20)
        Me.dsrodzajpracy.TabIndex = 11
        Me.dsrodzajpracy.Type = GetType(String)
        '
        'lblrodzajpracy
        '
        Me.lblrodzajpracy.BackColor = System.Drawing.Color.Transparent
        Me.lblrodzajpracy.Location = New System.Drawing.Point(16, 130)
        Me.lblrodzajpracy.Name = "lblrodzajpracy"
        Me.lblrodzajpracy.Size = New System.Drawing.Size(116, 20)
        Me.lblrodzajpracy.TabIndex = 12
        Me.lblrodzajpracy.Text = "Rodzaj pracy:"
        Me.lblrodzajpracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsmiejscepracy
        '
        Me.dsmiejscepracy.DbFieldName = "miejscepracy"
        Me.dsmiejscepracy.EditMode = False
        Me.dsmiejscepracy.ErrorMessage = ""
        Me.dsmiejscepracy.Location = New System.Drawing.Point(136, 160)
        Me.dsmiejscepracy.Name = "dsmiejscepracy"
        Me.dsmiejscepracy.Size = New System.Drawing.Size(624, 21)
        Me.dsmiejscepracy.TabIndex = 13
        Me.dsmiejscepracy.Type = GetType(String)
        '
        'lblmiejscepracy
        '
        Me.lblmiejscepracy.BackColor = System.Drawing.Color.Transparent
        Me.lblmiejscepracy.Location = New System.Drawing.Point(16, 160)
        Me.lblmiejscepracy.Name = "lblmiejscepracy"
        Me.lblmiejscepracy.Size = New System.Drawing.Size(116, 20)
        Me.lblmiejscepracy.TabIndex = 14
        Me.lblmiejscepracy.Text = "Miejsce pracy:"
        Me.lblmiejscepracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswymiaretatu
        '
        Me.dswymiaretatu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswymiaretatu.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dswymiaretatu.DbDictionaryName = "pracownicyumowy"
        Me.dswymiaretatu.DbFieldName = "wymiaretatu"
        Me.dswymiaretatu.ErrorMessage = ""
        Me.dswymiaretatu.Location = New System.Drawing.Point(136, 190)
        Me.dswymiaretatu.MaxLength = 100
        Me.dswymiaretatu.Name = "dswymiaretatu"
        Me.dswymiaretatu.Size = New System.Drawing.Size(328, 20)
        Me.dswymiaretatu.TabIndex = 15
        Me.dswymiaretatu.Type = GetType(String)
        '
        'lblwymiaretatu
        '
        Me.lblwymiaretatu.BackColor = System.Drawing.Color.Transparent
        Me.lblwymiaretatu.Location = New System.Drawing.Point(16, 190)
        Me.lblwymiaretatu.Name = "lblwymiaretatu"
        Me.lblwymiaretatu.Size = New System.Drawing.Size(116, 20)
        Me.lblwymiaretatu.TabIndex = 16
        Me.lblwymiaretatu.Text = "Wymiar etatu:"
        Me.lblwymiaretatu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsWynagrodzenie
        '
        Me.dsWynagrodzenie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWynagrodzenie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsWynagrodzenie.DbDictionaryName = "pracownicyumowy"
        Me.dsWynagrodzenie.DbFieldName = "Wynagrodzenie"
        Me.dsWynagrodzenie.ErrorMessage = ""
        Me.dsWynagrodzenie.Location = New System.Drawing.Point(136, 8)
        Me.dsWynagrodzenie.MaxLength = 3000
        Me.dsWynagrodzenie.Multiline = True
        Me.dsWynagrodzenie.Name = "dsWynagrodzenie"
        Me.dsWynagrodzenie.Size = New System.Drawing.Size(630, 72)
        Me.dsWynagrodzenie.TabIndex = 17
        Me.dsWynagrodzenie.Type = GetType(String)
        '
        'lblWynagrodzenie
        '
        Me.lblWynagrodzenie.BackColor = System.Drawing.Color.Transparent
        Me.lblWynagrodzenie.Location = New System.Drawing.Point(16, 8)
        Me.lblWynagrodzenie.Name = "lblWynagrodzenie"
        Me.lblWynagrodzenie.Size = New System.Drawing.Size(116, 20)
        Me.lblWynagrodzenie.TabIndex = 18
        Me.lblWynagrodzenie.Text = "Wynagrodzenie:"
        Me.lblWynagrodzenie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsinnewarunki
        '
        Me.dsinnewarunki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsinnewarunki.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsinnewarunki.DbDictionaryName = "pracownicyumowy"
        Me.dsinnewarunki.DbFieldName = "innewarunki"
        Me.dsinnewarunki.ErrorMessage = ""
        Me.dsinnewarunki.Location = New System.Drawing.Point(136, 88)
        Me.dsinnewarunki.MaxLength = 500
        Me.dsinnewarunki.Multiline = True
        Me.dsinnewarunki.Name = "dsinnewarunki"
        Me.dsinnewarunki.Size = New System.Drawing.Size(630, 72)
        Me.dsinnewarunki.TabIndex = 19
        Me.dsinnewarunki.Type = GetType(String)
        '
        'lblinnewarunki
        '
        Me.lblinnewarunki.BackColor = System.Drawing.Color.Transparent
        Me.lblinnewarunki.Location = New System.Drawing.Point(16, 88)
        Me.lblinnewarunki.Name = "lblinnewarunki"
        Me.lblinnewarunki.Size = New System.Drawing.Size(116, 20)
        Me.lblinnewarunki.TabIndex = 20
        Me.lblinnewarunki.Text = "Inne warunki:"
        Me.lblinnewarunki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsgodzindododatku
        '
        Me.dsgodzindododatku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsgodzindododatku.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsgodzindododatku.DbDictionaryName = "pracownicyumowy"
        Me.dsgodzindododatku.DbFieldName = "godzindododatku"
        Me.dsgodzindododatku.ErrorMessage = ""
        Me.dsgodzindododatku.Location = New System.Drawing.Point(136, 168)
        Me.dsgodzindododatku.MaxLength = 100
        Me.dsgodzindododatku.Name = "dsgodzindododatku"
        Me.dsgodzindododatku.Size = New System.Drawing.Size(630, 20)
        Me.dsgodzindododatku.TabIndex = 21
        Me.dsgodzindododatku.Type = GetType(String)
        '
        'lblgodzindododatku
        '
        Me.lblgodzindododatku.BackColor = System.Drawing.Color.Transparent
        Me.lblgodzindododatku.Location = New System.Drawing.Point(16, 168)
        Me.lblgodzindododatku.Name = "lblgodzindododatku"
        Me.lblgodzindododatku.Size = New System.Drawing.Size(116, 20)
        Me.lblgodzindododatku.TabIndex = 22
        Me.lblgodzindododatku.Text = "Godzin dodatku:"
        Me.lblgodzindododatku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dspostanowienia
        '
        Me.dspostanowienia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dspostanowienia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dspostanowienia.DbDictionaryName = "pracownicyumowy"
        Me.dspostanowienia.DbFieldName = "postanowienia"
        Me.dspostanowienia.ErrorMessage = ""
        Me.dspostanowienia.Location = New System.Drawing.Point(136, 200)
        Me.dspostanowienia.MaxLength = 500
        Me.dspostanowienia.Multiline = True
        Me.dspostanowienia.Name = "dspostanowienia"
        Me.dspostanowienia.Size = New System.Drawing.Size(630, 72)
        Me.dspostanowienia.TabIndex = 23
        Me.dspostanowienia.Type = GetType(String)
        '
        'lblpostanowienia
        '
        Me.lblpostanowienia.BackColor = System.Drawing.Color.Transparent
        Me.lblpostanowienia.Location = New System.Drawing.Point(16, 200)
        Me.lblpostanowienia.Name = "lblpostanowienia"
        Me.lblpostanowienia.Size = New System.Drawing.Size(116, 20)
        Me.lblpostanowienia.TabIndex = 24
        Me.lblpostanowienia.Text = "Postanowienia:"
        Me.lblpostanowienia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozwiazana
        '
        Me.dsrozwiazana.DbFieldName = "rozwiazana"
        Me.dsrozwiazana.EditMode = False
        DirectCast(Me.dsrozwiazana, System.Windows.Forms.ComboBox).Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsrozwiazana.ErrorMessage = ""
        Me.dsrozwiazana.Location = New System.Drawing.Point(136, 10)
        Me.dsrozwiazana.Name = "dsrozwiazana"
        Me.dsrozwiazana.Size = New System.Drawing.Size(110, 21)
        Me.dsrozwiazana.TabIndex = 25
        Me.dsrozwiazana.Type = GetType(Boolean)
        '
        'lblrozwiazana
        '
        Me.lblrozwiazana.BackColor = System.Drawing.Color.Transparent
        Me.lblrozwiazana.Location = New System.Drawing.Point(16, 10)
        Me.lblrozwiazana.Name = "lblrozwiazana"
        Me.lblrozwiazana.Size = New System.Drawing.Size(116, 20)
        Me.lblrozwiazana.TabIndex = 26
        Me.lblrozwiazana.Text = "Rozwiązana:"
        Me.lblrozwiazana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_typ
        '
        Me.dsrozw_typ.DbFieldName = "rozw_typ"
        DirectCast(Me.dsrozw_typ, System.Windows.Forms.ComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsrozw_typ.EditMode = False
        Me.dsrozw_typ.ErrorMessage = ""
        Me.dsrozw_typ.Location = New System.Drawing.Point(136, 40)
        Me.dsrozw_typ.Name = "dsrozw_typ"
        Me.dsrozw_typ.Size = New System.Drawing.Size(288, 21)
        Me.dsrozw_typ.TabIndex = 27
        Me.dsrozw_typ.Type = GetType(Integer)
        '
        'lblrozw_typ
        '
        Me.lblrozw_typ.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_typ.Location = New System.Drawing.Point(16, 40)
        Me.lblrozw_typ.Name = "lblrozw_typ"
        Me.lblrozw_typ.Size = New System.Drawing.Size(116, 20)
        Me.lblrozw_typ.TabIndex = 28
        Me.lblrozw_typ.Text = "Sposób rozwiązania:"
        Me.lblrozw_typ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_data
        '
        Me.dsrozw_data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_data.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsrozw_data.DbFieldName = "rozw_data"
        Me.dsrozw_data.ErrorMessage = ""
        Me.dsrozw_data.Location = New System.Drawing.Point(136, 70)
        Me.dsrozw_data.MaxLength = 10
        Me.dsrozw_data.Name = "dsrozw_data"
        Me.dsrozw_data.Size = New System.Drawing.Size(110, 20)
        Me.dsrozw_data.TabIndex = 29
        Me.dsrozw_data.Type = GetType(Date)
        '
        'lblrozw_data
        '
        Me.lblrozw_data.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_data.Location = New System.Drawing.Point(16, 70)
        Me.lblrozw_data.Name = "lblrozw_data"
        Me.lblrozw_data.Size = New System.Drawing.Size(116, 20)
        Me.lblrozw_data.TabIndex = 30
        Me.lblrozw_data.Text = "Data rozwiązania:"
        Me.lblrozw_data.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_okres
        '
        Me.dsrozw_okres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_okres.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsrozw_okres.DbDictionaryName = "pracownicyumowy"
        Me.dsrozw_okres.DbFieldName = "rozw_okres"
        Me.dsrozw_okres.ErrorMessage = ""
        Me.dsrozw_okres.Location = New System.Drawing.Point(136, 100)
        Me.dsrozw_okres.MaxLength = 100
        Me.dsrozw_okres.Name = "dsrozw_okres"
        Me.dsrozw_okres.Size = New System.Drawing.Size(328, 20)
        Me.dsrozw_okres.TabIndex = 31
        Me.dsrozw_okres.Type = GetType(String)
        '
        'lblrozw_okres
        '
        Me.lblrozw_okres.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_okres.Location = New System.Drawing.Point(16, 100)
        Me.lblrozw_okres.Name = "lblrozw_okres"
        Me.lblrozw_okres.Size = New System.Drawing.Size(116, 20)
        Me.lblrozw_okres.TabIndex = 32
        Me.lblrozw_okres.Text = "Okres wypowiedzenia:"
        Me.lblrozw_okres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_przyczyny
        '
        Me.dsrozw_przyczyny.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_przyczyny.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsrozw_przyczyny.DbDictionaryName = "pracownicyumowy"
        Me.dsrozw_przyczyny.DbFieldName = "rozw_przyczyny"
        Me.dsrozw_przyczyny.ErrorMessage = ""
        Me.dsrozw_przyczyny.Location = New System.Drawing.Point(136, 130)
        Me.dsrozw_przyczyny.MaxLength = 500
        Me.dsrozw_przyczyny.Multiline = True
        Me.dsrozw_przyczyny.Name = "dsrozw_przyczyny"
        Me.dsrozw_przyczyny.Size = New System.Drawing.Size(630, 72)
        Me.dsrozw_przyczyny.TabIndex = 33
        Me.dsrozw_przyczyny.Type = GetType(String)
        '
        'lblrozw_przyczyny
        '
        Me.lblrozw_przyczyny.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_przyczyny.Location = New System.Drawing.Point(16, 130)
        Me.lblrozw_przyczyny.Name = "lblrozw_przyczyny"
        Me.lblrozw_przyczyny.Size = New System.Drawing.Size(116, 20)
        Me.lblrozw_przyczyny.TabIndex = 34
        Me.lblrozw_przyczyny.Text = "Przyczyny:"
        Me.lblrozw_przyczyny.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 330)
        Me.TabControl1.TabIndex = 35
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsDATAUMOWY, Me.lblDATAUMOWY, Me.dsDATAZATRUDnienia, Me.lblDATAZATRUDnienia, Me.dsOKRES_PRACY_typ, Me.lblOKRES_PRACY_typ, Me.dsOKRES_OD, Me.lblOKRES_OD, Me.dsOKRES_DO, Me.lblOKRES_DO, Me.dsrodzajpracy, Me.lblrodzajpracy, Me.dsmiejscepracy, Me.lblmiejscepracy, Me.dswymiaretatu, Me.lblwymiaretatu})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane podstawowe"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsWynagrodzenie, Me.lblWynagrodzenie, Me.dsinnewarunki, Me.lblinnewarunki, Me.dsgodzindododatku, Me.lblgodzindododatku, Me.dspostanowienia, Me.lblpostanowienia})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 304)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dane szczegółowe"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsrozwiazana, Me.lblrozwiazana, Me.dsrozw_typ, Me.lblrozw_typ, Me.dsrozw_data, Me.lblrozw_data, Me.dsrozw_okres, Me.lblrozw_okres, Me.dsrozw_przyczyny, Me.lblrozw_przyczyny})
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(776, 304)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Rozwiązanie"
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1})
        '
        'frmPracUmowy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(834, 480)
        Me.DockPadding.Top = 33
        Me.Name = "frmPracUmowy"
        Me.Text = "Umowy o pracę"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dsDATAUMOWY As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAUMOWY As System.Windows.Forms.Label
    Friend WithEvents dsDATAZATRUDnienia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAZATRUDnienia As System.Windows.Forms.Label
    Friend WithEvents dsOKRES_PRACY_typ As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblOKRES_PRACY_typ As System.Windows.Forms.Label
    Friend WithEvents dsOKRES_OD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOKRES_OD As System.Windows.Forms.Label
    Friend WithEvents dsOKRES_DO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOKRES_DO As System.Windows.Forms.Label
    Friend WithEvents dsrodzajpracy As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrodzajpracy As System.Windows.Forms.Label
    Friend WithEvents dsmiejscepracy As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblmiejscepracy As System.Windows.Forms.Label
    Friend WithEvents dswymiaretatu As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblwymiaretatu As System.Windows.Forms.Label
    Friend WithEvents dsWynagrodzenie As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblWynagrodzenie As System.Windows.Forms.Label
    Friend WithEvents dsinnewarunki As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblinnewarunki As System.Windows.Forms.Label
    Friend WithEvents dsgodzindododatku As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblgodzindododatku As System.Windows.Forms.Label
    Friend WithEvents dspostanowienia As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblpostanowienia As System.Windows.Forms.Label
    Friend WithEvents dsrozwiazana As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblrozwiazana As System.Windows.Forms.Label
    Friend WithEvents dsrozw_typ As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblrozw_typ As System.Windows.Forms.Label
    Friend WithEvents dsrozw_data As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblrozw_data As System.Windows.Forms.Label
    Friend WithEvents dsrozw_okres As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrozw_okres As System.Windows.Forms.Label
    Friend WithEvents dsrozw_przyczyny As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrozw_przyczyny As System.Windows.Forms.Label
End Class
