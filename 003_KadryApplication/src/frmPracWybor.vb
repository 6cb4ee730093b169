' Lets the user pick employees from a checked list, narrowed by group, professional type and a
' filter list, and exposes the checked IDs as a comma-separated string. Load fills the three
' selector lists, and a selection change in any of them calls ShowPrac, which rebuilds the
' employee list from the Kadry logic for the date in fMain.DateTimePicker1. The _NoRefresh flag
' keeps that rebuild from running until the selectors are filled. OK and Cancel set DialogResult
' and only hide the form, so the caller can still read SelectedID afterwards.
Imports Lanlerix.Controls.Managers

Public Class frmPracWybor

    ''' <summary>
    ''' Joins the id column of each checked row with commas and drops the trailing comma. For
    ''' example, checked ids 5 and 9 give "5,9", and nothing checked gives an empty string.
    ''' </summary>
    Public ReadOnly Property SelectedID() As String
        Get
            Dim i As Integer
            Dim k As String = ""

            For i = 0 To lstPrac.CheckedItems.Count - 1
                k = k & (CType(lstPrac.CheckedItems(i), DataRowView)("id") & ",")
            Next

            If k.Length > 0 Then k = k.Substring(0, k.Length - 1)

            Return k
        End Get
    End Property

    ''' <summary>
    ''' True while the selectors are being filled, so the SelectedIndexChanged events raised by
    ''' setting SelectedIndex in LoadDzialy and LoadTypZawodowy don't rebuild the employee list
    ''' early.
    ''' </summary>
    Dim _NoRefresh As Boolean = False

    Private Sub frmPracWybor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _NoRefresh = True

        LoadDzialy()
        LoadTypZawodowy()

        _NoRefresh = False

        ' Runs after the flag is cleared, so setting its SelectedIndex to 0 triggers the first
        ' ShowPrac with the other selectors already filled.
        LoadFiltr()
    End Sub

    Private Sub LoadDzialy()
        Dim k As New Lanlerix.Kadry.Logic.Kadry
        Dim dt As DataTable

        lstGrupa.BeginUpdate()

        Dim ex As New Lanlerix.Controls.Managers.ExtendedList(lstGrupa)

        dt = k.GrupyPracownikowTreeList(True)

        ex.FillFromDT(dt)

        ex.Dispose()
        lstGrupa.EndUpdate()
        lstGrupa.SelectedIndex = 0
    End Sub

    Private Sub LoadTypZawodowy()
        Dim k As New Lanlerix.Kadry.Logic.Kadry
        Dim dt As DataTable

        lstTypZawodowy.BeginUpdate()

        Dim ex As New Lanlerix.Controls.Managers.ExtendedList(lstTypZawodowy)

        dt = k.TypyZawodoweTreeList()

        ex.FillFromDT(dt)

        ex.Dispose()
        lstTypZawodowy.EndUpdate()
        lstTypZawodowy.SelectedIndex = 0
    End Sub

    Private Sub LoadFiltr()
        With lstFiltr.Items
            .Add("Brak filtru")
            .Add("Nieobliczone płace")
            .Add("Brak wprowadzonej obecności")
            .Add("Brak na liście płac")
            .Add("Aktywne umowy zlecenia i inne cywilne")
        End With
        lstFiltr.SelectedIndex = 0
    End Sub

    Private Sub ShowPrac()
        If _NoRefresh Then Exit Sub

        Dim ex As New Lanlerix.Controls.Managers.ExtendedList(lstGrupa)

        ' CurrentID is used only when exactly one group is selected; otherwise the comma list
        ' built below is sent.
        Dim id As Long = ex.CurrentID
        Dim i As Integer
        Dim uid As Integer = 0
        Dim ids As String = ""
        Dim fir As Long

        For i = 0 To lstGrupa.SelectedItems.Count - 1
            ids &= CType(lstGrupa.SelectedItems(i), DataRowView)("id") & ","
            uid += 1
        Next

        ' The trailing comma is stripped only when several groups are selected, since a single
        ' group goes through id instead; with none selected, ids stays empty.
        If uid > 1 And ids.Length > 0 Then
            ids = ids.Substring(0, ids.Length - 1)
        End If

        fir = lstFiltr.SelectedIndex
        ' The filter list's index is passed on as the filter code, except the last entry (index
        ' 4), which is sent as 100.
        If fir = 4 Then fir = 100

        Dim k As New Lanlerix.Kadry.Logic.Kadry

        lstPrac.BeginUpdate()
        ex = New ExtendedList(lstPrac)

        Dim ss As String
        Dim s As String = ""
        For i = 0 To lstTypZawodowy.SelectedItems.Count - 1
            ss = CType(lstTypZawodowy.SelectedItems(i), DataRowView)("name").ToString.Trim
            ' The "Brak filtru" entry is skipped whatever its case. Other names are wrapped in
            ' single quotes with inner quotes doubled, e.g. O'Neil becomes 'O''Neil', and joined
            ' by commas.
            If Not ss.ToUpper = "BRAK FILTRU" Then
                s += "'" & ss.Replace("'", "''") & "',"
            End If
        Next
        If s.Length > 0 Then s = s.Substring(0, s.Length - 1)

        ' Only the single-group call gets the typzawodowy= prefix; the multi-group call passes the
        ' bare quoted list.
        If uid = 1 Then
            If Not s = "" Then s = "typzawodowy=" & s
            ex.FillFromDT(k.PracownicyIDFromGroupFIltr(id, fir, fMain.DateTimePicker1.Value.Date, 0, s))
        Else
            ex.FillFromDT(k.PracownicyIDFromGroupFIltr(ids, fir, fMain.DateTimePicker1.Value.Date, 0, s))
        End If

        ex.Dispose()
        lstPrac.EndUpdate()
    End Sub

    Private Sub lstGrupa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGrupa.SelectedIndexChanged
        ShowPrac()
    End Sub

    Private Sub lstTypZawodowy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTypZawodowy.SelectedIndexChanged
        ShowPrac()
    End Sub

    Private Sub lstFiltr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFiltr.SelectedIndexChanged
        ShowPrac()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim i As Integer
        ' Checks every employee currently listed; Button1 below unchecks them all.
        For i = 0 To lstPrac.Items.Count - 1
            lstPrac.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        For i = 0 To lstPrac.Items.Count - 1
            lstPrac.SetItemChecked(i, False)
        Next
    End Sub
End Class
