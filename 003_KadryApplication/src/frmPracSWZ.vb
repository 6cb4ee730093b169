''' <summary>
''' Shows the SWZ records of the employee selected in the main window, either as a detail list or as
''' a grid. frm_Load runs first: it registers the tab pages with Manager, prepares the grid, adds a
''' single "Wszystkie" filter, and fills two combo boxes from the XML dictionary. Execute then
''' reloads the data on "show" or "refresh" using the current employee id and filter key, and
''' refreshes the caption and the default date.
''' </summary>
Public Class frmPracSWZ
    Inherits KadryApplication.Controls.BaseFormSplit

    Private KL As New Lanlerix.Kadry.Logic.Kadry

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Panel1.Height = 400
    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"

                '----- Dorzuca wymagane wartosci do nowego rekordu.
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail

                        ' The parameter is set before the list is filled, so that new records take
                        ' the id of the currently selected employee.
                        Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID

                        Me.FillList(KL.SWZListShort(fMain.PracownicyWybor1.CurrentID, CInt(CurrentFiltrKey)), False)

                    Case KadryApplication.Controls.BaseFormList.enViewMode.List

                        Me.DsGridList.Fill(KL.SWZDataForGrid(fMain.PracownicyWybor1.CurrentID, CInt(CurrentFiltrKey)))

                End Select

                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text

                ' The default is the main form's picker date with the time removed, and CStr turns
                ' it into a string.
                dsDATA.DefaultValue = CStr(fMain.DateTimePicker1.Value.Date)

        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' A True State passes through unchanged. A False State is raised to True when dsDATA has
        ' unsaved edits, so the base handler sees the pending changes.
        If State = False Then
            If dsDATA.Modified = True Then
                State = True
            End If
        End If

        MyBase.Manager_ParentRefresh(State)
    End Sub

#Region " Controls Events "

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        KL.SWZFillManager(Manager)
        Manager.AddControls(Me.TabPage1, Me.TabPage2, Me.TabPage5)

        KL.SWZInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Enabled = False
        End With

        'Slownik kadrowy z pliku XML
        Dim KadrySlownik As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        '------------------------------------------------------
        'Uzupelnienie ComboBox'ow
        '------------------------------------------------------
        dsczaspracy_typ.SetData(KadrySlownik.GetDictionaryTable("swz.system.czasu.pracy", "string"), False)
        dsczaspracy_system.SetData(KadrySlownik.GetDictionaryTable("swz.czas.pracy.zmiany", "string"), False)
    End Sub

    Private Sub dsUkladZbiorowy_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsUkladZbiorowy.SelectedValueChanged

        ' The designation field stays editable only while the agreement value converts to True.
        dsUkladZbiorowyOznaczenie.Enabled = CBool(dsUkladZbiorowy.Value)

    End Sub
#End Region

End Class
