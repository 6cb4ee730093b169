' Shows and edits an employee's employment-history periods for the employee selected on the main
' form, either as a list or as a single record. Execute reloads the data from Logic.Kadry using
' that employee and the current filter key. When the end date loses focus and both dates are
' valid, RoznicaDat splits the inclusive period into years, months and days, and PoliczStaz writes
' them to the seniority fields. OkresZatrudnieniawFirmieAdd stores a pending in-company period in
' the private fields and shows a link. Clicking the link fills the record from those fields, the
' company data and the employee, then computes the seniority.
Imports Lanlerix.Kadry

Public Class frmPracHistoriaZatrudnienia
  Inherits KadryApplication.Controls.BaseFormSplit

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
    Select Case ProcedureName
      Case "show", "refresh"
        Select Case ViewMode
          ' Detail mode also sets the manager's @prac_id parameter to the selected employee before
          ' loading the short list; List mode only refills the grid.
          Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
            Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID
            With New Logic.Kadry
              FillList(.HistoriaZatrudnieniaListShort(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey), False)
            End With
          Case KadryApplication.Controls.BaseFormList.enViewMode.List
            With New Logic.Kadry
              DsGridList.Fill(.HistoriaZatrudnieniaDataForGrid(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey))
            End With
        End Select
        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
    End Select
  End Sub
  ''' <summary>
  ''' These hold the pending values saved by OkresZatrudnieniawFirmieAdd, which are read only when
  ''' the auto-entry link is clicked.
  ''' </summary>
  Private _Etat As String = ""
  Private _Stanowisko As String = ""
  Private _DataDo As DateTime
  Private _UmowaID As Long = 0

  Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
    ' Edits to either date or to the workplace name force State to True even if the caller passed
    ' False; other edits leave State as given.
    If Not State AndAlso (dsDATA_DO.Modified Or dsDATA_OD.Modified Or dsZAKLADNAZWA.Modified) Then
      State = True
    End If
    
    MyBase.Manager_ParentRefresh(State)
  End Sub

  Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim Kadry As New Logic.Kadry
    Kadry.HistoriaZatrudnieniaFillManager(Manager)
    Manager.AddControls(Me)

    Kadry.HistoriaZatrudnieniaInitGrid(DsGridList)
    With XPanelFiltr
      .CaptionText = "Widok: Wszystkie okresy"
      .Commands.Add("Wszystkie okresy", "0", 0, True, True)
      .Commands.Add("W tej firmie", "1", 0, True, True)
      .Commands.Add("W innych firmach", "2", 0, True, True)
      .Commands.Add("Staż branżowy", "3", 0, True, True)
    End With
  End Sub

  Private Sub dsDATA_DO_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dsDATA_DO.Leave
    ' Validate runs before the IsValid check so the end date just entered is judged; seniority is
    ' recomputed only when both dates are valid.
    dsDATA_DO.Validate()
    If dsDATA_OD.IsValid And dsDATA_DO.IsValid Then
      PoliczStaz()
    End If
  End Sub
  Private Sub PoliczStaz()
    ' Result indexes are 0 for years, 1 for months and 2 for days.
    Dim ileR() As Integer = RoznicaDat(CDate(dsDATA_OD.Value), CDate(dsDATA_DO.Value))
    dsSTAZ_fL.Value = ileR(0)
    dsSTAZ_fM.Value = ileR(1)
    dsSTAZ_fD.Value = ileR(2)
  End Sub

  ''' <summary>
  ''' Counts whole years, then whole months, then leftover days, counting both end dates. While
  ''' PlusDay is True, d1 is the first day of the next unit. Once a unit is taken, d1 is the last
  ''' day already counted. Example: 2020-03-15 to 2022-05-20 takes years ending 2021-03-14 and
  ''' 2022-03-14, then months ending 2022-04-14 and 2022-05-14, then 20 - 14 = 6 days, giving {2, 2,
  ''' 6}.
  ''' </summary>
  Private Function RoznicaDat(ByVal DataOD As DateTime, ByVal dataDO As DateTime) As Integer()
    Dim ReturnValue() As Integer = {0, 0, 0}
    Dim d1 As Date = DataOD
    Dim d2 As Date = DataOD
    Dim PlusDay As Boolean = True
    '---------------------------------------------------------------------------------------------------
    'Lata++
    Do While True
      If PlusDay Then
        ' A start on 1 January fills its own calendar year.
        If d1.Day = 1 And d1.Month = 1 Then
          d2 = DateSerial(d1.Year, 12, 31)
        Else
          d2 = DateSerial(d1.Year + 1, d1.Month, d1.Day - 1)
        End If
      Else
        ' The day after d1 is the anniversary; a year on from it, less a day, ends the next year,
        ' so 2020-02-29 gives 2021-02-28 and 2023-02-28 gives 2024-02-29.
        d2 = d1.AddDays(1).AddYears(1).AddDays(-1)
      End If
      If d2 = dataDO Then
        ReturnValue(0) += 1
        d1 = d2
        Exit Do
      ElseIf d2 < dataDO Then
        ReturnValue(0) += 1
        d1 = d2
        PlusDay = False
      Else
        Exit Do
      End If
    Loop
    ' Months are counted only after no further whole year fits.
    Do While True
      If PlusDay Then
        If d1.Day > 1 Then
          ' DateSerial rolls month 13 over into January of the next year.
          Dim nastepny As Date = DateSerial(d1.Year, d1.Month + 1, 1)
          ' This is the day before the same day next month, capped at that month's length, so
          ' 2021-01-31 gives 2021-02-28.
          d2 = DateSerial(nastepny.Year, nastepny.Month, Math.Min(d1.Day - 1, Date.DaysInMonth(nastepny.Year, nastepny.Month)))
        Else
          ' A start on the 1st fills its own month.
          d2 = DateSerial(d1.Year, d1.Month, Date.DaysInMonth(d1.Year, d1.Month))
        End If
      Else
        d2 = DodajMiesiac(d1)
      End If
      If d2 = dataDO Then
        ReturnValue(1) += 1
        d1 = d2
        Exit Do
      ElseIf d2 < dataDO Then
        ReturnValue(1) += 1
        d1 = d2
        PlusDay = False
      Else
        Exit Do
      End If
    Loop

    ' If d1 is in an earlier month, the days left in its month plus dataDO's day are counted; in
    ' the same month, only the difference is counted. While PlusDay is still True, d1 is an
    ' uncounted first day, so one is added: 2022-05-10 to 2022-05-20 gives 11.
    If d1 <> dataDO Then
      If DateSerial(d1.Year, d1.Month, 1) < DateSerial(dataDO.Year, dataDO.Month, 1) Then
        ReturnValue(2) = Date.DaysInMonth(d1.Year, d1.Month) - d1.Day + dataDO.Day
      Else
        ReturnValue(2) = dataDO.Day - d1.Day
      End If
      If PlusDay Then
        ReturnValue(2) += 1
      End If
    End If
    Return ReturnValue
  End Function

  ''' <summary>
  ''' A month-end date steps to the next month's end, so 2021-02-28 becomes 2021-03-31; other days
  ''' keep their number, capped at the next month's length.
  ''' </summary>
  Private Function DodajMiesiac(ByVal Data As DateTime) As DateTime
    Dim newMonth As Integer = Data.Month + 1
    Dim newYear As Integer = Data.Year
    If newMonth = 13 Then
      newMonth = 1
      newYear += 1
    End If

    If Data.Day = Date.DaysInMonth(Data.Year, Data.Month) Then
      Return DateSerial(newYear, newMonth, Date.DaysInMonth(newYear, newMonth))
    Else
      Return DateSerial(newYear, newMonth, Math.Min(Data.Day, Date.DaysInMonth(newYear, newMonth)))
    End If


  End Function

  Public Sub OkresZatrudnieniawFirmieAdd(ByVal UmowaID As Long, ByVal Etat As String, ByVal Stanowisko As String, Optional ByVal DataDo As DateTime = Nothing)
    _Etat = Etat
    _Stanowisko = Stanowisko
    _UmowaID = UmowaID

    ' A given DataDo is treated as exclusive, so the stored end is the day before. Without one,
    ' the main form's picked date is used.
    If DataDo <> Nothing Then
      _DataDo = DataDo.AddDays(-1)
    Else
      _DataDo = fMain.DateTimePicker1.Value.Date
    End If

    lblAutomatWpis.Visible = True
  End Sub

  Private Sub lblAutomatWpis_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAutomatWpis.LinkClicked
    fMain.xpCommand.CurrentIndex = 0

    With New Logic.Firma(False)
      Dim Kadry As New Logic.Kadry
      Dim DataOd As Date
      Dim Pracownik As Long = fMain.PracownicyWybor1.CurrentID
      ' The start comes from the contract's change record when a contract id was stored, otherwise
      ' from the employee's last history date. It is then raised to the hire date if it falls
      ' earlier.
      If _UmowaID <> 0 Then
        DataOd = Kadry.UmowaIncrementalVersionFindZmianyStanowiskoWymiar(_UmowaID).DataZatrudnienia
      Else
        DataOd = Kadry.HistoriaZatrudnieniaLastDate(Pracownik)
      End If

      Dim Prac As New Logic.Kadry.cPracownik(Pracownik)
      If Prac.DataZatrudnienia > DataOd Then DataOd = Prac.DataZatrudnienia

      dsDATA_OD.Value = DataOd
      dsDATA_DO.Value = _DataDo
      dsZAKLADNAZWA.Value = .Nazwa
      dsZAKLADADRES.Value = .Adres
      dsSTANOWISKO.Value = _Stanowisko
      dsETAT.Value = _Etat
      dsstaz_tafirma.Value = True
      dsSzczegolneWarunki.Value = Prac.Field("szczegolnewarunki", False)
    End With
    lblAutomatWpis.Visible = False
    ' This call runs only after both dates are set, because PoliczStaz reads them from the fields.
    PoliczStaz()
    End Sub
End Class
