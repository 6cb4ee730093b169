' Builds salary, contract, advance and tax transfers for one month from payroll documents, either
' printed on forms or written to a bank import file in one of several text layouts. The transfer
' type in cmbTyp decides which documents DocumentsShow lists and which periods are checked. The
' output kind in cmbRodzaj decides which Start, Fill and End methods GenerujPrzelew(sPrzelew)
' calls. A run starts in GenerujPrzelew(enPrzelew): it resets RecordInfo and ElectronicVar,
' deletes the target file, fills one Place.sPrzelew per document or detail row and hands each one
' to the per-record overload. FilePrzelew and the First and Last flags are shared by every format
' method: Start opens the file while First is set, Fill appends one line, and End closes the file
' once Last is set, with a final close after the loops for a file still open. Print settings and
' the two form symbols are read from KadrySettings.xml on load and written back on close.
Imports System.ComponentModel
Imports System.IO
Imports Lanlerix.Kadry.Logic
Imports System.Text
Imports System.Drawing.Printing

Public Class frmPrzelewy
    Inherits Controls.BaseForm
    ''' <summary>
    ''' Year and month of fMain's date picker, read again on each Execute; they select documents and
    ''' periods and feed the tax period fields.
    ''' </summary>
    Private _Year, _MOnth As Integer
    ''' <summary>
    ''' Bank resolved by BankShow from the chosen debit account and shown in lblBank.
    ''' </summary>
    Private Bank As CalritixCommon.structBank
    ''' <summary>
    ''' Wraps lstOkresy, the checked list of periods; Execute refills it through this wrapper.
    ''' </summary>
    Private mngr As Lanlerix.Controls.Managers.ExtendedList
    ''' <summary>
    ''' Current transfer type, set only by ChangeTyp; GenerujPrzelew and BPHFill branch on it rather
    ''' than on cmbTyp.
    ''' </summary>
    Private Typ As Place.enPrzelewyTyp
    ''' <summary>
    ''' Output kind from cmbRodzaj; enRodzaj.Wydruk prints, and every other value writes a file.
    ''' </summary>
    Private Rodzaj As enRodzaj
    ''' <summary>
    ''' Flags that drive the Start/Fill/End order within one run; GenerujPrzelew(enPrzelew) resets
    ''' them before any record is written.
    ''' </summary>
    Private RecordInfo As sRecordInfo
    ''' <summary>
    ''' Writer for the export file, kept open across the records of one run; Nothing means no file
    ''' is open, which the final check in GenerujPrzelew relies on.
    ''' </summary>
    Private FilePrzelew As IO.TextWriter
    ''' <summary>
    ''' File error flag and running totals; RecordCount and RecordSUM feed the PKOBPEnd trailer.
    ''' </summary>
    Private ElectronicVar As sElectronicVar
    ''' <summary>
    ''' Form symbols for the two tax types that take one; ChangeTyp puts them back into
    ''' txtSymbolFormularza, and txtSymbolFormularza_Validated updates them.
    ''' </summary>
    Private SymbolPIT4 As String = ""
    Private SymbolPIT8 As String = ""

    ''' <summary>
    ''' First makes the format's Start run for a record; Last makes its End run after that record is
    ''' written.
    ''' </summary>
    Private Structure sRecordInfo
        Public First As Boolean
        Public Last As Boolean
        Public Count As Long
        Public Sum As Decimal
        Public Sub Clear()
            ' A cleared set starts with First raised, so the next record opens the file.
            First = True
            Last = False
            Count = 0
            Sum = 0
        End Sub
    End Structure
    ''' <summary>
    ''' Per-run state for electronic files; KwotaObciazenia is the debit amount that PKOBPStart
    ''' writes in its header.
    ''' </summary>
    Private Structure sElectronicVar
        Public FileError As Boolean
        Public RecordCount As Integer
        Public RecordSUM As Decimal
        Public KwotaObciazenia As Decimal

        ''' <summary>
        ''' Clear leaves KwotaObciazenia as it was; only the PrzelewyPojedyncze branch of
        ''' GenerujPrzelew assigns it.
        ''' </summary>
        Public Sub Clear()
            FileError = False
            RecordCount = 0
            RecordSUM = 0
        End Sub
    End Structure
    ''' <summary>
    ''' The three commands added in frmPrzelewy_Load carry PrzelewZbiorowy, PrzelewyPojedyncze and
    ''' Zbiorowka, and GenerujPrzelew(enPrzelew) runs one branch per value.
    ''' </summary>
    Private Enum enPrzelew
        PrzelewZbiorowy = 0
        PrzelewyPojedyncze = 1
        Zbiorowka = 2
        ZbiorowkadoWszystkichBankow = 3
    End Enum
    ''' <summary>
    ''' ChangeRodzaj receives cmbRodzaj.SelectedIndex as this enum, so these values must stay in the
    ''' order of that combo's items.
    ''' </summary>
    Private Enum enRodzaj
        Wydruk = 0
        Elixir = 1
        PkoBP = 2
        BankBPH = 3
        ElixirBS = 4
        ElixirMilenium = 5
        WBK = 6
        KB = 7
        CityHandlowy = 8
        MultiBank = 9
    End Enum
    ''' <summary>
    ''' Returns False for every operation.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Refreshes the month, the period list, the period label and the document list from fMain's
    ''' date picker.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)

        _Year = fMain.DateTimePicker1.Value.Year
        _MOnth = fMain.DateTimePicker1.Value.Month

        With New Place
            mngr.FillFromDT(.OkresyList(_MOnth, _Year))
        End With

        ' Reapplies the current type's default period checks when none are checked.
        If lstOkresy.CheckedItems.Count = 0 Then
            ChangeTyp(cmbTyp.SelectedIndex)
        End If
        ' Assigning a Date to Text formats it with the current culture; GenerujPrzelew parses it
        ' back with CDate.
        txtDataPrzelwu.Text = fMain.DateTimePicker1.Value.Date
        Select Case cmbTyp.SelectedIndex
            Case 0 'Przelew na konta osobiste
                With lblOkres
                    .Text = _Year & "-" & _MOnth & ", " & fMain.lstOkresy.Text
                End With
            Case Else
                With lblOkres
                    .Text = _Year & "-" & _MOnth
                End With
        End Select
        DocumentsShow()
    End Sub

    ''' <summary>
    ''' Order matters here: mngr must exist before cmbTyp.SelectedIndex is set, because that
    ''' assignment raises SelectedIndexChanged, which runs ChangeTyp and Execute and fills the
    ''' period list through mngr.
    ''' </summary>
    Private Sub frmPrzelewy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        Dim Firma As Firma
        Dim row As DataRow

        lblKryteria.Text = "Generowanie przelewów"
        Me._Year = fMain.DateTimePicker1.Value.Year
        Me._MOnth = fMain.DateTimePicker1.Value.Month
        mngr = New Lanlerix.Controls.Managers.ExtendedList(lstOkresy)
        cmbStronaKodowa.SelectedIndex = 0

        Firma = New Firma(False)
        ' Only the company accounts of type PrzeliewyPrac are offered as debit accounts; selecting
        ' the first one runs BankShow through SelectedIndexChanged.
        dt = Firma.RachunkiBankowe(Lanlerix.Kadry.Logic.Firma.enRachunkiTyp.PrzeliewyPrac)
        For Each row In dt.Rows
            cmbKonta.Items.Add(row.Item("nr_konta"))
        Next
        If cmbKonta.Items.Count > 0 Then cmbKonta.SelectedIndex = 0


        With XPanelCommand1
            .Commands.Add("Przelew zbiorowy", enPrzelew.PrzelewZbiorowy, 0, True, True)
            .Commands.Add("Przelewy pojedyńcze", enPrzelew.PrzelewyPojedyncze, 0, True, True)
            .Commands.Add("Zbiorówka", enPrzelew.Zbiorowka, 0, True, True)
        End With
        cmbTyp.SelectedIndex = 0
        cmbRodzaj.SelectedIndex = 0
        With New Lanlerix.Kadry.Logic.Common
            ' Export files go to this folder joined with the name in txtPlik; FileOpen, FileCLose
            ' and FileClear all build the path the same way.
            lblPath.Text = .GetExportPath
        End With
        ' Restores the print layout, the offsets, the blank count, the name style and the form
        ' symbols saved by SaveSettings.
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Fills lstDokumenty for the current cmbTyp. Salary and contract lists use the checked periods
    ''' through OkresyID, advances ignore periods, and the tax types use their own queries by year
    ''' and month. Each item's name carries an amount in parentheses that KwotaZListyDokumentow
    ''' parses. Its id is a bank id or a tax-office id, depending on the type.
    ''' </summary>
    Private Sub DocumentsShow()
        Dim dt As DataTable
        Dim msg As String = ""
        Dim EL As Lanlerix.Controls.Managers.ExtendedList
        dt = Nothing
        With New Place
            Select Case CType(cmbTyp.SelectedIndex, Place.enPrzelewyTyp)
                Case Place.enPrzelewyTyp.ZaWyplaty
                    dt = .PrzelewyGetList(_Year, _MOnth, cmbTyp.SelectedIndex, OkresyID)
                Case Place.enPrzelewyTyp.ZaUmowyZlecenia
                    dt = .PrzelewyGetList(_Year, _MOnth, cmbTyp.SelectedIndex, OkresyID)
                Case Place.enPrzelewyTyp.ZaZaliczki
                    dt = .PrzelewyGetList(_Year, _MOnth, cmbTyp.SelectedIndex, "")
                Case Place.enPrzelewyTyp.ZaDeklaracje
                    dt = .PrzelewyGetListDeklaracjaPIT4(_Year, _MOnth)
                Case Place.enPrzelewyTyp.ZaUmowyZleceniaPodatek
                    dt = .PrzelewyGetListUmowyZleceniaPodatek(_Year, _MOnth, False)
                Case Place.enPrzelewyTyp.ZaUmowyZleceniaPodatekZryczaltowany
                    dt = .PrzelewyGetListUmowyZleceniaPodatek(_Year, _MOnth, True)
            End Select

            ' A fresh wrapper is made for each fill and disposed right after it.
            EL = New Lanlerix.Controls.Managers.ExtendedList(lstDokumenty)
            EL.FillFromDT(dt)
            EL.Dispose()
        End With
    End Sub

    ''' <summary>
    ''' An empty or Nothing name is replaced by a placeholder text, because VB's = treats the two
    ''' alike; the label is therefore never blank.
    ''' </summary>
    Private Sub BankShow(ByVal Numer As String)
        With New CalritixCommon
            Me.Bank = .BankFromRachunek(Numer)
            If Me.Bank.Nazwa = "" Then Me.Bank.Nazwa = "Nierozpoznany numer banku"
            Me.lblBank.Text = Me.Bank.Nazwa
        End With
    End Sub

    ''' <summary>
    ''' True while ChangeTyp's own refresh is running.
    ''' </summary>
    Private InChangeTyp As Boolean
    ''' <summary>
    ''' Switches the form to one transfer type. It refreshes the periods and re-enables all three
    ''' commands. Then, per type, it sets the title, opens or locks the period list and the form
    ''' symbol box, disables the per-person and summary commands for the tax types, and applies
    ''' default period checks. The list is reloaded last.
    ''' </summary>
    Private Sub ChangeTyp(ByVal Typ As Place.enPrzelewyTyp)
        ' Execute("refresh") below calls back here while no period is checked; the guard ends that loop.
        If InChangeTyp Then Exit Sub
        Me.Typ = Typ
        ' The refresh reloads the period list, which drops its checks, so it runs before they are set.
        InChangeTyp = True
        Execute("refresh")
        InChangeTyp = False

        ' All commands are enabled first, so switching away from a tax type undoes the disabling
        ' done below.
        With XPanelCommand1
            .Commands(0).Enabled = True
            .Commands(1).Enabled = True
            .Commands(2).Enabled = True
        End With
        Select Case Typ
            Case Place.enPrzelewyTyp.ZaWyplaty
                txtTytulem.Text = "Lista płac " & Me._MOnth & "/" & Me._Year

                lstDokumenty.Visible = True
                txtSymbolFormularza.Enabled = False
                lstOkresy.Enabled = True
                ' Checks only the first period of payroll type and unchecks the rest.
                CheckOkresy(True, False)

            Case Place.enPrzelewyTyp.ZaDeklaracje
                txtTytulem.Text = "Podatek dochodowy za pracowników"

                lstDokumenty.Visible = True
                XPanelCommand1.Commands(1).Enabled = False
                XPanelCommand1.Commands(2).Enabled = False
                txtSymbolFormularza.Enabled = True
                ' Shows the symbol last kept for this type; edits are written back when the box is
                ' validated.
                txtSymbolFormularza.Text = SymbolPIT4
                lstOkresy.Enabled = False

            Case Place.enPrzelewyTyp.ZaUmowyZlecenia
                txtTytulem.Text = "Umowa zlecenie w " & Me._MOnth & "/" & Me._Year

                lstDokumenty.Visible = True
                txtSymbolFormularza.Enabled = False
                lstOkresy.Enabled = True
                ' Checks only the first period of contract type and unchecks the rest.
                CheckOkresy(False, True)

            Case Place.enPrzelewyTyp.ZaUmowyZleceniaPodatek
                txtTytulem.Text = "Podatek z umów zleceń w " & Me._MOnth & "/" & Me._Year
                lstDokumenty.Visible = True

                XPanelCommand1.Commands(1).Enabled = False
                XPanelCommand1.Commands(2).Enabled = False
                ' GenerujPrzelew sends an empty form symbol for this type, so the box stays
                ' disabled.
                txtSymbolFormularza.Enabled = False
                lstOkresy.Enabled = False

            Case Place.enPrzelewyTyp.ZaUmowyZleceniaPodatekZryczaltowany
                txtTytulem.Text = "Podatek zryczałtowany od umów zleceń"
                lstDokumenty.Visible = True

                XPanelCommand1.Commands(1).Enabled = False
                XPanelCommand1.Commands(2).Enabled = False
                txtSymbolFormularza.Enabled = True
                txtSymbolFormularza.Text = SymbolPIT8
                lstOkresy.Enabled = False

            Case Place.enPrzelewyTyp.ZaZaliczki
                txtTytulem.Text = "Zaliczki na wypłatę w " & Me._MOnth & "/" & Me._Year
                lstDokumenty.Visible = True

                txtSymbolFormularza.Enabled = False
                ' Advances are listed without periods, matching the empty period filter that
                ' DocumentsShow passes.
                lstOkresy.Enabled = False
        End Select
        ' Documents are reloaded after the checks are set, so the list matches the new filter.
        DocumentsShow()
        XPanelCommand1.Invalidate()
    End Sub

    ''' <summary>
    ''' Checks the first period whose type matches a requested kind and unchecks all the others.
    ''' Example with Place=True and periods typed [contract, payroll, payroll]: index 0 stays
    ''' unchecked, index 1 is checked, and index 2 is unchecked because flag is already set. The
    ''' parameter Place hides the class of that name, so the class is spelled out in full here.
    ''' </summary>
    Private Sub CheckOkresy(ByVal Place As Boolean, ByVal UmowyZlecenia As Boolean)
        Dim p As Lanlerix.Kadry.Logic.Place
        Dim okr As Lanlerix.Kadry.Logic.Place.structOkres
        Dim i As Integer = 0
        Dim Itm As DataRowView
        Dim flag As Boolean = False

        p = New Lanlerix.Kadry.Logic.Place
        For i = 0 To lstOkresy.Items.Count - 1
            If flag = False Then
                Itm = lstOkresy.Items(i)

                ' Each item's type is looked up by its id, one lookup per item until a match is
                ' found.
                okr = p.OkresGetStruct(Itm.Item("id"))
                If (Place And okr.Typ = Lanlerix.Kadry.Logic.Place.enOkresTyp.Place) Then flag = True
                If (UmowyZlecenia And okr.Typ = Lanlerix.Kadry.Logic.Place.enOkresTyp.UmowyZlecenia) Then flag = True
                lstOkresy.SetItemChecked(i, flag)
            Else
                lstOkresy.SetItemChecked(i, False)
            End If
        Next
        lstOkresy.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the print frame for Wydruk and the file frame for every electronic kind.
    ''' </summary>
    Private Sub ChangeRodzaj(ByVal ROdzaj As enRodzaj)
        Me.Rodzaj = ROdzaj
        Select Case ROdzaj
            Case enRodzaj.Wydruk
                fraWydruk.Visible = True
                frmElektroniczny.Visible = False
            Case Else
                fraWydruk.Visible = False
                frmElektroniczny.Visible = True
        End Select

        If Me.Rodzaj = enRodzaj.WBK Then
            ' The WBK kind selects the second code page item; the user can still change it
            ' afterwards.
            cmbStronaKodowa.SelectedIndex = 1
        End If
    End Sub

    Private Sub cmbKonta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKonta.SelectedIndexChanged
        BankShow(cmbKonta.Text)
    End Sub

    Private Sub cmbTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTyp.SelectedIndexChanged
        ChangeTyp(cmbTyp.SelectedIndex)
    End Sub

    Private Sub cmbRodzaj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRodzaj.SelectedIndexChanged
        ChangeRodzaj(cmbRodzaj.SelectedIndex)
    End Sub

    Private Sub cmbWydrukROdzaj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWydrukROdzaj.SelectedIndexChanged
        With cmbWydrukROdzaj
            ' The X and Y offsets are shown only for print layout index 1; GenerujPrzelew passes
            ' them to printing either way.
            Dim x As Boolean = IIf(cmbWydrukROdzaj.SelectedIndex = 1, True, False)
            txtX.Visible = x
            txtY.Visible = x
        End With
    End Sub

    Private Sub XPanelCommand1_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand1.CommandClick
        ' Nothing is generated unless OperationAllowed permits this form.
        If OperationAllowed(Me.FormName, False) = False Then Exit Sub

        ' The command's name is converted to enPrzelew, which selects that overload of
        ' GenerujPrzelew.
        Me.GenerujPrzelew(ExecuteName)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Keeps a symbol per tax type, so each type remembers its own value across switches and,
    ''' through SaveSettings, across sessions.
    ''' </summary>
    Private Sub txtSymbolFormularza_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSymbolFormularza.Validated
        Select Case Me.Typ
            Case Place.enPrzelewyTyp.ZaDeklaracje
                SymbolPIT4 = txtSymbolFormularza.Text
            Case Place.enPrzelewyTyp.ZaUmowyZleceniaPodatekZryczaltowany
                SymbolPIT8 = txtSymbolFormularza.Text
        End Select
    End Sub

    ''' <summary>
    ''' Runs one generation for the selected documents. It resets the run state, deletes any old
    ''' export file, validates the date and fills the sender part of prz once. Each branch then
    ''' fills recipient and amount and passes every record to GenerujPrzelew(sPrzelew). The same prz
    ''' is reused, so fields a branch does not set keep what the previous record left.
    ''' </summary>
    Private Sub GenerujPrzelew(ByVal TypPrzelewu As enPrzelew)
        Dim prz As Place.sPrzelew = New Place.sPrzelew
        Dim Firma As Firma
        Dim i, k As Integer
        Dim Rok As String
        Dim Miesiac As String
        Dim DokumentID As Long
        Dim BankID As Long
        Dim Place As Place
        Dim DokumentBankID As Long
        Dim dt As DataTable
        Dim Record As DataRow
        Dim j As Integer
        Dim ID As Long
        Dim hash As WydrukiHashTable

        Call prz.Clear()
        Call Me.RecordInfo.Clear()
        Call Me.ElectronicVar.Clear()

        ' The file is deleted for every output kind, printing included, so the first FileOpen
        ' creates a new file instead of appending.
        Me.FileClear()

        ' Only an empty list stops here; with documents listed but none selected, the loops do
        ' nothing and no file is made.
        If Me.lstDokumenty.Items.Count = 0 Then
            MsgBox("Nie znaleziono elementów spełniających kryteria", MsgBoxStyle.Information, "Brak danych")
            Exit Sub
        End If

        Try
            ' CDate parses with the current culture; a typed time part also sets the hour and
            ' minute that PKOBPStart writes.
            prz.Data = CDate(Me.txtDataPrzelwu.Text)
        Catch
            MsgBox("W polu 'Data przelewu' nie wprowadzono prawidłowej daty", MsgBoxStyle.Critical)
            Exit Sub
        End Try

        prz.Tytulem = Me.txtTytulem.Text

        Firma = New Firma(False)

        ' Index 0 sends the full company name, 1 the short name, and 2 both joined by a comma; any
        ' other index leaves the cleared value.
        Select Case cmbNazwaROdzaj.SelectedIndex
            Case 0
                prz.ZleceniodawcaNazwa = Firma.Nazwa
            Case 1
                prz.ZleceniodawcaNazwa = Firma.NazwaSkrocona
            Case 2
                prz.ZleceniodawcaNazwa = Firma.Nazwa & "," & Firma.NazwaSkrocona
        End Select

        Select Case Me.Typ
            Case Place.enPrzelewyTyp.ZaWyplaty, Place.enPrzelewyTyp.ZaUmowyZlecenia, Place.enPrzelewyTyp.ZaZaliczki
                prz.ZleceniodawcaAdres1 = Firma.AdresPart1
                prz.ZleceniodawcaAdres2 = Firma.AdresPart2
                prz.ZleceniodawcaNazwaCd = Firma.Adres
            Case Place.enPrzelewyTyp.ZaDeklaracje, Place.enPrzelewyTyp.ZaUmowyZleceniaPodatekZryczaltowany
                prz.ZleceniodawcaAdres1 = Firma.AdresPart1
                prz.ZleceniodawcaAdres2 = Firma.AdresPart2
                prz.ZleceniodawcaNazwaCd = Firma.Adres

                prz.Podatkowy_NIPfirmy = Firma.Nip
                ' Tax fields use a two-digit year and month: the last two digits of a four-digit
                ' year, and a month such as 7 padded to "07".
                prz.Podatkowy_Rok = _Year.ToString.Substring(2)
                Rok = _MOnth
                If Rok.Length = 1 Then Rok = "0" & Rok
                prz.Podatkowy_Miesiac = Rok
                prz.Podatkowy_SymbolFormularza = Me.txtSymbolFormularza.Text
            Case Place.enPrzelewyTyp.ZaUmowyZleceniaPodatek
                prz.ZleceniodawcaAdres1 = Firma.AdresPart1
                prz.ZleceniodawcaAdres2 = Firma.AdresPart2
                prz.ZleceniodawcaNazwaCd = Firma.Adres

                prz.Podatkowy_NIPfirmy = Firma.Nip
                prz.Podatkowy_Rok = _Year.ToString.Substring(2)
                Miesiac = _MOnth
                If Miesiac.Length = 1 Then Miesiac = "0" & Miesiac
                prz.Podatkowy_Miesiac = Miesiac
                ' This tax type carries no form symbol.
                prz.Podatkowy_SymbolFormularza = ""
        End Select
        prz.ZleceniodawcaRachunek = Me.cmbKonta.Text

        Select Case TypPrzelewu
            Case enPrzelew.PrzelewZbiorowy
                For i = 0 To lstDokumenty.SelectedItems.Count - 1
                    ' The amount comes from the list item's text, not from a query; items that
                    ' parse to 0 are skipped.
                    prz.Kwota = Me.KwotaZListyDokumentow(lstDokumenty.SelectedItems(i))
                    If prz.Kwota > 0 Then
                        DokumentID = Me.DokumentItmID(lstDokumenty.SelectedItems(i))
                        Select Case Me.Typ
                            Case Place.enPrzelewyTyp.ZaWyplaty, Place.enPrzelewyTyp.ZaUmowyZlecenia, Place.enPrzelewyTyp.ZaZaliczki
                                ' "Nie wybrany" (bank id 0) has no bank row and a Nothing name, which the files upper-case.
                                prz.OdbiorcaNazwa = Me.DokumentBank(DokumentID).Nazwa & ""
                                ' The recipient account field joins "__", the bank's Numer and a
                                ' fixed text.
                                prz.OdbiorcaRachunek = "__" & Me.DokumentBank(DokumentID).Numer & "wg. dyspozycji"
                                prz.OdbiorcaAdres1 = ""
                                prz.OdbiorcaAdres2 = ""
                                prz.OdbiorcaNazwaCd = ""
                            Case Place.enPrzelewyTyp.ZaDeklaracje, Place.enPrzelewyTyp.ZaUmowyZleceniaPodatek, Place.enPrzelewyTyp.ZaUmowyZleceniaPodatekZryczaltowany
                                ' For tax types the document id is a tax-office id, and the name,
                                ' address lines and account come from that office.
                                prz.OdbiorcaNazwa = Me.DokumentUS(DokumentID).Nazwa
                                prz.OdbiorcaAdres1 = Me.DokumentUS(DokumentID).AdresMiasto
                                prz.OdbiorcaAdres2 = Me.DokumentUS(DokumentID).AdresUlica
                                prz.OdbiorcaNazwaCd = Me.DokumentUS(DokumentID).AdresMiasto & " " & Me.DokumentUS(DokumentID).AdresUlica
                                prz.OdbiorcaRachunek = Me.DokumentUS(DokumentID).Konto
                        End Select
                        ' Last is raised only for the final selected document and only inside the
                        ' positive-amount branch; a file still open after the loops is ended below.
                        If i = lstDokumenty.SelectedItems.Count - 1 Then
                            Me.RecordInfo.Last = True
                        End If
                        Me.GenerujPrzelew(prz)
                    End If
                Next
            Case enPrzelew.PrzelewyPojedyncze
                ' ChangeTyp disables this command for the tax types, so only salary, contract and
                ' advance transfers are meant to come through here.
                Place = New Place
                For i = 0 To lstDokumenty.SelectedItems.Count - 1
                    ' The document total becomes the debit amount in the PKOBPStart header; only
                    ' the document of the first written record reaches that header.
                    Me.ElectronicVar.KwotaObciazenia = Me.KwotaZListyDokumentow(lstDokumenty.SelectedItems(i))
                    DokumentID = Me.DokumentItmID(lstDokumenty.SelectedItems(i))
                    dt = Nothing
                    ' The document id is used as a bank id, and the detail query returns the rows
                    ' paid through that bank.
                    BankID = Me.DokumentBank(DokumentID).ID

                    Select Case Me.Typ
                        Case Place.enPrzelewyTyp.ZaWyplaty
                            dt = Place.PrzelewyGetListDetail(_Year, _MOnth, BankID, Me.Typ, OkresyID)
                        Case Place.enPrzelewyTyp.ZaUmowyZlecenia, Place.enPrzelewyTyp.ZaZaliczki
                            dt = Place.PrzelewyGetListDetail(_Year, _MOnth, BankID, Me.Typ, OkresyID)
                        Case Place.enPrzelewyTyp.ZaDeklaracje, Place.enPrzelewyTyp.ZaUmowyZleceniaPodatek
                    End Select
                    For j = 0 To dt.Rows.Count - 1
                        Record = dt.Rows(j)

                        prz.OdbiorcaNazwa = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("name"), ""), String)
                        ' The continuation name line joins both address columns with a space.
                        prz.OdbiorcaNazwaCd = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("adres1") & " " & Record.Item("adres2"), ""), String)
                        prz.OdbiorcaAdres1 = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("adres1"), ""), String)
                        prz.OdbiorcaAdres2 = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("adres2"), ""), String)
                        prz.OdbiorcaMiejscowosc = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("miejscowosc"), ""), String)
                        prz.OdbiorcaKodPocztowy = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("kodpocztowy"), ""), String)
                        prz.OdbiorcaUlica = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("ulica"), ""), String)


                        prz.OdbiorcaRachunek = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("konto"), ""), String)
                        prz.Kwota = CType(Lanlerix.Common.ADONET.CorrectNull(Record.Item("kwota"), ""), Decimal)

                        ' Last is raised only on the final row of the final selected document.
                        If i = lstDokumenty.SelectedItems.Count - 1 And j = dt.Rows.Count - 1 Then Me.RecordInfo.Last = True

                        ' Rows with a zero or negative amount are skipped.
                        If prz.Kwota > 0 Then Me.GenerujPrzelew(prz)

                    Next
                Next
            ' Prints the "przelew.zbiorowka" report once per selected document through PrintStart,
            ' whatever output kind is chosen; no file is written.
            Case enPrzelew.Zbiorowka
                For i = 0 To lstDokumenty.SelectedItems.Count - 1
                    ID = Me.DokumentItmID(lstDokumenty.SelectedItems(i))
                    hash = New WydrukiHashTable
                    hash.Add("przelew.typ", Me.Typ)
                    hash.Add("przelew.rachunek", Me.cmbKonta.Text)
                    hash.Add("bank.id", Me.DokumentBank(ID).ID)
                    hash.Add("okresyid", Me.OkresyID)
                    PrintStart("przelew.zbiorowka", hash, 0)
                Next

        End Select
        ' A final amount of 0 skips the call that would run the End step, so it runs here.
        If Me.FilePrzelew IsNot Nothing Then
            ' PkoBP writes its trailer with count and total before closing; every other format's
            ' End only closes the file, so ElixirEnd serves them all.
            If Me.Rodzaj = enRodzaj.PkoBP Then Me.PKOBPEnd(prz) Else Me.ElixirEnd(prz)
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Emits one transfer. Printing sends it to PrintStart together with the layout settings. Each
    ''' electronic kind runs its Start while First is set, its Fill while no file error is flagged,
    ''' and its End once Last is set. WBK and the Elixir* layouts share ElixirStart or ElixirEnd and
    ''' differ in Fill; BPH and PKOBP have their own Start and End.
    ''' </summary>
    Private Sub GenerujPrzelew(ByVal Przelew As Place.sPrzelew)
        Dim hash As WydrukiHashTable

        Select Case Me.Rodzaj
            'Wydruki
            Case enRodzaj.Wydruk
                hash = New WydrukiHashTable
                hash.Add("wstrzeliwany", cmbWydrukROdzaj.SelectedIndex)
                ' typ.podatki is True for cmbTyp indexes 1, 3 and 5.
                hash.Add("typ.podatki", IIf((cmbTyp.SelectedIndex = 1 Or cmbTyp.SelectedIndex = 3 Or cmbTyp.SelectedIndex = 5), True, False))
                hash.Add("ilosc.blankietow", cmbIleBlankietow.Text)
                hash.Add("margin.left", Me.txtX.Text)
                hash.Add("margin.top", Me.txtY.Text)
                ' Adds the transfer's own fields to the same table that the print layout reads.
                Przelew.ToHashTable(hash)
                PrintStart("przelew", hash, 0)

                'Elementy elektroniczne
            Case enRodzaj.Elixir
                If Me.RecordInfo.First = True Then Me.ElixirStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.ElixirFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.ElixirEnd(Przelew)
                End If
            Case enRodzaj.ElixirBS
                If Me.RecordInfo.First = True Then Me.ElixirStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.ElixirBSFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.ElixirEnd(Przelew)
                End If
            Case enRodzaj.ElixirMilenium
                If Me.RecordInfo.First = True Then Me.ElixirStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.ElixirMileniumFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.ElixirEnd(Przelew)
                End If
            Case enRodzaj.KB
                If Me.RecordInfo.First = True Then Me.ElixirStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.ElixirKBFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.ElixirEnd(Przelew)
                End If
            Case enRodzaj.PkoBP
                If Me.RecordInfo.First = True Then Me.PKOBPStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.PKOBPFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.PKOBPEnd(Przelew)
                End If
            Case enRodzaj.BankBPH
                If Me.RecordInfo.First = True Then Me.BPHStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.BPHFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.BPHEnd(Przelew)
                End If
            Case enRodzaj.WBK
                If Me.RecordInfo.First = True Then Me.WBKStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.WBKFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.ElixirEnd(Przelew)
                End If

            Case enRodzaj.CityHandlowy
                If Me.RecordInfo.First = True Then Me.ElixirStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.CityhandlowyFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.ElixirEnd(Przelew)
                End If
            Case enRodzaj.MultiBank
                If Me.RecordInfo.First = True Then Me.ElixirStart(Przelew)
                If Me.ElectronicVar.FileError = False Then
                    Me.ElixirMiltibankFill(Przelew)
                    If Me.RecordInfo.Last = True Then Me.ElixirEnd(Przelew)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Amount of the single selected document, or 0 when nothing is selected.
    ''' </summary>
    Private Function KwotaZListyDokumentow() As Decimal
        Dim itm As DataRowView
        Dim p As Decimal = 0
        If Me.lstDokumenty.SelectedItem Is Nothing = False Then
            itm = Me.lstDokumenty.SelectedItem
            p = KwotaZListyDokumentow(itm)
        End If
        Return p
    End Function

    ''' <summary>
    ''' Reads the amount between the first "(" and the next ")" of the item's name. Example: a name
    ''' ending in "(1234,56)" gives "1234,56", which CDec reads as 1234.56 under a culture with a
    ''' decimal comma. If there is no "(", the search for ")" starts at the beginning of the name.
    ''' Text that CDec cannot parse yields 0, which the callers skip.
    ''' </summary>
    Private Function KwotaZListyDokumentow(ByVal itm As DataRowView) As Decimal
        Dim Name As String
        Dim p As Decimal = 0

        Name = itm.Item("name")

        If Name Is Nothing Then
            Return 0
        End If

        Name = Name.Substring(Name.IndexOf("(") + 1)
        Name = Name.Substring(0, Name.IndexOf(")"))
        Try
            p = CDec(Name)
        Catch
        End Try
        Return p
    End Function

    ''' <summary>
    ''' A new ExtendedList wrapper reports the id of the current item in lstDokumenty.
    ''' </summary>
    Private Function DokumentCurrentID() As Long
        Dim el As Lanlerix.Controls.Managers.ExtendedList = New Lanlerix.Controls.Managers.ExtendedList(lstDokumenty)
        Return el.CurrentID
    End Function

    Private Function DokumentItmID(ByVal Itm As DataRowView) As Long
        Return Itm.Item("id")
    End Function

    ''' <summary>
    ''' Treats the current document id as a bank id.
    ''' </summary>
    Private Function DokumentCurrentBank() As CalritixCommon.structBank
        Dim Bank As CalritixCommon.structBank
        With New CalritixCommon
            Bank = .BankFromID(Me.DokumentCurrentID)
        End With
        Return Bank
    End Function

    ''' <summary>
    ''' Bank for a bank id; used with the document ids of salary, contract and advance lists.
    ''' </summary>
    Private Function DokumentBank(ByVal ID As Long) As CalritixCommon.structBank
        Dim Bank As CalritixCommon.structBank
        With New CalritixCommon
            Bank = .BankFromID(ID)
        End With
        Return Bank
    End Function

    Private Function DokumentCurrentUS() As CalritixCommon.structUrzadSkarbowy
        With New CalritixCommon
            Return .UrzadSkarbowy(Me.DokumentCurrentID)
        End With
    End Function

    ''' <summary>
    ''' Tax office for an id; used with the document ids of tax-type lists.
    ''' </summary>
    Private Function DokumentUS(ByVal ID As Long) As CalritixCommon.structUrzadSkarbowy
        With New CalritixCommon
            Return .UrzadSkarbowy(ID)
        End With
    End Function

    Private Sub FillKlientBank(ByVal przelew As Place.sPrzelew, ByVal ID As Long)

        Dim Bank As CalritixCommon.structBank
        With New CalritixCommon
            Bank = .BankFromID(ID)
        End With

        przelew.OdbiorcaNazwa = ""


    End Sub

    ''' <summary>
    ''' Maps the code page shown in cmbStronaKodowa to a name for Encoding.GetEncoding: "852"
    ''' becomes CP852 and "1250" becomes windows-1250.
    ''' </summary>
    Private ReadOnly Property StronaKodowa() As String
        Get
            Dim s As String

            Select Case Me.cmbStronaKodowa.Text
                Case "852"
                    s = "CP852"
                Case "1250"
                    s = "windows-1250"
            End Select
            Return s
        End Get
    End Property

    ''' <summary>
    ''' Opens or reuses FilePrzelew at lblPath plus txtPlik. It returns False only when the folder
    ''' is missing, and then raises FileError so GenerujPrzelew skips the Fill. A writer that is
    ''' already open is kept, which lets formats that call their Start for every record keep writing
    ''' one file. An existing file with no writer is appended to, and a missing file is created.
    ''' </summary>
    Private Function FileOpen() As Boolean
        Dim File As String = Me.lblPath.Text & Me.txtPlik.Text

        If System.IO.Directory.Exists(Me.lblPath.Text) = False Then
            MsgBox("Nie można utworzyć pliku: " & File, MsgBoxStyle.Critical)
            Me.ElectronicVar.FileError = True
            Return False
        End If

        If IO.File.Exists(File) Then
            If FilePrzelew Is Nothing Then
                FilePrzelew = New IO.StreamWriter(File, True, System.Text.Encoding.GetEncoding(StronaKodowa))
                Me.ElectronicVar.FileError = False
            End If
        Else
            FilePrzelew = New IO.StreamWriter(File, False, System.Text.Encoding.GetEncoding(StronaKodowa))
            Me.ElectronicVar.FileError = False
        End If
        ' Every line written ends with CR LF.
        FilePrzelew.NewLine = vbCrLf
        Return True
    End Function

    ''' <summary>
    ''' Closes and releases the writer, so a later FileOpen starts fresh and the final check in
    ''' GenerujPrzelew sees Nothing; an open writer is expected here.
    ''' </summary>
    Private Sub FileCLose()
        FilePrzelew.Close()
        FilePrzelew = Nothing
        MsgBox("Zapisano plik: " & Me.lblPath.Text & Me.txtPlik.Text, MsgBoxStyle.Information, "Przelew elektroniczny")
    End Sub

    ''' <summary>
    ''' Removes an earlier export of the same name before a run.
    ''' </summary>
    Private Sub FileClear()
        Dim File As String = Me.lblPath.Text & txtPlik.Text
        If IO.File.Exists(File) Then
            IO.File.Delete(File)
        End If
    End Sub

    ''' <summary>
    ''' Only opens the file; the Elixir* layouts write no header line.
    ''' </summary>
    Private Function ElixirStart(ByVal Przelew As Place.sPrzelew) As Boolean
        If FileOpen() = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Writes one comma-separated line starting with 110. The line holds the date as yyyyMMdd, the
    ''' amount in hundredths as a whole number, the sender bank number, and the sender and recipient
    ''' accounts in quotes. Next come quoted name blocks with each part upper-cased and ended by
    ''' "|", the recipient bank number, the title followed by "|||", and then fixed trailing fields.
    ''' </summary>
    Private Sub ElixirFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = "110,"
        s &= ConvertDate(Przelew.Data) & ","
        ' Amount times 100 as a whole number: 1234.56 becomes 123456. Convert.ToInt64 rounds a
        ' half to the nearest even number, so 0.125 becomes 12.5 and then 12.
        s &= Convert.ToInt64(Przelew.Kwota * 100) & ","
        s &= Przelew.ZleceniodawcaRachunekNumerBanku & ","
        s &= "0,"
        s &= """" & Przelew.ZleceniodawcaRachunek & ""","

        s &= """" & Przelew.OdbiorcaRachunek & ""","
        s &= """" & Przelew.ZleceniodawcaNazwa.ToUpper & "|" & Przelew.ZleceniodawcaAdres1.ToUpper & "|" & Przelew.ZleceniodawcaAdres2.ToUpper & "|"","
        s &= """" & Przelew.OdbiorcaNazwa.ToUpper & "|" & Przelew.OdbiorcaAdres1.ToUpper & "|" & Przelew.OdbiorcaAdres2.ToUpper & "|"","
        s &= "0,"
        s &= Przelew.OdbiorcaRachunekNumerBanku & ","
        s &= """" & Przelew.Tytulem & "|||"","
        s &= "00,"
        s &= """"""
        s &= ",""51"""
        s &= ","""""
        FilePrzelew.WriteLine(s)


    End Sub

    ''' <summary>
    ''' Builds yyyyMMdd by zero-padding month and day: month 3 and day 5 become "03" and "05".
    ''' </summary>
    Private Function ConvertDate(ByVal Data As Date) As String
        Dim s As String
        Dim Rok As String = Data.Year
        Dim Miesiac As String = Data.Month
        Dim Dzien As String
        If Miesiac.Length = 1 Then Miesiac = "0" & Miesiac
        Dzien = Data.Day
        If Dzien.Length = 1 Then Dzien = "0" & Dzien
        s = Rok & Miesiac & Dzien
        Return s
    End Function

    Private Sub ElixirEnd(ByVal Przelew As Place.sPrzelew)
        Me.FileCLose()
    End Sub


    ''' <summary>
    ''' The same line as ElixirFill, except that two empty quoted fields replace the 00 after the
    ''' title.
    ''' </summary>
    Private Sub ElixirKBFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = "110,"

        s &= ConvertDate(Przelew.Data) & ","
        s &= Convert.ToInt64(Przelew.Kwota * 100) & ","

        s &= Przelew.ZleceniodawcaRachunekNumerBanku & ","
        s &= "0,"
        s &= """" & Przelew.ZleceniodawcaRachunek & ""","
        s &= """" & Przelew.OdbiorcaRachunek & ""","
        s &= """" & Przelew.ZleceniodawcaNazwa.ToUpper & "|" & Przelew.ZleceniodawcaAdres1.ToUpper & "|" & Przelew.ZleceniodawcaAdres2.ToUpper & "|"","
        s &= """" & Przelew.OdbiorcaNazwa.ToUpper & "|" & Przelew.OdbiorcaAdres1.ToUpper & "|" & Przelew.OdbiorcaAdres2.ToUpper & "|"","
        s &= "0,"
        s &= Przelew.OdbiorcaRachunekNumerBanku & ","
        s &= """" & Przelew.Tytulem & "|||"","
        s &= """""," 'PIT
        s &= """""" 'PIT
        s &= ",""51"""
        s &= ","""""
        FilePrzelew.WriteLine(s)
    End Sub
    ''' <summary>
    ''' Like ElixirKBFill, but Cut35 limits each name and address part to 35 characters.
    ''' </summary>
    Private Sub ElixirMileniumFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = "110,"
        s &= ConvertDate(Przelew.Data) & ","
        s &= Convert.ToInt64(Przelew.Kwota * 100) & ","

        s &= Przelew.ZleceniodawcaRachunekNumerBanku & ","
        s &= "0,"
        s &= """" & Przelew.ZleceniodawcaRachunek & ""","
        s &= """" & Przelew.OdbiorcaRachunek & ""","

        s &= """" & Me.Cut35(Przelew.ZleceniodawcaNazwa.ToUpper) & "|" & Me.Cut35(Przelew.ZleceniodawcaAdres1.ToUpper) & "|" & Me.Cut35(Przelew.ZleceniodawcaAdres2.ToUpper) & "|"","
        s &= """" & Me.Cut35(Przelew.OdbiorcaNazwa.ToUpper) & "|" & Me.Cut35(Przelew.OdbiorcaAdres1.ToUpper) & "|" & Me.Cut35(Przelew.OdbiorcaAdres2.ToUpper) & "|"","
        s &= "0,"
        s &= Przelew.OdbiorcaRachunekNumerBanku & ","

        s &= """" & Przelew.Tytulem & "|||"","
        s &= """"","
        s &= """"""
        s &= ",""51"""
        s &= ","""""

        FilePrzelew.WriteLine(s)
    End Sub
    ''' <summary>
    ''' The same as ElixirMileniumFill without the final empty quoted field.
    ''' </summary>
    Private Sub ElixirMiltibankFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = "110,"
        s &= ConvertDate(Przelew.Data) & ","
        s &= Convert.ToInt64(Przelew.Kwota * 100) & ","
        s &= Przelew.ZleceniodawcaRachunekNumerBanku & ","
        s &= "0,"
        s &= """" & Przelew.ZleceniodawcaRachunek & ""","
        s &= """" & Przelew.OdbiorcaRachunek & ""","
        s &= """" & Me.Cut35(Przelew.ZleceniodawcaNazwa.ToUpper) & "|" & Me.Cut35(Przelew.ZleceniodawcaAdres1.ToUpper) & "|" & Me.Cut35(Przelew.ZleceniodawcaAdres2.ToUpper) & "|"","
        s &= """" & Me.Cut35(Przelew.OdbiorcaNazwa.ToUpper) & "|" & Me.Cut35(Przelew.OdbiorcaAdres1.ToUpper) & "|" & Me.Cut35(Przelew.OdbiorcaAdres2.ToUpper) & "|"","

        s &= "0,"
        s &= Przelew.OdbiorcaRachunekNumerBanku & ","
        s &= """" & Przelew.Tytulem & "|||"","
        s &= """"","
        s &= """"""
        s &= ",""51"""

        FilePrzelew.WriteLine(s)
    End Sub

    ''' <summary>
    ''' Values of up to 35 characters come back unchanged. Longer ones are trimmed first and cut to
    ''' 35 only if they are still too long. Example: 37 characters ending in two spaces become 35
    ''' characters with no text lost.
    ''' </summary>
    Private Function Cut35(ByVal value As String) As String
        If value.Length <= 35 Then Return value
        value = value.Trim
        If value.Length <= 35 Then Return value
        Return value.Substring(0, 35)
    End Function

    ''' <summary>
    ''' Puts zeros in the two bank-number positions after the amount and moves both bank numbers to
    ''' after the name blocks; the line ends with the fixed 51 and 41 fields.
    ''' </summary>
    Private Sub ElixirBSFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = "110,"
        s &= ConvertDate(Przelew.Data) & ","
        s &= Convert.ToInt64(Przelew.Kwota * 100) & ","
        s &= "0,"
        s &= "0,"
        s &= """" & Przelew.ZleceniodawcaRachunek & ""","
        s &= """" & Przelew.OdbiorcaRachunek & ""","
        s &= """" & Przelew.ZleceniodawcaNazwa.ToUpper & "|" & Przelew.ZleceniodawcaAdres1.ToUpper & "|" & Przelew.ZleceniodawcaAdres2.ToUpper & "|"","
        s &= """" & Przelew.OdbiorcaNazwa.ToUpper & "|" & Przelew.OdbiorcaAdres1.ToUpper & "|" & Przelew.OdbiorcaAdres2.ToUpper & "|"","
        s &= Przelew.ZleceniodawcaRachunekNumerBanku & ","
        s &= Przelew.OdbiorcaRachunekNumerBanku & ","
        s &= """" & Przelew.Tytulem & "|||"","
        s &= """""," 'PIT
        s &= """""" 'PIT
        s &= ",""51"""
        s &= ",""41"""
        FilePrzelew.WriteLine(s)
    End Sub

    ''' <summary>
    ''' Only opens the file, like ElixirStart.
    ''' </summary>
    Private Function BPHStart(ByVal Przelew As Place.sPrzelew) As Boolean
        If FileOpen() = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Differs from ElixirFill in an extra empty part after each name ("||") and in a structured
    ''' title for ZaDeklaracje.
    ''' </summary>
    Private Sub BPHFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String

        s = "110,"

        s &= ConvertDate(Przelew.Data) & ","
        s &= Convert.ToInt64(Przelew.Kwota * 100) & ","

        s &= Przelew.ZleceniodawcaRachunekNumerBanku & ","
        s &= "0,"
        s &= """" & Przelew.ZleceniodawcaRachunek & ""","
        s &= """" & Przelew.OdbiorcaRachunek & ""","
        s &= """" & Przelew.ZleceniodawcaNazwa.ToUpper & "||" & Przelew.ZleceniodawcaAdres1.ToUpper & "|" & Przelew.ZleceniodawcaAdres2.ToUpper & "|"","
        s &= """" & Przelew.OdbiorcaNazwa.ToUpper & "||" & Przelew.OdbiorcaAdres1.ToUpper & "|" & Przelew.OdbiorcaAdres2.ToUpper & "|"","
        s &= "0,"

        s &= Przelew.OdbiorcaRachunekNumerBanku & ","
        Select Case Me.Typ
            Case Place.enPrzelewyTyp.ZaDeklaracje
                ' The tax title is /TI/N plus the company NIP, then /OKR/ plus yy, "M" and MM,
                ' then /SFP/ plus the form symbol, and then a fixed text line. For example, month
                ' "07" with year digits "31" gives /OKR/31M07. Only ZaDeklaracje gets this title;
                ' the other tax types keep the plain one.
                s &= """/TI/N" & Przelew.Podatkowy_NIPfirmy & "/OKR/" & Przelew.Podatkowy_Rok & "M" & Przelew.Podatkowy_Miesiac & "/SFP/" & Przelew.Podatkowy_SymbolFormularza & "|"
                s &= "/TXT/PODATEK.DOCHODOWY||"
                s &= ""","
            Case Else
                s &= """" & Przelew.Tytulem & "|||"","
        End Select
        s &= """""" 'PIT
        s &= ","""""
        s &= ",""51"""
        FilePrzelew.WriteLine(s)
    End Sub
    ''' <summary>
    ''' Only closes the file; this layout has no trailer.
    ''' </summary>
    Private Sub BPHEnd(ByVal Przelew As Place.sPrzelew)
        Me.FileCLose()
    End Sub

    ''' <summary>
    ''' Writes a header with the date and time of Przelew.Data, then a debit line for
    ''' KwotaObciazenia, once per run. The debit counts toward RecordCount and RecordSUM, so the
    ''' trailer totals include it.
    ''' </summary>
    Private Function PKOBPStart(ByVal Przelew As Place.sPrzelew) As Boolean
        Dim s As String

        If FileOpen() = False Then Return False

        s = ":"
        ' The header type is "US:" for ZaDeklaracje and ZaUmowyZleceniaPodatek and "ITZB:" for
        ' every other type.
        Select Case Me.Typ
            Case Place.enPrzelewyTyp.ZaDeklaracje, Place.enPrzelewyTyp.ZaUmowyZleceniaPodatek
                s &= "US:"
            Case Else
                s &= "ITZB:"
        End Select

        s &= "6.1:" & Przelew.ZleceniodawcaRachunekNumerBanku & ":"
        s &= Przelew.Data.Year
        ' Month, day, hour and minute are each zero-padded to two digits. The date box is filled
        ' with a date only, so unless a time is typed the time written is 0000.
        s &= IIf(Len(CStr(Przelew.Data.Month)) = 1, "0", "") & Przelew.Data.Month
        s &= IIf(Len(CStr(Przelew.Data.Day)) = 1, "0", "") & Przelew.Data.Day
        s &= ":"
        s &= IIf(Len(CStr(Przelew.Data.Hour)) = 1, "0", "") & Przelew.Data.Hour
        s &= IIf(Len(CStr(Przelew.Data.Minute)) = 1, "0", "") & Przelew.Data.Minute
        s &= ":"
        s &= "KadryPlZUS:"
        s &= "5.x:"
        FilePrzelew.WriteLine(s)
        s = "ID" & Przelew.ZleceniodawcaRachunek & ":"
        s &= "SO593:"
        ' The debit line uses the company account and KwotaObciazenia in hundredths.
        s &= "KO" & Convert.ToInt64(Me.ElectronicVar.KwotaObciazenia * 100) & ":"
        s &= "ELT:"
        s &= "TO" & Przelew.Tytulem & ":"
        FilePrzelew.WriteLine(s)

        Me.ElectronicVar.RecordCount += 1
        Me.ElectronicVar.RecordSUM += Me.ElectronicVar.KwotaObciazenia
        Me.RecordInfo.First = False

        Return True
    End Function

    ''' <summary>
    ''' Writes one colon-separated credit line per transfer with tagged fields (ID, SO, KO, ELT, NA,
    ''' UL, PT, TO) and adds it to the running count and sum.
    ''' </summary>
    Private Sub PKOBPFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = "ID" & Przelew.OdbiorcaRachunek & ":"

        s &= "SO60:"
        s &= "KO" & Convert.ToInt64(Przelew.Kwota * 100) & ":"
        s &= "ELT:"
        s &= "NA" & Przelew.OdbiorcaNazwa & ":"
        s &= "UL" & Przelew.OdbiorcaAdres1 & ":"
        s &= "PT" & Przelew.OdbiorcaAdres2 & ":"
        s &= "TO" & Przelew.Tytulem & ":"
        FilePrzelew.WriteLine(s)

        Me.ElectronicVar.RecordCount += 1
        Me.ElectronicVar.RecordSUM += Przelew.Kwota
    End Sub
    ''' <summary>
    ''' Trailer in the form ":count:sum in hundredths:". Example: a debit of 300 and credits of 100
    ''' and 200 give count 3 and sum 600, so the line is ":3:60000:".
    ''' </summary>
    Private Sub PKOBPEnd(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = ":" & ElectronicVar.RecordCount & ":"
        s &= Convert.ToInt64(ElectronicVar.RecordSUM * 100) & ":"

        FilePrzelew.WriteLine(s)
        Me.FileCLose()

    End Sub

    ''' <summary>
    ''' Opens the file and writes the fixed header line.
    ''' </summary>
    Private Function WBKStart(ByVal Przelew As Place.sPrzelew) As Boolean
        Dim s As String

        If FileOpen() = False Then Return False
        s = "4120414|2"
        FilePrzelew.WriteLine(s)
        ' This Start and PKOBPStart clear RecordInfo.First, so their header is written once per
        ' run; the other formats leave First set and call their Start again for every record.
        Me.RecordInfo.First = False
        Return True
    End Function

    ''' <summary>
    ''' Writes one pipe-separated line starting with 5. It holds the sender account, the recipient
    ''' account, the upper-cased name, and city, street and postcode joined by spaces. Then come the
    ''' amount with two decimals and a comma, a fixed 1, the title, and the date as dd-MM-yyyy, with
    ''' a closing "|".
    ''' </summary>
    Private Sub WBKFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String

        s = "5"

        s &= "|" & Przelew.ZleceniodawcaRachunek
        s &= "|" & Przelew.OdbiorcaRachunek
        s &= "|" & Przelew.OdbiorcaNazwa.ToUpper
        s &= "|" & Przelew.OdbiorcaMiejscowosc & " " & Przelew.OdbiorcaUlica & " " & Przelew.OdbiorcaKodPocztowy
        ' Format follows the current culture; Replace turns a decimal point into a comma and
        ' leaves an existing comma alone, so 1234.5 becomes "1234,50".
        s &= "|" & Format(Przelew.Kwota, "0.00").Replace(".", ",")
        s &= "|1"
        s &= "|" & Przelew.Tytulem
        s &= "|" & Format(Przelew.Data, "dd-MM-yyyy")
        s &= "|"
        FilePrzelew.WriteLine(s)


    End Sub

    ''' <summary>
    ''' As ElixirFill, except the recipient name block has no trailing "|" and two empty quoted
    ''' fields follow the title.
    ''' </summary>
    Private Sub CityhandlowyFill(ByVal Przelew As Place.sPrzelew)
        Dim s As String
        s = "110,"
        s &= ConvertDate(Przelew.Data) & ","
        s &= Convert.ToInt64(Przelew.Kwota * 100) & ","
        s &= Przelew.ZleceniodawcaRachunekNumerBanku & ","
        s &= "0,"
        s &= """" & Przelew.ZleceniodawcaRachunek & ""","
        s &= """" & Przelew.OdbiorcaRachunek & ""","
        s &= """" & Przelew.ZleceniodawcaNazwa.ToUpper & "|" & Przelew.ZleceniodawcaAdres1.ToUpper & "|" & Przelew.ZleceniodawcaAdres2.ToUpper & "|"","
        s &= """" & Przelew.OdbiorcaNazwa.ToUpper & "|" & Przelew.OdbiorcaAdres1.ToUpper & "|" & Przelew.OdbiorcaAdres2.ToUpper & ""","
        s &= "0,"
        s &= Przelew.OdbiorcaRachunekNumerBanku & ","
        s &= """" & Przelew.Tytulem & "|||"","
        s &= """""," 'OR
        s &= """""" 'OR
        s &= ",""51"""

        FilePrzelew.WriteLine(s)
    End Sub

    ''' <summary>
    ''' Writes the layout, offsets, blank count, name style and both form symbols under the
    ''' "przelew" section; LoadSettings reads the same keys.
    ''' </summary>
    Private Sub SaveSettings()
        Dim conf As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        conf.SetVariable("przelew", "wydruk.rodzaj", cmbWydrukROdzaj.SelectedIndex)
        conf.SetVariable("przelew", "left", txtX.Text)
        conf.SetVariable("przelew", "top", txtY.Text)
        conf.SetVariable("przelew", "blankiety.typ", cmbIleBlankietow.SelectedIndex)
        conf.SetVariable("przelew", "nazwa.typ", cmbNazwaROdzaj.SelectedIndex)

        conf.SetVariable("przelew", "symbol.pit4", SymbolPIT4)
        conf.SetVariable("przelew", "symbol.pit8", SymbolPIT8)
    End Sub
    ''' <summary>
    ''' Defaults apply when a key is missing: index 0 and offsets 0, with symbols PIT4R and PIT8AR.
    ''' The stored strings become SelectedIndex values through implicit conversion.
    ''' </summary>
    Private Sub LoadSettings()
        Dim conf As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        cmbWydrukROdzaj.SelectedIndex = conf.GetVariable("przelew", "wydruk.rodzaj", "0")
        txtX.Text = conf.GetVariable("przelew", "left", "0")
        txtY.Text = conf.GetVariable("przelew", "top", "0")
        cmbIleBlankietow.SelectedIndex = conf.GetVariable("przelew", "blankiety.typ", "0")
        cmbNazwaROdzaj.SelectedIndex = conf.GetVariable("przelew", "nazwa.typ", "0")

        SymbolPIT4 = conf.GetVariable("przelew", "symbol.pit4", "PIT4R")
        SymbolPIT8 = conf.GetVariable("przelew", "symbol.pit8", "PIT8AR")
    End Sub

    ''' <summary>
    ''' Settings are saved each time the form closes.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        SaveSettings()
    End Sub

    ''' <summary>
    ''' A key release or a mouse release refreshes the period label and the document list from the
    ''' periods now checked.
    ''' </summary>
    Private Sub lstOkresy_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstOkresy.KeyUp
        lblOkres.Text = Me.OkresyName
        Me.DocumentsShow()
    End Sub

    Private Sub lstOkresy_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstOkresy.MouseUp
        lblOkres.Text = Me.OkresyName
        Me.DocumentsShow()
    End Sub

    ''' <summary>
    ''' Checked period ids as a parenthesised comma list: ids 3 and 7 give "(3,7)". With nothing
    ''' checked it is an empty string.
    ''' </summary>
    Private ReadOnly Property OkresyID() As String
        Get
            Dim Str As String = "", DR As DataRowView
            For Each DR In Me.lstOkresy.CheckedItems
                Str &= DR.Item("id") & ","
            Next
            If Str.Length > 0 Then Str = "(" & Str.Substring(0, Str.Length - 1) & ")"
            Return Str
        End Get
    End Property

    ''' <summary>
    ''' The same format as OkresyID, built from the period names for lblOkres.
    ''' </summary>
    Private ReadOnly Property OkresyName() As String
        Get
            Dim Str As String = "", DR As DataRowView
            For Each DR In Me.lstOkresy.CheckedItems
                Str &= DR.Item("name") & ","
            Next
            If Str.Length > 0 Then Str = "(" & Str.Substring(0, Str.Length - 1) & ")"
            Return Str
        End Get
    End Property

End Class
