''' <summary>
''' A print-options dialog that loads saved print settings from KadrySettings.xml into its
''' checkboxes, orientation radios and destination radios when it opens. It also offers three scopes
''' for which employees to print, built from the person and group currently chosen on the main form.
''' OK writes the options back to the same file and sets DialogResult to OK, while Cancel sets it to
''' Cancel. Both buttons only hide the form, so after the dialog returns the caller reads PrintType,
''' OrientacjaPionowa and PracownicyWybor from it.
''' </summary>
Public Class frmPrint
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pd As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument()
        rbPrinterDefault.Text = "Drukarka (" + pd.PrinterSettings.PrinterName & ")"

        Dim v As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        ' The file stores "without" flags, so each checkbox shows the negated value, and a missing
        ' key (False) leaves the box checked.
        chkRamki.Checked = Not (CBool(v.GetVariable("wydruki", "wydruki.bez.ramek", False)))
        chkCieniowanie.Checked = Not (CBool(v.GetVariable("wydruki", "wydruki.bez.wypelnien", False)))
        chkStopBeforeEven.Checked = CBool(v.GetVariable("wydruki", "wydruki.stop.parzysta", False))
        Dim pionowo As Boolean = CBool(v.GetVariable("wydruki", "wydruki.pionowo", True))
        ' When pionowo is False, RadioButton2 is checked instead, and OrientacjaPionowa reads only
        ' rbPionowa.
        If pionowo = True Then rbPionowa.Checked = True Else RadioButton2.Checked = True

        With cmbPracownicy
            .Items.Clear()
            .Items.Add("Wybrana osoba: " & fMain.PracownicyWybor1.cmbPracownicy.Text)
            .Items.Add("Wybrana grupa: " & fMain.PracownicyWybor1.CmbDzialy.Text)
            .Items.Add("Wszystkie osoby")
            ' The item order fixes PracownicyWybor: 0 is the chosen person, 1 the chosen group and
            ' 2 all people.
            .SelectedIndex = 0
        End With

        ' The enum is stored as an integer and defaults to Screen when the key is missing. The
        ' setter leaves the radios untouched for values outside its three cases.
        Me.PrintType = CType(CInt(v.GetVariable("wydruki", "print.type", CInt(Lanlerix.Kadry.Wydruki.Print.enPrintType.Screen))), Lanlerix.Kadry.Wydruki.Print.enPrintType)
    End Sub

    Property PrintType() As Lanlerix.Kadry.Wydruki.Print.enPrintType
        Get
            ' Screen is returned whenever neither printer radio is checked.
            If Me.rbPrinterDefault.Checked Then
                Return Lanlerix.Kadry.Wydruki.Print.enPrintType.PrinterDefault
            ElseIf Me.rbPrinterChoose.Checked Then
                Return Lanlerix.Kadry.Wydruki.Print.enPrintType.PrinterSelect
            Else
                Return Lanlerix.Kadry.Wydruki.Print.enPrintType.Screen
            End If
        End Get
        Set(ByVal Value As Lanlerix.Kadry.Wydruki.Print.enPrintType)
            Select Case Value
                Case Lanlerix.Kadry.Wydruki.Print.enPrintType.Screen
                    rbScreen.Checked = True
                Case Lanlerix.Kadry.Wydruki.Print.enPrintType.PrinterDefault
                    Me.rbPrinterDefault.Checked = True
                Case Lanlerix.Kadry.Wydruki.Print.enPrintType.PrinterSelect
                    rbPrinterChoose.Checked = True
            End Select
        End Set
    End Property

    ReadOnly Property OrientacjaPionowa As Boolean
        Get
            Return rbPionowa.Checked
        End Get
    End Property

    ReadOnly Property PracownicyWybor As Integer
        Get
            Return cmbPracownicy.SelectedIndex
        End Get
    End Property

    Private Sub btnAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnuluj.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        ' Hiding instead of closing keeps the instance, so the caller can still read its
        ' properties.
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim v As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        ' This mirrors the load, so a checked box is saved as False.
        v.SetVariable("wydruki", "wydruki.bez.ramek", Not (chkRamki.Checked))
        v.SetVariable("wydruki", "wydruki.bez.wypelnien", Not (chkCieniowanie.Checked))
        v.SetVariable("wydruki", "wydruki.pionowo", rbPionowa.Checked)
        v.SetVariable("wydruki", "wydruki.stop.parzysta", chkStopBeforeEven.Checked)
        v.SetVariable("wydruki", "print.type", CInt(Me.PrintType))
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub
End Class
