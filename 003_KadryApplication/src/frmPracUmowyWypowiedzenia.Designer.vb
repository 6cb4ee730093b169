Partial Class frmPracUmowyWypowiedzenia
    Inherits KadryApplication.Controls.BaseFormSplit

#Region " Windows Form Designer generated code "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dsDATAUMOWY As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsDATAZATRUDnienia As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblDATAZATRUDnienia As System.Windows.Forms.Label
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
    Friend WithEvents dsrozw_okres As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrozw_okres As System.Windows.Forms.Label
    Friend WithEvents dsrozw_data As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblrozw_data As System.Windows.Forms.Label
    Friend WithEvents dsrozw_przyczyny As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblrozw_przyczyny As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstUmowy As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdUmowaShow As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsDATAUMOWY = New Lanlerix.Controls.dsTextBox
        Me.dsDATAZATRUDnienia = New Lanlerix.Controls.dsTextBox
        Me.lblDATAZATRUDnienia = New System.Windows.Forms.Label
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
        Me.lblWynagrodzenie = New System.Windows.Forms.Label
        Me.lblinnewarunki = New System.Windows.Forms.Label
        Me.lblgodzindododatku = New System.Windows.Forms.Label
        Me.lblpostanowienia = New System.Windows.Forms.Label
        Me.dsrozw_okres = New KadryApplication.Controls.DsTextBoxDictionary
        Me.lblrozw_okres = New System.Windows.Forms.Label
        Me.dsrozw_data = New Lanlerix.Controls.dsTextBox
        Me.lblrozw_data = New System.Windows.Forms.Label
        Me.lblrozw_przyczyny = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dsWynagrodzenie = New KadryApplication.Controls.DsTextBoxDictionary
        Me.dsinnewarunki = New KadryApplication.Controls.DsTextBoxDictionary
        Me.dspostanowienia = New KadryApplication.Controls.DsTextBoxDictionary
        Me.dsgodzindododatku = New KadryApplication.Controls.DsTextBoxDictionary
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dsrozw_przyczyny = New KadryApplication.Controls.DsTextBoxDictionary
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstUmowy = New System.Windows.Forms.ListBox
        Me.cmdUmowaShow = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dsDATAUMOWY
        '
        Me.dsDATAUMOWY.AutoCompleteItems = Nothing
        Me.dsDATAUMOWY.BackColor = System.Drawing.Color.White
        Me.dsDATAUMOWY.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAUMOWY.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAUMOWY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAUMOWY.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAUMOWY.DbFieldName = "DATAUMOWY"
        Me.dsDATAUMOWY.ErrorMessage = "To pole jest wymagane!"
        Me.dsDATAUMOWY.Location = New System.Drawing.Point(136, 10)
        Me.dsDATAUMOWY.MaxLength = 10
        Me.dsDATAUMOWY.Name = "dsDATAUMOWY"
        Me.dsDATAUMOWY.ReadOnly = True
        Me.dsDATAUMOWY.Required = True
        Me.dsDATAUMOWY.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAUMOWY.TabIndex = 1
        Me.dsDATAUMOWY.Text = ""
        Me.dsDATAUMOWY.Type = GetType(Date)
        '
        'dsDATAZATRUDnienia
        '
        Me.dsDATAZATRUDnienia.AutoCompleteItems = Nothing
        Me.dsDATAZATRUDnienia.BackColor = System.Drawing.Color.White
        Me.dsDATAZATRUDnienia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsDATAZATRUDnienia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsDATAZATRUDnienia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsDATAZATRUDnienia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsDATAZATRUDnienia.DbFieldName = "DATAZATRUDnienia"
        Me.dsDATAZATRUDnienia.ErrorMessage = ""
        Me.dsDATAZATRUDnienia.Location = New System.Drawing.Point(136, 40)
        Me.dsDATAZATRUDnienia.MaxLength = 10
        Me.dsDATAZATRUDnienia.Name = "dsDATAZATRUDnienia"
        Me.dsDATAZATRUDnienia.ReadOnly = True
        Me.dsDATAZATRUDnienia.Required = True
        Me.dsDATAZATRUDnienia.Size = New System.Drawing.Size(110, 20)
        Me.dsDATAZATRUDnienia.TabIndex = 2
        Me.dsDATAZATRUDnienia.Text = ""
        Me.dsDATAZATRUDnienia.Type = GetType(Date)
        '
        'lblDATAZATRUDnienia
        '
        Me.lblDATAZATRUDnienia.BackColor = System.Drawing.Color.Transparent
        Me.lblDATAZATRUDnienia.Location = New System.Drawing.Point(32, 40)
        Me.lblDATAZATRUDnienia.Name = "lblDATAZATRUDnienia"
        Me.lblDATAZATRUDnienia.Size = New System.Drawing.Size(94, 16)
        Me.lblDATAZATRUDnienia.TabIndex = 3
        Me.lblDATAZATRUDnienia.Text = "Obowiązuje od:"
        Me.lblDATAZATRUDnienia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOKRES_OD
        '
        Me.dsOKRES_OD.AutoCompleteItems = Nothing
        Me.dsOKRES_OD.BackColor = System.Drawing.Color.White
        Me.dsOKRES_OD.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOKRES_OD.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOKRES_OD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOKRES_OD.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOKRES_OD.DbFieldName = "OKRES_DO"
        Me.dsOKRES_OD.ErrorMessage = ""
        Me.dsOKRES_OD.Location = New System.Drawing.Point(136, 80)
        Me.dsOKRES_OD.MaxLength = 10
        Me.dsOKRES_OD.Name = "dsOKRES_OD"
        Me.dsOKRES_OD.ReadOnly = True
        Me.dsOKRES_OD.Size = New System.Drawing.Size(110, 20)
        Me.dsOKRES_OD.TabIndex = 2
        Me.dsOKRES_OD.Text = ""
        Me.dsOKRES_OD.Type = GetType(Date)
        '
        'lblOKRES_OD
        '
        Me.lblOKRES_OD.BackColor = System.Drawing.Color.Transparent
        Me.lblOKRES_OD.Location = New System.Drawing.Point(16, 80)
        Me.lblOKRES_OD.Name = "lblOKRES_OD"
        Me.lblOKRES_OD.Size = New System.Drawing.Size(96, 16)
        Me.lblOKRES_OD.TabIndex = 6
        Me.lblOKRES_OD.Text = "Połowa okresu:"
        Me.lblOKRES_OD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOKRES_DO
        '
        Me.dsOKRES_DO.AutoCompleteItems = Nothing
        Me.dsOKRES_DO.BackColor = System.Drawing.Color.White
        Me.dsOKRES_DO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOKRES_DO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOKRES_DO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOKRES_DO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOKRES_DO.DbFieldName = "rozw_data"
        Me.dsOKRES_DO.ErrorMessage = ""
        Me.dsOKRES_DO.Location = New System.Drawing.Point(136, 112)
        Me.dsOKRES_DO.MaxLength = 10
        Me.dsOKRES_DO.Name = "dsOKRES_DO"
        Me.dsOKRES_DO.ReadOnly = True
        Me.dsOKRES_DO.Size = New System.Drawing.Size(110, 20)
        Me.dsOKRES_DO.TabIndex = 3
        Me.dsOKRES_DO.Text = ""
        Me.dsOKRES_DO.Type = GetType(Date)
        '
        'lblOKRES_DO
        '
        Me.lblOKRES_DO.BackColor = System.Drawing.Color.Transparent
        Me.lblOKRES_DO.Location = New System.Drawing.Point(16, 112)
        Me.lblOKRES_DO.Name = "lblOKRES_DO"
        Me.lblOKRES_DO.Size = New System.Drawing.Size(96, 24)
        Me.lblOKRES_DO.TabIndex = 7
        Me.lblOKRES_DO.Text = "Data rozwiązania:"
        Me.lblOKRES_DO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrodzajpracy
        '
        Me.dsrodzajpracy.AutoCompleteItems = Nothing
        Me.dsrodzajpracy.BackColor = System.Drawing.Color.White
        Me.dsrodzajpracy.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrodzajpracy.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsrodzajpracy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrodzajpracy.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsrodzajpracy.DbDictionaryName = "pracownicyumowy"
        Me.dsrodzajpracy.DbFieldName = "rodzajpracy"
        Me.dsrodzajpracy.ErrorMessage = ""
        Me.dsrodzajpracy.Location = New System.Drawing.Point(136, 112)
        Me.dsrodzajpracy.MaxLength = 100
        Me.dsrodzajpracy.Name = "dsrodzajpracy"
        Me.dsrodzajpracy.ReadOnly = True
        Me.dsrodzajpracy.Size = New System.Drawing.Size(624, 20)
        Me.dsrodzajpracy.TabIndex = 7
        Me.dsrodzajpracy.Text = ""
        Me.dsrodzajpracy.Type = GetType(String)
        '
        'lblrodzajpracy
        '
        Me.lblrodzajpracy.BackColor = System.Drawing.Color.Transparent
        Me.lblrodzajpracy.Location = New System.Drawing.Point(32, 112)
        Me.lblrodzajpracy.Name = "lblrodzajpracy"
        Me.lblrodzajpracy.Size = New System.Drawing.Size(94, 20)
        Me.lblrodzajpracy.TabIndex = 8
        Me.lblrodzajpracy.Text = "Rodzaj pracy:"
        Me.lblrodzajpracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsmiejscepracy
        '
        Me.dsmiejscepracy.BackColor = System.Drawing.Color.White
        Me.dsmiejscepracy.DbFieldName = "miejscepracy"
        Me.dsmiejscepracy.EditMode = False
        Me.dsmiejscepracy.ErrorMessage = ""
        Me.dsmiejscepracy.Location = New System.Drawing.Point(136, 144)
        Me.dsmiejscepracy.MaxLength = 100
        Me.dsmiejscepracy.Modified = False
        Me.dsmiejscepracy.Name = "dsmiejscepracy"
        Me.dsmiejscepracy.Size = New System.Drawing.Size(624, 21)
        Me.dsmiejscepracy.TabIndex = 8
        Me.dsmiejscepracy.Type = GetType(String)
        Me.dsmiejscepracy.Value = Nothing
        '
        'lblmiejscepracy
        '
        Me.lblmiejscepracy.BackColor = System.Drawing.Color.Transparent
        Me.lblmiejscepracy.Location = New System.Drawing.Point(32, 144)
        Me.lblmiejscepracy.Name = "lblmiejscepracy"
        Me.lblmiejscepracy.Size = New System.Drawing.Size(94, 20)
        Me.lblmiejscepracy.TabIndex = 9
        Me.lblmiejscepracy.Text = "Miejsce pracy:"
        Me.lblmiejscepracy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dswymiaretatu
        '
        Me.dswymiaretatu.AutoCompleteItems = Nothing
        Me.dswymiaretatu.BackColor = System.Drawing.Color.White
        Me.dswymiaretatu.BorderColorActive = System.Drawing.Color.Blue
        Me.dswymiaretatu.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dswymiaretatu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dswymiaretatu.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dswymiaretatu.DbDictionaryName = "pracownicyumowy"
        Me.dswymiaretatu.DbFieldName = "wymiaretatu"
        Me.dswymiaretatu.ErrorMessage = ""
        Me.dswymiaretatu.Location = New System.Drawing.Point(136, 176)
        Me.dswymiaretatu.MaxLength = 100
        Me.dswymiaretatu.Name = "dswymiaretatu"
        Me.dswymiaretatu.ReadOnly = True
        Me.dswymiaretatu.Size = New System.Drawing.Size(328, 20)
        Me.dswymiaretatu.TabIndex = 9
        Me.dswymiaretatu.Text = ""
        Me.dswymiaretatu.Type = GetType(String)
        '
        'lblwymiaretatu
        '
        Me.lblwymiaretatu.BackColor = System.Drawing.Color.Transparent
        Me.lblwymiaretatu.Location = New System.Drawing.Point(32, 176)
        Me.lblwymiaretatu.Name = "lblwymiaretatu"
        Me.lblwymiaretatu.Size = New System.Drawing.Size(94, 20)
        Me.lblwymiaretatu.TabIndex = 10
        Me.lblwymiaretatu.Text = "Wymiar etatu:"
        Me.lblwymiaretatu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWynagrodzenie
        '
        Me.lblWynagrodzenie.BackColor = System.Drawing.Color.Transparent
        Me.lblWynagrodzenie.Location = New System.Drawing.Point(16, 8)
        Me.lblWynagrodzenie.Name = "lblWynagrodzenie"
        Me.lblWynagrodzenie.Size = New System.Drawing.Size(96, 20)
        Me.lblWynagrodzenie.TabIndex = 11
        Me.lblWynagrodzenie.Text = "Wynagrodzenie:"
        Me.lblWynagrodzenie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblinnewarunki
        '
        Me.lblinnewarunki.BackColor = System.Drawing.Color.Transparent
        Me.lblinnewarunki.Location = New System.Drawing.Point(16, 88)
        Me.lblinnewarunki.Name = "lblinnewarunki"
        Me.lblinnewarunki.Size = New System.Drawing.Size(96, 20)
        Me.lblinnewarunki.TabIndex = 12
        Me.lblinnewarunki.Text = "Inne warunki:"
        Me.lblinnewarunki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblgodzindododatku
        '
        Me.lblgodzindododatku.BackColor = System.Drawing.Color.Transparent
        Me.lblgodzindododatku.Location = New System.Drawing.Point(16, 168)
        Me.lblgodzindododatku.Name = "lblgodzindododatku"
        Me.lblgodzindododatku.Size = New System.Drawing.Size(96, 20)
        Me.lblgodzindododatku.TabIndex = 13
        Me.lblgodzindododatku.Text = "Godzin dodatku:"
        Me.lblgodzindododatku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblpostanowienia
        '
        Me.lblpostanowienia.BackColor = System.Drawing.Color.Transparent
        Me.lblpostanowienia.Location = New System.Drawing.Point(16, 200)
        Me.lblpostanowienia.Name = "lblpostanowienia"
        Me.lblpostanowienia.Size = New System.Drawing.Size(96, 32)
        Me.lblpostanowienia.TabIndex = 14
        Me.lblpostanowienia.Text = "Postanowienia szczegółowe:"
        Me.lblpostanowienia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpostanowienia.Visible = False
        '
        'dsrozw_okres
        '
        Me.dsrozw_okres.AutoCompleteItems = Nothing
        Me.dsrozw_okres.BackColor = System.Drawing.Color.White
        Me.dsrozw_okres.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrozw_okres.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsrozw_okres.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_okres.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsrozw_okres.DbDictionaryName = "pracownicyumowy"
        Me.dsrozw_okres.DbFieldName = "rozw_okres"
        Me.dsrozw_okres.ErrorMessage = "To pole jest wymagane!"
        Me.dsrozw_okres.Location = New System.Drawing.Point(136, 16)
        Me.dsrozw_okres.MaxLength = 100
        Me.dsrozw_okres.Name = "dsrozw_okres"
        Me.dsrozw_okres.ReadOnly = True
        Me.dsrozw_okres.Required = True
        Me.dsrozw_okres.Size = New System.Drawing.Size(632, 20)
        Me.dsrozw_okres.TabIndex = 0
        Me.dsrozw_okres.Text = ""
        Me.dsrozw_okres.Type = GetType(String)
        '
        'lblrozw_okres
        '
        Me.lblrozw_okres.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_okres.Location = New System.Drawing.Point(16, 16)
        Me.lblrozw_okres.Name = "lblrozw_okres"
        Me.lblrozw_okres.Size = New System.Drawing.Size(96, 20)
        Me.lblrozw_okres.TabIndex = 17
        Me.lblrozw_okres.Text = "Okres:"
        Me.lblrozw_okres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_data
        '
        Me.dsrozw_data.AutoCompleteItems = Nothing
        Me.dsrozw_data.BackColor = System.Drawing.Color.White
        Me.dsrozw_data.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrozw_data.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsrozw_data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_data.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsrozw_data.DbFieldName = "OKRES_OD"
        Me.dsrozw_data.ErrorMessage = ""
        Me.dsrozw_data.Location = New System.Drawing.Point(136, 48)
        Me.dsrozw_data.MaxLength = 10
        Me.dsrozw_data.Name = "dsrozw_data"
        Me.dsrozw_data.ReadOnly = True
        Me.dsrozw_data.Required = True
        Me.dsrozw_data.Size = New System.Drawing.Size(110, 20)
        Me.dsrozw_data.TabIndex = 1
        Me.dsrozw_data.Text = ""
        Me.dsrozw_data.Type = GetType(Date)
        '
        'lblrozw_data
        '
        Me.lblrozw_data.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_data.Location = New System.Drawing.Point(16, 48)
        Me.lblrozw_data.Name = "lblrozw_data"
        Me.lblrozw_data.Size = New System.Drawing.Size(96, 20)
        Me.lblrozw_data.TabIndex = 18
        Me.lblrozw_data.Text = "Upływa w dniu:"
        Me.lblrozw_data.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrozw_przyczyny
        '
        Me.lblrozw_przyczyny.BackColor = System.Drawing.Color.Transparent
        Me.lblrozw_przyczyny.Location = New System.Drawing.Point(16, 144)
        Me.lblrozw_przyczyny.Name = "lblrozw_przyczyny"
        Me.lblrozw_przyczyny.Size = New System.Drawing.Size(96, 20)
        Me.lblrozw_przyczyny.TabIndex = 19
        Me.lblrozw_przyczyny.Text = "Przyczyny:"
        Me.lblrozw_przyczyny.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 304)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.Label6, Me.Label5, Me.Label2, Me.dsDATAUMOWY, Me.dsDATAZATRUDnienia, Me.lblDATAZATRUDnienia, Me.dsrodzajpracy, Me.lblrodzajpracy, Me.dsmiejscepracy, Me.lblmiejscepracy, Me.dswymiaretatu, Me.lblwymiaretatu})
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(776, 278)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dane podstawowe"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(136, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(232, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Tylko warunki które ulegają zmianie."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Nowe warunki umowy:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(256, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Nowe warunki obowiązują od:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(32, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Data dokumentu:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblgodzindododatku, Me.lblpostanowienia, Me.lblinnewarunki, Me.lblWynagrodzenie, Me.dsWynagrodzenie, Me.dsinnewarunki, Me.dspostanowienia, Me.dsgodzindododatku})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 278)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dane szczegółowe"
        '
        'dsWynagrodzenie
        '
        Me.dsWynagrodzenie.AutoCompleteItems = Nothing
        Me.dsWynagrodzenie.BackColor = System.Drawing.Color.White
        Me.dsWynagrodzenie.BorderColorActive = System.Drawing.Color.Blue
        Me.dsWynagrodzenie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsWynagrodzenie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsWynagrodzenie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsWynagrodzenie.DbDictionaryName = "pracownicyumowy"
        Me.dsWynagrodzenie.DbFieldName = "Wynagrodzenie"
        Me.dsWynagrodzenie.ErrorMessage = ""
        Me.dsWynagrodzenie.Location = New System.Drawing.Point(130, 8)
        Me.dsWynagrodzenie.MaxLength = 3000
        Me.dsWynagrodzenie.Multiline = True
        Me.dsWynagrodzenie.Name = "dsWynagrodzenie"
        Me.dsWynagrodzenie.ReadOnly = True
        Me.dsWynagrodzenie.Size = New System.Drawing.Size(630, 72)
        Me.dsWynagrodzenie.TabIndex = 1
        Me.dsWynagrodzenie.Text = ""
        Me.dsWynagrodzenie.Type = GetType(String)
        '
        'dsinnewarunki
        '
        Me.dsinnewarunki.AutoCompleteItems = Nothing
        Me.dsinnewarunki.BackColor = System.Drawing.Color.White
        Me.dsinnewarunki.BorderColorActive = System.Drawing.Color.Blue
        Me.dsinnewarunki.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsinnewarunki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsinnewarunki.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsinnewarunki.DbDictionaryName = "pracownicyumowy"
        Me.dsinnewarunki.DbFieldName = "innewarunki"
        Me.dsinnewarunki.ErrorMessage = ""
        Me.dsinnewarunki.Location = New System.Drawing.Point(130, 88)
        Me.dsinnewarunki.MaxLength = 500
        Me.dsinnewarunki.Multiline = True
        Me.dsinnewarunki.Name = "dsinnewarunki"
        Me.dsinnewarunki.ReadOnly = True
        Me.dsinnewarunki.Size = New System.Drawing.Size(630, 72)
        Me.dsinnewarunki.TabIndex = 2
        Me.dsinnewarunki.Text = ""
        Me.dsinnewarunki.Type = GetType(String)
        '
        'dspostanowienia
        '
        Me.dspostanowienia.AutoCompleteItems = Nothing
        Me.dspostanowienia.BackColor = System.Drawing.Color.White
        Me.dspostanowienia.BorderColorActive = System.Drawing.Color.Blue
        Me.dspostanowienia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dspostanowienia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dspostanowienia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dspostanowienia.DbDictionaryName = "pracownicyumowy"
        Me.dspostanowienia.DbFieldName = "postanowienia"
        Me.dspostanowienia.ErrorMessage = ""
        Me.dspostanowienia.Location = New System.Drawing.Point(130, 200)
        Me.dspostanowienia.MaxLength = 500
        Me.dspostanowienia.Multiline = True
        Me.dspostanowienia.Name = "dspostanowienia"
        Me.dspostanowienia.ReadOnly = True
        Me.dspostanowienia.Size = New System.Drawing.Size(630, 72)
        Me.dspostanowienia.TabIndex = 4
        Me.dspostanowienia.Text = ""
        Me.dspostanowienia.Type = GetType(String)
        Me.dspostanowienia.Visible = False
        '
        'dsgodzindododatku
        '
        Me.dsgodzindododatku.AutoCompleteItems = Nothing
        Me.dsgodzindododatku.BackColor = System.Drawing.Color.White
        Me.dsgodzindododatku.BorderColorActive = System.Drawing.Color.Blue
        Me.dsgodzindododatku.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsgodzindododatku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsgodzindododatku.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsgodzindododatku.DbDictionaryName = "pracownicyumowy"
        Me.dsgodzindododatku.DbFieldName = "godzindododatku"
        Me.dsgodzindododatku.ErrorMessage = ""
        Me.dsgodzindododatku.Location = New System.Drawing.Point(130, 168)
        Me.dsgodzindododatku.MaxLength = 100
        Me.dsgodzindododatku.Name = "dsgodzindododatku"
        Me.dsgodzindododatku.ReadOnly = True
        Me.dsgodzindododatku.Size = New System.Drawing.Size(630, 20)
        Me.dsgodzindododatku.TabIndex = 3
        Me.dsgodzindododatku.Text = ""
        Me.dsgodzindododatku.Type = GetType(String)
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.Label3, Me.dsOKRES_OD, Me.lblOKRES_OD, Me.dsOKRES_DO, Me.lblOKRES_DO, Me.lblrozw_data, Me.lblrozw_przyczyny, Me.lblrozw_okres, Me.dsrozw_okres, Me.dsrozw_data, Me.dsrozw_przyczyny})
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(776, 278)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Wypowiedzenie"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(264, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(288, 24)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Data upłynięcia połowy okresu wypowiedzenia:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(264, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 24)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "W przypadku odmowy pracownika:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsrozw_przyczyny
        '
        Me.dsrozw_przyczyny.AutoCompleteItems = Nothing
        Me.dsrozw_przyczyny.BackColor = System.Drawing.Color.White
        Me.dsrozw_przyczyny.BorderColorActive = System.Drawing.Color.Blue
        Me.dsrozw_przyczyny.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsrozw_przyczyny.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsrozw_przyczyny.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dsrozw_przyczyny.DbDictionaryName = "pracownicyumowy"
        Me.dsrozw_przyczyny.DbFieldName = "rozw_przyczyny"
        Me.dsrozw_przyczyny.ErrorMessage = ""
        Me.dsrozw_przyczyny.Location = New System.Drawing.Point(136, 144)
        Me.dsrozw_przyczyny.MaxLength = 500
        Me.dsrozw_przyczyny.Multiline = True
        Me.dsrozw_przyczyny.Name = "dsrozw_przyczyny"
        Me.dsrozw_przyczyny.ReadOnly = True
        Me.dsrozw_przyczyny.Required = True
        Me.dsrozw_przyczyny.Size = New System.Drawing.Size(632, 112)
        Me.dsrozw_przyczyny.TabIndex = 4
        Me.dsrozw_przyczyny.Text = ""
        Me.dsrozw_przyczyny.Type = GetType(String)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(488, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Do umowy (z dnia):"
        '
        'lstUmowy
        '
        Me.lstUmowy.Location = New System.Drawing.Point(488, 56)
        Me.lstUmowy.Name = "lstUmowy"
        Me.lstUmowy.Size = New System.Drawing.Size(200, 108)
        Me.lstUmowy.TabIndex = 16
        '
        'cmdUmowaShow
        '
        Me.cmdUmowaShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUmowaShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdUmowaShow.Location = New System.Drawing.Point(548, 2)
        Me.cmdUmowaShow.Name = "cmdUmowaShow"
        Me.cmdUmowaShow.Size = New System.Drawing.Size(232, 24)
        Me.cmdUmowaShow.TabIndex = 18
        Me.cmdUmowaShow.Text = "Pokaż dotychczasowe warunki umowy"
        Me.cmdUmowaShow.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdUmowaShow, Me.TabControl1})
        '
        'frmPracUmowyWypowiedzenia
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(834, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstUmowy, Me.Label1})
        Me.DockPadding.Top = 33
        Me.Name = "frmPracUmowyWypowiedzenia"
        Me.Text = "Umowy o pracę - wypowiedzenia"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
