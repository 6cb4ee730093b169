' Shows document templates in a grid, in one of three views picked in the filter panel, and opens
' the selected template's file. Execute's show or refresh calls Fill, which picks one source by
' the filter index: one of two fixed tables of {name, description, file name} rows, or a scan of
' the template directory for wzor_*.rtf files. Each grid row is keyed by its file name. Edit runs
' from the Edit command or a double-click, joins that key to DocTemplatePath and starts the
' resulting file.
Imports Lanlerix.Kadry.Logic


Public Class frmWzoryDokumentow
    Inherits Controls.BaseFormFiltr

    Public Enum enType
        EdycjaWzorcy
        DokumentyZalaczone
    End Enum
    Private _Type As enType

    Public Sub StartWord(ByVal Document As String)
        ' The path goes straight to Process.Start; EditWzor always passes a full path built from
        ' the template directory.
        System.Diagnostics.Process.Start(Document)
    End Sub

#Region "Kontrolka Komend informacyjnych"
    Public Property Type() As enType
        Get
            Return _Type
        End Get
        Set(ByVal Value As enType)
            _Type = Value
        End Set
    End Property

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        ' The caption is reset on every call, but only show and refresh reload the grid; any other
        ' procedure name leaves the rows as they are.
        lblKryteria.Text = "Wzory,szablony dokumentów"
        Select Case ProcedureName
            Case "show", "refresh"
                Fill()
        End Select
    End Sub

    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Edit is the only command enabled, matching the single case handled in CommandClick.
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.EDIT
                Edit()
                ' Cancel is set to True once the edit has been handled here.
                Cancel = True
        End Select
    End Sub

#End Region

    Private Sub frmWzoryDokumentow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With DsGrid1
            .NoRefresh = True
            ' The three columns line up with the three elements of each row array that Fill passes
            ' on: display name, description, file name.
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Dokument", 250, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Opis", 550, HorizontalAlignment.Left, ""))
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Plik", 150, HorizontalAlignment.Left, ""))
            .NoRefresh = False
        End With

        XPanelTryb.Enabled = False
        With XPanelFiltr
            .CaptionText = "Widok: Wzory dokumentów"
            ' The three views added here are the ones behind the 0, 1 and 2 cases in Fill and
            ' CurrentRTFSzablon.
            .Commands.Add("Wzory dokumentów", "0", 0, True, True)
            .Commands.Add("Szablony dokumentów", "1", 0, True, True)
            .Commands.Add("Szablony definiowane", "2", 0, True, True)
            .BringToFront()
        End With
    End Sub

#Region "Grid"

    Private Sub DsGrid1_ItemDblClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsGrid1.ItemDblClick
        Edit()
    End Sub

    Function CurrentRTFSzablon() As String
        ' The selected key is returned only in the user-template view; in the other two views the
        ' result is an empty string.
        If Me.XPanelFiltr.CurrentIndex = 2 Then
            CurrentRTFSzablon = DsGrid1.SelectedItem.Key
        Else
            CurrentRTFSzablon = ""
        End If
    End Function

    Private Sub Edit()
        If DsGrid1.SelectedItem Is Nothing Then Exit Sub
        ' Stops unless OperationAllowed approves this form, so a denied user never reaches the
        ' file launch.
        If Not OperationAllowed(FormName, False) Then Exit Sub
        EditWzor(DsGrid1.SelectedItem.Key)
    End Sub

    Sub EditWzor(ByVal Name As String)
        Dim S As String
        Dim K As New Lanlerix.Kadry.Logic.Kadry()
        ' Plain concatenation, so the directory from DocTemplatePath has to end with a separator.
        ' For example, a directory ending in a backslash plus umowa0.txt gives a single full file
        ' path.
        S = K.DocTemplatePath() & Name
        StartWord(S)
    End Sub
#End Region

#Region "Definicje statyczne dokumentów"
    Private Function GetList1() As String()()

        ' Bound 12 gives 13 rows, indices 0 to 12. These are the .txt templates shown in view 1.
        Dim Lista(12)() As String

        Lista(0) = New String() {"Umowa zlecenie", "Wykorzystywany przez druk 'Umowy zlecenia'", "umowa0.txt"}
        Lista(1) = New String() {"Umowa o dzieło", "Wykorzystywany przez druk 'Umowy o dzieło'", "umowa1.txt"}
        Lista(2) = New String() {"Umowa o dzieło (prawa autorskie)", "Wykorzystywany przez druk 'Umowa o dzieło wraz z przeniesieniem praw autorskich'", "umowa2.txt"}
        Lista(3) = New String() {"Umowa o udział w pracach organów..", "Wykorzystywany przez druk 'Umowa o udział w pracach organów stanowiących osób prawnych'", "umowa3.txt"}
        Lista(4) = New String() {"Kontrakt menadżerski", "Wykorzystywany przez druk 'Kontrakt menadżerski'", "umowa4.txt"}
        Lista(5) = New String() {"o zapoznaniu z regulaminem pracy", "Wykorzystywany przez wydruk 'Oświadczenia o '", "oswiadczenie0.txt"}
        Lista(6) = New String() {"o ryzyku zawodowym", "Wykorzystywany przez wydruk 'Oświadczenia o ryzyku zawodowym'", "oswiadczenie1.txt"}
        Lista(7) = New String() {"o równym traktowaniu", "Wykorzystywany przez wydruk 'Oświadczenia o równym traktowaniu'", "oswiadczenie2.txt"}
        Lista(8) = New String() {"o ekwiwalencie za pranie", "Wykorzystywany przez wydruk 'Oświadczenia o ekwiwalencie za pranie'", "oswiadczenie3.txt"}
        Lista(9) = New String() {"o ekwiwalencie za odzież", "Wykorzystywany przez wydruk 'Oświadczenia o ekwiwalencie za odzież'", "oswiadczenie4.txt"}
        Lista(10) = New String() {"Zgoda na wysyłanie PITów na email", "Wykorzystywany przez wydruk 'Zgoda na wysyłanie PITów na email'", "oswiadczenie5.txt"}
        Lista(11) = New String() {"Zakres obowiązków", "Wykorzystywany przez wydruk 'Zakres obowiązków'", "zakresobowiazkow.txt"}
        Lista(12) = New String() {"Szczegółówe warunki zatrudnienia", "Wykorzystywany przez formularz 'Szczegółówe warunki zatrudnienia'", "swz.txt"}
        GetList1 = Lista

    End Function


    Private Function GetList2() As String()()

        ' Bound 5 gives six .rtf documents, shown in view 0.
        Dim Lista(5)() As String

        Lista(0) = New String() {"Akta osobowe", "Proponowana zawartość akt osobowych pracownika", "Akta osobowe pracownika.rtf"}
        Lista(1) = New String() {"Regulamin wynagradzania", "Wzorcowy regulamin wynagradzania pracowników", "Regulamin wynagradzania.rtf"}
        Lista(2) = New String() {"Regulamin funduszu", "Wzorcowy regulamin zkładowego funduszu świadczeń socjalnych", "Regulamin Funduszu.rtf"}
        Lista(3) = New String() {"Regulamin pracy", "Wzorcowy regulamin pracy", "Regulamin pracy.rtf"}

        Lista(4) = New String() {"Kwestionariusz osobowy", "Kwestionariusz dla pracownika", "Kwestionariusz osobowy.rtf"}
        Lista(5) = New String() {"Kwestionariusz do zatrudnienia", "Kwestionariusz dla osoby ubiegającej się o zatrudnienie", "Kwestionariusz do zatrudnienia.rtf"}

        GetList2 = Lista

    End Function

    Private Function GetList3() As String()()

        Dim Path As String = (New Kadry).DocTemplatePath()
        Dim S As String
        Dim Files() As String
        Dim Lista()() As String
        Dim I As Integer = 0
        Files = System.IO.Directory.GetFiles(Path, "wzor_*.rtf")
        ' With no matching files, Length - 1 is -1, so the array is empty and Fill adds no rows
        ' after clearing the grid.
        ReDim Lista(Files.Length - 1)
        For Each S In Files
            ' The directory prefix, the wzor_ marker and the extension are cut to form the display
            ' name. The file column keeps the name without the directory, so EditWzor can add the
            ' directory back. For example, a scanned path ending in wzor_Umowa.rtf gives display
            ' Umowa and file wzor_Umowa.rtf.
            Lista(I) = New String() {S.Replace(Path, "").Replace("wzor_", "").Replace(".rtf", ""), "wzór użytkownika", S.Replace(Path, "")}
            I += 1
        Next
        Return Lista

    End Function

    Private Sub Fill()

        ' An index other than 0, 1 or 2 matches no case, and the grid keeps its current rows.
        Select Case XPanelFiltr.CurrentIndex
            Case 0
                Fill(GetList2())
            Case 1
                Fill(GetList1())
            Case 2
                Fill(GetList3())
        End Select

    End Sub

    Private Sub Fill(ByVal items()() As String)
        Dim I As Integer
        DsGrid1.Items.Clear()
        For I = 0 To items.GetUpperBound(0)
            ' The file name in element 2 becomes the item key, which Edit and CurrentRTFSzablon
            ' later read back as the selected item's Key.
            DsGrid1.Items.Add(New Lanlerix.Controls.dsGrid.dsGridItem(items(I)(2), items(I), -1))
        Next
    End Sub
#End Region


End Class
