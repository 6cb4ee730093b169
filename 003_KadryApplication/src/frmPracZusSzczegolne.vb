' Shows records for the employee currently picked in the main window's selector, either as an
' editable detail view or as a grid filtered by the current filter key. Execute reloads the view
' on "show" or "refresh". OkresAdd works out a suggested date range and reveals a link, and
' clicking that link (AutomatWpis) copies the range into the date fields. OkresAdd must therefore
' run before the link is used. Otherwise the fields receive the unset default Date values.
Imports System.Windows.Forms
Public Class frmPracZusSzczegolne
    Inherits KadryApplication.Controls.BaseFormSplit

    Private KadryLogic As New Lanlerix.Kadry.Logic.Kadry
    Private CzasPracyLogic As New Lanlerix.Kadry.Logic.CzasPracy
    Private CalritixLogic As New Lanlerix.Kadry.Logic.CalritixCommon

    Private _DataOD As Date
    Private _DataDO As Date

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        ' LCase$ makes the procedure name match regardless of case. Any other name does nothing.
        Select Case LCase$(ProcedureName)
            Case "show", "refresh"
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' The manager's @PRAC_ID parameter is set to the selected employee before
                        ' the list is filled.
                        Manager.ParameterCollection("@PRAC_ID").Value = fMain.PracownicyWybor1.CurrentID

                        FillList(KadryLogic.ZusSzczegolneWarunkiListShort(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey), False)

                        ' Defaults for new entries come from the selected employee: the code from
                        ' the logic layer and both etat fields from the employee record.
                        Dim prac As New Lanlerix.Kadry.Logic.Kadry.cPracownik(fMain.PracownicyWybor1.CurrentID)
                        dsKod.DefaultValue = KadryLogic.ZusSzczegolneWarunkiDefKod(prac.ID)
                        dsETAT.DefaultValue = prac.Field("etat", "")
                        dsETAT1.DefaultValue = prac.Field("etat1", "")

                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        DsGridList.Fill(KadryLogic.ZusSzczegolneWarunkiDataForGrid(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey))
                End Select
                ' The label is updated in both view modes, so it always names the selected
                ' employee.
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Public Sub OkresAdd(ByVal PracID As Long, ByVal Data As Date)
        Dim prac As New Lanlerix.Kadry.Logic.Kadry.cPracownik(PracID)
        Dim typy() As Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy = _
            {Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychowawczy, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_macierzynski, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychowawczy_II, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_ojcowski, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_lub_swiadectwo, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_ojcowski_II, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_tacierzynski, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_macierzynski_dodatkowy, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Opieka_nad_dzieckiem, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Opieka_nad_dzieckiem_I, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Opieka_nad_dzieckiem_II, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychow_do_pracy_w_kraju, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychow_ucz_szkol_wyzsza, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychow_nauczyciel, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychow_szkoly_wyzsze_II, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychow_nauczyciel_II, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychow_za_granicame_II, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychow_za_granice, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Przerwa_w_opiece_matki, _
             Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Urlop_wychowawczy_do_pracy_w_kraju}
        ' The range starts at the date NieobecnoscZnajdzOstatnia returns for the absence types
        ' listed above and ends the day before Data. For example, if Data is the 10th, _DataDO is
        ' the 9th.
        _DataOD = CzasPracyLogic.NieobecnoscZnajdzOstatnia(PracID, Data, typy)
        _DataDO = Data.AddDays(-1)
        lblAutomatWpis.Visible = True
    End Sub
    ''' <summary>
    ''' Selects the first command in the main command bar before writing the stored range into the
    ''' date fields.
    ''' </summary>
    Private Sub AutomatWpis(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAutomatWpis.LinkClicked
        fMain.xpCommand.CurrentIndex = 0

        dsDataOd.Value = _DataOD
        dsDataDo.Value = _DataDO
        ' Hiding the link means the range is applied once per OkresAdd call.
        lblAutomatWpis.Visible = False

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The manager is filled before AddControls binds the form's controls. The grid is
        ' initialised before column 3 gets its dictionary below.
        KadryLogic.ZusSzczegolneWarunkiFillManager(Manager)
        Manager.AddControls(Me)
        KadryLogic.ZusSzczegolneWarunkiInitGrid(DsGridList)
        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            ' The two filter commands carry the keys "0" and "1".
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Do zgłoszenia", "1", 0, True, True)
        End With
        Dim xmlDict As New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        Dim dtsfsfs As DataTable = xmlDict.GetDictionaryTable("szczegolnewarunkistatus", "string")
        dsstatus.SetData(dtsfsfs, False)
        ' The status control and grid column 3 share the same dictionary table, so both show the
        ' same status entries.
        DsGridList.Columns.Item(3).Dictionary = dtsfsfs

    End Sub

    Private Sub dsKod_CommandUp(ByVal Sender As System.Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsKod.CommandUp
        Dim slo As New frmZusDictionary
        ' The file path is built from the application's current directory, while frm_Load opens
        ' the same file name without a path.
        slo.ZusFileName = MyApplication.CurrentDirectory() & "Kadrydictionaryzus.xml"
        slo.ShowDictionary("szczegolnewarunki", "")
        ' KodZUS is read after ShowDictionary returns, and the dictionary form is closed only
        ' after that.
        dsKod.Value = slo.KodZUS
        slo.Close()

    End Sub
End Class
