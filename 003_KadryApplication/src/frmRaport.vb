''' <summary>
''' Shows one named report in a grid. "init" stores the report name and builds a caption, appending
''' the month and year from fMain's date picker for the two overtime reports. It creates the Reports
''' object and, for the seniority reports, offers to recalculate seniority before refreshing.
''' "refresh" gathers the selected employee, group, date, year and month from fMain into a
''' hashtable. It passes them to the Reports object and fills DsGrid1 from the DataTable that object
''' returns. "refresh" uses the Reports object created by "init", so "init" must run first.
''' </summary>
Public Class frmRaport
    Private _Name As String
    Private _Caption As String
    Private Raporty As Lanlerix.Kadry.Logic.Reports

    Public ReadOnly Property ReportName() As String
        Get
            Return _Name
        End Get
    End Property
    Public ReadOnly Property ReportCaption() As String
        Get
            Return _Caption
        End Get
    End Property

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "init"
                ' Parameters(0) is the report key and Parameters(1) the caption text; "init"
                ' expects both.
                _Name = Parameters(0)
                Select Case _Name
                    Case "czaspracy.nadgodziny"
                        ' The month is not zero-padded, so the caption reads as text, a space, the
                        ' month number, a slash and the four-digit year.
                        _Caption = Parameters(1) & " " & fMain.DateTimePicker1.Value.Date.Month & "/" & fMain.DateTimePicker1.Value.Date.Year
                    Case "czaspracy.nadgodziny.rok"
                        _Caption = Parameters(1) & " " & fMain.DateTimePicker1.Value.Date.Year
                    Case Else
                        _Caption = Parameters(1)
                End Select
                Me.lblKryteria.Text = _Caption
                Raporty = New Lanlerix.Kadry.Logic.Reports
                Raporty.Name = _Name

                Select Case _Name
                    Case "pracownicy.staz.pelny", "pracownicy.staz.jubileuszowy", "pracownicy.staz.jubileuszowy.rok"
                        ' Recalculation runs only if the user answers Yes. On No the report is
                        ' still produced with the current seniority data.
                        If MsgBox("Dla poprawności wyliczeń należy przed wykonaniem raportu przeliczyć staż." & vbCrLf & _
                                      "Dokonać przeliczenia ?", _
                                        MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Raporty") = MsgBoxResult.Yes Then
                            Dim KadraLogic As New Lanlerix.Kadry.Logic.Kadry
                            Call KadraLogic.StazOblicz(Lanlerix.Kadry.Logic.enTypWyboruOsoby.Indywidualny, 0, _
                                                                fMain.DateTimePicker1.Value.Date, False)
                        End If
                End Select
                ' Ending init with a refresh loads the grid right away, with the parameters
                ' current at that moment.
                Me.Execute("refresh")
            Case "refresh"

                ' The values are read from fMain at each refresh, so a later refresh picks up a
                ' changed employee, group or date.
                Dim Parametry As New Hashtable(1)
                Parametry.Add("pracid", fMain.PracownicyWybor1.CurrentID)
                Parametry.Add("groupid", fMain.PracownicyWybor1.CurrentGroupID)
                Parametry.Add("data", fMain.DateTimePicker1.Value.Date)
                Parametry.Add("rok", fMain.DateTimePicker1.Value.Date.Year)
                Parametry.Add("miesiac", fMain.DateTimePicker1.Value.Date.Month)

                Raporty.SetParameters(Parametry)
                Raporty.Name = _Name

                Dim dtTable As DataTable
                ' Columns are rebuilt from the table before filling, so reports with different
                ' column sets can share the one grid.
                dtTable = Raporty.DataTable
                DsGrid1.ColumnsFromDT(dtTable)
                DsGrid1.Fill(dtTable)

                'columns' width customization
                DsGrid1.subAutosize(False)

        End Select
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Keeps the grid's left offset as the margin on the right and bottom too. For example,
        ' with a client width of 800 and Left 8, the grid width becomes 800 − 16 = 784.
        DsGrid1.Size = New Size(Me.ClientSize.Width - 2 * DsGrid1.Left, Me.ClientSize.Height - DsGrid1.Top - DsGrid1.Left)
    End Sub

    Private Sub frmRaport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblKryteria.Width += 100
    End Sub

End Class
