Imports Lanlerix.Controls
Imports KadryApplication.Controls
Imports Lanlerix.Kadry.Logic

''' <summary>
''' Absences (nieobecności: sickness, leave, care …) of the selected employee in the year of the
''' main window's date, or in its month alone. The day and hour counts follow from the dates and
''' the employee's calendar.
''' </summary>
Public Class frmNieobecnosci
    Inherits KadryApplication.Controls.BaseFormSplit

    Private CzasPracyLogic As New Lanlerix.Kadry.Logic.CzasPracy
    Private _PracID As Long
    Private _Data As Date
    ' The absence's dates when the Manager starts an edit or a delete (Nothing for a new one).
    Private _PoprzednieOd, _PoprzednieDo As Date

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Panel1.Height = 330
    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                _PracID = fMain.PracownicyWybor1.CurrentID
                _Data = fMain.DateTimePicker1.Value
                ' Filter 1 keeps the month of the date picker, 0 the whole year.
                Dim Mies As Integer = IIf(CurrentFiltrKey = "1", _Data.Month, 0)

                Select Case ViewMode
                    Case enViewMode.Detail
                        Manager.ParameterCollection("@prac_id").Value = _PracID
                        FillList(CzasPracyLogic.NieobecnosciListShort(_PracID, _Data.Year, Mies), True)
                    Case enViewMode.List
                        DsGridList.Fill(CzasPracyLogic.NieobecnosciDataForGrid(_PracID, _Data.Year, Mies))
                End Select

                lblKryteria.Text = "Rok: " & _Data.Year & IIf(Mies = 0, "", ", miesiąc: " & Mies) & ", dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If State = False AndAlso (dsdata_od.Modified Or dsdata_do.Modified Or dstyp.Modified) Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        If Command = Lanlerix.Controls.Stale.CommandType.Add Then
            dsdata_od.DefaultValue = fMain.DateTimePicker1.Value.ToShortDateString
        End If

        If Command = Lanlerix.Controls.Stale.CommandType.OK AndAlso Manager.EditMode Then
            If IsDate(dsdata_od.Text) AndAlso IsDate(dsdata_do.Text) AndAlso CDate(dsdata_do.Text) < CDate(dsdata_od.Text) Then
                MsgBox("Data końca nieobecności jest wcześniejsza niż data początku", MsgBoxStyle.Exclamation, "Nieobecność")
                Cancel = True
                Exit Sub
            End If
            Policz()
        End If
        Dim Zapis As Boolean = Command = Lanlerix.Controls.Stale.CommandType.OK AndAlso Manager.EditMode

        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        If Zapis AndAlso Not Cancel AndAlso Not Manager.EditMode Then CzasPracyLogic.ObecnoscPoNieobecnosci(_PracID, CDate(dsdata_od.Text), CDate(dsdata_do.Text), [Global].SystemGodzinowy, _PoprzednieOd, _PoprzednieDo)
        ' A deleted absence covers no day (its end before its start): its previous days get their attendance back.
        If Command = Lanlerix.Controls.Stale.CommandType.Delete AndAlso Not Cancel AndAlso _PoprzednieOd > Date.MinValue Then CzasPracyLogic.ObecnoscPoNieobecnosci(_PracID, _PoprzednieDo.AddDays(1), _PoprzednieDo, [Global].SystemGodzinowy, _PoprzednieOd, _PoprzednieDo)
    End Sub

    Private Sub Manager_BeforeOperation(ByVal Command As Lanlerix.Controls.Stale.CommandType) Handles Manager.BeforeOperation
        If Command = Lanlerix.Controls.Stale.CommandType.Add Then _PoprzednieOd = Nothing
        If (Command = Lanlerix.Controls.Stale.CommandType.Edit OrElse Command = Lanlerix.Controls.Stale.CommandType.Delete) AndAlso IsDate(dsdata_od.Text) AndAlso IsDate(dsdata_do.Text) Then
            _PoprzednieOd = CDate(dsdata_od.Text)
            _PoprzednieDo = CDate(dsdata_do.Text)
        End If
    End Sub

    ''' <summary>
    ''' Calendar days, working days and working hours of the absence, taken from the employee's
    ''' calendar. The absence is booked in the month and year it starts in; it is paid in that
    ''' month unless a later one is given.
    ''' </summary>
    Private Sub Policz()
        If Not (IsDate(dsdata_od.Text) AndAlso IsDate(dsdata_do.Text)) Then Exit Sub
        Dim Od As Date = CDate(dsdata_od.Text)
        Dim Do_ As Date = CDate(dsdata_do.Text)

        dsdninb.Value = DniKalendarzowe(Od, Do_)
        dsdninbr.Value = CzasPracyLogic.PoliczDniRobocze(_PracID, Od, Do_)
        dsgodzinnbr.Value = CzasPracyLogic.PoliczGodzinyRobocze(_PracID, Od, Do_, [Global].SystemGodzinowy)
        dsrok_id.Value = Od.Year
        dsmies_id.Value = Od.Month
        If dsplatna_rok.Text.Trim = "" Then dsplatna_rok.Value = Od.Year
        If dsplatna_mies.Text.Trim = "" Then dsplatna_mies.Value = Od.Month
        If dskodnieobecnosci.Text.Trim = "" Then dskodnieobecnosci.Value = KodZusDomyslny(Val(dstyp.Value & ""))
    End Sub

    ''' <summary>
    ''' The ZUS code an absence of this type is paid and declared under when none is typed: the
    ''' pay calculation and the ZUS declarations take each type with its codes (ZUS.DeklaracjaRSA.vb), the
    ''' first of them being the plain case. Other types have no code.
    ''' </summary>
    Private Shared Function KodZusDomyslny(ByVal Typ As Integer) As String
        Select Case Typ
            Case CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn
                Return "331"
            Case CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas
                Return "313"
            Case CzasPracy.enNieobecnosciTypy.Urlopopiekunczy, CzasPracy.enNieobecnosciTypy.UrlopopiekunczyCzlonek
                Return "312"
            Case CzasPracy.enNieobecnosciTypy.Urlopmacierzynski, CzasPracy.enNieobecnosciTypy.UrlopMacierzynski80, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60, CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80, CzasPracy.enNieobecnosciTypy.UrlopOjcowski
                Return "311"
            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90
                Return "321"
            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100
                Return "322"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Both ends count: an absence from the 1st to the 3rd lasts 3 days.
    ''' </summary>
    Public Shared Function DniKalendarzowe(ByVal Od As Date, ByVal Do_ As Date) As Integer
        If Do_ < Od Then Return 0
        Return CInt(Do_.Date.Subtract(Od.Date).TotalDays) + 1
    End Function

    Private Sub dsdata_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsdata_od.Leave, dsdata_do.Leave
        If Manager.EditMode Then Policz()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CzasPracyLogic.NieobecnosciFillManager(Manager)
        Manager.AddControls(TabPage1)
        CzasPracyLogic.NieobecnosciInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Cały rok"
            .Commands.Add("Cały rok", "0", 0, True, True)
            .Commands.Add("Bieżący miesiąc", "1", 0, True, True)
        End With

        Dim _dictionary As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim Rodzaje As DataTable = _dictionary.GetDictionaryTable("rodzajenieobecnosci", "string")
        dstyp.SetData(Rodzaje, False)
        DsGridList.Columns(0).Dictionary = Rodzaje
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Try
            TabControl1.Width = Panel1.Width - 2 * TabControl1.Left
            TabControl1.Height = Panel1.Height - 2 * TabControl1.Top
        Catch
        End Try
    End Sub
End Class
