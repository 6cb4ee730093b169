Imports System.IO
Imports Lanlerix.Common
Imports Lanlerix.Controls
Imports Lanlerix.Controls.Managers
Imports Lanlerix.Common.Xml
Imports Lanlerix.Kadry.Logic

Namespace Controls
Public Class BaseKreator

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' FormName keys both the saved show-description setting and the description sections;
    ''' ExternalCall forces the intro page even when the user chose to hide it. Init is an
    ''' overridable call made from the constructor, so an override runs before the derived class's
    ''' own field initializers.
    ''' </summary>
    Public Sub New(ByVal FormName As String, Optional ByVal ExternalCall As Boolean = False)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        _FormName = FormName


        ' Inicjalizacja zmiennych w kreatorze
        Init()

        ' Sprawdza czy należy pokazać opis kreatora.
        Dim Vif As New Xml.VariableInFile("KadrySettings.xml")
        ' Show defaults to True; if the stored value cannot be read or converted to Boolean, the
        ' catch writes True so the entry exists on the next run.
        Dim Show As Boolean = True
        Try
            Show = CType(Vif.GetVariable("kreatory", _FormName & ".showdescription", ""), Boolean)
        Catch
            Vif.SetVariable("kreatory", _FormName & ".showdescription", True)
        End Try

        ' Intro path: CurrentStep goes 0 to 1. Hidden-intro path: CurrentStep is set to 1, so
        ' UpdateStep(1) lands on step 2, and the 1-to-2 branch writes "False" again because the
        ' box is checked.
        If Show Or ExternalCall Then
            chkShow1.Checked = False
            UpdateStep(1)
        Else
            chkShow1.Checked = True
            CurrentStep = 1
            UpdateStep(1)
            chkShow1.Visible = False
        End If
    End Sub

    Protected Const Add As String = "add"
    Protected Const AddStand As String = "add.stand"
    Protected Const AddStandChange As String = "add.stand.change"
    Protected Const AddCopy As String = "add.copy"
    Protected Const Change As String = "change"
    Protected Const Delete As String = "delete"

    Public IsCallingFromKreator As Boolean = False

    ''' <summary>
    ''' Appends every string followed by a newline, so ("a", "b") gives "a", newline, "b", newline;
    ''' an empty collection gives an empty result.
    ''' </summary>
    Private Function CollectionToString(ByVal Col As System.Collections.Specialized.StringCollection) As String

        Dim temp As String = ""

        For Each i As String In Col
            temp &= i & vbNewLine
        Next i

        Return temp
    End Function

#Region " xChooseItem "
    Protected WithEvents ucChooseItem As Lanlerix.Controls.XPanelCommand
    Protected WithEvents lst As System.Windows.Forms.ListBox
#End Region


#Region " Cmd & Cmd1 Button "
    Protected WithEvents Cmd As System.Windows.Forms.Button
    Protected WithEvents Cmd1 As System.Windows.Forms.Button

#End Region


    ''' <summary>
    ''' An upper bound of 10 gives 11 slots, indices 0 to 10; ValidateForm looks only at txt 0 to 5.
    ''' </summary>
    Protected cmb(10) As Windows.Forms.ComboBox
    Protected txt(10) As dsTextBox
    Private txtLabel(10) As Label
    ''' <summary>
    ''' ShowList and ShowCombo each replace this one manager, so the Dispose helpers release
    ''' whichever was created last.
    ''' </summary>
    Protected lstManager As ExtendedList
    Private UniversalControl As Control
    ''' <summary>
    ''' Starts at 0 so that the first UpdateStep(1) lands on the intro step 1.
    ''' </summary>
    Protected CurrentStep As Integer = 0
#Region " Choose Item "
    ''' <summary>
    ''' Fills the area under the header with a command panel and disables Next, so the wizard moves
    ''' on only through a clicked "C" command or after DisposeChooseItem.
    ''' </summary>
    Protected Sub ShowChooseItem(ByVal Section As String)
        Me.SuspendLayout()
        ucChooseItem = New XPanelCommand
        With ucChooseItem
            .Location = New Point(10, TopMargin)
            .Size = New Size(ClientWidth - 20, ClientHeight - 10)
            .Animated = False
            .CaptionHeight = 0
            .CaptionStyle = XPanel.CaptionStyleEnum.Flat
            .PaneBottomRightColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            .PaneOutlineColor = Color.CornflowerBlue
            .PaneTopLeftColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        End With

        Dim Manager As XPanelCommandManager

        ' The employee-selection section is built in code from the main form's current group and
        ' person texts, with commands C:1 to C:3; every other section is loaded from
        ' XmlFileChoose.
        If Section = "pracownicy.wybor" Then
            ' Przygotowanie
            ucChooseItem.Commands.Add("Wszystkie osoby", "C:1", 0, True, True)
            ucChooseItem.Commands.Add("Wybrana grupa: " & fMain.PracownicyWybor1.CmbDzialy.Text, "C:2", 0, True, True)
            ucChooseItem.Commands.Add("Wybrana osoba: " & fMain.PracownicyWybor1.cmbPracownicy.Text, "C:3", 0, True, True)
        Else
            Manager = New XPanelCommandManager
            Manager.PanelShowSection(ucChooseItem, XmlFileChoose, Section)
        End If

        Me.Controls.Add(ucChooseItem)
        cmdNext.Enabled = False
        Me.ResumeLayout()
    End Sub

    Protected Sub DisposeChooseItem()
        Me.SuspendLayout()
        cmdNext.Enabled = True
        Me.Controls.Remove(ucChooseItem)
        ucChooseItem.Dispose()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The first character of the command name picks the action: "S:name" opens the nested section
    ''' "name" in the same panel, and "C..." advances one step, passing the whole command name to
    ''' StepChange as Key. Other prefixes do nothing.
    ''' </summary>
    Private Sub ucChooseItem_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles ucChooseItem.CommandClick
        Select Case ExecuteName.Substring(0, 1)
            Case "S"
                Dim Manager As New XPanelCommandManager
                Manager.PanelShowSection(ucChooseItem, XmlFileChoose, ExecuteName.Substring(2))
            Case "C"
                UpdateStep(1, ExecuteName)
        End Select
    End Sub
#End Region

#Region " Show List "
    ''' <summary>
    ''' Places the list under the header, 30 px narrower than the client width, and wraps it in a
    ''' new lstManager.
    ''' </summary>
    Protected Sub ShowList()
        Me.SuspendLayout()
        lst = New ListBox
        With lst
            .Location = New Point(5, TopMargin)
            .Size = New Size(ClientWidth - 30, ClientHeight - 10)
        End With
        Me.Controls.Add(lst)
        lstManager = New ExtendedList(lst)
        Me.ResumeLayout()

    End Sub

    Protected Sub ShowList(ByVal Location As Point, ByVal Size As Size)
        Me.SuspendLayout()
        lst = New ListBox
        With lst
            .Location = Location
            .Size = Size
        End With
        Me.Controls.Add(lst)
        lstManager = New ExtendedList(lst)
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The manager is released first, while the list it wraps still exists.
    ''' </summary>
    Protected Sub DisposeList()
        lstManager.Dispose()
        Me.Controls.Remove(lst)
        If lst IsNot Nothing Then lst.Dispose()
    End Sub


#End Region

#Region "Show ComboBox & TextBox"

    ''' <summary>
    ''' Y is an offset below TopMargin. The label is created only for a non-empty Caption. The combo
    ''' starts at x 215, and its ExtendedList replaces lstManager.
    ''' </summary>
    Protected Sub ShowCombo(ByVal Index As Integer, Optional ByVal Y As Long = 0, Optional ByVal Caption As String = "")
        Me.SuspendLayout()

        If Caption <> "" Then
            txtLabel(Index) = New Windows.Forms.Label
            With txtLabel(Index)
                .Location = New Point(5, TopMargin + Y)
                .Size = New Size(150, 22)
                .Text = Caption
                .TextAlign = ContentAlignment.MiddleRight
            End With
            Me.Controls.Add(txtLabel(Index))
        End If

        cmb(Index) = New Windows.Forms.ComboBox
        With cmb(Index)
            .Location = New Point(215, TopMargin + Y)
            .Size = New Size(ClientWidth - 250, 22)
            .DropDownStyle = Windows.Forms.ComboBoxStyle.DropDown
        End With

        Me.Controls.Add(cmb(Index))
        lstManager = New ExtendedList(cmb(Index))
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Uses the shared lstManager, so it releases the combo's manager only if no list or combo was
    ''' shown after it.
    ''' </summary>
    Protected Sub DisposeCombo(ByVal Index As Integer)
        lstManager.Dispose()
        Me.Controls.Remove(cmb(Index))
        Me.Controls.Remove(txtLabel(Index))
        If cmb(Index) IsNot Nothing Then cmb(Index).Dispose()
        If txtLabel(Index) IsNot Nothing Then txtLabel(Index).Dispose()
    End Sub

    ''' <summary>
    ''' The box placed here is the one ValidateForm checks on every step change; Type and EditMode
    ''' are passed to dsTextBox as given.
    ''' </summary>
    Protected Sub ShowTextBox(ByVal Index As Integer, ByVal Type As Type, ByVal Caption As String, Optional ByVal Y As Long = 0)
        Me.SuspendLayout()

        txtLabel(Index) = New Windows.Forms.Label
        With txtLabel(Index)
            .Location = New Point(5, TopMargin + Y)
            .Size = New Size(200, 22)
            .Text = Caption
            .TextAlign = ContentAlignment.MiddleRight
        End With
        Me.Controls.Add(txtLabel(Index))

        txt(Index) = New dsTextBox
        With txt(Index)
            .Location = New Point(215, TopMargin + Y)
            .Size = New Size(ClientWidth - 250, 22)
            .Type = Type
            .EditMode = True
        End With

        Me.Controls.Add(txt(Index))
        Me.ResumeLayout()
    End Sub

    Protected Sub DisposeTextBox(ByVal Index As Integer)
        Me.Controls.Remove(txt(Index))
        Me.Controls.Remove(txtLabel(Index))
        If txt(Index) IsNot Nothing Then txt(Index).Dispose()
        If txtLabel(Index) IsNot Nothing Then txtLabel(Index).Dispose()
    End Sub

#End Region

#Region " Button & Button 2"

    ''' <summary>
    ''' BringToFront keeps the button above a list or panel that covers the same area.
    ''' </summary>
    Protected Sub ShowButton(ByVal Caption As String, ByVal Location As Drawing.Point, ByVal Size As Drawing.Size)
        Cmd = New System.Windows.Forms.Button
        With Cmd
            .Location = Location
            .Size = Size
            .Name = "Button1"
            .Text = Caption
        End With
        Me.Controls.Add(Cmd)
        Cmd.BringToFront()
    End Sub

    Protected Sub DisposeButton()
        Me.Controls.Remove(Cmd)
        If Cmd IsNot Nothing Then Cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Same as ShowButton but fills the second button field, so both can be shown at once.
    ''' </summary>
    Protected Sub ShowButton1(ByVal Caption As String, ByVal Location As Drawing.Point, ByVal Size As Drawing.Size)
        Cmd1 = New System.Windows.Forms.Button
        With Cmd1
            .Location = Location
            .Size = Size
            .Name = "Button1"
            .Text = Caption
        End With
        Me.Controls.Add(Cmd1)
        Cmd1.BringToFront()
    End Sub

    Protected Sub DisposeButton1()
        Me.Controls.Remove(Cmd1)
        If Cmd1 IsNot Nothing Then Cmd1.Dispose()

    End Sub

#End Region

#Region " InitBase "

    Private _ImageList As ImageList
    Private _ImageLocation As Point

    Protected Caption As String
    Protected MaxStep As Integer
    Protected ImageFile As String
    Private _FormName As String

    Protected XmlFileDescription As String
    Private _XmlFileChoose As String
    ''' <summary>
    ''' Builds a one-image list from ImageFile, taken relative to CurrentDirectory(). When the file
    ''' is missing, a blank 32x31 bitmap is added instead, so the paint handlers can always read
    ''' Images(0). It must run before the first paint.
    ''' </summary>
    Protected Sub InitBase()
        ' Lista Kreatora
        _ImageList = New System.Windows.Forms.ImageList
        ' Backslashes become the platform separator, so "\img\k.bmp" turns into "/img/k.bmp" on
        ' Unix.
        Dim Path As String = (CurrentDirectory() & Me.ImageFile).Replace("\", System.IO.Path.DirectorySeparatorChar)
        With _ImageList
            .ColorDepth = ColorDepth.Depth24Bit
            .ImageSize = New Size(32, 31)
            .TransparentColor = Color.Black
            If System.IO.File.Exists(Path) Then .Images.Add(Drawing.Image.FromFile(Path), Color.Black) Else .Images.Add(New Bitmap(32, 31))
        End With

        UpdateView()

    End Sub

    ''' <summary>
    ''' Back and Next move by -1 or +1. Validation failures stop both directions. Key is the command
    ''' name from ucChooseItem_CommandClick, otherwise empty.
    ''' </summary>
    Protected Overridable Sub UpdateStep(ByVal StepAdd As Integer, Optional ByVal Key As String = "")
        ' Sprawdza poprawność formularza
        If Not ValidateForm() Then Return

        Dim OldStep As Integer = CurrentStep
        CurrentStep += StepAdd

        ' Leaving the intro saves the inverse of the "do not show" box: checked stores "False".
        If OldStep = 1 And CurrentStep = 2 Then
            Dim Vif As New Xml.VariableInFile("KadrySettings.xml")
            Vif.SetVariable("kreatory", _FormName & ".showdescription", IIf(chkShow1.Checked, "False", "True"))
        End If

        ' Sprawdzenie czy koniec wykonywania kreatora
        If CurrentStep > MaxStep Then
            ' Zmiana kroku
            ' An error in the last step (a print started from it) is shown, and the wizard still
            ' closes: left open, hidden and modal, it would keep the main window disabled.
            Try
                ' With MaxStep 3, Next on step 3 makes CurrentStep 4, so StepChange(3, 4, Key)
                ' runs here with no UpdateView and the form closes.
                StepChange(OldStep, CurrentStep, Key)
            Catch ex As Exception
                System.Windows.Forms.Application.OnThreadException(ex)
            End Try

            ' A wizard that hid itself to print is ended through its result: Mono ignores its Close
            ' while the main window, itself modal, is the active one, and the dialog would end with
            ' the main window still disabled.
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Return
        End If

        ' nadanie przez zdarzenie akcje do formularza dziecka w momencie zmiany kroku
        UpdateView()

        ' Zmiana kroku
        StepChange(OldStep, CurrentStep, Key)
    End Sub

    ''' <summary>
    ''' Lays the form out for CurrentStep: the intro (step 1) has the blue band with the large
    ''' picture and the "do not show" box; later steps have the header with the step's title and
    ''' the description panel, read from XmlFileDescription under the wizard's form name. The last
    ''' step's Next button reads "Zakończ".
    ''' </summary>
    Protected Sub UpdateView()
        Dim Intro As Boolean = (CurrentStep <= 1)
        panelHeader.Visible = Not Intro
        PanelInfo.Visible = Not Intro
        If Not Intro Then chkShow1.Visible = False
        cmdBack.Enabled = CurrentStep > 1
        cmdNext.Text = IIf(CurrentStep >= MaxStep, "Zakończ", "Dalej >")
        _ImageLocation = IIf(Intro, New Point(26, 30), New Point(ClientWidth - 50, 10))
        If Not Intro Then
            lblStep.Text = "Krok " & CurrentStep & " z " & MaxStep
            Try
                ShowHeader(_FormName, CurrentStep)
                ShowDescription(_FormName, CurrentStep)
            Catch
                ' A wizard without texts in the description file shows its controls alone.
            End Try
        End If
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Moves one more step in the direction the wizard was going, for use inside StepChange: (2, 3)
    ''' advances to 4 and (3, 2) goes back to 1. The parameterless form always advances. This nests
    ''' a second StepChange inside the first.
    ''' </summary>
    Protected Sub PominKrok()
        PominKrok(1, 2)
    End Sub

    Protected Sub PominKrok(ByVal OldStep As Integer, ByVal NewStep As Integer)
        If OldStep + 1 = NewStep Then
            UpdateStep(1)
        Else
            UpdateStep(-1)
        End If
    End Sub

    ''' <summary>
    ''' Stored relative; the getter prefixes CurrentDirectory() on every read.
    ''' </summary>
    Protected Property XmlFileChoose() As String
        Get
            Return CurrentDirectory() & _XmlFileChoose
        End Get
        Set(ByVal Value As String)
            _XmlFileChoose = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty hook run once from the FormName constructor, before the first UpdateStep.
    ''' </summary>
    Protected Overridable Sub Init()

    End Sub

    ''' <summary>
    ''' Called after UpdateView on every move, and once with NewStep = MaxStep + 1 just before the
    ''' form closes.
    ''' </summary>
    Public Overridable Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)

    End Sub

#End Region

#Region " Events "
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        UpdateStep(-1)
    End Sub

    ''' <summary>
    ''' Only the finishing click, recognised by the "Zakończ" text that UpdateView sets, is checked
    ''' with OperationAllowed; every accepted click is logged under the form's Name.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If cmdNext.Text = "Zakończ" Then
            If Not OperationAllowed(_FormName, False) Then Exit Sub
        End If
        LogWrite(Log.enOperationID.Kreator, Me.Name)
        UpdateStep(1)
    End Sub

    ''' <summary>
    ''' Closes without calling StepChange, so derived wizards get no final-step call on cancel.
    ''' </summary>
    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        Me.Close()
    End Sub


#End Region

#Region " Circle position calculate "
    ''' <summary>
    ''' Based on the outer Width, not ClientSize.
    ''' </summary>
    Protected ReadOnly Property ClientWidth() As Integer
        Get
            Return Width - 10
        End Get
    End Property

    ''' <summary>
    ''' The space between the header and the info panel, less 20: a panel top of 300 and a header
    ''' height of 60 give 220.
    ''' </summary>
    Protected ReadOnly Property ClientHeight() As Integer
        Get
            Return PanelInfo.Top - panelHeader.Height - 20
        End Get
    End Property

    ''' <summary>
    ''' Content starts 10 px below the header.
    ''' </summary>
    Protected ReadOnly Property TopMargin() As Integer
        Get
            Return panelHeader.Height + 10
        End Get
    End Property

#End Region

#Region " Method Paint "
    ''' <summary>
    ''' Draws only on the intro: a gradient strip 21 px high from x 99, a blue band 100 px wide down
    ''' the whole height, and the picture scaled to 48x48 at the intro position set by UpdateView.
    ''' </summary>
    Private Sub FormKreator_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If CurrentStep <> 1 Then
            Return
        End If

        Dim rect As New Rectangle(99, 0, ClientWidth - 90, 21)
        Using gradientBrush As New Drawing2D.LinearGradientBrush(rect, System.Drawing.Color.CornflowerBlue, Color.White, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(gradientBrush, rect)
        End Using

        e.Graphics.FillRectangle(Brushes.CornflowerBlue, New Rectangle(0, 0, 100, Me.Height))

        If CurrentStep = 1 Then e.Graphics.DrawImage(_ImageList.Images(0), _ImageLocation.X, _ImageLocation.Y, 48, 48)

    End Sub

    ' Sub panelInfo Paint
    Private Sub PanelInfo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelInfo.Paint
        ' Gray rules one pixel from the top and two from the bottom, across the form's width.
        e.Graphics.DrawLine(Pens.Gray, 0, 1, Width - 1, 1)
        Dim y As Integer = PanelInfo.Height - 2
        e.Graphics.DrawLine(Pens.Gray, 0, y, Width - 1, y)
    End Sub

    Private Sub panelHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelHeader.Paint
        Dim y As Integer = panelHeader.Height - 2

        e.Graphics.DrawLine(Pens.Gray, 0, y, Width - 1, y)

        ' On later steps the picture sits in the header at its list size of 32x31, at the position
        ' UpdateView sets.
        If CurrentStep <> 1 Then e.Graphics.DrawImage(_ImageList.Images(0), _ImageLocation.X, _ImageLocation.Y, _ImageList.ImageSize.Width, _ImageList.ImageSize.Height)
    End Sub

#End Region

#Region " Show Info  "

    ''' <summary>
    ''' Text comes from section "Section.1" of the description file: the value of key "1" completes
    ''' the opening sentence, then that section's comments follow, then the fixed help text on the
    ''' buttons. For Section "urlop" it reads "urlop.1".
    ''' </summary>
    Protected Sub ShowInfo(ByVal Section As String)
        Me.SuspendLayout()
        UniversalControl = New Windows.Forms.Label
        With CType(UniversalControl, Windows.Forms.Label)
            .Location = New Point(120, 45)
            .Size = New Size(ClientWidth - 160, Me.Height - 100)
            .TextAlign = ContentAlignment.TopLeft
            .BackColor = Color.Transparent
        End With

        Dim IniFileR As New IniFileReader(XmlFileDescription)
        Dim Info As String = "Zadaniem niniejszego kreatora jest uproszczenie procesu " & IniFileR.GetIniValue(Section & ".1", "1") & vbNewLine & vbNewLine

        Info &= CollectionToString(IniFileR.GetIniComments(Section & ".1"))

        Info &= vbNewLine & "Jeżeli informacje wymagają zmiany, możesz cofnąć się za " & _
        "pomocą przycisku 'Wstecz'. Jeżeli chcesz anulować wprowadzanie wciśnij 'Anuluj'. Zatwierdzenia każdego ekranu dokonujemy za pomocą przycisku 'Dalej'."

        UniversalControl.Text = Info

        Me.Controls.Add(UniversalControl)
        Me.ResumeLayout()
    End Sub

    Protected Sub DisposeInfo()
        Me.Controls.Remove(UniversalControl)
        If UniversalControl IsNot Nothing Then UniversalControl.Dispose()
    End Sub

#End Region

#Region " ShowDescription & ShowHeader "
    ''' <summary>
    ''' The CurrentStep parameter shadows the field. The comments of section "Section.step", one per
    ''' line, fill the info panel.
    ''' </summary>
    Protected Sub ShowDescription(ByVal Section As String, ByVal CurrentStep As Integer)
        Dim IniFileR As New IniFileReader(XmlFileDescription)

        lblInfoMsg.Text = CollectionToString(IniFileR.GetIniComments(Section & "." & CurrentStep))
    End Sub

    ''' <summary>
    ''' The header title is the value of key "1" in section "Section.step".
    ''' </summary>
    Protected Sub ShowHeader(ByVal Section As String, ByVal CurrentStep As Integer)
        Dim IniFileR As New IniFileReader(XmlFileDescription)

        lblHeaderMessage.Text = IniFileR.GetIniValue(Section & "." & CurrentStep, "1")
    End Sub

#End Region

#Region " Show Wait "

    ''' <summary>
    ''' Refresh repaints at once, so the wait texts and disabled buttons show without waiting for a
    ''' later paint; nothing here enables the buttons again.
    ''' </summary>
    Protected Sub ShowWait()
        lblInfoMsg.Text = "W tej chwili program wykonuje żądane operacje"
        lblHeaderMessage.Text = "Trwa wykonywanie operacji"
        lblStep.Text = "Proszę czekać"

        cmdAnuluj.Enabled = False
        cmdBack.Enabled = False
        cmdNext.Enabled = False
        Me.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' Each existing box in slots 0 to 5 is validated in order, and the first invalid one shows the
    ''' message and stops the check.
    ''' </summary>
    Private Function ValidateForm() As Boolean

        Dim i As Integer
        For i = 0 To 5
            If Not txt(i) Is Nothing Then
                txt(i).Validate()
                If Not txt(i).IsValid Then
                    MsgBox("Istnieją nie poprawione błędy w formularzu", MsgBoxStyle.Critical, "Niemożliwe")
                    Return False
                End If
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' The info picture is read from a resource embedded in this assembly, not from disk.
    ''' </summary>
    Private Sub BaseKreator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim imgUtil As New Lanlerix.Controls.ImageUtility(System.Reflection.Assembly.GetExecutingAssembly)
        PictureBox2.Image = imgUtil.GetImageEmbeded("KadryApplication", "info.bmp")
    End Sub

    Public Sub ShowOK()
        ' System-modal and brought to the foreground, so it shows above other windows.
        MsgBox("Operacja została zakończona pomyślnie.", vbInformation + vbSystemModal + vbMsgBoxSetForeground, Me.Text)
    End Sub

End Class
End Namespace
