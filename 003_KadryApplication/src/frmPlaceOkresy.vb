''' <summary>
''' Lists and edits payroll periods for the date picked in the main window. Execute on "show" or
''' "refresh" stores that date in Data, loads the detail list or the grid for the current filter
''' key, sets the criteria label and seeds the year, month and day defaults of the edit fields.
''' frm_Load must run first, because it binds Manager, sets up the grid, adds filter commands 0 to 3
''' and attaches dictionaries. CommandClick guards deletes and labels new records from Data, so Add
''' depends on a prior show or refresh. The Leave handlers copy the payout month and year into the
''' US and ZUS fields.
''' </summary>
Public Class frmPlaceOkresy
    Inherits KadryApplication.Controls.BaseFormSplit

    Private KL As New Lanlerix.Kadry.Logic.Place()

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Panel1.Height = 350
    End Sub

#End Region

    ''' <summary>
    ''' Date captured at the last show or refresh, read again by the Add branch of CommandClick;
    ''' before any show it holds the default Date value.
    ''' </summary>
    Dim Data As Date
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Data = fMain.DateTimePicker1.Value
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' The @ROK_ID and @MIES_ID parameters are updated only in Detail view;
                        ' List view passes the date straight to the grid query.
                        Manager.ParameterCollection("@ROK_ID").Value = Data.Year
                        Manager.ParameterCollection("@MIES_ID").Value = Data.Month
                        FillList(KL.OkresyRozliczListShort(CurrentFiltrKey, Data), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        DsGridList.Fill(KL.OkresyRozliczDataForGrid(CurrentFiltrKey, Data))
                End Select

                ' Keys match the filter commands added in frm_Load. Keys 0 to 2 are yearly views
                ' and key 3 is monthly, for example "Na: 3-2024 r.". Any other key leaves the
                ' label unchanged.
                Select Case CurrentFiltrKey
                    Case 0, 1, 2
                        lblKryteria.Text = "Na: " & Data.Year & " r."
                    Case 3
                        lblKryteria.Text = "Na: " & Data.Month & "-" & Data.Year & " r."
                End Select

                'ustawiamy domyślne wartości organizacji w odpowiedniej formatce
                dsWYP_ROK.DefaultValue = Data.Year
                dsUS_ROK.DefaultValue = Data.Year
                dsZUS_ROK.DefaultValue = Data.Year
                dsWYP_MIESIAC.DefaultValue = Data.Month
                dsUS_MIESIAC.DefaultValue = Data.Month
                dsZUS_MIESIAC.DefaultValue = Data.Month
                ' Defaults to the last day of the chosen month, so February 2024 gives 29.
                dsWYP_DZIEN.DefaultValue = DateTime.DaysInMonth(Data.Year, Data.Month)

                dsPODSTAWOWY.DefaultValue = "Tak"
                dsZAMKNIETY.DefaultValue = "Nie"
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' Forces the main window's period list to refresh when dsNAZWA changed, even if the caller
        ' passed False. State is ByRef, so the base call also sees the forced True.
        If Not State AndAlso Me.dsNAZWA.Modified Then State = True

        MyBase.Manager_ParentRefresh(State)
        If State Then fMain.FillOkresy()
    End Sub

    Protected Overrides Sub ShowDetail(ByVal ID As Long)
        MyBase.ShowDetail(ID)
        ' An ID of zero or below means no record is shown, so the label is cleared rather than
        ' looked up.
        If ID > 0 Then
            Dim okres As Lanlerix.Kadry.Logic.Place.structOkres = KL.OkresGetStruct(ID)
            lblZA.Text = "za " & okres.Miesiac & "-" & okres.Rok
        Else
            lblZA.Text = ""
        End If

    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        'nie można usunąć zamkniętego okresu
        If Command = Lanlerix.Controls.Stale.CommandType.Delete Then
            ' The closed-period check runs before the confirmation prompt. Exiting here skips the
            ' base call entirely, and Cancel is reported back to the caller.
            If Me.dsZAMKNIETY.Value = True Then
                MsgBox("Nie można usunąć zamkniętego okresu", MsgBoxStyle.Information, "Płace")
                Cancel = True
                Exit Sub
            End If
            If MsgBox("UWAGA! Usunięte zostaną dane płacowe zapisane w tym okresie płacowym. Czy jesteś pewny?", MsgBoxStyle.Information + vbYesNo, "Płace") = MsgBoxResult.No Then
                Cancel = True
                Exit Sub
            End If
        End If

        ' Reached only for non-Delete commands or for deletes that passed both checks.
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Add
                lblZA.Text = "za " & Data.Month & "-" & Data.Year
            Case Lanlerix.Controls.Stale.CommandType.Cancel
                ' After Cancel, the label is restored from the stored record of CurrentID.
                ShowDetail(CurrentID)
        End Select
    End Sub

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        ' On Micro installations dsWYPLATA_NR stays disabled whatever edit mode the base applied.
        If KadryTyp = KadryApplication.modMain.enKadryTyp.Micro Then
            Me.dsWYPLATA_NR.Enabled = False
        End If
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'BIZNES LOGIC
        Dim KL As New Lanlerix.Kadry.Logic.Place()
        KL.OkresyRozliczFillManager(Manager)
        Manager.AddControls(Me)

        'GRID
        KL.OkresyRozliczInitGrid(DsGridList)

        'PANEL KRYTERIOW I FILTROW
        With XPanelFiltr
            .CaptionText = "Widok: " & "Rok-wszystkie"
            .Commands.Add("Rok-wszystkie", "0", 0, True, True)
            .Commands.Add("Rok-płace", "1", 0, True, True)
            .Commands.Add("Rok-Umowy", "2", 0, True, True)
            .Commands.Add("Miesiąc", "3", 0, True, True)
        End With

        'ustawiamy typ okresu
        Dim xDic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim ds As DataTable

        ds = xDic.GetDictionaryTable("okresplacowy.typ", "string")
        Me.dsTYP.SetData(ds, False)
        ' Column indexes 1, 7 and 8 depend on the column order set by OkresyRozliczInitGrid.
        ' Changing that layout means changing these indexes.
        DsGridList.Columns.Item(1).Dictionary = ds

        'ustawaimy logiczny
        ds = xDic.GetDictionaryTable("logiczny", "string")
        DsGridList.Columns.Item(7).Dictionary = ds
        DsGridList.Columns.Item(8).Dictionary = ds
    End Sub

    Private Sub dsWYP_MIESIAC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsWYP_MIESIAC.Leave
        ' Only a valid month is copied, so an invalid entry leaves the US and ZUS months as they
        ' were.
        If dsWYP_MIESIAC.IsValid Then
            dsUS_MIESIAC.Value = dsWYP_MIESIAC.Value
            dsZUS_MIESIAC.Value = dsWYP_MIESIAC.Value
        End If
    End Sub

    Private Sub dsWYP_ROK_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsWYP_ROK.Leave
        If dsWYP_ROK.IsValid Then
            dsUS_ROK.Value = dsWYP_ROK.Value
            dsZUS_ROK.Value = dsWYP_ROK.Value
        End If
    End Sub

End Class
