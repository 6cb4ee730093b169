''' <summary>
''' A form lists financial variables for the year chosen in the main window's date picker, as a
''' short list in Detail view or as a grid in List view. On load it sets up the shared PlaceLogic
''' manager and grid, adds the filter commands and binds three dictionary lookups.
''' Execute("show"/"refresh") reloads the data for the current filter key and year. Clicking the
''' link imports a .zmn change file line by line through PlaceLogic and then refreshes the view.
''' </summary>
Public Class frmFinanse
    Inherits KadryApplication.Controls.BaseFormSplit
    ''' <summary>
    ''' One logic instance serves loading, grid setup and import for the form's lifetime.
    ''' </summary>
    Dim PlaceLogic As New Lanlerix.Kadry.Logic.Place

#Region "Execute"
    Const Extension As String = "zmn"

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim Rok As Integer
        Select Case ProcedureName
            Case "show", "refresh"
                ' The year is read on every show/refresh, so the data follows the main form's
                ' picker, not a value stored in this form.
                Rok = fMain.DateTimePicker1.Value.Year
                ' View modes other than Detail and List load no data, but the caption below is
                ' still updated.
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        FillList(PlaceLogic.ZmienneFinansoweListShort(CurrentFiltrKey, Rok), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        DsGridList.Fill(PlaceLogic.ZmienneFinansoweDataForGrid(CurrentFiltrKey, Rok))
                End Select
                lblKryteria.Text = "Zmienne finansowe - " & CStr(Rok)
            Case Else
        End Select
    End Sub
#End Region

#Region "ManagerParentRefresh"
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        MyBase.Manager_ParentRefresh(State)
    End Sub
#End Region

#Region "Form events"
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PlaceLogic.ZmienneFinansoweFillManager(Manager)
        Me.Manager.AddControls(Me)
        PlaceLogic.ZmienneFinansoweInitGrid(DsGridList)

        With Me.XPanelFiltr
            .CaptionText = "Widok: wszystkie"
            .Commands.Add("Wszystkie", "-1", 0, True, True)
            .Commands.Add("Bieżący rok", "0", 0, True, True)
            .Commands.Add("ZUS", "1", 0, True, True)
            .Commands.Add("Zasiłki", "2", 0, True, True)
            .Commands.Add("Finanse", "3", 0, True, True)
            .Commands.Add("Podatki", "4", 0, True, True)
            .Commands.Add("Współczynniki / Ustawienia", "5", 0, True, True)
        End With

        Dim DICT As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml") 'Dictionary
        Me.dsID.SetData(DICT.GetDictionaryTable("zmienne.finansowe", "string"), False)
        Me.dsGRUPA_ID.SetData(DICT.GetDictionaryTable("zmienne.finansowe.grupy", "string"), False)
        Me.dsTYPE.SetData(DICT.GetDictionaryTable("zmienne.finansowe.typ", "string"), False)
    End Sub

#End Region

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Import()
    End Sub

#Region "Metody prywatne"

    Private Sub Import()
        Dim FilePath As String = ""

        With Me.OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki zmian zmiennych|*.zmn"
            .FilterIndex = 0
            .Title = "Podaj nazwę i lokalizację pliku"
            If .ShowDialog() = DialogResult.OK Then
                FilePath = .FileName
            End If
        End With

        ' An empty path means the dialog was cancelled, so nothing is imported.
        If FilePath = "" Then
        Else
            Import(FilePath)
        End If
    End Sub

    Private Sub Import(ByVal FilePath As String)
        Dim s As New System.IO.StreamReader(FilePath)
        Dim linia As String
        ' The first line is read and discarded, so data lines must start on the second line.
        s.ReadLine()  'pierwsza linia
        Dim Status As Boolean = True

        Try
            ' Blank lines leave Status unchanged. The loop stops at the first rejected line, and
            ' lines applied before it stay applied.
            While s.Peek() > -1
                linia = s.ReadLine().Trim
                If linia.Length > 0 Then Status = Me.PlaceLogic.AktualizacjaZmiennychZLini(linia)
                If Status = False Then Exit While
            End While
        Finally
            ' The reader is closed even if the logic throws. The exception then propagates, so the
            ' refresh below is skipped.
            s.Close()
        End Try
        'Odświeżenie listy
        Me.Execute("refresh")

        ' The success message appears only when no non-empty line was rejected. A failure shows no
        ' message here.
        If Status = True Then
            MsgBox("Zmiany zakończone sukcesem", MsgBoxStyle.Information, "Aktualizacja zmiennych")
        End If
    End Sub

#End Region
End Class
