' Exports a SODiR document for one month and either one employee or a group chosen in the main
' window. Execute takes the month and year from the main window's date picker, and Load adds the
' single export command and sets the default selections. Clicking that command runs a permission
' check and then GenerateSODiR. GenerateSODiR passes the type code, the group flag, the ID, the
' year and the month to the logic layer, then shows the export folder.
Imports Lanlerix.Controls
Imports Lanlerix.Controls.Stale
Imports Lanlerix.Kadry.Wydruki

Public Class frmSODIR
    Inherits Controls.BaseForm

#Region " Właściwości "
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False

        End Get
    End Property
    Private ReadOnly Property _ROk() As Integer
        Get
            Return dsROk.Value
        End Get
    End Property
    Private ReadOnly Property _Mies() As Integer
        Get
            Return dsMiesiac.Value
        End Get
    End Property

#End Region

#Region " Metody "
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)


        ' Only the month and year of this date are used; for example, any day in March of a year
        ' gives month 3 and that year.
        Dim Data As Date = fMain.DateTimePicker1.Value.Date

        dsMiesiac.Value = Data.Month
        dsROk.Value = Data.Year
        lblKryteria.Text = "Export do SODiR"

    End Sub
    Private Sub frmNFZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblKryteria.Width = 500
        With XPanelCommand2.Commands
            .Add("Exportuj plik", "1", 0, True, True)
        End With
        ' Index 0 of dsTyp maps to "INFDP" in GenerateSODiR, and index 1 of cmbOsobyWybor selects
        ' a single employee rather than a group.
        dsTyp.SelectedIndex = 0
        cmbOsobyWybor.SelectedIndex = 1
    End Sub


#End Region

    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick
        ' If the check fails, nothing is generated and no message is shown.
        If OperationAllowed(Me.FormName, False) = False Then
            Exit Sub
        Else
            GenerateSODiR()


        End If

    End Sub

    Private Sub GenerateSODiR()
        Me.Cursor = Cursors.WaitCursor

        ' Index 0 means a group, so _PracID then holds a group ID; any other index takes the
        ' current employee's ID.
        Dim WybranaGrupa As Boolean = IIf(cmbOsobyWybor.SelectedIndex = 0, True, False)
        Dim _PracID As Integer

        If WybranaGrupa Then
            _PracID = fMain.PracownicyWybor1.CurrentGroupID
        Else
            _PracID = fMain.PracownicyWybor1.CurrentID
        End If

        Dim sod As New Lanlerix.Kadry.Logic.SODiR


        ' Only indexes 0 and 1 create a document, but the completion message below is shown in
        ' every case.
        Select Case dsTyp.SelectedIndex
            Case 0
                sod.CreateSODIR("INFDP", WybranaGrupa, _PracID, _ROk, _Mies)
            Case 1
                sod.CreateSODIR("INFUP", WybranaGrupa, _PracID, _ROk, _Mies)
        End Select
        Me.Cursor = Cursors.Default

        Dim com As New Lanlerix.Kadry.Logic.Common

        ' The reported location comes from Common.GetExportPath, not from anything CreateSODIR
        ' returns.
        Dim lokalizacja As String = "Dokument zapisany w lokalizacji: " & com.GetExportPath()

        MsgBox("Generowanie dokumentu zakończone" & vbNewLine & lokalizacja, MsgBoxStyle.Information, "SODiR")

    End Sub
End Class
