' Shows the health-contribution summaries due for a month and lets the user print one or export it
' to a file. Execute and a change to the month or year fields both call ShowNFZ, which reloads the
' list from logicNFZ and turns the two commands on or off. The selected list entry, the month, the
' year and the preparer's name and phone then go into Print or File. Both of those save the name
' and phone to KadrySettings.xml first, and the Load handler reads them back.
Partial Class frmNFZ

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region " Własne deklaracje "

    Private logicNFZ As New Lanlerix.Kadry.Logic.NFZ

    ''' <summary>
    ''' Returns False whatever operation is asked about.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim Data As Date = fMain.DateTimePicker1.Value.Date
        ' The period is always the month before the main date picker's month: month 1 of year Y
        ' gives month 12 of year Y-1, and month 5 gives month 4 of Y.
        If Data.Month = 1 Then
            dsMiesiac.Value = 12
            dsROk.Value = Data.Year - 1
        Else
            dsMiesiac.Value = Data.Month - 1
            dsROk.Value = Data.Year
        End If

        ShowNFZ()
    End Sub

    Private ReadOnly Property _ROk() As Integer
        Get
            Return CType(dsROk.Value, Integer)
        End Get
    End Property
    Private ReadOnly Property _Mies() As Integer
        Get
            Return CType(dsMiesiac.Value, Integer)
        End Get
    End Property
    ''' <summary>
    ''' Holds the first entry once FillNFZ finds data, since FillNFZ selects index 0.
    ''' </summary>
    Private ReadOnly Property currentNFZ() As String
        Get
            Return CStr(lstNFZ.SelectedItem)
        End Get
    End Property

    Private Sub File()
        SaveSettings()
        Cursor = Cursors.WaitCursor

        Dim cPath As New Lanlerix.Kadry.Logic.Common
        Dim path As String = cPath.GetExportPath

        ' The export number goes over as text, and the main picker's date goes with the chosen
        ' period.
        logicNFZ.Export(currentNFZ, _ROk, _Mies, CType(dsNrExportu.Value, String), fMain.DateTimePicker1.Value.Date, path)
        Cursor = Cursors.Default

    End Sub

    Private Sub Print()
        SaveSettings()
        Dim Hash As New WydrukiHashTable
        Hash.Add("nfz", currentNFZ)
        Hash.Add("telefon", dsTelefon.Value)
        Hash.Add("sporzadzajacy", dsNazwiskoImie.Value)
        ' Removing the keys first makes the form's own month and year the only values stored under
        ' them.
        Hash.Remove("miesiac")
        Hash.Remove("rok")
        Hash.Add("miesiac", _Mies)
        Hash.Add("rok", _ROk)
        PrintStart("zestawienie.nfz", Hash, 0)
    End Sub

    Private Sub ShowNFZ()
        Cursor = Cursors.WaitCursor
        lblKryteria.Text = "Zestawienia składek zdrowotnych za " & _Mies & "/" & _ROk
        FillNFZ()
        Cursor = Cursors.Default
    End Sub
    Private Sub FillNFZ()
        lstNFZ.Items.Clear()

        ' The list gets at most one entry, the company's NFZ value, and only when the summary for
        ' the period has rows.
        With logicNFZ.ZestawienieSkladekZdrowotnych("", _ROk, _Mies)
            If .Rows.Count > 0 Then
                Dim f As New Lanlerix.Kadry.Logic.Firma(False)
                lstNFZ.Items.Add(f.NFZ)
            End If
        End With

        ' With no data the list holds only message lines, and both commands are disabled so Print
        ' and File never get them as an NFZ value.
        If lstNFZ.Items.Count = 0 Then
            lstNFZ.Items.Add("Nie wykryto oddziałów NFZ do których")
            lstNFZ.Items.Add("trzeba złożyć zestawienie")
            lstNFZ.Items.Add("za wybrany okres")
            XPanelCommand2.Commands(0).Enabled = False
            XPanelCommand2.Commands(1).Enabled = False
        Else
            lstNFZ.SelectedIndex = 0
            XPanelCommand2.Commands(0).Enabled = True
            XPanelCommand2.Commands(1).Enabled = True
        End If


    End Sub
    Private Sub SaveSettings()
        ' Both values are stored in the "nfz" section, where the Load handler reads them back.
        Dim settin As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        settin.SetVariable("nfz", "sporzadzajacy", CStr(dsNazwiskoImie.Value))
        settin.SetVariable("nfz", "telefon", CStr(dsTelefon.Value))
    End Sub

#End Region

    Private Sub frmNFZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblKryteria.Width = 500
        With XPanelCommand2.Commands
            ' Keys "1" and "2" are the ExecuteName values that the click handler matches against
            ' Case 1 and 2.
            .Add("Papierowe", "1", 0, True, True)
            .Add("Elektroniczne", "2", 0, True, True)
        End With
        Dim settin As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        dsNazwiskoImie.Value = settin.GetVariable("nfz", "sporzadzajacy", "")
        dsTelefon.Value = settin.GetVariable("nfz", "telefon", "")
    End Sub

    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick
        ' Nothing runs unless OperationAllowed approves the form.
        If OperationAllowed(FormName, False) = False Then Exit Sub
        Select Case ExecuteName
            Case 1
                Print()
            Case 2
                File()
        End Select
    End Sub

    ''' <summary>
    ''' Editing either field reloads the list for the new period.
    ''' </summary>
    Private Sub dsMiesiacrok_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsROk.Validated, dsMiesiac.Validated
        ShowNFZ()
    End Sub


End Class
