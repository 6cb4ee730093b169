<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracUrzedy
    Inherits KadryApplication.Controls.BaseFormList

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dsBANK_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblBANK_ID As System.Windows.Forms.Label
    Friend WithEvents dsBANK_KONTO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblBANK_KONTO As System.Windows.Forms.Label
    Friend WithEvents dsUS_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsidentyfikatorpit As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dsObowiazekPodatkowy As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dszagranicznyNIP As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dskrajNIP As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblKraj As System.Windows.Forms.Label
    Friend WithEvents dsMiejscePracy As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblUS_ID As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dsBANK_ID = New Lanlerix.Controls.dsComboBox
        Me.lblBANK_ID = New System.Windows.Forms.Label
        Me.dsBANK_KONTO = New Lanlerix.Controls.dsTextBox
        Me.lblBANK_KONTO = New System.Windows.Forms.Label
        Me.dsUS_ID = New Lanlerix.Controls.dsComboBox
        Me.lblUS_ID = New System.Windows.Forms.Label
        Me.dsidentyfikatorpit = New Lanlerix.Controls.dsComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dsObowiazekPodatkowy = New Lanlerix.Controls.dsComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dszagranicznyNIP = New Lanlerix.Controls.dsTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dskrajNIP = New KadryApplication.Controls.DsTextBoxZUS
        Me.Label52 = New System.Windows.Forms.Label
        Me.lblKraj = New System.Windows.Forms.Label
        Me.dsMiejscePracy = New Lanlerix.Controls.dsComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dsBANK_ID
        '
        Me.dsBANK_ID.BackColor = System.Drawing.Color.White
        Me.dsBANK_ID.DbFieldName = "BANK_ID"
        Me.dsBANK_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsBANK_ID.EditMode = False
        Me.dsBANK_ID.ErrorMessage = ""
        Me.dsBANK_ID.Location = New System.Drawing.Point(209, 56)
        Me.dsBANK_ID.MaxLength = 6
        Me.dsBANK_ID.Modified = False
        Me.dsBANK_ID.Name = "dsBANK_ID"
        Me.dsBANK_ID.Size = New System.Drawing.Size(440, 21)
        Me.dsBANK_ID.TabIndex = 1
        Me.dsBANK_ID.Type = GetType(String)
        Me.dsBANK_ID.Value = Nothing
        '
        'lblBANK_ID
        '
        Me.lblBANK_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblBANK_ID.Location = New System.Drawing.Point(16, 56)
        Me.lblBANK_ID.Name = "lblBANK_ID"
        Me.lblBANK_ID.Size = New System.Drawing.Size(112, 20)
        Me.lblBANK_ID.TabIndex = 11
        Me.lblBANK_ID.Text = "Bank pracownika:"
        Me.lblBANK_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsBANK_KONTO
        '
        Me.dsBANK_KONTO.AutoCompleteItems = Nothing
        Me.dsBANK_KONTO.BackColor = System.Drawing.Color.White
        Me.dsBANK_KONTO.BorderColorActive = System.Drawing.Color.Blue
        Me.dsBANK_KONTO.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsBANK_KONTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsBANK_KONTO.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsBANK_KONTO.DbFieldName = "BANK_KONTO"
        Me.dsBANK_KONTO.ErrorMessage = ""
        Me.dsBANK_KONTO.Location = New System.Drawing.Point(209, 90)
        Me.dsBANK_KONTO.MaxLength = 100
        Me.dsBANK_KONTO.Name = "dsBANK_KONTO"
        Me.dsBANK_KONTO.ReadOnly = True
        Me.dsBANK_KONTO.Size = New System.Drawing.Size(440, 20)
        Me.dsBANK_KONTO.TabIndex = 2
        Me.dsBANK_KONTO.Type = GetType(String)
        '
        'lblBANK_KONTO
        '
        Me.lblBANK_KONTO.BackColor = System.Drawing.Color.Transparent
        Me.lblBANK_KONTO.Location = New System.Drawing.Point(16, 90)
        Me.lblBANK_KONTO.Name = "lblBANK_KONTO"
        Me.lblBANK_KONTO.Size = New System.Drawing.Size(116, 20)
        Me.lblBANK_KONTO.TabIndex = 12
        Me.lblBANK_KONTO.Text = "Konto pracownika:"
        Me.lblBANK_KONTO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsUS_ID
        '
        Me.dsUS_ID.BackColor = System.Drawing.Color.White
        Me.dsUS_ID.DbFieldName = "US_ID"
        Me.dsUS_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsUS_ID.EditMode = False
        Me.dsUS_ID.ErrorMessage = ""
        Me.dsUS_ID.Location = New System.Drawing.Point(209, 144)
        Me.dsUS_ID.MaxLength = 6
        Me.dsUS_ID.Modified = False
        Me.dsUS_ID.Name = "dsUS_ID"
        Me.dsUS_ID.Size = New System.Drawing.Size(440, 21)
        Me.dsUS_ID.TabIndex = 3
        Me.dsUS_ID.Type = GetType(String)
        Me.dsUS_ID.Value = Nothing
        '
        'lblUS_ID
        '
        Me.lblUS_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblUS_ID.Location = New System.Drawing.Point(16, 144)
        Me.lblUS_ID.Name = "lblUS_ID"
        Me.lblUS_ID.Size = New System.Drawing.Size(145, 20)
        Me.lblUS_ID.TabIndex = 13
        Me.lblUS_ID.Text = "Urząd skarbowy:"
        Me.lblUS_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsidentyfikatorpit
        '
        Me.dsidentyfikatorpit.BackColor = System.Drawing.Color.White
        Me.dsidentyfikatorpit.DbFieldName = "identyfikatorpit"
        Me.dsidentyfikatorpit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsidentyfikatorpit.EditMode = False
        Me.dsidentyfikatorpit.ErrorMessage = ""
        Me.dsidentyfikatorpit.Location = New System.Drawing.Point(209, 244)
        Me.dsidentyfikatorpit.MaxLength = 6
        Me.dsidentyfikatorpit.Modified = False
        Me.dsidentyfikatorpit.Name = "dsidentyfikatorpit"
        Me.dsidentyfikatorpit.Size = New System.Drawing.Size(440, 21)
        Me.dsidentyfikatorpit.TabIndex = 5
        Me.dsidentyfikatorpit.Type = GetType(String)
        Me.dsidentyfikatorpit.Value = Nothing
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 244)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 39)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Rodzaj identyfikatora skarbowego"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsObowiazekPodatkowy
        '
        Me.dsObowiazekPodatkowy.BackColor = System.Drawing.Color.White
        Me.dsObowiazekPodatkowy.DbFieldName = "obowiazekpodatkowy"
        Me.dsObowiazekPodatkowy.DefaultValue = "0"
        Me.dsObowiazekPodatkowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsObowiazekPodatkowy.EditMode = False
        Me.dsObowiazekPodatkowy.ErrorMessage = ""
        Me.dsObowiazekPodatkowy.Location = New System.Drawing.Point(209, 194)
        Me.dsObowiazekPodatkowy.MaxLength = 6
        Me.dsObowiazekPodatkowy.Modified = False
        Me.dsObowiazekPodatkowy.Name = "dsObowiazekPodatkowy"
        Me.dsObowiazekPodatkowy.Size = New System.Drawing.Size(248, 21)
        Me.dsObowiazekPodatkowy.TabIndex = 4
        Me.dsObowiazekPodatkowy.Type = GetType(String)
        Me.dsObowiazekPodatkowy.Value = Nothing
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 20)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Obowiązek podatkowy:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dszagranicznyNIP
        '
        Me.dszagranicznyNIP.AutoCompleteItems = Nothing
        Me.dszagranicznyNIP.BackColor = System.Drawing.Color.White
        Me.dszagranicznyNIP.BorderColorActive = System.Drawing.Color.Blue
        Me.dszagranicznyNIP.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dszagranicznyNIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dszagranicznyNIP.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dszagranicznyNIP.DbFieldName = "zagranicznyNIP"
        Me.dszagranicznyNIP.ErrorMessage = ""
        Me.dszagranicznyNIP.Location = New System.Drawing.Point(209, 293)
        Me.dszagranicznyNIP.MaxLength = 100
        Me.dszagranicznyNIP.Name = "dszagranicznyNIP"
        Me.dszagranicznyNIP.ReadOnly = True
        Me.dszagranicznyNIP.Size = New System.Drawing.Size(440, 20)
        Me.dszagranicznyNIP.TabIndex = 6
        Me.dszagranicznyNIP.Type = GetType(String)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 293)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(187, 50)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Zagraniczny numer identyfikacyjny podatnika:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dskrajNIP
        '
        Me.dskrajNIP.AutoCompleteItems = Nothing
        Me.dskrajNIP.BackColor = System.Drawing.Color.White
        Me.dskrajNIP.BorderColorActive = System.Drawing.Color.Blue
        Me.dskrajNIP.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dskrajNIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dskrajNIP.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
        Me.dskrajNIP.DbFieldName = "krajZagrNIP"
        Me.dskrajNIP.DefaultValue = "Polska"
        Me.dskrajNIP.ErrorMessage = ""
        Me.dskrajNIP.Location = New System.Drawing.Point(209, 341)
        Me.dskrajNIP.MaxLength = 9
        Me.dskrajNIP.Name = "dskrajNIP"
        Me.dskrajNIP.ReadOnly = True
        Me.dskrajNIP.Size = New System.Drawing.Size(95, 20)
        Me.dskrajNIP.TabIndex = 7
        Me.dskrajNIP.Type = GetType(String)
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(19, 341)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(184, 42)
        Me.Label52.TabIndex = 45
        Me.Label52.Text = "Kraj zagranicznego numeru identyfikacyjnego podatnika"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKraj
        '
        Me.lblKraj.BackColor = System.Drawing.Color.Transparent
        Me.lblKraj.Location = New System.Drawing.Point(319, 341)
        Me.lblKraj.Name = "lblKraj"
        Me.lblKraj.Size = New System.Drawing.Size(330, 20)
        Me.lblKraj.TabIndex = 46
        Me.lblKraj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dsMiejscePracy
        '
        Me.dsMiejscePracy.BackColor = System.Drawing.Color.White
        Me.dsMiejscePracy.DbFieldName = "miejscepracy"
        Me.dsMiejscePracy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dsMiejscePracy.EditMode = False
        Me.dsMiejscePracy.ErrorMessage = ""
        Me.dsMiejscePracy.Location = New System.Drawing.Point(209, 398)
        Me.dsMiejscePracy.MaxLength = 6
        Me.dsMiejscePracy.Modified = False
        Me.dsMiejscePracy.Name = "dsMiejscePracy"
        Me.dsMiejscePracy.Size = New System.Drawing.Size(440, 21)
        Me.dsMiejscePracy.TabIndex = 8
        Me.dsMiejscePracy.Type = GetType(String)
        Me.dsMiejscePracy.Value = Nothing
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(16, 398)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 20)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Miejsce pracy (CIT ST)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPracUrzedy
        '
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(714, 537)
        Me.Controls.Add(Me.dsMiejscePracy)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblKraj)
        Me.Controls.Add(Me.dskrajNIP)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.dszagranicznyNIP)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dsObowiazekPodatkowy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dsidentyfikatorpit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dsBANK_ID)
        Me.Controls.Add(Me.lblBANK_ID)
        Me.Controls.Add(Me.dsBANK_KONTO)
        Me.Controls.Add(Me.lblBANK_KONTO)
        Me.Controls.Add(Me.dsUS_ID)
        Me.Controls.Add(Me.lblUS_ID)
        Me.Name = "frmPracUrzedy"
        Me.Text = "Pracownik - urzędy"
        Me.Controls.SetChildIndex(Me.lblUS_ID, 0)
        Me.Controls.SetChildIndex(Me.dsUS_ID, 0)
        Me.Controls.SetChildIndex(Me.lblBANK_KONTO, 0)
        Me.Controls.SetChildIndex(Me.dsBANK_KONTO, 0)
        Me.Controls.SetChildIndex(Me.lblBANK_ID, 0)
        Me.Controls.SetChildIndex(Me.dsBANK_ID, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.dsidentyfikatorpit, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dsObowiazekPodatkowy, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.dszagranicznyNIP, 0)
        Me.Controls.SetChildIndex(Me.Label52, 0)
        Me.Controls.SetChildIndex(Me.dskrajNIP, 0)
        Me.Controls.SetChildIndex(Me.lblKraj, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.dsMiejscePracy, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
