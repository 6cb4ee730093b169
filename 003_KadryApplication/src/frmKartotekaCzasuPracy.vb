' Draws the time sheet of the employee selected on the main form for the month and year of its
' date picker. Execute copies the employee ID, month and year into fields, sets IsLoaded and
' forces Panel1 to repaint. The paint handler then draws the sheet from those fields, or a loading
' message before the first Execute. GetAllowCommand gives False for every operation.
Partial Class frmKartotekaCzasuPracy

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Result is never changed, so every operation is refused.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get

            Dim Result As Boolean = False

            Return Result

        End Get
    End Property

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)

        Select Case ProcedureName

            Case "show", "refresh"

                _CurrentID = fMain.PracownicyWybor1.CurrentID
                Dim DataRef As Date = fMain.DateTimePicker1.Value
                _CurrentMies = DataRef.Month
                _CurrentRok = DataRef.Year

                IsLoaded = True
                ' Refresh repaints at once, so Panel1_Paint draws with the fields just set.
                Panel1.Refresh()

                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text & " na: " & _CurrentMies & "-" & _CurrentRok

        End Select

    End Sub

    'rysowanie
    Dim IsLoaded As Boolean = False
    ''' <summary>
    ''' Default to zero until the first Execute, which IsLoaded guards against.
    ''' </summary>
    Dim _CurrentID As Long
    Dim _CurrentMies As Integer
    Dim _CurrentRok As Integer

    Private Sub ShowData(ByVal G As Graphics)

        Dim rkcp As New Lanlerix.Kadry.Wydruki.prCzasPracyKartoteka
        ' Draws at offset 10, 0 on the panel's Graphics, so the output is redrawn on every paint.
        rkcp.KartotekaCzasuPracyDetail(G, 10, 0, _CurrentID, _CurrentMies, _CurrentRok, SystemGodzinowy)

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

        If IsLoaded = True Then

            ShowData(e.Graphics)

        Else

            e.Graphics.DrawString("Trwa ładowanie ...", Me.Font, System.Drawing.Brushes.Black, 10, 10)

        End If

    End Sub
End Class
