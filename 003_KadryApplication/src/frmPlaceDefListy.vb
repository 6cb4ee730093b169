' Edits templates for payroll lists and pay cards. Each template has a name, an orientation, a row
' count, a column count and, for each column, a title plus an ordered set of typed components.
' Choosing a template in lstListy runs ShowList, which decodes each stored "valN" string into the
' parallel arrays _kolumny and _kolumnyNazwy. Choosing a column copies its slot into lstSkladniki,
' and each add or remove command writes that list back through KolumnaReload. OK encodes the
' columns again with KolumnsCode and passes them to Place for insert or update, and the first
' StartKol columns are guarded against edits.
Imports Lanlerix.Config
Imports System.IO.File
Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls.Stale
Imports Lanlerix.Controls.Managers

Public Class frmPlaceDefListy
    Inherits Controls.BaseFormFiltr


    'KONFIGURACJA

    'Obiekty
    Private PL As New Place
    ''' <summary>
    ''' Set by CommandClick and then passed to ChangeEditMode at the end of every command. It is not
    ''' read anywhere else.
    ''' </summary>
    Private EditMode As Boolean = False
    ''' <summary>
    ''' Tells the OK command whether to insert a new template (Add) or update the selected one
    ''' (Edit). In View mode OK saves nothing.
    ''' </summary>
    Private CurrentCommandMode As CommandMode = CommandMode.View
    ''' <summary>
    ''' Created at the end of the Load handler and wraps lstListy. It supplies the CurrentID,
    ''' CurrentIndex and CurrentText of the selected template.
    ''' </summary>
    Private ListyPlacMngr As ExtendedList

    'Zawartość list
    Private StaleKol() As String = {"LP", "Nazwisko", "Imie", "Za okres", "Wymiar etatu"}
    ''' <summary>
    ''' Columns 1 to 5 are fixed. ListInit gives each of them one "S" item, and every edit command
    ''' refuses to change them.
    ''' </summary>
    Private Const StartKol As Integer = 5
    ''' <summary>
    ''' Also the top of the dsColumn choices (10 to 83), so any column count a user can pick fits
    ''' the arrays.
    ''' </summary>
    Private Const MaxKol As Integer = 83
    ''' <summary>
    ''' Index is the 1-based column number minus one and matches _kolumnyNazwy. Each slot is a
    ''' 1-based VB Collection of listboxItm.
    ''' </summary>
    Private _kolumny(MaxKol - 1) As Collection
    Private _kolumnyNazwy(MaxKol - 1) As String

    'Formaty
    Private Const Sep1 As String = "#"
    ''' <summary>
    ''' Encoded column format is the title, then Sep1 before each Type Sep2 ID pair. For example,
    ''' title "Brutto" with items I 12 and T 3 encodes as "Brutto#I|12#T|3".
    ''' </summary>
    Private Const Sep2 As String = "|"
    ''' <summary>
    ''' Shared by the save and open dialogs as both the default extension and the filter.
    ''' </summary>
    Private Const Extension As String = "LPD"

#Region "FORMULARZ STANDARDOWY"

    ''' <summary>
    ''' Both "show" and "refresh" reload the template list and select its first row. Any other
    ''' procedure name is ignored.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                LIstLoad()
        End Select
    End Sub 'Execute

    ''' <summary>
    ''' Only the parameter is used here; it shadows the EditMode field. On leaving edit mode the combos
    ''' are forced back to DropDownList, which their EditMode setter keeps for the next edit while it
    ''' shows them as Simple (a DropDownList in view mode is painted over blank).
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        lstListy.Enabled = Not EditMode
        lstSkladniki.Enabled = EditMode

        If Not EditMode AndAlso dsColumn.EditMode Then
            dsOrientacja.DropDownStyle = ComboBoxStyle.DropDownList
            dsWierszy.DropDownStyle = ComboBoxStyle.DropDownList
            dsColumn.DropDownStyle = ComboBoxStyle.DropDownList
        End If

        dsColumn.EditMode = EditMode
        dsNazwa.EditMode = EditMode
        dsOrientacja.EditMode = EditMode
        dsWierszy.EditMode = EditMode

        txtNazwaKolumny.Enabled = EditMode

        XPanelCommand1.Visible = EditMode
        XPanelCommand2.Visible = Not EditMode
    End Sub 'ChangeEditMode


    ''' <summary>
    ''' The base class may set Cancel first, in which case nothing here runs. Every branch that is
    ''' not left early ends with ChangeEditMode, so the panels and controls follow the new EditMode.
    ''' </summary>
    Public Overrides Sub CommandClick(ByVal Command As CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        If Cancel Then Exit Sub

        Select Case Command
            Case CommandType.Add 'Dodawanie
                ClearFIelds()
                dsNazwa.Text = "Bez nazwy 1"
                dsOrientacja.SelectedIndex = 1
                dsWierszy.SelectedIndex = 3
                ' Defaults a new template to the fourth row choice (4 rows) and to index 30 of the
                ' column combo, whose items start at 10, giving 40 columns.
                dsColumn.SelectedIndex = 30

                ' ClearFIelds has already rebuilt the arrays, so the new template starts with only
                ' the five fixed columns filled.
                FillKolumns()

                EditMode = True
                CurrentCommandMode = CommandMode.Add

            Case CommandType.Cancel
                ' Re-reading the stored definition throws away the unsaved changes held in the
                ' arrays. With no positive current ID nothing is reloaded, and the edited fields
                ' stay on screen.
                If ListyPlacMngr.CurrentID > 0 Then ShowList(ListyPlacMngr.CurrentID)

                EditMode = False
                CurrentCommandMode = CommandMode.View

            Case CommandType.Show
                ClearFIelds()
                If ListyPlacMngr.CurrentID > 0 Then ShowList(ListyPlacMngr.CurrentID)

                EditMode = False
                CurrentCommandMode = CommandMode.View

            Case CommandType.Edit 'Aktualizacja
                ' Edit tests CurrentIndex rather than CurrentID. A cancelled Edit leaves EditMode
                ' as it was, but ChangeEditMode is still called below.
                If ListyPlacMngr.CurrentIndex < 0 Then
                    MsgBox("Brak elementu do edycji", MsgBoxStyle.Information)
                    Cancel = True
                    Exit Select
                End If

                EditMode = True
                CurrentCommandMode = CommandMode.Edit

            Case CommandType.Delete 'Usuwanie
                ' Deletion needs a positive ID and an explicit Yes. Any other answer leaves the
                ' template untouched.
                If ListyPlacMngr.CurrentID <= 0 Then Exit Select
                If MsgBox("Usunąc wzór listy ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Potwierdzenie") <> MsgBoxResult.Yes Then Exit Select

                PL.ListyPlacDefDel(ListyPlacMngr.CurrentID)

                ClearFIelds()
                ' After a delete the list is reloaded and its first row is selected.
                LIstLoad()

            Case CommandType.OK 'Zapamiętywanie
                Select Case CurrentCommandMode
                    Case CommandMode.Add 'dodanie
                        ListaSave(False)
                    Case CommandMode.Edit 'edycja
                        ListaSave(True)
                End Select

                EditMode = False
                CurrentCommandMode = CommandMode.View

        End Select

        ChangeEditMode(EditMode)
    End Sub 'CommandClick


    ''' <summary>
    ''' Refills lstListy from PL.ListyPlacDef. A ShowID of 0 selects the first row, and any other
    ''' value selects that ID. The change of selection then fires lstListy_SelectedIndexChanged,
    ''' which calls ShowList.
    ''' </summary>
    Private Sub ListLoad(Optional ByVal ShowID As Long = 0)
        ListyPlacMngr.FillFromDT(PL.ListyPlacDef)
        If ShowID = 0 Then
            ListyPlacMngr.CurrentIndex = 0
        Else
            ListyPlacMngr.CurrentID = ShowID
        End If
    End Sub 'ListLoad


    ''' <summary>
    ''' Reads the row fields nazwa, orient, rows, cols and val1..valN. Column k (0-based) is decoded
    ''' from "val" &amp; (k + 1), so val1 feeds the fixed "LP" column. A missing row just clears the
    ''' form.
    ''' </summary>
    Private Sub ShowList(ByVal ID As Long)
        Dim DT As DataRow
        Dim ColType As String
        Dim RowsCount As Integer
        Dim Cols As Integer

        DT = PL.ListyPlacDef(ID)
        If DT Is Nothing Then
            ClearFIelds()
            Exit Sub
        End If

        dsNazwa.Text = DT("nazwa")
        ' The stored orientation is the combo index that ListaSave wrote, not the id column of
        ' OrientacjaDT.
        dsOrientacja.SelectedIndex = DT("orient")
        dsWierszy.Text = DT("rows")
        Cols = DT("cols")
        dsColumn.Text = Cols


        ' Resets every slot first, so columns past Cols stay empty even if an earlier template
        ' used them. The loop then overwrites the fixed columns with their stored encodings.
        ListInit()
        For RowsCount = 0 To Cols - 1
            ColType = DT("val" & RowsCount + 1)

            KolumnsDecode(ColType, RowsCount)
        Next

        ' Rebuilds the column list from the count just put into dsColumn and selects column 1,
        ' which shows its items.
        FillKolumns()
    End Sub 'ShowList


    ''' <summary>
    ''' Only the first CurrentColumnsCount columns are encoded. Components kept in slots beyond that
    ''' count are dropped when the template is saved.
    ''' </summary>
    Private Sub ListaSave(ByVal Update As Boolean)
        Dim NewID As Long
        Dim CVals As New Collection
        Dim ColsCount As Integer

        For ColsCount = 0 To CurrentColumnsCount - 1
            CVals.Add(KolumnsCode(ColsCount))
        Next

        If Update = False Then
            ' A new template gets the largest existing ID plus one.
            NewID = PL.ListyPlacDefMaxID + 1

            PL.ListyPlacSave(NewID, dsNazwa.Text, dsOrientacja.SelectedIndex, dsColumn.Text, dsWierszy.Text, CVals)
        Else
            NewID = ListyPlacMngr.CurrentID

            PL.ListyPlacUpdate(NewID, dsNazwa.Text, dsOrientacja.SelectedIndex, dsColumn.Text, dsWierszy.Text, CVals)
        End If

        ' Reloads the list and reselects the saved template, which redisplays it from the stored
        ' data.
        ListLoad(NewID)
    End Sub


    ''' <summary>
    ''' ListInit runs after ClearTable and rebuilds every slot, so the fixed columns are back in
    ''' place once this returns.
    ''' </summary>
    Private Sub ClearFIelds()
        ClearTable()
        dsNazwa.Text = ""
        lstKolumny.Items.Clear()
        lstSkladniki.Items.Clear()

        ListInit()
    End Sub 'ClearFIelds


    Private Sub ClearTable()
        'czyści tablicę oraz nazwy zaimportowanych kolumn
        Dim i As Integer

        For i = 0 To _kolumny.Length - 1
            _kolumny(i) = Nothing
        Next

        For i = 0 To _kolumnyNazwy.Length - 1
            _kolumnyNazwy(i) = ""
        Next
    End Sub 'ClearTable

#End Region

#Region "FORMULARZ NIESTANDARDOWY"

    ''' <summary>
    ''' Sets up the form in view mode and creates the command buttons. The combos are filled before
    ''' ListyPlacMngr exists, and ListInit runs early so the arrays are never Nothing when handlers
    ''' read them.
    ''' </summary>
    Private Sub frmPlaceDefListy_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim Colnr As Integer

        ChangeEditMode(False)

        lblKryteria.Text = "Wzory list płac/kart wynagrodzeń"

        With XPanelCommand1
            .Commands.Add("Dodaj składnik", "skl.add", 0, True, True)      'Dodaj składnik
            .Commands.Add("Dodaj 'traktuj jako'", "tj.add", 0, True, True)  'Dodaj 'traktuj jako'

            .Commands.Add("Dodaj 'konto kosztów'", "kk.add", 0, True, True)
            .Commands.Add("Dodaj 'składnik UZ'", "uz.add", 0, True, True)
            .Commands.Add("Dodaj 'składnik urlopu'", "obec.add", 0, True, True)

            .Commands.Add()
            .Commands.Add("Usuń element", "itm.del", 0, True, True)
            .Commands.Add("Usuń kolumnę", "all.del", 0, True, True)
        End With

        With XPanelCommand2
            .Commands.Add("Export listy/karty", "export", 0, True, True)  'Eksport listy/karty
            .Commands.Add("Import listy/karty", "import", 0, True, True)  'Import listy/karty
        End With

        XPanelFiltr.Visible = False
        XPanelTryb.Visible = False

        'wypełnienie tablic
        ListInit()

        'Konfiguracja kontrolek wyboru
        'Wiersze
        For Colnr = 1 To 6
            ' The row count can be 1 to 6.
            dsWierszy.Items.Add(Colnr)
        Next

        'Kolumny
        For Colnr = 10 To MaxKol
            ' The column count can be 10 to MaxKol, so every template has the five fixed columns
            ' plus at least five editable ones.
            dsColumn.Items.Add(Colnr)
        Next

        dsOrientacja.SetData(OrientacjaDT, False)

        'Lista list
        ListyPlacMngr = New ExtendedList(lstListy)
    End Sub 'frmPlaceDefListy_Load


    ''' <summary>
    ''' Builds the two orientation rows, id 1 and id 2, for the orientation combo.
    ''' </summary>
    Private Function OrientacjaDT() As DataTable
        Dim DT As New DataTable
        Dim NewRow As DataRow


        DT.Columns.Add("id", GetType(Long))
        DT.Columns.Add("name", GetType(String))

        NewRow = DT.NewRow
        NewRow(0) = 1
        NewRow(1) = "Pionowa"
        DT.Rows.Add(NewRow)

        NewRow = DT.NewRow
        NewRow(0) = 2
        NewRow(1) = "Pozioma"
        DT.Rows.Add(NewRow)

        Return DT
    End Function


    ''' <summary>
    ''' Puts one "S" item into each fixed column, using its 1-based position as the ID and its name
    ''' from StaleKol. For example, column 2 holds (2, "Nazwisko", "S"), which GetSkladnikName maps
    ''' back through StaleKol(1). All other slots become empty Collections with blank titles.
    ''' </summary>
    Private Sub ListInit()
        Dim Tmp As Collection
        Dim ColIndex As Integer

        'definicja pierwszych kolumn
        For ColIndex = 0 To StartKol - 1
            'nazwa kolumny
            _kolumnyNazwy(ColIndex) = StaleKol(ColIndex)

            'kolumna
            Tmp = New Collection
            Tmp.Add(New listboxItm(ColIndex + 1, _kolumnyNazwy(ColIndex), "S"))
            _kolumny(ColIndex) = Tmp
        Next

        For ColIndex = StartKol To MaxKol - 1
            _kolumny(ColIndex) = New Collection
            _kolumnyNazwy(ColIndex) = ""
        Next
    End Sub 'ListInit

#End Region

#Region "OBSLUGA CZASOWA"

    ''' <summary>
    ''' Routes the edit-panel buttons. Each add handler appends to lstSkladniki and then stores the
    ''' result into the current column.
    ''' </summary>
    Private Sub XPanelCommand1_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand1.CommandClick
        Select Case ExecuteName
            Case "skl.add" 'składniki
                SklAdd()

            Case "tj.add" 'traktuj jako
                TJadd()

            Case "kk.add" 'konto kosztów
                KkAdd()

            Case "uz.add" 'składnik umowy zlecenia
                UzAdd()

            Case "obec.add" 'składnik urlopu
                ObecAdd()

            Case "itm.del" 'usuwanie elementu
                ItmDel()

            Case "all.del" 'usuwanie kolumny
                AllDel()

        End Select
    End Sub 'XPanelCommand1_CommandClick


    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick
        ' In the Micro edition both import and export are blocked with a message.
        If KadryTyp = enKadryTyp.Micro Then ShowAlloweMsg(False) : Exit Sub

        Select Case ExecuteName
            Case "import"
                Import()

            Case "export"
                Export()

        End Select
    End Sub 'XPanelCommand2_CommandClick


    ''' <summary>
    ''' Double-clicking a component removes it, with the same fixed-column guard as the delete
    ''' button.
    ''' </summary>
    Private Sub lstSkladniki_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstSkladniki.DoubleClick
        ItmDel()
    End Sub 'lstSkladniki_DoubleClick


    ''' <summary>
    ''' Both events rebuild the column list and return the selection to column 1.
    ''' </summary>
    Private Sub dsColumn_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dsColumn.SelectedValueChanged, dsColumn.SelectedIndexChanged
        FillKolumns()
    End Sub 'dsColumn_SelectedIndexChanged


    Private Sub lstKolumny_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstKolumny.SelectedIndexChanged
        PokazKolumne()
    End Sub 'lstKolumny_SelectedIndexChanged


    ''' <summary>
    ''' CurrentColumn is 0 when no column is selected, so that case is refused along with the fixed
    ''' columns. Only editable columns can be renamed.
    ''' </summary>
    Private Sub txtNazwaKolumny_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNazwaKolumny.Validating
        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        'zapamiętanie nazwy kolumny
        _kolumnyNazwy(CurrentColumn - 1) = txtNazwaKolumny.Text

    End Sub


    Private Sub lstListy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstListy.SelectedIndexChanged
        ShowList(ListyPlacMngr.CurrentID)
    End Sub 'lstListy_SelectedIndexChanged


    ''' <summary>
    ''' Builds the title with any Sep1 removed so that decoding cannot split it, then adds each item
    ''' in Collection order. A column with no title and no items gives "#", which becomes "". A
    ''' fixed column encodes as, for example, "LP#S|1".
    ''' </summary>
    Private Function KolumnsCode(ByVal Index As Integer) As String
        'tworzy ciag danych z tablicy
        Dim Str As String
        Dim CollCount As Integer
        Dim Coll As Collection

        Str = _kolumnyNazwy(Index).Replace(Sep1, "") & Sep1
        Coll = _kolumny(Index)
        For CollCount = 1 To Coll.Count
            Str &= CType(Coll(CollCount), listboxItm).Type & Sep2 & CType(Coll(CollCount), listboxItm).ID
            If CollCount < Coll.Count Then Str &= Sep1
        Next

        If Str = Sep1 Then Str = ""
        Return Str
    End Function 'KolumnsCode


    ''' <summary>
    ''' Reverses KolumnsCode into slot Index. Segment 0 is the title, and each later non-empty
    ''' segment is a Type|ID pair. Display names are looked up again through GetSkladnikName, so
    ''' they show the current names from the data sources rather than anything stored.
    ''' </summary>
    Private Sub KolumnsDecode(ByVal Str As String, ByVal Index As Integer)
        'dekodowanie ciągu do tablic

        Dim SkladnikiStr() As String
        Dim Skladniki() As String
        Dim WbColl As Collection
        Dim SkCount As Integer

        'Przygotowanie 
        If Str = "" Or Str = Sep1 Then
            _kolumnyNazwy(Index) = ""
            _kolumny(Index) = New Collection
            Exit Sub
        End If

        'Przydzielanie składników
        SkladnikiStr = Str.Split(Sep1)
        _kolumnyNazwy(Index) = SkladnikiStr(0)

        WbColl = New Collection
        For SkCount = 1 To SkladnikiStr.Length - 1
            If SkladnikiStr(SkCount) = "" Then Continue For

            'przydzielanie
            Skladniki = SkladnikiStr(SkCount).Split(Sep2)
            ' Skladniki(0) is the type code and Skladniki(1) is the ID.
            WbColl.Add(New listboxItm(Skladniki(1), GetSkladnikName(Skladniki(1), Skladniki(0)), Skladniki(0)))
        Next

        _kolumny(Index) = WbColl
    End Sub 'KolumnsDecode


    ''' <summary>
    ''' Maps a type code and ID to a display name. "S" indexes StaleKol by its 1-based position, "K"
    ''' uses the ID itself as the name, and unknown types give an empty name.
    ''' </summary>
    Private Function GetSkladnikName(ByVal ID As String, ByVal Typ As String) As String
        Dim Obec As CzasPracy
        Select Case Typ
            Case "S"
                Return StaleKol(ID - 1) 'nazwa kolumny
            Case "I" 'składniki
                Return PL.SkladnikName(ID)
            Case "T" 'traktuj jako
                Return PL.TraktyjJakoGetName(ID)
            Case "K" 'konto kosztów
                Return ID
            Case "Z" 'składniki umów zleceń
                Return PL.UZSkladnikiGetName(ID)
            Case "O"
                Obec = New CzasPracy
                Return Obec.ObecSkladnikiGetName(ID)
            Case Else
                Return ""
        End Select
    End Function 'GetSkladnikName

    ''' <summary>
    ''' Appends a leave component (type "O") picked from a simple list dialog. Duplicates are not
    ''' checked, and KolumnaReload runs even when the dialog is cancelled, storing the list
    ''' unchanged.
    ''' </summary>
    Private Sub ObecAdd()
        Dim PLC As Place
        Dim FL As frmListSimple
        Dim UmowyZlecenia As CzasPracy

        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        PLC = New Place

        FL = New frmListSimple
        UmowyZlecenia = New CzasPracy
        FL.SetData(UmowyZlecenia.ObecSkladnikiGetDT, "Skladniki urlopu")
        FL.ShowDialog()
        If FL.DialogResult = Windows.Forms.DialogResult.OK Then
            lstSkladniki.Items.Add(New listboxItm(FL.SelectedValue, FL.SelectedName, "O"))
        End If
        FL.Close()

        KolumnaReload()
    End Sub 'ObecAdd

    ''' <summary>
    ''' Same flow as ObecAdd for cost-account components, using type "K", whose ID also serves as
    ''' the name when the template is decoded.
    ''' </summary>
    Private Sub KkAdd()
        Dim PLC As Place
        Dim FL As frmListSimple

        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        PLC = New Place

        FL = New frmListSimple
        FL.SetData(PLC.SkladnikiListKonta, "Składniki płacowe 'konto kosztów'")
        FL.ShowDialog()
        If FL.DialogResult = Windows.Forms.DialogResult.OK Then
            lstSkladniki.Items.Add(New listboxItm(FL.SelectedValue, FL.SelectedName, "K"))
        End If
        FL.Close()

        KolumnaReload()
    End Sub 'KkAdd

    ''' <summary>
    ''' Same flow for components of civil contracts, type "Z".
    ''' </summary>
    Private Sub UzAdd()
        Dim PLC As Place
        Dim FL As frmListSimple

        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        PLC = New Place

        FL = New frmListSimple
        FL.SetData(PLC.UmowyZleceniaSkladnikiDT, "Składniki płacowe z umów zleceń")
        FL.ShowDialog()
        If FL.DialogResult = Windows.Forms.DialogResult.OK Then
            lstSkladniki.Items.Add(New listboxItm(FL.SelectedValue, FL.SelectedName, "Z"))
        End If
        FL.Close()

        KolumnaReload()
    End Sub 'UzAdd

    ''' <summary>
    ''' Same flow for "traktuj jako" components, type "T".
    ''' </summary>
    Private Sub TJadd()
        Dim PLC As Place
        Dim FL As frmListSimple

        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        PLC = New Place

        FL = New frmListSimple
        FL.SetData(PLC.TraktujJakoDT, "Składniki płacowe 'traktuj jako'")
        FL.ShowDialog()
        If FL.DialogResult = Windows.Forms.DialogResult.OK Then
            lstSkladniki.Items.Add(New listboxItm(FL.SelectedValue, FL.SelectedName, "T"))
        End If
        FL.Close()

        KolumnaReload()
    End Sub 'TJadd

    ''' <summary>
    ''' Uses frmSkladnikiList instead of frmListSimple to pick a regular payroll component, type
    ''' "I".
    ''' </summary>
    Private Sub SklAdd()
        Dim SklForm As frmSkladnikiList

        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        'tworzenie formularza wyboru składników
        SklForm = New frmSkladnikiList
        SklForm.ShowDialog()
        If SklForm.DialogResult = Windows.Forms.DialogResult.OK Then
            lstSkladniki.Items.Add(New listboxItm(SklForm.SelectedValue, SklForm.SelectedName, "I"))
        End If
        SklForm.Close()

        KolumnaReload()
    End Sub 'SklAdd


    ''' <summary>
    ''' Removes only the selected component, and does nothing when none is selected.
    ''' </summary>
    Private Sub ItmDel()
        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        If lstSkladniki.SelectedItem Is Nothing Then Exit Sub
        lstSkladniki.Items.Remove(lstSkladniki.SelectedItem)
        KolumnaReload()
    End Sub 'ItmDel

    ''' <summary>
    ''' Empties the current column but keeps its title, since KolumnaReload copies the title from
    ''' the text box.
    ''' </summary>
    Private Sub AllDel()
        If CurrentColumn <= StartKol Then MsgZabronione() : Exit Sub

        lstSkladniki.Items.Clear()
        KolumnaReload()
    End Sub 'AllDel

    ''' <summary>
    ''' Lists "Kol.1" up to "Kol.N". Setting SelectedIndex to 0 fires
    ''' lstKolumny_SelectedIndexChanged, which loads column 1 into the editor.
    ''' </summary>
    Private Sub FillKolumns()
        Dim ColCount As Integer

        lstKolumny.Items.Clear()
        For ColCount = 1 To CurrentColumnsCount
            lstKolumny.Items.Add("Kol." & ColCount)
        Next

        lstKolumny.SelectedIndex = 0
    End Sub 'FillKolumns


    ''' <summary>
    ''' Replaces the current slot with a new Collection holding lstSkladniki's items in display
    ''' order, together with the title from the text box. It needs a selected column, because
    ''' CurrentColumn must be at least 1.
    ''' </summary>
    Public Sub KolumnaReload()
        Dim Coll As New Collection
        Dim ItmCount As Integer

        For ItmCount = 0 To lstSkladniki.Items.Count - 1
            Coll.Add(lstSkladniki.Items(ItmCount))
        Next

        _kolumny(CurrentColumn - 1) = Coll
        _kolumnyNazwy(CurrentColumn - 1) = txtNazwaKolumny.Text
    End Sub 'KolumnaReload

    ''' <summary>
    ''' Loads the selected slot into lstSkladniki and the title box. It is the reverse of
    ''' KolumnaReload.
    ''' </summary>
    Private Sub PokazKolumne()
        Dim CurrentColl As Collection
        Dim ItmCount As Integer

        lstSkladniki.Items.Clear()
        CurrentColl = _kolumny(CurrentColumn - 1)
        For ItmCount = 1 To CurrentColl.Count
            lstSkladniki.Items.Add(CurrentColl(ItmCount))
        Next

        txtNazwaKolumny.Text = _kolumnyNazwy(CurrentColumn - 1)
    End Sub 'PokazKolumne

    Private Sub MsgZabronione()
        MsgBox("Nie można zmieniać pierwszych 5 kolumn", MsgBoxStyle.Information, "Niedozwolone")
    End Sub 'MsgZabronione


    ''' <summary>
    ''' Converts the combo text to Integer implicitly, so it relies on that text being numeric.
    ''' </summary>
    Private ReadOnly Property CurrentColumnsCount() As Integer
        Get
            Return dsColumn.Text
        End Get
    End Property 'CurrentColumnsCount

    ''' <summary>
    ''' Returns a 1-based column number, which is 0 when nothing is selected in lstKolumny.
    ''' </summary>
    Private ReadOnly Property CurrentColumn() As Integer
        Get
            Return lstKolumny.SelectedIndex + 1
        End Get
    End Property 'CurrentColumn

#End Region

#Region "IMPORT/EKSPORT"
    ''' <summary>
    ''' Needs a selected template, and only beeps otherwise. The suggested file name is the
    ''' template's list text, and Place writes the definition for the current ID.
    ''' </summary>
    Private Sub Export()
        'Eksport do pliku danych o definicji listy

        'ustalenie ścieżki
        'pobranie nazwy pliku
        Dim ID As Long
        Dim SciezkaPath As String

        If lstListy.SelectedIndex < 0 Then
            Beep()
            Exit Sub
        End If

        With SaveFileDialog1
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki definicji list|*." & Extension
            .FilterIndex = 0
            .Title = "Podaj nazwę i lokalizację pliku"
            .FileName = ListyPlacMngr.CurrentText
            SciezkaPath = ""
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then SciezkaPath = .FileName
        End With

        If SciezkaPath = "" Then Exit Sub 'wyjście przy kliknięciu CANCEL

        'wykonanie eksportu
        ID = ListyPlacMngr.CurrentID
        PL.ListaPlacDefSave(ID, SciezkaPath)

    End Sub 'Export

    ''' <summary>
    ''' Place reads the chosen file and creates the template. The list is then reloaded with its
    ''' first row selected, not the imported template.
    ''' </summary>
    Private Sub Import()
        'Wybór pliku, założenie nowego wzoru listy oraz wyświetlenie go na liście dostępnych
        Dim SciezkaPath As String

        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki definicji list|*." & Extension
            .FilterIndex = 0
            .Title = "Podaj nazwę i lokalizację pliku"
            SciezkaPath = ""
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then SciezkaPath = .FileName
        End With

        If SciezkaPath = "" Then Exit Sub 'wyjście przy kliknięciu CANCEL

        'Załadowanie listy z pliku
        PL.ListaPlacDefLoad(SciezkaPath)
        LIstLoad()

    End Sub 'Import


    'Pomocnicza do przechowywania skłądników list w kolumnach
    Private Class listboxItm
        ''' <summary>
        ''' Holds the ID as Long, so IDs of type "K" must also be numeric to survive decoding.
        ''' </summary>
        Public ID As Long
        Public Name As String
        Public Type As String

        Public Sub New(ByVal ID As Long, ByVal Name As String, ByVal Type As String)
            MyBase.New()
            Me.ID = ID
            Me.Name = Name
            Me.Type = Type
        End Sub

        ''' <summary>
        ''' Used by lstSkladniki to show a type prefix, a tab and the name. An unknown type shows
        ''' only the tab and the name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim Str As String = ""
            Select Case Type
                Case "T" 'traktuj jako
                    Str = "TJ:"
                Case "I" 'składniki
                    Str = "Skl:"
                Case "S" 'kolumny stałe
                    Str = "Spec: "
                Case "K" 'konto kosztów
                    Str = "KK:"
                Case "Z" 'umowy zleceń
                    Str = "UZ:"
                Case "O" 'obecności
                    Str = "OBEC:"

            End Select

            Str &= vbTab & Name
            Return Str
        End Function

        ''' <summary>
        ''' Gives "Type:ID", for example "I:12". This differs from the Type|ID pairs that
        ''' KolumnsCode writes.
        ''' </summary>
        Public Function GetCode() As String
            Return Type & ":" & ID
        End Function
    End Class


#End Region

 
End Class
