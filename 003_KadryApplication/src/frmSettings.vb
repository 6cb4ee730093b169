''' <summary>
''' A settings form built on the list-form base loads the settings into the shared Manager, binds
''' its controls and fills the calendar combo. The browse buttons are shown only in edit mode and
''' fill the export, template and log folder fields or the notepad file field. On OK, after the base
''' command runs, the hourly-system flag is copied into the global setting. Editions other than
''' Extended hide the log path.
''' </summary>
Public Class frmSettings
    Inherits KadryApplication.Controls.BaseFormList

    Public Sub New()
        InitializeComponent()
    End Sub

  Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray _
                                    Parameters() As String)
    ' Matching is case-insensitive, so "Show" and "REFRESH" both send the Show command through
    ' Manager, and any other name does nothing.
    Select Case ProcedureName.ToLower
      Case "show", "refresh"
                With Manager
                    .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                End With

    End Select
  End Sub
  Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
    Get
             
    ' Only Edit returns True. Every other operation falls through the Select, and the Get returns
    ' the Boolean default, False.
    Select Case Operation
                    Case Lanlerix.Controls.Stale.Allow.Edit
                        Return True

        End Select
    End Get
  End Property

  Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
      ' The browse buttons follow edit mode, so paths can be picked only while editing.
      btnDir.Visible = EditMode
Me.btnDir2.Visible = EditMode

        Me.btndir3.Visible = EditMode
        Me.Button1.Visible = EditMode
  End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblKryteria.Text = "Inne ustawienia"
        Dim obj As New Lanlerix.Kadry.Logic.Kadry
        ' Manager is filled with the stored settings before the form's controls are registered
        ' with it further down.
        obj.SettingsFillManager(Me.Manager)

        Dim CzasPracy As New Lanlerix.Kadry.Logic.CzasPracy
        Me.dscmbKalendarz.SetData(CzasPracy.KalendarzList, False)


        Manager.AddControls(Me)


        Me.XPanelTryb.Visible = False

        ' In any edition other than Extended, the log path field and its browse button are hidden
        ' and the label is marked as PLUS only.
        If modMain.KadryTyp <> modMain.enKadryTyp.Extended Then
            Me.dspathlog.Visible = False
            Me.Label4.Text &= "(Tylko w wersji PLUS)"
            Me.btndir3.Visible = False
        End If
    End Sub
    Private Sub btnDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDir.Click
        Dim dir As String = Me.GetDir("plikiexportu")
        If dir.Length > 0 Then Me.dsexportdir.Value = dir
    End Sub

    Private Sub btnDir2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDir2.Click
        Dim dir As String = Me.GetDir("plikiszablonow")
        If dir.Length > 0 Then Me.dspathdoctemplate.Value = dir
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndir3.Click
        Dim dir As String = Me.GetDir("pliki log")
        If dir.Length > 0 Then Me.dspathlog.Value = dir
    End Sub
    ''' <summary>
    ''' A save dialog is used so the user can pick a folder by accepting a suggested file name. Only
    ''' the folder part is kept, and it ends with a backslash. For example, "C:\Data\plikiexportu"
    ''' gives "C:\Data\".
    ''' </summary>
    Private Function GetDir(ByVal Name As String) As String
        With SaveFileDialog1
            .Title = "Wybierz katalog"
            .CheckFileExists = False
            .CheckPathExists = True
            .OverwritePrompt = False
                .InitialDirectory = MyApplication.CurrentDirectory()
            .FileName = Name
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return ""
            Dim result As String = .FileName
            If result.Trim.Length = 0 Then Return ""
            result = result.Substring(0, result.LastIndexOf("\") + 1)
            ' With no backslash, LastIndexOf gives -1 and the cut is empty. On cancel an empty
            ' string is returned and the callers keep the current path.
            If result.Length = 0 Then Return ""
            If (result.Substring(result.Length - 1) <> "\") Then result &= "\"
            Return result
        End With
    End Function
    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, _
                  ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        ' The base command runs first. If it sets Cancel, the OK handling below is skipped.
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        If Cancel Then Exit Sub
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.OK
                ' CBool converts the bound value, so the global flag changes only when OK goes
                ' through.
                [Global].SystemGodzinowy = CBool(Me.dssystemgodzinowy.Value)
        End Select
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dlg As OpenFileDialog = Me.OpenFileDialog1
        With dlg
            .Title = "Wybierz plik notatnika"
            ' CheckFileExists is False, so a file that does not exist yet can be chosen. Unlike
            ' GetDir, the full file path is stored, not just the folder.
            .CheckFileExists = False
            .CheckPathExists = True
            .InitialDirectory = MyApplication.CurrentDirectory()
            .Filter = "Pliki tekstowe (*.txt, *.doc)|*.txt;*.doc"
            .FilterIndex = 0
            .FileName = "Notatnik_firmy"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.dsPlikNotatnika.Value = .FileName
            End If
        End With

    End Sub
End Class
