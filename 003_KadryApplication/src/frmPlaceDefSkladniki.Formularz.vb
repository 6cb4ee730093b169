' Lets the user browse, edit and delete payroll component definitions. It also exports a single
' definition to an XML file and imports one back. The selection control (ucSkladnikiWybor)
' supplies the current ID, and the base form's Manager loads that record into the bound controls
' on the tabs. CommandClick checks each command before passing it on to the base class, and
' ChangeEditMode switches which buttons and links are usable while a record is being edited.
' DefinitionSave and DefinitionLoad share the XmlDoc field with the xmlSave and xmlLoad overloads,
' so XmlDoc must be built before those helpers run.
Imports Lanlerix.Kadry.Logic
Imports System.Xml

''' <summary>
''' Klasa definiująca formularz definicji składników płacowych
''' </summary>
Partial Public Class frmPlaceDefSkladniki
    Inherits KadryApplication.Controls.BaseFormFiltr

    ''' <summary>
    ''' Implementacja funkcjonalności polecenia Execute celem skomunikowania się z ramką
    ''' </summary>
    ''' <param name="ProcedureName">Nazwa procedury przesyłana z ramki</param>
    ''' <param name="Parameters">Opcjonalne paramatetry towarzyszące</param>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        ' Both "show" and "refresh" rebuild the list in the same way, using the view chosen in the
        ' filter panel. Any other procedure name is ignored.
        Select Case ProcedureName
            Case "show", "refresh"
                Me.SkladnikiShow()
        End Select
    End Sub

    ''' <summary>
    ''' Sterowanie procesem godmodowania
    ''' Przed przejściem w tryb edycji, do innej wartości udostępnianego identyfikatora 
    ''' oraz przed utraceniem widoczności (np. kliknięcie przycisku kasuj)
    ''' realizowane są dodatkowe adekwatne i obowiązujące procedury
    ''' </summary>
    ''' <param name="Command">Polecenie KIM</param>
    ''' <param name="OptionalParameter">Parametr towarzszący poleceniu</param>
    ''' <param name="Cancel">Wskaźnik używany do Anulowania wywołania (opcjonalny)</param>
    Public Overloads Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        ' This first pass only checks that something is selected. It runs before the
        ' system-component checks below, so those flags are never read when no record is current
        ' (ID -1).
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Edit, Lanlerix.Controls.Stale.CommandType.Delete
                If Me.ucSkladnikiWybor.CurrentID = -1 Then
                    MsgBox("Brak elementu któego dotyczyć miałaby ta operacja", MsgBoxStyle.Information, "Kadry")
                    ' Setting Cancel and leaving the method also skips MyBase.CommandClick, so the
                    ' Manager never sees the rejected command.
                    Cancel = True
                    Exit Sub
                End If
        End Select

        ' Each case can stop the command. Delete of a system component is always refused, while
        ' Edit of one and OK with an empty value only go ahead after the user answers Yes.
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Delete
                If (Me.dsSYSTEMOWY.Value = True) Then
                    MsgBox("Nie można usunąć składnika systemowego", MsgBoxStyle.Information, "Kadry")
                    Cancel = True
                    Exit Sub
                End If

            Case Lanlerix.Controls.Stale.CommandType.Edit
                If (Me.dsSYSTEMOWY.Value = True) Then
                    If MsgBox("Uwaga: to jest składnik systemowy, zmiany nie są wskazane." + ControlChars.CrLf + _
                    "Nieumiejętne zmiany mogą spowodować błedy w naliczaniu płac." + ControlChars.CrLf + _
                        "Czy jesteś pewny że chcesz dokonać zmian ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Kadry") = MsgBoxResult.No Then
                        Cancel = True
                        Exit Sub
                    End If
                End If
            Case Lanlerix.Controls.Stale.CommandType.OK
                ' The empty-value warning is skipped when dsOBLICZANY_PROG is set, so a component
                ' with that flag may be saved with an empty value without a prompt.
                If Me.dstbWartosc.Value = "" And Me.dsOBLICZANY_PROG.Value = False Then
                    If MsgBox("Pusta wartość składnika !" + ControlChars.CrLf + _
                        "Zapisać pomimo tego ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "UWAGA") = _
                    MsgBoxResult.No Then
                        Cancel = True
                        Exit Sub
                    End If
                End If
        End Select

        ' The base class is reached only when none of the checks above set Cancel and returned.
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
    End Sub

    ''' <summary>
    ''' Zarządzanie przekazywaniem parametrów do ramki głównej
    ''' </summary>
    ''' <param name="State">Wartość zaznaczenia checkboxa</param>
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If State Then
            ' When State is True, the selection control refreshes its list with the record ID the
            ' Manager currently holds in "@id".
            Me.ucSkladnikiWybor.Execute("refresh.new", Manager.ParameterCollection("@id").Value)
        End If
        MyBase.Manager_ParentRefresh(False)
        ' Funkcjonalność check boxa jest obsługiwana w kontrolce składników.

    End Sub

    ''' <summary>
    ''' Obsługuje Zmienę stanu godmodowania
    ''' </summary>
    ''' <param name="EditMode">Stan updejta lub inserta określany przez manager</param>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        ' The base state is applied first, and the lines below then override the enabled state of
        ' this form's own controls.
        MyBase.ChangeEditMode(EditMode)
        ' The list is locked during editing so the current record cannot change in the middle of
        ' an edit.
        Me.ucSkladnikiWybor.Enabled = (EditMode = False)
        Me.XPanelTryb.Enabled = False
        Me.btnKreator.Enabled = EditMode
        Me.btnTest.Enabled = EditMode
        ' Importing is allowed only in edit mode, because it writes into the bound controls.
        ' Exporting is allowed only outside edit mode.
        Me.llLoad.Enabled = EditMode
        Me.llSave.Enabled = Not EditMode
    End Sub

    ''' <summary>
    ''' Obsługa zdarzenia definiowana dla całej ramki związana z jej załadowaniem
    ''' </summary>
    ''' <param name="sender">Prywatny instacjator ramki, nie używany</param>
    ''' <param name="e">Parametr towarzyszácey ramki, nie używany</param>
    Private Sub frmPracDane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'tytuł pod panelem filtrowania
        Me.lblKryteria.Text = "Składniki płacowe"
        'ukrycie datagridu na ramce bo załadowany jest konstolkowo
        Me.DsGridList.Visible = False

        Dim xd As Lanlerix.Common.Xml.Dictionary

        ' Each filter command carries an execute name of "0", "1" or "2". SkladnikiShow later
        ' passes that name to the selection control through CurrentExecuteName.
        With Me.XPanelFiltr
            .CaptionText = "Widok: Definiowane"
            .Commands.Add("Definiowane", "0", 0, True, True)
            .Commands.Add("Systemowe", "1", 0, True, True)
            .Commands.Add("Wszystkie", "2", 0, True, True)
            .BringToFront()
        End With

        'podpinamy logikę
        Me.PlaceLogic.SkladnikiPlacoweFillManager(Me.Manager)
        Me.Manager.AddControls(Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5)

        ' The data is set first and the default value afterwards, so the default refers to an
        ' entry of the loaded table.
        Me.dsTRAKTUJ_JAKO.SetData(Me.PlaceLogic.TraktujJakoDT(), False)
        Me.dsTRAKTUJ_JAKO.DefaultValue = "131"

        Me.dsZUS_KOD.DictionaryName = "kodsklwyn"

        ' Several combo boxes below read their lists from named sections of the same XML
        ' dictionary, and each section is loaded as a string-typed table.
        xd = New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")

        Me.dsStaly.SetData(xd.GetDictionaryTable("skladnik.staly", "string"), False)

        Me.dssrd_chor_typ.SetData(xd.GetDictionaryTable("skladnik.podstawachorobowa", "string"), False)

        Me.dsTyp_zaokres.SetData(xd.GetDictionaryTable("skladnik.okres", "string"), False)
        Me.dsZaokr.SetData(xd.GetDictionaryTable("skladnik.zaokr", "string"), False)

        Me.dsrozdysp_spec.SetData(xd.GetDictionaryTable("skladnik.rozdysponowanie", "string"), False)
        Me.dsrozdysp_rp7.SetData(xd.GetDictionaryTable("skladnik.rp7", "string"), False)

        Me.dscbGrupaID.SetData(Me.PlaceLogic.GrupySklDataForGrid(0), False)

        ' The level combo box gets a generated list rather than one from a dictionary.
        Me.FillPoziomy()

        'przekazuje tryb, zmiana go na wstedze sterowana z Managera jest zablokowana
        Me.XPanelTryb.Enabled = False
    End Sub

    ''' <summary>
    ''' Metoda do wypełniania składników
    ''' </summary>
    Private Sub SkladnikiShow()
        ' The filter panel's current execute name ("0", "1" or "2") is passed on as the only
        ' parameter.
        Me.ucSkladnikiWybor.Execute("show", New String() {Me.XPanelFiltr.CurrentExecuteName})
    End Sub

    ''' <summary>
    ''' Builds the text of lblOpis from fixed ID ranges, then appends the ID on a new line. For ID
    ''' 115 the result is "Składniki przykładowe", a new line, and "(ID:" + CurrentID + ")". The
    ''' trailing ID comes from the form's CurrentID, not from the ID parameter.
    ''' </summary>
    Private Sub SkladnikShowOpis(ByVal ID As Long)
        Dim opis As String = ""

        Select Case ID
            Case 1 To 110
                opis = "Składnik systemowy - zmiana parametrów niedostępna"
            Case 111
                opis = "Wskazana modyfikacja ograniczeń ..."
            Case 112 To 117
                opis = "Składniki przykładowe"
            Case 118 To 248
                opis = "Składnik systemowy - zmiana parametrów niedostępna"
            ' IDs 1000 and 1001 get the system text plus a second line about Yes/No
            ' interpretation. Any ID outside the listed ranges falls to Case Else.
            Case 1001, 1000
                opis = "Składnik systemowy - zmiana parametrów niedostępna" + ControlChars.NewLine + _
                "Interpretowany jak Tak/Nie"
            Case Else
                opis = "Brak dodatkowego opisu"
        End Select

        opis = opis + ControlChars.NewLine + "(ID:" + Me.CurrentID.ToString + ")"

        Me.lblOpis.Text = opis
    End Sub

    Private Sub TestDefinicji()
        Dim c As MyCalc

        ' The calculator is dated with the date part of the main window's date picker, so the test
        ' uses that date.
        c = New MyCalc(fMain.DateTimePicker1.Value.Date)

        ' OnlyTest is set before evaluate runs, so the expression in dstbWartosc is evaluated in
        ' test mode.
        c.OnlyTest = True

        Dim xx As Decimal = c.evaluate(Me.dstbWartosc.Text)
    End Sub

    ''' <summary>
    ''' Builds the table behind dsPOZIOM with 151 rows, for levels 0 to 150. Levels 0–9 and 100–150
    ''' are labelled as system levels, so 5 becomes "5 - systemowe", while 50 becomes just "50". The
    ''' integer is converted into the string column.
    ''' </summary>
    Private Sub FillPoziomy()
        Dim tb As DataTable
        Dim dr As DataRow
        Dim cnt As Integer

        tb = New DataTable("poziomy")

        tb.Columns.Add("id", GetType(Long))
        tb.Columns.Add("name", GetType(String))

        For cnt = 0 To 150
            dr = tb.NewRow
            dr(0) = cnt
            Select Case cnt
                Case 0 To 9, 100 To 150
                    dr(1) = cnt.ToString + " - systemowe"
                Case Else
                    dr(1) = cnt
            End Select
            tb.Rows.Add(dr)
        Next

        Me.dsPOZIOM.SetData(tb, False)

    End Sub

    Private Sub ucSkladnikiWybor_SelectedChanged(ByVal ID As Long) Handles ucSkladnikiWybor.SelectedChanged
        ' The "@id" parameter must be set before the Show command, because the Manager loads the
        ' record that parameter points to.
        Me.Manager.ParameterCollection("@id").Value = ID
        Me.Manager.CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
        Me.SkladnikShowOpis(ID)

        ' Records created later default to the group currently chosen in the selection control.
        Me.dscbGrupaID.DefaultValue = Me.ucSkladnikiWybor.CurrentGroupID
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Me.TestDefinicji()
    End Sub

    Private Sub btnKreator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKreator.Click
        Dim skladnikdefinicja As cSKladnikDefinicja
        Dim def As String

        skladnikdefinicja = New cSKladnikDefinicja
        ' The wizard receives the current definition text and the chosen level.
        def = skladnikdefinicja.GetDefinition(Me.dstbWartosc.Value, Me.dsPOZIOM.Value)

        ' An empty result from the wizard leaves the existing definition as it is.
        If def <> "" Then
            Me.dstbWartosc.Value = def
        End If

    End Sub

    ''' <summary>
    ''' Obsługa przekazywania kodu ZUS-u do definicji systemu
    ''' </summary>
    Private Sub dsZUS_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dsZUS_KOD.CommandUp
        ' Sender is declared as Object, so dictionaryname and Text are resolved late-bound at run
        ' time. The field's text is replaced with the dialog's KodZUS after the dictionary is
        ' shown, then the dialog is closed.
        Dim dlg As frmZusDictionary

        dlg = New frmZusDictionary
        dlg.ShowDictionary(Sender.dictionaryname, Sender.Text)
        Sender.Text = dlg.KodZUS
        dlg.Close()

    End Sub

    ''' <summary>
    ''' Domyślne wyznaczenie slownika trzynastki orzas automatyczna zmiana 13 na 8 w trybie godmod
    ''' </summary>
    Private Sub dsDOD_SRDURLOP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsDOD_SRDURLOP.Leave
        ' Outside edit mode, leaving the field changes nothing.
        If Not Me.Manager.EditMode() Then Exit Sub

        If Me.dsDOD_SRDURLOP.Value = True Then
            ' Nothing happens when the flag is False, so a value chosen earlier is kept.
            Me.dsTyp_zaokres.Value = 1
        End If
    End Sub

    ''' <summary>
    ''' Domyślne wyznaczenie slowników chorobowych, automatyczna zmiana standardu na sztywny procent
    ''' </summary>
    Private Sub dsDOD_SRDDCHOROBA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsDOD_SRDDCHOROBA.Leave
        If Not Me.Manager.EditMode() Then Exit Sub

        ' If both flags are True, the type becomes 4. Otherwise, if dsDEC_CHOROBA is False, it
        ' becomes 3. For example, SRDDCHOROBA True, Staly False and DEC_CHOROBA False gives 3. In
        ' every other case the value is left unchanged.
        If Me.dsDOD_SRDDCHOROBA.Value = True And Me.dsStaly.Value = True Then
            Me.dssrd_chor_typ.Value = 4
        ElseIf Me.dsDEC_CHOROBA.Value = False Then
            Me.dssrd_chor_typ.Value = 3
        End If
    End Sub

    Private Sub llSave_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSave.LinkClicked
        ' With no selection CurrentID is -1, so nothing is exported.
        If Me.CurrentID > 0 Then
            Me.DefinitionSave()
        End If
    End Sub

    Private Sub llLoad_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llLoad.LinkClicked
        Me.DefinitionLoad()
    End Sub


#Region "Export i Import definicji składników"
    Private Sub DefinitionSave()
        Dim pathfile As String
        Dim root As Xml.XmlElement
        Dim dec As Xml.XmlDeclaration

        ' The suggested file name is the component name without spaces or dots. For example,
        ' "Dodatek st. pracy" becomes "Dodatekstpracy".
        pathfile = Me.dsNAZWA.Value.ToString.Replace(" ", "").Replace(".", "")

        Me.SaveFileDialog1.Title = "Wskaż plik dla definicji"
        Me.SaveFileDialog1.AddExtension = True
        Me.SaveFileDialog1.Filter = "Pliki xml|*.xml"
        Me.SaveFileDialog1.FilterIndex = 0
        Me.SaveFileDialog1.FileName = pathfile

        If Me.SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            pathfile = Me.SaveFileDialog1.FileName
        Else
            pathfile = ""
        End If

        ' A cancelled dialog leaves pathfile empty, and the method returns before XmlDoc is
        ' replaced.
        If pathfile = "" Then
            Exit Sub
        End If

        ' XmlDoc and its root element must exist before any xmlSave call, because xmlSave adds its
        ' elements to DocumentElement.
        Me.XmlDoc = New XmlDocument
        dec = Me.XmlDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing)
        root = Me.XmlDoc.CreateElement("SklDef")
        ' The declaration is appended before the root, so the root ends up as child 1.
        ' DefinitionLoad relies on that position.
        Me.XmlDoc.AppendChild(dec)
        Me.XmlDoc.AppendChild(root)

        ' xmlSave prepends, so these controls end up in the file in reverse order of these calls.
        ' Loading matches by name, so the order does not matter for import.
        Me.xmlSave(Me.dsNAZWA)
        Me.xmlSave(Me.dsTRAKTUJ_JAKO)
        Me.xmlSave(Me.dsSYSTEMOWY)
        Me.xmlSave(Me.dsFOR_ALL)
        Me.xmlSave(Me.dsPOZIOM)
        Me.xmlSave(Me.dscbGrupaID)
        Me.xmlSave(Me.dsOBLICZANY_PROG)
        Me.xmlSave(Me.dstbWartosc)
        Me.xmlSave(Me.dsZaokr)
        Me.xmlSave(Me.dsPOTRACENIE)
        Me.xmlSave(Me.dsKONTROLA)
        Me.xmlSave(Me.dsStaly)
        Me.xmlSave(Me.dsDEC_URLOP)
        Me.xmlSave(Me.dsDOD_SRDURLOP)
        Me.xmlSave(Me.dsTyp_zaokres)
        Me.xmlSave(Me.dsDEC_CHOROBA)
        Me.xmlSave(Me.dsDOD_SRDDCHOROBA)
        Me.xmlSave(Me.dssrd_chor_typ)
        Me.xmlSave(Me.dsZUS_KOD)
        Me.xmlSave(Me.dsDOD_NETTO)
        Me.xmlSave(Me.dsDOD_BRUTTO)
        Me.xmlSave(Me.dsDOD_PODSTOPOD)
        Me.xmlSave(Me.dsDOD_DOWYPLATY)
        Me.xmlSave(Me.dsDOD_ZUS1)
        Me.xmlSave(Me.dsDOD_ZUS2)
        Me.xmlSave(Me.dsDOD_ZUS3)
        Me.xmlSave(Me.dsDOD_ZUS4)
        Me.xmlSave(Me.dsDOD_Stazpracy)
        Me.xmlSave(Me.dsDOD_PREMIA)
        Me.xmlSave(Me.dsDOD_POTRWYPLATY)
        Me.xmlSave(Me.DsComboBoxBool7)
        Me.xmlSave(Me.dsDOD_PODSTdo13)
        Me.xmlSave(Me.dsDOD_POM1)
        Me.xmlSave(Me.dsDOD_POM2)
        Me.xmlSave(Me.dsDOD_POM3)
        Me.xmlSave(Me.dsDOD_POM4)
        Me.xmlSave(Me.dsDOD_POM5)
        Me.xmlSave(Me.dsDOD_POM6)
        Me.xmlSave(Me.dsDOD_POM7)
        Me.xmlSave(Me.dsDOD_POM8)
        Me.xmlSave(Me.dsDOD_POM9)
        Me.xmlSave(Me.dsDOD_POM10)
        Me.xmlSave(Me.DsComboBoxBool5)
        Me.xmlSave(Me.DsComboBoxBool6)
        Me.xmlSave(Me.DsComboBoxBool2)
        Me.xmlSave(Me.DsComboBoxBool3)
        Me.xmlSave(Me.DsComboBoxBool4)
        Me.xmlSave(Me.DsComboBoxBool1)
        Me.xmlSave(Me.DsComboBoxBool8)
        Me.xmlSave(Me.dskontokosztow)
        Me.xmlSave(Me.dsrozdysp_rp7)
        Me.xmlSave(Me.dsrozdysp_spec)

        ' XmlDocument.Save overwrites an existing file at this path.
        Me.XmlDoc.Save(pathfile)

    End Sub

    Private Sub DefinitionLoad()
        Dim pathfile As String = ""
        Dim root As XmlNode
        Dim nodes As XmlNodeList

        Me.OpenFileDialog1.Title = "Wskaż plik dla definicji"
        Me.OpenFileDialog1.Filter = "Pliki xml|*.xml"
        Me.OpenFileDialog1.FilterIndex = 0

        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            pathfile = Me.OpenFileDialog1.FileName
        Else
            pathfile = ""
        End If

        If pathfile = "" Then
            Exit Sub
        End If

        Me.XmlDoc = New XmlDocument()
        ' With no resolver, loading does not fetch DTDs or external entities that the file refers
        ' to.
        Me.XmlDoc.XmlResolver = Nothing

        Me.XmlDoc.Load(pathfile)
        ' Index 1 assumes the same layout DefinitionSave writes: the declaration is node 0 and the
        ' "SklDef" root is node 1.
        root = Me.XmlDoc.ChildNodes(1)
        nodes = root.ChildNodes

        ' Each call scans all the child nodes, so a control whose name is not in the file keeps
        ' its current value.
        Me.xmlLoad(Me.dsNAZWA, nodes)
        Me.xmlLoad(Me.dsTRAKTUJ_JAKO, nodes)
        Me.xmlLoad(Me.dsSYSTEMOWY, nodes)
        Me.xmlLoad(Me.dsFOR_ALL, nodes)
        Me.xmlLoad(Me.dsPOZIOM, nodes)
        Me.xmlLoad(Me.dscbGrupaID, nodes)
        Me.xmlLoad(Me.dsOBLICZANY_PROG, nodes)
        Me.xmlLoad(Me.dstbWartosc, nodes)
        Me.xmlLoad(Me.dsZaokr, nodes)
        Me.xmlLoad(Me.dsPOTRACENIE, nodes)
        Me.xmlLoad(Me.dsKONTROLA, nodes)
        Me.xmlLoad(Me.dsStaly, nodes)
        Me.xmlLoad(Me.dsDEC_URLOP, nodes)
        Me.xmlLoad(Me.dsDOD_SRDURLOP, nodes)
        Me.xmlLoad(Me.dsTyp_zaokres, nodes)
        Me.xmlLoad(Me.dsDEC_CHOROBA, nodes)
        Me.xmlLoad(Me.dsDOD_SRDDCHOROBA, nodes)
        Me.xmlLoad(Me.dssrd_chor_typ, nodes)
        Me.xmlLoad(Me.dsZUS_KOD, nodes)
        Me.xmlLoad(Me.dsDOD_NETTO, nodes)
        Me.xmlLoad(Me.dsDOD_BRUTTO, nodes)
        Me.xmlLoad(Me.dsDOD_PODSTOPOD, nodes)
        Me.xmlLoad(Me.dsDOD_DOWYPLATY, nodes)
        Me.xmlLoad(Me.dsDOD_ZUS1, nodes)
        Me.xmlLoad(Me.dsDOD_ZUS2, nodes)
        Me.xmlLoad(Me.dsDOD_ZUS3, nodes)
        Me.xmlLoad(Me.dsDOD_ZUS4, nodes)
        Me.xmlLoad(Me.dsDOD_Stazpracy, nodes)
        Me.xmlLoad(Me.dsDOD_PREMIA, nodes)
        Me.xmlLoad(Me.dsDOD_POTRWYPLATY, nodes)
        Me.xmlLoad(Me.DsComboBoxBool7, nodes)
        Me.xmlLoad(Me.dsDOD_PODSTdo13, nodes)
        Me.xmlLoad(Me.dsDOD_POM1, nodes)
        Me.xmlLoad(Me.dsDOD_POM2, nodes)
        Me.xmlLoad(Me.dsDOD_POM3, nodes)
        Me.xmlLoad(Me.dsDOD_POM4, nodes)
        Me.xmlLoad(Me.dsDOD_POM5, nodes)
        Me.xmlLoad(Me.dsDOD_POM6, nodes)
        Me.xmlLoad(Me.dsDOD_POM7, nodes)
        Me.xmlLoad(Me.dsDOD_POM8, nodes)
        Me.xmlLoad(Me.dsDOD_POM9, nodes)
        Me.xmlLoad(Me.dsDOD_POM10, nodes)
        Me.xmlLoad(Me.DsComboBoxBool5, nodes)
        Me.xmlLoad(Me.DsComboBoxBool6, nodes)
        Me.xmlLoad(Me.DsComboBoxBool2, nodes)
        Me.xmlLoad(Me.DsComboBoxBool3, nodes)
        Me.xmlLoad(Me.DsComboBoxBool4, nodes)
        Me.xmlLoad(Me.DsComboBoxBool1, nodes)
        Me.xmlLoad(Me.DsComboBoxBool8, nodes)
        Me.xmlLoad(Me.dskontokosztow, nodes)
        Me.xmlLoad(Me.dsrozdysp_rp7, nodes)
        Me.xmlLoad(Me.dsrozdysp_spec, nodes)

    End Sub


    ''' <summary>
    ''' Writes a single "control" element with the control's Name and its Value as attributes. It
    ''' prepends the element to the root, so it depends on XmlDoc having been created by
    ''' DefinitionSave.
    ''' </summary>
    Private Sub xmlSave(ByVal ctrl As Lanlerix.Controls.dsTextBox)
        Dim newelement As XmlElement

        newelement = Me.XmlDoc.CreateElement("control")
        newelement.SetAttribute("name", ctrl.Name)
        newelement.SetAttribute("value", ctrl.Value)

        Me.XmlDoc.DocumentElement.PrependChild(newelement)

    End Sub

    ''' <summary>
    ''' This is the combo box overload. It stores the selected Value, such as an ID from the bound
    ''' table, not the displayed text.
    ''' </summary>
    Private Sub xmlSave(ByVal ctrl As Lanlerix.Controls.dsComboBox)
        Dim newelement As XmlElement

        newelement = Me.XmlDoc.CreateElement("control")
        newelement.SetAttribute("name", ctrl.Name)
        newelement.SetAttribute("value", ctrl.Value)

        Me.XmlDoc.DocumentElement.PrependChild(newelement)
    End Sub

    ''' <summary>
    ''' Copies the "value" attribute of every node whose "name" attribute equals the control's Name.
    ''' If several nodes match, the last one wins. Every node is expected to carry both attributes.
    ''' </summary>
    Private Sub xmlLoad(ByVal ctrl As Lanlerix.Controls.dsTextBox, ByVal nodes As XmlNodeList)
        For Each node As Xml.XmlNode In nodes
            If node.Attributes("name").InnerText = ctrl.Name Then
                ctrl.Value = node.Attributes("value").InnerText
            End If
        Next
    End Sub

    ''' <summary>
    ''' This is the combo box overload. The stored value is assigned as a string, and the control
    ''' has to match it against its own list.
    ''' </summary>
    Private Sub xmlLoad(ByVal ctrl As Lanlerix.Controls.dsComboBox, ByVal nodes As XmlNodeList)
        For Each node As Xml.XmlNode In nodes
            If node.Attributes("name").InnerText = ctrl.Name Then
                ctrl.Value = node.Attributes("value").InnerText
            End If
        Next
    End Sub

#End Region


End Class
