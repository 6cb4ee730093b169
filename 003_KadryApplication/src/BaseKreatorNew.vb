''' <summary>
''' Runs a wizard whose steps are the pages of TabControl1, numbered from one by CurrentStep. Back
''' and Next call UpdateStep with -1 or +1; any tab switch first passes the Deselecting handler,
''' which cancels it when ValidateTab fails, and a completed switch refreshes the view. Next on the
''' last tab validates that tab directly, disables the three buttons via ShowWait, runs
''' ExecuteCommands and closes the tab through fMain. UpdateView sets the buttons and clears
''' _currentKEY so its ShowInfo call reloads; ShowInfo reads help from the XML file under section
''' FormName.step, falling back to the standard key when another key's text is empty.
''' </summary>
Public Class BaseKreatorNew

#Region "INNE PROPERTIES"
    Dim XMlKreatorFile As String = MyApplication.CurrentDirectory & "KadryKreatorNew.xml"
    Dim Xml As New Lanlerix.Common.Xml.IniFileReader(XMlKreatorFile)
    Dim _currentKEY As String = ""
#End Region

#Region "BaseKreator_Load"
    Private Sub BaseKreator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ImgU As New Lanlerix.Controls.ImageUtility(System.Reflection.Assembly.GetExecutingAssembly())
        Me.PictureBox2.Image = ImgU.GetImageEmbeded("KadryApplication", "info.bmp")
        UpdateView()
    End Sub
#End Region


#Region "Panel dolny"

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        UpdateStep(-1, "")
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        UpdateStep(1, "")
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        fMain.SelectedTabClosed()
    End Sub

#End Region

    Private Sub BaseKreatorNew_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.PanelInfo.Left = Me.ClientSize.Width - Me.PanelInfo.Width
        Me.TabControl1.Width = Me.PanelInfo.Left - Me.TabControl1.Left
        Me.PanelInfo.Height = Me.Panel1.Top - Me.PanelInfo.Top
        Me.TabControl1.Height = Me.PanelInfo.Height
    End Sub


    Private Sub TabControl1_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Deselecting
        Dim res As Boolean

        res = ValidateTab(Me.TabControl1.SelectedIndex)
        If Not res Then
            e.Cancel = True
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        UpdateStep(0, "")
    End Sub

#Region "Access"
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False
        End Get
    End Property
#End Region

#Region " Pomoc (lblInfoMsg) "
    Private Sub BaseKreatorNew_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ShowInfo()
    End Sub
#End Region

#Region " Gestion de steps "
    Protected Property CurrentStep() As Integer
        Get
            Return Me.TabControl1.SelectedIndex + 1
        End Get

        Set(ByVal Value As Integer)
            Try
                Me.TabControl1.SelectedIndex = Value - 1
            Catch
            End Try
        End Set
    End Property


    Protected Overridable Sub UpdateStep(Optional ByVal StepAdd As Integer = 0, Optional ByVal Key As String = "")
        If StepAdd = 0 Then
            UpdateView()
        ElseIf CurrentStep + StepAdd > Me.TabControl1.TabCount Then
            ' The last tab is never deselected here, so ValidateTab is called for it directly on
            ' this path. All buttons are disabled before the job starts.
            If Not ValidateTab(Me.TabControl1.SelectedIndex) Then Exit Sub
            ShowWait()
            ExecuteCommands()
            fMain.SelectedTabClosed()
        Else
            Me.CurrentStep = CurrentStep + StepAdd
            UpdateView()
        End If
    End Sub

    Protected Sub UpdateView()
        MyBase.SuspendLayout()
        Select Case CurrentStep
            Case 1
                Me.cmdBack.Enabled = False
                Me.cmdNext.Enabled = True

            Case Else
                Me.cmdBack.Enabled = True
                Me.cmdNext.Enabled = True
        End Select

        Select Case CurrentStep
            Case Me.TabControl1.TabCount
                Me.cmdNext.Text = "Wykonaj"
            Case Else
                Me.cmdNext.Text = "Dalej >"
        End Select
        Me._currentKEY = ""
        ShowInfo()
        MyBase.ResumeLayout()
        MyBase.Refresh()
    End Sub

    Protected Sub ShowWait()
        lblInfoMsg.Text = "W tej chwili program wykonuje żądane operacje"
        Me.cmdAnuluj.Enabled = False
        Me.cmdBack.Enabled = False
        Me.cmdNext.Enabled = False
        MyBase.Refresh()
    End Sub

    'Obs³uga pomocy 
    Protected Sub ShowInfo(Optional ByVal Key As String = "standard")
        If Key = Me._currentKEY Then
            'nie udostepniamy
        Else
            Dim Text As String
            Dim DefaultText As String
            Me._currentKEY = Key
            Text = Xml.GetIniValue(FormName & "." & CurrentStep, Key.ToLower)
            If Text = "" And Key <> "standard" Then
                DefaultText = Xml.GetIniValue(FormName & "." & CurrentStep, "standard")
                Text = DefaultText
            End If
            lblInfoMsg.Text = Text
        End If
    End Sub
#End Region

    Protected Overridable Sub ExecuteCommands()

    End Sub

    Protected Overridable Function ValidateTab(ByVal Index As Integer) As Boolean
        Return True
    End Function
End Class
