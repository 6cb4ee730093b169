' Collects a name and folder for a new database set, offers a list of fill types read from a
' per-program text file, and refuses names whose files or server databases already exist. Load
' fills the name, folder and list; Button1 picks a folder through a save dialog; cmdOK checks the
' input, fills the public fields and hides the form with OK so the caller can read them. Remote
' mode hides the local panel and skips the folder file checks. The form must be owned by a
' frmOpenDb, whose connection fields are used to query the server.
Imports Lanlerix.Controls
Imports System.IO
Imports System.Windows.Forms

Public Class frmNew

    Private _Program As DbManager.enProgram
    ''' <summary>
    ''' Stays -1 until cmdOK succeeds, then holds the 1-based position of the chosen list item.
    ''' </summary>
    Public FillTyp As Integer = -1
    Public FirmaName As String
    Public ProgramNameDB As String
    Public FirmaNameDB As String
    Public Lokalizacja As String
    Public OnlyModul As Boolean = False
    Public CreateDefaultLocalization As Boolean = False
    Public Property Program() As DbManager.enProgram
        Get
            Return _Program
        End Get
        Set(ByVal Value As DbManager.enProgram)
            _Program = Value
        End Set
    End Property

    Public Sub New(ByVal remote As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' RemoteNew has no backing field and lives in LocalPanel's visibility, so it can only be
        ' set after InitializeComponent has created the panel.
        Me.RemoteNew = remote

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If NazwaBazyOK() = False Then Exit Sub

        With SaveFileDialog1

            Dim Sciezka As String
            .CheckPathExists = True
            .InitialDirectory = GetDataPath()
            .Title = "Wybierz katalog"
            .AddExtension = False
            .DefaultExt = "*.mdf"
            .Filter = "Bazy MSDE|*.mdf"
            .FilterIndex = 0
            ' The suggested name, e.g. "Baza1_data.mdf", only helps the user pick a folder, since
            ' only the folder part of the chosen path is kept.
            .FileName = txtNazwa.Text & "_data.mdf"
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            Sciezka = .FileName.Trim
            If Sciezka.Length > 0 Then
                If Sciezka.IndexOf("\") <> -1 Then
                    ' Keeps only the folder with its trailing backslash. A name with no
                    ' backslash clears the field.
                    Sciezka = Sciezka.Substring(0, Sciezka.LastIndexOf("\") + 1)
                Else
                    Sciezka = ""
                End If
            End If

            txtLokalizacja.Text = Sciezka
        End With
    End Sub
    ''' <summary>
    ''' Prefers the "data\" subfolder of the application folder and falls back to the application
    ''' folder when that subfolder does not exist.
    ''' </summary>
    Private Function GetDataPath() As String
        Dim Sciezka As String

        Sciezka = MyApplication.CurrentDirectory() & "data\"
        If Directory.Exists(Sciezka) = False Then
            Sciezka = MyApplication.CurrentDirectory()
        End If

        Return Sciezka
    End Function


    Private Function GetFillTyp() As Integer

        ' The first item gives 1, the second 2; with no selection this also falls back to 1.
        If (ListView1.SelectedIndices.Count) = 1 Then
            GetFillTyp = ListView1.SelectedIndices.Item(0) + 1
        Else
            GetFillTyp = 1
        End If
    End Function

    Private Sub NowaBaza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sr As StreamReader
        Dim myImage As System.Drawing.Image
        Dim s1 As String
        txtLokalizacja.Text = GetDataPath()

        If OnlyModul = True Then
            txtNazwa.Text = FirmaName
            txtNazwa.Enabled = False
        Else
            txtNazwa.Text = "Baza1"
        End If
        Dim IU As New ImageUtility(System.Reflection.Assembly.GetExecutingAssembly)
        myImage = IU.GetImageEmbeded("GardaLin", "firma1.bmp")
        ImageList1.Images.Add(myImage)
        ' The list file is the lower-case program name plus "_default.txt" in the application
        ' folder. A missing, unreadable or blank file gives a single "Firma standardowa" entry.
        s1 = MyApplication.CurrentDirectory() & DbManager.GetDBProgramToStringToLower(_Program) & "_default.txt"
        Try
            sr = New StreamReader(s1)
            s1 = sr.ReadToEnd
            sr.Close()
        Catch
            s1 = ""
        End Try
        If s1.Trim = "" Then
            s1 = "Firma standardowa"
        End If

        Dim Split() As String = s1.Split(vbCrLf)
        Dim st As String
        For Each st In Split
            ' Trimming drops leftover line-break characters, and blank pieces add no item.
            If st.Trim <> "" Then
                ListView1.Items.Add(st.Trim, 0)
            End If
        Next

        ' At least one item always exists here, because a blank file is replaced by the default
        ' text.
        ListView1.Items.Item(0).Selected = True
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub
    Private Function NazwaBazyOK() As Boolean
        NazwaBazyOK = Common.NazwaOK(txtNazwa.Text)
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' With the default location ticked the folder box is hidden and not needed.
        If txtLokalizacja.Text = "" AndAlso Not cLokalizacja.Checked Then
            Beep()
            Exit Sub
        End If

        If NazwaBazyOK() = False Then Exit Sub
        '-------------------- sprawdzenie czy robic baze -
        Dim Nazwa As String


        Nazwa = txtNazwa.Text
        ' Spaces are removed only for the database names. For example, "Moja Firma" gives
        ' FirmaNameDB "MojaFirma_firma", while FirmaName keeps the typed text.
        Nazwa = Nazwa.Replace(" ", "").Trim

        FirmaName = txtNazwa.Text
        FirmaNameDB = Nazwa & "_firma"
        ProgramNameDB = Nazwa & "_" & DbManager.GetDBProgramToString(_Program)
        CreateDefaultLocalization = cLokalizacjaDomyslna.Checked
        'zatwierdzone jak baza nie jest zrobiona
        FillTyp = GetFillTyp()

        Lokalizacja = txtLokalizacja.Text
        ' Ensures a trailing backslash, so "C:\dane" becomes "C:\dane\" before the file name
        ' patterns are matched against it.
        If Not Lokalizacja.EndsWith("\") Then Lokalizacja &= "\"

        Lokalizacja = Lokalizacja.Substring(0, Lokalizacja.LastIndexOf("\") + 1)

        ' An empty Lokalizacja means the default location, and it also skips both folder file
        ' checks below.
        If cLokalizacja.Checked Then
            Lokalizacja = ""
        End If
        '' sprawdzanie co do plików
        '''' firma
        If RemoteNew = False Then
            ' In module-only mode the company database is expected to exist already, so only the
            ' program files are checked.
            If OnlyModul = False Then
                If Not (Lokalizacja.Length <= 0) Then
                    Dim dirInfo As New DirectoryInfo(Lokalizacja)
                    If dirInfo.Exists = True Then
                        Dim FileInfoArray() As FileInfo
                        ' The pattern matches any file that starts with the name, such as the data
                        ' file and any log file.
                        FileInfoArray = dirInfo.GetFiles(FirmaNameDB & "*.*")
                        If FileInfoArray.Length > 0 Then
                            Beep()
                            MsgBox("Plik bazy firmy już istnieje (" & FileInfoArray(0).Name & ")." & vbCrLf & "Wprowadź inną nazwę firmy.", MsgBoxStyle.Information, "Calritix")
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        '''' programu
        If RemoteNew = False Then
            If Not (Lokalizacja.Length <= 0) Then
                Dim dirInfo As New DirectoryInfo(Lokalizacja)
                If dirInfo.Exists = True Then
                    Dim FileInfoArray() As FileInfo
                    FileInfoArray = dirInfo.GetFiles(ProgramNameDB & "*.*")
                    If FileInfoArray.Length > 0 Then
                        Beep()
                        MsgBox("Plik bazy programu już istnieje (" & FileInfoArray(0).Name & ")." & vbCrLf & "Wprowadź inną nazwę firmy.", MsgBoxStyle.Information, "Calritix")
                        Exit Sub
                    End If
                End If
            End If
        End If

        '-------------------- sprawdzanie czy istnieje normalna baza o takiej nazwie
        Dim f1 As frmOpenDb = CType(Me.Owner, frmOpenDb)
        ' Fails with a cast error unless the form's Owner is a frmOpenDb.
        Dim DbEngine As New DatabaseManager(f1._Server, f1._Auth, f1._Login, f1._passwd)

        '' Firmy

        Nazwa = ""
        ' A successful ReadDescription is taken to mean the database exists, and an exception
        ' means it does not. The company name is tried first, then the program name. Nazwa ends up
        ' holding the first name found, or empty.
        If OnlyModul = False Then
            Nazwa = FirmaNameDB
            Try
                DbEngine.ReadDescription(Nazwa, DbManager.enProgram.Kadry, Nothing)
            Catch
                Nazwa = ""
            End Try

        End If
        If Nazwa = "" Then
            Nazwa = ProgramNameDB
            Try
                DbEngine.ReadDescription(Nazwa, DbManager.enProgram.Kadry, Nothing)

            Catch
                Nazwa = ""
            End Try

        End If
        DbEngine = Nothing
        If Nazwa.Trim <> "" Then
            ' baza juz istnieje
            Beep()
            MsgBox("Baza danych już istnieje (" & Nazwa & ")." & vbCrLf & "Wprowadź inną nazwę firmy.", MsgBoxStyle.Information, "Calritix")
        Else
            ' baza nie istnieje
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()

        End If
    End Sub
    Public Property RemoteNew() As Boolean
        Get
            ' Reads the mode back from the panel: a hidden LocalPanel means remote.
            RemoteNew = Not (LocalPanel.Visible)
        End Get
        Set(ByVal Value As Boolean)
            LocalPanel.Visible = Not (Value)
        End Set
    End Property

    Private Sub cLokalizacja_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cLokalizacja.CheckedChanged
        ' Hides the folder panel while the default location is ticked.
        Panel2.Visible = Not (cLokalizacja.Checked)
    End Sub

End Class
