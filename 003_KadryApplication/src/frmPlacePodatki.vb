''' <summary>
''' Form for viewing, adding, editing and deleting tax refund and tax surcharge amounts through
''' Lanlerix.Kadry.Logic.Place, either for one employee over a year or for a group in a month. The
''' filter panel index set up at load (0 or 1) is passed as the scope to the logic calls and also
''' decides which ID SpecialPracID takes from fMain's employee picker. Execute("show"/"refresh")
''' reads fMain's date, refills DsGridList in list mode and rewrites lblKryteria. CommandClick
''' applies a change and then calls Execute("refresh") so the grid and label match it.
''' </summary>
Public Class frmPlacePodatki
    Inherits KadryApplication.Controls.BaseFormSplit

    Private ReadOnly Property SpecialPracID() As Long
        Get
            ' Index 0 gives the selected employee's ID and 1 the selected group's ID; any other
            ' index falls through to 0.
            Select Case XPanelFiltr.CurrentIndex
                Case 0
                    Return fMain.PracownicyWybor1.CurrentID
                Case 1
                    Return fMain.PracownicyWybor1.CurrentGroupID
            End Select
            Return 0
        End Get
    End Property


    Private _Data As Date

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case Is = "show", "refresh"
                ' The date is cached in _Data so the grid query and the label below use the same
                ' value.
                _Data = fMain.DateTimePicker1.Value

                ' Only the List view mode refills the grid; in any other mode just the label is
                ' updated.
                Select Case ViewMode
                    Case enViewMode.List
                        Dim s As New Lanlerix.Kadry.Logic.Place
                        Dim pracID As Long = SpecialPracID

                        DsGridList.Fill(s.ZwrotyDoplatyPodatkuDataForGrid(XPanelFiltr.CurrentIndex, pracID, _Data))
                End Select

                Select Case XPanelFiltr.CurrentIndex
                    Case 0
                        ' The employee label shows the year and, in brackets, the month number; a
                        ' March date gives the year followed by "(nowa: 3)".
                        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text & ", " & _Data.Year & " (nowa: " & _Data.Month & ")"
                    Case 1
                        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CmbDzialy.Text.Trim & ", " & _Data.Month & "-" & _Data.Year
                End Select


        End Select

    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Add
                Dim zw, dop As Decimal
                zw = 0 : dop = 0
                Lanlerix.Common.Utility.MyInputBox("Wprowadź kwotę zwrotu podatku dla: " & lblKryteria.Text, zw, "0", "Wprowadź wartość")
                ' The surcharge is asked for only while the refund is still 0, so one Add sends at
                ' most one non-zero amount.
                If zw = 0 Then
                    Lanlerix.Common.Utility.MyInputBox("Wprowadź kwotę dopłaty podatku dla: " & lblKryteria.Text, dop, "0", "Wprowadź wartość")
                End If
                Dim s As New Lanlerix.Kadry.Logic.Place
                ' Takes fMain's current date rather than the cached _Data.
                s.ZwrotyDoplatyPodatkuAdd(XPanelFiltr.CurrentIndex, SpecialPracID, fMain.DateTimePicker1.Value, dop, zw)
                Me.Execute("refresh")
            Case Lanlerix.Controls.Stale.CommandType.Edit
                If DsGridList.SelectedItem Is Nothing = False Then
                    ' Columns 1 and 2 hold the stored amounts and serve as the prompt defaults;
                    ' column 0 names the entry in the prompt text.
                    Dim dopS As Decimal = CDec(DsGridList.SelectedItem.Column(1))
                    Dim zwS As Decimal = CDec(DsGridList.SelectedItem.Column(2))

                    Lanlerix.Common.Utility.MyInputBox("Wprowadź nową zwrotu podatku dla: " & DsGridList.SelectedItem.Column(0), dopS, CStr(dopS), "Wprowadź wartość")
                    Lanlerix.Common.Utility.MyInputBox("Wprowadź nową dopłaty podatku dla: " & DsGridList.SelectedItem.Column(0), zwS, CStr(zwS), "Wprowadź wartość")


                    ' Columns 3 and 4 are read as year and month, pinned to day 1; for example,
                    ' 2024 and 5 give the first of May.
                    Dim data As Date = DateSerial(CInt(DsGridList.SelectedItem.Column(3)), CInt(DsGridList.SelectedItem.Column(4)), 1)
                    Dim s As New Lanlerix.Kadry.Logic.Place
                    s.ZwrotyDoplatyPodatkuChange(CLng(DsGridList.SelectedItem.Key), data, zwS, dopS)

                    Me.Execute("refresh")
                End If
            Case Lanlerix.Controls.Stale.CommandType.Delete
                If DsGridList.SelectedItem Is Nothing = False Then
                    If MsgBox("Usunąć wpis dla: " & DsGridList.SelectedItem.Column(0), MsgBoxStyle.YesNo, "Usunąć") = MsgBoxResult.Yes Then
                        Dim data As Date = DateSerial(CInt(DsGridList.SelectedItem.Column(3)), CInt(DsGridList.SelectedItem.Column(4)), 1)
                        Dim s As New Lanlerix.Kadry.Logic.Place
                        ' The first argument is always 0 here, whichever filter view is active.
                        s.ZwrotyDoplatyPodatkuDelete(0, CLng(DsGridList.SelectedItem.Key), data)
                        Me.Execute("refresh")
                    End If
                End If
        End Select
        ' Cancel is set for every command, including ones this form does not handle.
        Cancel = True
    End Sub

    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        Dim c As Boolean
        ' A double-click goes through the same path as the Edit command, and the cancel flag it
        ' returns is ignored.
        Me.CommandClick(Lanlerix.Controls.Stale.CommandType.Edit, "", c)
    End Sub

    Public Overloads Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Select Case Operation
                ' Add, Delete and Edit are the only commands enabled for this form.
                Case Lanlerix.Controls.Stale.Allow.Add, Lanlerix.Controls.Stale.Allow.Delete, Lanlerix.Controls.Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim s As New Lanlerix.Kadry.Logic.Place
        ' The logic class sets up the grid columns before the filter views are added.
        s.ZwrotyDoplatyPodatkuInitGrid(Me.DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Pracownik w roku"
            .Commands.Add("Pracownik w roku", "0", 0, True, True)
            .Commands.Add("Grupa w miesiącu", "1", 0, True, True)
        End With
        ' The mode panel is fixed at index 1 and disabled, so the user cannot switch modes.
        XPanelTryb.CurrentIndex = 1
        XPanelTryb.Enabled = False
    End Sub
End Class
