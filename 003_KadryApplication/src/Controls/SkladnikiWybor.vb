' Lets the user pick a pay component. A combo of groups, filtered by the current component type,
' drives a list of the components in the selected group. Outside code steers the control through
' Execute or ShowSkladniki and listens to SelectedChanged and SklDblClick. Filling always loads
' groups first and then components, because the component query reads the group ID currently
' selected in the combo. The private _Event flag keeps SelectedChanged quiet while the list is
' refilled, and the event is raised once afterwards.
Imports Lanlerix.Kadry.Logic
Namespace Controls
Public Class SkladnikiWybor
    Inherits System.Windows.Forms.UserControl
    Implements Lanlerix.Controls.Common.iExecute
    Public Event SelectedChanged(ByVal ID As Long)
    Public Event SklDblClick(ByVal sender As Object, ByVal ID As Long)
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region


    ''' <summary>
    ''' Dispatches by command name, with parameters passed as strings and converted here. For
    ''' example, Execute("show", "2", "15") calls ShowSkladniki with the type whose value is 2 and
    ''' selects component 15, while "show" with no parameters reuses the current type. Unlisted
    ''' names are ignored.
    ''' </summary>
    Public Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String) Implements Lanlerix.Controls.Common.iExecute.Execute
        Select Case ProcedureName
            Case "show", "refresh"
                If Parameters.Length = 0 Then
                    ShowSkladniki(CurrentTypSkladnikow)
                ElseIf Parameters.Length = 1 Then
                    ShowSkladniki(CType(CInt(Parameters(0)), Lanlerix.Kadry.Logic.Place.enTypySkladnikow))
                Else
                    ShowSkladniki(CType(CInt(Parameters(0)), Lanlerix.Kadry.Logic.Place.enTypySkladnikow), CLng(Parameters(1)))
                End If
            ' Refills only the component list for the group already chosen in the combo, then
            ' selects the ID given in the first parameter.
            Case "refresh.new"
                SkladnikiFillList()
                Me.CurrentID = CLng(Parameters(0))
            Case "INIT", "init"
            Case "REFRESH.LIST", "REFRESH", "refresh.list"
                If Parameters.Length = 0 Then
                    RefreshList()
                Else
                    RefreshList(CLng(Parameters(0)))
                End If
        End Select
    End Sub

#Region " Properties "
    ''' <summary>
    ''' Each accessor wraps the control in a temporary ExtendedList, reads or writes the ID as a
    ''' string, and disposes the wrapper before returning.
    ''' </summary>
    Public Property CurrentID() As Long
        Get
            With New Lanlerix.Controls.Managers.ExtendedList(Me.lstSkladniki)
                CurrentID = CLng(.CurrentID)
                .Dispose()
            End With
        End Get
        Set(ByVal Value As Long)
            With New Lanlerix.Controls.Managers.ExtendedList(Me.lstSkladniki)
                .CurrentID = CStr(Value)
                .Dispose()
            End With
        End Set
    End Property
    Public ReadOnly Property CurrentName() As String
        Get
            With New Lanlerix.Controls.Managers.ExtendedList(Me.lstSkladniki)
                CurrentName = .CurrentText
                .Dispose()
            End With
        End Get
    End Property
    Public Property CurrentGroupID() As Long
        Get
            With New Lanlerix.Controls.Managers.ExtendedList(Me.cmbGrupy)
                CurrentGroupID = CLng(.CurrentID)
                .Dispose()
            End With
        End Get
        Set(ByVal Value As Long)
            With New Lanlerix.Controls.Managers.ExtendedList(Me.cmbGrupy)
                .CurrentID = CStr(Value)
                .Dispose()
            End With
        End Set
    End Property
 
    Public ReadOnly Property SelectedItem() As Object
        Get
            Return Me.lstSkladniki.SelectedItem
        End Get
    End Property
    ''' <summary>
    ''' Starts as Stale_skladnik, so a refresh before any show loads that type; only ShowSkladniki
    ''' changes it.
    ''' </summary>
    Private _CurrentTypSkladnikow As Lanlerix.Kadry.Logic.Place.enTypySkladnikow = Lanlerix.Kadry.Logic.Place.enTypySkladnikow.Stale_skladnik
    Public ReadOnly Property CurrentTypSkladnikow() As Lanlerix.Kadry.Logic.Place.enTypySkladnikow
        Get
            Return _CurrentTypSkladnikow
        End Get
    End Property
#End Region
    ''' <summary>
    ''' The type is stored first because both fill steps read CurrentTypSkladnikow. An ID of -1
    ''' keeps whatever selection the fill left.
    ''' </summary>
    Public Sub ShowSkladniki(ByVal Rodzaj As Lanlerix.Kadry.Logic.Place.enTypySkladnikow, Optional ByVal SkladnikID As Long = -1)
        _CurrentTypSkladnikow = Rodzaj
        GrupyFillList()
        SkladnikiFillList()
        If SkladnikID <> -1 Then Me.CurrentID = SkladnikID
    End Sub
    ''' <summary>
    ''' Works like ShowSkladniki but keeps the current type, reloading groups and components before
    ''' restoring the selection when an ID other than -1 is given.
    ''' </summary>
    Private Sub RefreshList(Optional ByVal ID As Long = -1)
        GrupyFillList()
        SkladnikiFillList()
        If ID <> -1 Then
            With New Lanlerix.Controls.Managers.ExtendedList(Me.lstSkladniki)
                .CurrentID = CStr(ID)
                .Dispose()
            End With
        End If


    End Sub
    Private Sub GrupyFillList()
        Dim Logika As Lanlerix.Kadry.Logic.Place
        With New Lanlerix.Controls.Managers.ExtendedList(Me.cmbGrupy)
            Logika = New Lanlerix.Kadry.Logic.Place
            .FillFromDT(Logika.SkladnikiGrupyGetList(CurrentTypSkladnikow))
            .Dispose()
        End With
    End Sub

    Private Sub SkladnikiFillList()
        With New Lanlerix.Controls.Managers.ExtendedList(cmbGrupy)
            Dim GrupaID As Long = CLng(.CurrentID)
            Call SkladnikiFillList(GrupaID)
            .Dispose()
        End With
    End Sub
    Private _Event As Boolean = False
    ''' <summary>
    ''' _Event is cleared while FillFromDT repopulates the list, so selection changes caused by the
    ''' fill do not each raise SelectedChanged. Afterwards a single event reports the resulting
    ''' CurrentID.
    ''' </summary>
    Private Sub SkladnikiFillList(ByVal GrupaID As Long)
        _Event = False
        Dim Logika As Lanlerix.Kadry.Logic.Place
        With New Lanlerix.Controls.Managers.ExtendedList(Me.lstSkladniki)
            Logika = New Lanlerix.Kadry.Logic.Place
            .FillFromDT(Logika.SkladnikiFromGroup(GrupaID, CurrentTypSkladnikow))
            .Dispose()
        End With
        _Event = True
        RaiseEvent SelectedChanged(CurrentID)
    End Sub

    ''' <summary>
    ''' Only a group choice committed by the user reloads the list; programmatic changes to the
    ''' combo do not reach this handler.
    ''' </summary>
    Private Sub cmbGrupy_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGrupy.SelectionChangeCommitted
        SkladnikiFillList()
    End Sub

    Private Sub lstSkladniki_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkladniki.DoubleClick
        RaiseEvent SklDblClick(Me, Me.CurrentID)
    End Sub

    Private Sub lstSkladniki_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkladniki.SelectedValueChanged
        ' The tooltip shows the second column of the selected row, read through DataRowView. It is
        ' updated even while _Event suppresses the event.
        If Not (Me.lstSkladniki.SelectedItem Is Nothing) Then Me.ToolTip1.SetToolTip(Me.lstSkladniki, CStr(CType(Me.lstSkladniki.SelectedItem, System.Data.DataRowView).Item(1)))
        If Not (_Event) Then Exit Sub
        RaiseEvent SelectedChanged(Me.CurrentID)
    End Sub


End Class
End Namespace
