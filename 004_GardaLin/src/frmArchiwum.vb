' Backs up SQL Server databases to .bak files in a chosen folder, and restores one database from a
' chosen .bak file. The Bazy setter fills two lists: a checked list for backup and a plain list
' for choosing the restore target. btnOK runs the backup or the restore depending on the selected
' tab, records the outcome in the public flags and closes only on success. A restore is built as
' RESTORE … WITH REPLACE, plus MOVE clauses from getWithMoveForRestore. The public Archiwizuj
' overload lets other code back up one or two named databases, either silently or through this
' dialog.
Imports Lanlerix.Common.ADONET

Public Class frmArchiwum
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Each name is added ticked to the backup list and also to the restore list. Items are
    ''' appended rather than replaced, so every assignment adds to whatever is already listed.
    ''' </summary>
    Public WriteOnly Property Bazy() As ArrayList
        Set(ByVal Value As ArrayList)
            _Bazy = Value
            Dim Baza As String
            For Each Baza In _Bazy
                lstBazy.Items.Add(Baza, True)
                lstBazy1.Items.Add(Baza)
            Next
            ' CalritixCommon is always offered but unticked, so it is backed up only when the
            ' user ticks it; it can always be chosen for restore.
            Baza = "CalritixCommon"
            lstBazy.Items.Add(Baza, False)
            lstBazy1.Items.Add(Baza)
        End Set
    End Property

    Private _Bazy As ArrayList

    ''' <summary>
    ''' Results for the caller to read once the dialog has closed. OdtwarzanaBaza holds the name of
    ''' the database the restore was run against.
    ''' </summary>
    Public OdtwarzajOK As Boolean = False
    Public OdtwarzanaBaza As String = ""

    Public ArchiwizujOK As Boolean = False

    Private Sub frmArchiwum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Return
        ' txtKatalog keeps an existing folder, for example one set by the public Archiwizuj
        ' overload. An empty value becomes the default Archiwum folder. A folder that does not
        ' exist becomes an empty string, with no message.
        txtKatalog.Text = getArchiwumDir(txtKatalog.Text, False)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The flags are reset on every click, so a failed retry cannot leave an earlier success
        ' visible. The form stays open after a failure so the user can correct the input. Tab 0 is
        ' backup, tab 1 is restore, and any other index does nothing.
        Dim doClose As Boolean = False
        ArchiwizujOK = False
        OdtwarzajOK = False : OdtwarzanaBaza = ""
        Select Case TabControl1.SelectedIndex
            Case 0
                ArchiwizujOK = Archiwizuj()
                doClose = ArchiwizujOK
            Case 1
                OdtwarzajOK = Odtwarzaj(OdtwarzanaBaza)
                doClose = OdtwarzajOK
        End Select
        If doClose = False Then Exit Sub
        Me.Close()
    End Sub

    Private Sub btnSAve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAve.Click
        With Me.SaveFileDialog1
            .CheckPathExists = True
            .Title = "Wskaż katalog"
            .FileName = "Baza.bak"
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim PlikZapisu As String = .FileName
            ' The dialog is used only to pick a folder, and the file name is dropped. For example,
            ' C:\Kopie\Baza.bak becomes C:\Kopie\. If there is no backslash, LastIndexOf gives -1
            ' and the text becomes empty.
            If PlikZapisu.LastIndexOf("\") <> 0 Then
                PlikZapisu = PlikZapisu.Substring(0, PlikZapisu.LastIndexOf("\") + 1).Trim
            End If
            txtKatalog.Text = PlikZapisu
        End With
    End Sub

    ''' <summary>
    ''' Every ticked database is backed up to its own new file. A failure does not stop the
    ''' remaining backups, but the result is then False.
    ''' </summary>
    Private Function Archiwizuj() As Boolean
        If System.IO.Directory.Exists(txtKatalog.Text) = False Then
            MsgBox("Nieprawidłowy katalog", MsgBoxStyle.Critical)
            Return False
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim Cmn As New Common
        Dim s As Common.structSettings
        s = Common.GetSettings()
        Dim dm As New DatabaseManager(s.ServerName, s.Auth, s.Login, s.Password)
        Dim OK As Boolean = True
        Dim Baza As String
        For Each Baza In lstBazy.CheckedItems
            ' Brackets are doubled inside the identifier and quotes inside the literal. For
            ' example, a]b becomes [a]]b] and O'Neil becomes 'O''Neil'.
            Dim q As String = "BACKUP DATABASE [" & Baza.Replace("]", "]]") & "] TO DISK = '" & PlikArchiwum(Baza).Replace("'", "''") & "'"
            If dm.ExecuteSQL("master", q, True) = False Then OK = False
        Next
        Me.Cursor = Cursors.Default
        Return OK
    End Function

    Private Function Odtwarzaj(ByRef sOdtwarzanaBaza As String) As Boolean
        ' The name is cleared first, so every early exit reports that no database was restored.
        sOdtwarzanaBaza = ""
        If System.IO.File.Exists(txtZpliku.Text) = False Then
            MsgBox("Nieprawidłowy plik", MsgBoxStyle.Critical)
            Return False
        End If
        If lstBazy1.SelectedItem Is Nothing Then
            Beep() : Return False
        End If
        ' DefaultButton2 makes No the default answer to this destructive prompt.
        If MsgBox("Odtworzenie danych spowoduje USUNIĘCIE aktualnych danych, kontynuować", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "Uwaga") = MsgBoxResult.No Then Return False
        Me.Cursor = Cursors.WaitCursor
        Dim Cmn As New Common
        Dim s As Common.structSettings
        s = Common.GetSettings()
        Dim dm As New DatabaseManager(s.ServerName, s.Auth, s.Login, s.Password)
        Dim Baza As String
        Dim Plik As String
        Baza = lstBazy1.SelectedItem
        Plik = txtZpliku.Text
        ' Replace removes every ".bak" in the name. Firma.bak gives Firma and matches the
        ' selection, but Firma_001.bak gives Firma_001, so numbered copies from PlikArchiwum
        ' always raise the extra warning.
        Dim PlikBaza As String = System.IO.Path.GetFileName(Plik)
        PlikBaza = PlikBaza.Replace(".bak", "")
        If Baza <> PlikBaza Then
            If MsgBox("Nazwa bazy inna niż nazwa pliku!!!." & vbNewLine & _
        "Upewnij się, że został wybrany prawidłowy plik. Kontynuować", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "Uwaga") = MsgBoxResult.No Then
                Me.Cursor = Cursors.Default
                Return False
            End If
        End If
        Dim q As String = "RESTORE DATABASE [" & Baza.Replace("]", "]]") & "] FROM DISK = '" & Plik.Replace("'", "''") & "'"
        q &= " WITH REPLACE"
        Try
            ' The helper returns either an empty string or ", MOVE …" clauses, which are appended
            ' after WITH REPLACE.
            q &= getWithMoveForRestore(Baza, Plik)
        Catch
            ' A server that cannot list the files restores without MOVE, as before.
        End Try
        Dim OK As Boolean = dm.ExecuteSQL("master", q, True)
        Me.Cursor = Cursors.Default
        ' The name is set once the statement has run, whether or not it succeeded.
        sOdtwarzanaBaza = Baza
        Return OK
    End Function

    ''' <summary>
    ''' Runs three queries: the database id from sysdatabases, the existing files from
    ''' sys.master_files (type 0 is data, 1 is log), and RESTORE FILELISTONLY for the backup (Type D
    ''' or L). It returns an empty string when the database does not exist yet or any list is empty;
    ''' the restore then uses the paths recorded in the backup. When there are several files of one
    ''' type, the last row wins.
    ''' </summary>
    Private Function getWithMoveForRestore(ByVal sBaza As String, ByVal sPlik As String) As String
        Dim s As Common.structSettings = Common.GetSettings()
        Dim dm As New DatabaseManager(s.ServerName, s.Auth, s.Login, s.Password)
        Dim q As String = "select dbid from sysdatabases where name='" & sBaza.Replace("'", "''") & "'"
        Dim dt As DataTable
        Dim dr As DataRow = Nothing
        dt = dm.executeQuery(q, "master")
        Dim DBID As Integer = -1
        If DatabaseManager.DTRowCount(dt) > 0 Then DBID = CorrectNull(dt.Rows(0).Item(0), 0)
        ' An id below 1 means the database was not found or the value was null.
        If DBID < 1 Then Return ""
        Dim DataPath As String = "", LogName As String = "", LogPath As String = "", DataName As String = ""
        q = "select name,physical_name,type from sys.master_files where database_id=" & DBID
        dt = dm.executeQuery(q, "master")
        If DatabaseManager.DTRowCount(dt) < 1 Then Return ""
        For Each dr In dt.Rows
            Dim fileType As Integer = CorrectNull(dr.Item("type"), -1)
            If fileType = 0 Then
                DataName = CorrectNull(dr.Item("name"), "").Trim
                DataPath = CorrectNull(dr.Item("physical_name"), "").Trim
            ElseIf fileType = 1 Then
                LogName = CorrectNull(dr.Item("name"), "").Trim
                LogPath = CorrectNull(dr.Item("physical_name"), "").Trim
            End If
        Next
        Dim DataNameBak As String = "", DataLogicalBak As String = ""
        Dim LogNameBak As String = "", LogLogicalBak As String = ""
        q = "RESTORE FILELISTONLY from disk='" & sPlik.Replace("'", "''") & "'"
        dt = dm.executeQuery(q, "master")
        If DatabaseManager.DTRowCount(dt) < 1 Then Return ""
        For Each dr In dt.Rows
            Dim sType As String = CorrectNull(dr.Item("Type"), "").Trim
            Dim sLogicalName As String = CorrectNull(dr.Item("LogicalName"), "").Trim
            sType = sType.Trim.ToLower
            If sType = "d" Then
                DataNameBak = CorrectNull(dr.Item("PhysicalName"), "").Trim
                DataLogicalBak = sLogicalName
            ElseIf sType = "l" Then
                LogNameBak = CorrectNull(dr.Item("PhysicalName"), "").Trim
                LogLogicalBak = sLogicalName
            End If
        Next

        Dim ret As String = ""
        ' MOVE names the backup's logical file and puts it over the selected database's file.
        If DataLogicalBak <> "" AndAlso DataPath <> "" AndAlso DataNameBak.ToLower <> DataPath.ToLower Then
            ret &= ", MOVE '" & DataLogicalBak.Replace("'", "''") & "' TO '" & DataPath.Replace("'", "''") & "'"
        End If
        If LogLogicalBak <> "" AndAlso LogPath <> "" AndAlso LogNameBak.ToLower <> LogPath.ToLower Then
            ret &= ", MOVE '" & LogLogicalBak.Replace("'", "''") & "' TO '" & LogPath.Replace("'", "''") & "'"
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Never reuses an existing file. It tries Firma.bak first, then Firma_001.bak, Firma_002.bak
    ''' and so on, and returns the first name that is free. The "000" format pads to three digits,
    ''' and number 1000 gives four.
    ''' </summary>
    Private Function PlikArchiwum(ByVal baza As String) As String
        Dim plik As String
        Dim katalog As String = txtKatalog.Text
        If katalog <> "" AndAlso katalog.EndsWith("\") = False Then katalog &= "\"
        plik = katalog & baza & ".bak"
        If System.IO.File.Exists(plik) = False Then Return plik
        For nr As Integer = 1 To Integer.MaxValue
            plik = katalog & baza & "_" & Format(nr, "000") & ".bak"
            If System.IO.File.Exists(plik) = False Then Return plik
        Next
        Return plik
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Picks the backup file for the restore tab, showing only .bak files.
        With OpenFileDialog1
            .CheckFileExists = True
            .Filter = "Pliki archiwum|*.bak"
            .FilterIndex = 0
            .Multiselect = False
            .Title = "Wskaż plik archiwum"
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim Plik As String = .FileName
            txtZpliku.Text = Plik
        End With
    End Sub

    Public Function Archiwizuj(ByVal bazaFirmy As String, ByVal bazaProgramu As String, Optional ByVal dirPath As String = "", Optional ByVal silentMode As Boolean = False) As Boolean
        ' Blank or Nothing names are skipped. With no names left, or no usable folder (which shows
        ' a message, since showMsgBox is True), the method returns False without showing the form.
        If IsNothing(bazaFirmy) Then bazaFirmy = ""
        If IsNothing(bazaProgramu) Then bazaProgramu = ""
        bazaFirmy = bazaFirmy.Trim
        bazaProgramu = bazaProgramu.Trim

        Dim baza As ArrayList = New ArrayList

        If bazaFirmy <> "" Then
            baza.Add(bazaFirmy)
        End If
        If bazaProgramu <> "" Then
            baza.Add(bazaProgramu)
        End If

        If baza.Count < 1 Then  '// Brak baz do zarchiwizowania
            Return False
        End If

        Dim localDirPath As String = getArchiwumDir(dirPath, True)

        If localDirPath = "" Then Return False   ' katalog nie został wskazany

        txtKatalog.Text = localDirPath

        Dim wynik As Boolean = False
        ' The setter receives a shallow copy, so the caller's list is not shared with the form.
        Bazy = baza.Clone

        ' Silent mode backs up only the ticked names, so CalritixCommon is left out. Otherwise
        ' Load keeps this folder because it exists.
        If silentMode Then
            ' The private backup runs without showing the form, and every passed database is
            ' ticked. Otherwise the modal dialog decides, and closing it without a backup gives
            ' False.
            wynik = Archiwizuj()
        Else
            ShowDialog()
            wynik = ArchiwizujOK
        End If
        Return wynik
    End Function

    ''' <summary>
    ''' An empty path falls back to an Archiwum folder beside the assembly containing MyApplication,
    ''' and that folder is created if missing. That fallback is used only when
    ''' MyApplication.CurrentDirectory() returns something. Any path that does not exist yields an
    ''' empty string, with an optional message.
    ''' </summary>
    Private Function getArchiwumDir(ByVal dirPath As String, ByVal showMsgBox As Boolean) As String
        dirPath = dirPath.Trim
        If dirPath = "" Then
            If Not IsNothing(MyApplication.CurrentDirectory()) Then
                dirPath = IO.Path.GetDirectoryName(GetType(MyApplication).Assembly.Location)
            End If
            If IO.Directory.Exists(dirPath) = True Then
                If dirPath.EndsWith("\") = False Then dirPath &= "\"
                dirPath &= "Archiwum\"
                If IO.Directory.Exists(dirPath) = False Then
                    IO.Directory.CreateDirectory(dirPath)
                End If
            End If
        End If
        If IO.Directory.Exists(dirPath) = False Then
            If showMsgBox Then
                MsgBox("Ścieżka nie istnieje: " & dirPath)
            End If
            Return ""
        End If
        Return dirPath
    End Function

End Class
