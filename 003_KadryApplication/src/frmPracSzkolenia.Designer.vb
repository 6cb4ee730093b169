Partial Class frmPracSzkolenia
    Inherits Controls.BaseFormSplit

    Friend WithEvents dsSZKOLENIE_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblSZKOLENIE_ID As System.Windows.Forms.Label
    Friend WithEvents dsdatawykonania As Lanlerix.Controls.dsTextBox
    Friend WithEvents lbldatawykonania As System.Windows.Forms.Label
    Friend WithEvents dsdatawaznosci As Lanlerix.Controls.dsTextBox
    Friend WithEvents lbldatawaznosci As System.Windows.Forms.Label
    Friend WithEvents dsOCENA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsNrZaswiadczenia As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dsOnReport As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWspolGosp As System.Windows.Forms.Label
    Friend WithEvents lblOCENA As System.Windows.Forms.Label

#Region " Windows Form Designer generated code "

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dsSZKOLENIE_ID = New Lanlerix.Controls.dsComboBox
        Me.lblSZKOLENIE_ID = New System.Windows.Forms.Label
        Me.dsdatawykonania = New Lanlerix.Controls.dsTextBox
        Me.lbldatawykonania = New System.Windows.Forms.Label
        Me.dsdatawaznosci = New Lanlerix.Controls.dsTextBox
        Me.lbldatawaznosci = New System.Windows.Forms.Label
        Me.dsOCENA = New Lanlerix.Controls.dsTextBox
        Me.lblOCENA = New System.Windows.Forms.Label
        Me.dsNrZaswiadczenia = New Lanlerix.Controls.dsTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dsOnReport = New Lanlerix.Controls.dsComboBoxBool
        Me.lblWspolGosp = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsSZKOLENIE_ID
        '
        Me.dsSZKOLENIE_ID.DbFieldName = "SZKOLENIE_ID"
        Me.dsSZKOLENIE_ID.DefaultValue = "0"
        Me.dsSZKOLENIE_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsSZKOLENIE_ID.EditMode = False
        Me.dsSZKOLENIE_ID.ErrorMessage = ""
        Me.dsSZKOLENIE_ID.Location = New System.Drawing.Point(130, 10)
        Me.dsSZKOLENIE_ID.MaxLength = 6
        Me.dsSZKOLENIE_ID.Modified = False
        Me.dsSZKOLENIE_ID.Name = "dsSZKOLENIE_ID"
        Me.dsSZKOLENIE_ID.Required = True
        Me.dsSZKOLENIE_ID.Size = New System.Drawing.Size(502, 21)
        Me.dsSZKOLENIE_ID.TabIndex = 1
        CType(Me.dsSZKOLENIE_ID, Lanlerix.Controls.dsComboBox).Type = GetType(Integer)
        Me.dsSZKOLENIE_ID.Value = Nothing
        '
        'lblSZKOLENIE_ID
        '
        Me.lblSZKOLENIE_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblSZKOLENIE_ID.Location = New System.Drawing.Point(10, 10)
        Me.lblSZKOLENIE_ID.Name = "lblSZKOLENIE_ID"
        Me.lblSZKOLENIE_ID.Size = New System.Drawing.Size(110, 20)
        Me.lblSZKOLENIE_ID.TabIndex = 2
        Me.lblSZKOLENIE_ID.Text = "Szkolenie:"
        Me.lblSZKOLENIE_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdatawykonania
        '
        Me.dsdatawykonania.AutoCompleteItems = Nothing
        Me.dsdatawykonania.BackColor = System.Drawing.Color.White
        Me.dsdatawykonania.BorderColorActive = System.Drawing.Color.Blue
        Me.dsdatawykonania.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsdatawykonania.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdatawykonania.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdatawykonania.DbFieldName = "datawykonania"
        Me.dsdatawykonania.ErrorMessage = ""
        Me.dsdatawykonania.Location = New System.Drawing.Point(130, 40)
        Me.dsdatawykonania.MaxLength = 10
        Me.dsdatawykonania.Name = "dsdatawykonania"
        Me.dsdatawykonania.ReadOnly = True
        Me.dsdatawykonania.Size = New System.Drawing.Size(110, 20)
        Me.dsdatawykonania.TabIndex = 2
        Me.dsdatawykonania.Type = GetType(Date)
        Me.dsdatawykonania.Value = Nothing
        '
        'lbldatawykonania
        '
        Me.lbldatawykonania.BackColor = System.Drawing.Color.Transparent
        Me.lbldatawykonania.Location = New System.Drawing.Point(10, 40)
        Me.lbldatawykonania.Name = "lbldatawykonania"
        Me.lbldatawykonania.Size = New System.Drawing.Size(110, 20)
        Me.lbldatawykonania.TabIndex = 3
        Me.lbldatawykonania.Text = "Data wykonania:"
        Me.lbldatawykonania.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsdatawaznosci
        '
        Me.dsdatawaznosci.AutoCompleteItems = Nothing
        Me.dsdatawaznosci.BackColor = System.Drawing.Color.White
        Me.dsdatawaznosci.BorderColorActive = System.Drawing.Color.Blue
        Me.dsdatawaznosci.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsdatawaznosci.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsdatawaznosci.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsdatawaznosci.DbFieldName = "datawaznosci"
        Me.dsdatawaznosci.ErrorMessage = ""
        Me.dsdatawaznosci.Location = New System.Drawing.Point(130, 70)
        Me.dsdatawaznosci.MaxLength = 10
        Me.dsdatawaznosci.Name = "dsdatawaznosci"
        Me.dsdatawaznosci.ReadOnly = True
        Me.dsdatawaznosci.Size = New System.Drawing.Size(110, 20)
        Me.dsdatawaznosci.TabIndex = 3
        Me.dsdatawaznosci.Type = GetType(Date)
        Me.dsdatawaznosci.Value = Nothing
        '
        'lbldatawaznosci
        '
        Me.lbldatawaznosci.BackColor = System.Drawing.Color.Transparent
        Me.lbldatawaznosci.Location = New System.Drawing.Point(10, 70)
        Me.lbldatawaznosci.Name = "lbldatawaznosci"
        Me.lbldatawaznosci.Size = New System.Drawing.Size(110, 20)
        Me.lbldatawaznosci.TabIndex = 4
        Me.lbldatawaznosci.Text = "Data ważności:"
        Me.lbldatawaznosci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOCENA
        '
        Me.dsOCENA.AutoCompleteItems = Nothing
        Me.dsOCENA.BackColor = System.Drawing.Color.White
        Me.dsOCENA.BorderColorActive = System.Drawing.Color.Blue
        Me.dsOCENA.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsOCENA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsOCENA.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsOCENA.DbFieldName = "OCENA"
        Me.dsOCENA.ErrorMessage = ""
        Me.dsOCENA.Location = New System.Drawing.Point(130, 100)
        Me.dsOCENA.MaxLength = 50
        Me.dsOCENA.Name = "dsOCENA"
        Me.dsOCENA.ReadOnly = True
        Me.dsOCENA.Size = New System.Drawing.Size(502, 20)
        Me.dsOCENA.TabIndex = 4
        Me.dsOCENA.Type = GetType(String)
        '
        'lblOCENA
        '
        Me.lblOCENA.BackColor = System.Drawing.Color.Transparent
        Me.lblOCENA.Location = New System.Drawing.Point(12, 100)
        Me.lblOCENA.Name = "lblOCENA"
        Me.lblOCENA.Size = New System.Drawing.Size(110, 20)
        Me.lblOCENA.TabIndex = 5
        Me.lblOCENA.Text = "Ocena:"
        Me.lblOCENA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsNrZaswiadczenia
        '
        Me.dsNrZaswiadczenia.AutoCompleteItems = Nothing
        Me.dsNrZaswiadczenia.BackColor = System.Drawing.Color.White
        Me.dsNrZaswiadczenia.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNrZaswiadczenia.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNrZaswiadczenia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNrZaswiadczenia.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNrZaswiadczenia.DbFieldName = "nrzaswiadczenia"
        Me.dsNrZaswiadczenia.ErrorMessage = ""
        Me.dsNrZaswiadczenia.Location = New System.Drawing.Point(132, 129)
        Me.dsNrZaswiadczenia.MaxLength = 50
        Me.dsNrZaswiadczenia.Name = "dsNrZaswiadczenia"
        Me.dsNrZaswiadczenia.ReadOnly = True
        Me.dsNrZaswiadczenia.Size = New System.Drawing.Size(502, 20)
        Me.dsNrZaswiadczenia.TabIndex = 16
        Me.dsNrZaswiadczenia.Type = GetType(String)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(13, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Nr zaświadczenia:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsOnReport
        '
        Me.dsOnReport.BackColor = System.Drawing.Color.White
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).DbFieldName = "onreport"
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).DefaultValue = "1"
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).EditMode = False
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).ErrorMessage = ""
        Me.dsOnReport.Items.AddRange(New Object() {"Tak", "Nie"})
        Me.dsOnReport.Location = New System.Drawing.Point(134, 159)
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).MaxLength = 3
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).Modified = False
        Me.dsOnReport.Name = "dsOnReport"
        Me.dsOnReport.Size = New System.Drawing.Size(55, 21)
        Me.dsOnReport.TabIndex = 18
        CType(Me.dsOnReport, Lanlerix.Controls.dsComboBox).Type = GetType(Boolean)
        Me.dsOnReport.Value = False
        '
        'lblWspolGosp
        '
        Me.lblWspolGosp.BackColor = System.Drawing.Color.Transparent
        Me.lblWspolGosp.Location = New System.Drawing.Point(14, 160)
        Me.lblWspolGosp.Name = "lblWspolGosp"
        Me.lblWspolGosp.Size = New System.Drawing.Size(176, 20)
        Me.lblWspolGosp.TabIndex = 19
        Me.lblWspolGosp.Text = "Na raportach:"
        Me.lblWspolGosp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracSzkolenia
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsSZKOLENIE_ID, Me.lblSZKOLENIE_ID, Me.dsdatawykonania, Me.lbldatawykonania, Me.dsdatawaznosci, Me.lbldatawaznosci, Me.dsOCENA, Me.lblOCENA, Me.dsOnReport, Me.dsNrZaswiadczenia, Me.lblWspolGosp, Me.Label1})
        Me.ClientSize = New System.Drawing.Size(802, 456)
        Me.Name = "frmPracSzkolenia"
        Me.Text = "Szkolenia pracowników"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
