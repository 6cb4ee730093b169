' Extends the filter form with a list box of records whose selection drives the detail view.
' FillList turns each DataTable row into an Item and then selects the first or last entry. That
' selection raises SelectedValueChanged, which sets the manager's "@id" parameter and shows that
' record. ListaCurrentID maps between the selection and record IDs, so a refresh can keep the same
' record selected. Edit mode disables the list and filter panel, and Edit or Delete on an empty
' list is refused.
Option Strict Off
Option Explicit On 

Namespace Controls
Public Class BaseFormSplit
    Inherits BaseFormFiltr

    ''' <summary>
    ''' The key is selected after the refresh, so it is looked up in the list as it stands once
    ''' refreshed.
    ''' </summary>
    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        Me.ViewMode = enViewMode.Detail
        Call Me.Execute("refresh")
        Me.ListaCurrentID = CType(Item.Key, Long)
    End Sub
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        If EditMode Then
            ListBox1.Enabled = False
            XPanelFiltr.Enabled = False
        Else
            ListBox1.Enabled = True
            XPanelFiltr.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Remembers the current ID, refreshes, and reselects it, falling back to the first item if it
    ''' is gone. False is passed to the base so ListMustRefresh is not set again.
    ''' </summary>
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If State Then
            Dim CurrID As Long = Me.CurrentID
            Call Me.Execute("refresh")
            Me.ListaCurrentID = CurrID
        End If
        MyBase.Manager_ParentRefresh(False)
    End Sub
    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        ' Only Edit and Delete are checked; other commands pass through even on an empty list.
        If ((Command = Lanlerix.Controls.Stale.CommandType.Edit) Or (Command = Lanlerix.Controls.Stale.CommandType.Delete)) And (Me.ListBox1.Items.Count = 0) Then
            MsgBox("Brak elementu którego dotyczyć ma ta operacja !", MsgBoxStyle.Information)
            Cancel = True
        Else
            MyBase.CommandClick(Command, OptionalParameter, Cancel)
        End If
    End Sub
    Private Sub Splitter1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter1.LocationChanged
        ' The list height follows the splitter with a 1-pixel gap.
        Me.ListBox1.Height = Me.Splitter1.Top - Me.ListBox1.Top - 1
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Try
            ' The list stops 10 pixels left of the filter panel, and the label matches its width.
            Me.ListBox1.Width = Me.XPanelFiltr.Left - Me.ListBox1.Left - 10
            Me.lblListaGlowna.Width = Me.ListBox1.Width
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Before joining, the value in column DictColumn is replaced by the second column of the
    ''' matching dictionary row, looked up on its first column. An empty table shows the detail for
    ''' ID 0 instead.
    ''' </summary>
    Protected Sub FillList(ByVal Dt As DataTable, ByVal Dictionary As DataTable, ByVal DictColumn As Integer, Optional ByVal MarkLast As Boolean = False)
        Me.ListBox1.Items.Clear()
        For Each Row As DataRow In Dt.Rows
            Dim TmpItem As Item = New Item(Row, Dictionary, DictColumn)
            Me.ListBox1.Items.Add(TmpItem)
        Next
        If Me.ListBox1.Items.Count > 0 Then
            If Not MarkLast Then Me.ListBox1.SelectedItem = Me.ListBox1.Items(0) Else Me.ListBox1.SelectedItem = Me.ListBox1.Items(Me.ListBox1.Items.Count - 1)
        Else
            Me.ShowDetail(0)
        End If
    End Sub
    Protected Sub FillList(ByVal Dt As DataTable, Optional ByVal MarkLast As Boolean = False)
        Me.ListBox1.Items.Clear()
        For Each Row As DataRow In Dt.Rows
            Dim TmpItem As Item = New Item(Row)
            Me.ListBox1.Items.Add(TmpItem)
        Next
        If Me.ListBox1.Items.Count > 0 Then
            If Not MarkLast Then Me.ListBox1.SelectedItem = Me.ListBox1.Items(0) Else Me.ListBox1.SelectedItem = Me.ListBox1.Items(Me.ListBox1.Items.Count - 1)
        Else
            Me.ShowDetail(0)
        End If
    End Sub
    ''' <summary>
    ''' Fills another list box without selecting anything or showing a detail.
    ''' </summary>
    Protected Sub FillList(ByVal Dt As DataTable, ByVal Control As ListBox)
        Control.Items.Clear()
        For Each Row As DataRow In Dt.Rows
            Dim TmpItem As Item = New Item(Row)
            Control.Items.Add(TmpItem)
        Next
    End Sub
    Private Sub ListBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedValueChanged
        ShowDetail(Me.ListaCurrentID)
    End Sub

    Protected Overridable Sub ShowDetail(ByVal ID As Long)
        With Me.Manager
            .ParameterCollection.Item("@id").Value = ID
            .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", Nothing)
        End With

    End Sub

    ''' <summary>
    ''' ToString returns Name, so the list box displays the joined text.
    ''' </summary>
    Protected Class Item
        ''' <summary>
        ''' The first column becomes ID and the others are joined with spaces, e.g. (5, "abc", 12)
        ''' gives ID 5 and Name "abc 12".
        ''' </summary>
        Public Sub New(ByVal row As DataRow)
            Dim RowContent As Object() = row.ItemArray
            Me.ID = CInt(RowContent(0))
            For i As Integer = 1 To RowContent.Length - 1
                Me.Name &= RowContent(i) & " "
            Next
            Me.Name = Me.Name.Trim
        End Sub
        Public Sub New(ByVal row As DataRow, ByVal Dictionary As DataTable, ByVal DictColumn As Integer)
            Dim RowContent As Object() = row.ItemArray
            Me.ID = CInt(RowContent(0))
            ' The primary key is set on each call so Rows.Find can search the first column; an
            ' unmatched value is kept as it is.
            Dim dkey As DataColumn() = {Dictionary.Columns(0)}
            Dictionary.PrimaryKey = dkey
            Dim r As DataRow = Dictionary.Rows.Find(RowContent(DictColumn))
            If Not r Is Nothing Then
                RowContent(DictColumn) = r.Item(1).ToString
            End If

            For i As Integer = 1 To RowContent.Length - 1
                Me.Name &= RowContent(i) & " "
            Next
            Me.Name = Me.Name.Trim

        End Sub
        Public Overrides Function ToString() As String
            Return Me.Name
        End Function
        Public ID As Integer
        Public Name As String
    End Class

    ''' <summary>
    ''' Returns 0 for an index out of range or an entry that is not an Item.
    ''' </summary>
    Protected ReadOnly Property ListaID(ByVal ItemIndex As Integer) As Long
        Get
            Try
                Dim TmpItem As Item = CType(ListBox1.Items.Item(ItemIndex), Item)
                Return TmpItem.ID
            Catch
                Return 0
            End Try
        End Get
    End Property
    ''' <summary>
    ''' The getter gives 0 when nothing is selected. The setter selects the first item with that ID,
    ''' or else the first item; an empty list clears the selection and shows ID 0.
    ''' </summary>
    Protected Property ListaCurrentID() As Long
        Get
            Try
                Return CType(ListBox1.SelectedItem, Item).ID
            Catch
                Return 0
            End Try
        End Get
        Set(ByVal Value As Long)
            For i As Integer = 0 To Me.ListBox1.Items.Count - 1
                Dim tmpitem As Item = CType(Me.ListBox1.Items.Item(i), Item)
                If tmpitem.ID = Value Then
                    Me.ListBox1.SelectedIndex = i
                    Exit Property
                End If
            Next

            If Me.ListBox1.Items.Count > 0 Then
                Me.ListBox1.SelectedIndex = 0
            Else
                Me.ListBox1.SelectedIndex = -1
                Me.ShowDetail(0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Selects and returns the index of the first matching item. It returns -1 and leaves the
    ''' selection unchanged when there is no match.
    ''' </summary>
    Protected Function SetIndexForID(ByVal ID As Long, ByVal Control As ListBox) As Integer
        For i As Integer = 0 To Control.Items.Count - 1
            Dim tmpitem As Item = CType(Control.Items(i), Item)
            If tmpitem.ID = ID Then Control.SelectedIndex = i : Return i
        Next
        Return -1
    End Function

    Private Sub BaseFormSplit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
