' Validates, prints, edits and manages saved PIT declarations on this form, all working on the
' shared _Param table of field values keyed "P1", "P2" and so on. The check routines read field
' numbers that depend on DeklaracjaTyp and DeklaracjaWersja, then append to _checkMsg or return a
' flag. Edit fills DsgEdit with field descriptions from an XML file, ChangeField writes edits back
' into _Param, and Print saves _Param and sends it to printing. The command panel built on load
' dispatches to Generate, Print, DeklaracjaShow and DeklaracjaDelete, while DeklarcjeShow
' refreshes the saved-declaration list on the third tab.
Imports KadryWydruki
Imports Lanlerix.Controls
Imports Lanlerix.Common
Imports Lanlerix.Common.Xml
Imports Lanlerix.Kadry.Logic

Partial Public Class FrmPlaceDeklaracjePIT
    Inherits KadryApplication.Controls.BaseForm

    ''' <summary>
    ''' Declaration kinds that the checks and handlers below switch on through DeklaracjaTyp.
    ''' </summary>
    Private Enum enDeklaracjaTyp
        PIT4
        PIT11
        PIT40
        PIT2
        PIT4R
        PIT8AR
        PIT8C
        IFT1R
    End Enum

    Private Enum enTypOkresuDeklaracji
        RokMiesiac
        ROk
        DataOdDo
    End Enum

    ''' <summary>
    ''' Explicitly numbered from 1, so zlozenie is 1 and korekta is 2 rather than the default 0 and
    ''' 1.
    ''' </summary>
    Private Enum enFormularzROdzaj
        zlozenie = 1
        korekta = 2
    End Enum


    ''' <summary>
    ''' Appends to _checkMsg instead of returning a result. The payer check and the person check
    ''' each choose a field number from DeklaracjaTyp, and both are skipped while that number is 0.
    ''' </summary>
    Private Sub SprNiepoprawnyNIPPESEL(ByVal typ As enDeklaracjaTyp)
        Dim poleNr As Integer
        poleNr = 0
        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT11, enDeklaracjaTyp.PIT40, enDeklaracjaTyp.PIT4R, enDeklaracjaTyp.PIT8AR, enDeklaracjaTyp.PIT8C
                poleNr = 1
        End Select
        If poleNr <> 0 Then
            ' Dashes are stripped before the length test, so "123-456-78-90" becomes "1234567890"
            ' and passes with length 10. Unlike the person check below, this test checks only the
            ' length.
            Dim NipPlatnikaTxt = _Param("P" & poleNr).ToString.Trim.Replace("-", "")
            If NipPlatnikaTxt.Length <> 10 Then
                _checkMsg &= "Niepoprawny NIP płatnika" & vbCrLf
            End If
        End If
        ' The person's identifier field moves with the form version. For example, PIT11 version 22
        ' reads P11 and any other PIT11 version reads P10. PIT4R and PIT8AR reset the number to 0,
        ' so they get no person check.
        Select Case DeklaracjaTyp

            Case enDeklaracjaTyp.PIT40
                Select Case DeklaracjaWersja
                    Case 21
                        poleNr = 10
                    Case Else
                        poleNr = 9
                End Select

            Case enDeklaracjaTyp.PIT11
                Select Case DeklaracjaWersja
                    Case 22
                        poleNr = 11
                    Case Else
                        poleNr = 10
                End Select

            Case enDeklaracjaTyp.PIT8C
                poleNr = 10

            Case enDeklaracjaTyp.PIT4R, enDeklaracjaTyp.PIT8AR
                poleNr = 0
        End Select

        If poleNr <> 0 Then
            Dim nipTxt = _Param("P" & poleNr).ToString.Trim.Replace("-", "")
            ' _currentPracIdentyfikatorNIP selects the expected format: 10 numeric characters for
            ' a NIP, otherwise 11 numeric characters for a PESEL. The message is prefixed with
            ' NazwiskozPit so it names the person.
            If _currentPracIdentyfikatorNIP Then
                If Not (nipTxt.Length = 10) Or Not IsNumeric(nipTxt) Then _checkMsg &= NazwiskozPit(DeklaracjaTyp) & "-niepoprawny NIP" & vbCrLf
            Else
                If Not (nipTxt.Length = 11) Or Not IsNumeric(nipTxt) Then _checkMsg &= NazwiskozPit(DeklaracjaTyp) & "-niepoprawny PESEL" & vbCrLf
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every amount field in the range for the current type and version has
    ''' no positive value. For example, PIT11 version 22 scans P29 to P69, and PIT8C scans only P25.
    ''' Any other type returns False at once.
    ''' </summary>
    Private Function DeklaracjaZerowa(ByVal typ As enDeklaracjaTyp) As Boolean
        Dim start As Integer
        Dim itemIndex As Integer
        Dim i As Integer
        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT11
                Select Case DeklaracjaWersja
                    Case 22
                        start = 29
                        i = 69
                    Case Else
                        start = 25
                        i = 65
                End Select
            Case enDeklaracjaTyp.PIT40
                Select Case DeklaracjaWersja
                    Case 21
                        start = 29
                        i = 60
                    Case Else
                        start = 25
                        i = 56
                End Select
            Case enDeklaracjaTyp.PIT8C
                start = 25
                i = 25
            Case Else
                Return False
        End Select

        For itemIndex = start To i
            Try
                ' Val reads the leading number, so "150" returns False here, while "abc" or an
                ' empty value gives 0 and is passed over. A lookup that throws is swallowed, so
                ' that field counts as zero.
                If Val(_Param("P" & itemIndex)) > 0 Then
                    Return False
                End If
            Catch ex As Exception
            End Try
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns True when the country name field does not match the country code in KrajKOD. The
    ''' name field's number depends on type and version; for example, PIT40 version 21 uses P17.
    ''' Types other than PIT11, PIT40 and PIT8C return False.
    ''' </summary>
    Private Function DeklaracjaZlyKraj(ByVal typ As enDeklaracjaTyp) As Boolean
        Dim kraj As String
        Dim krajkod As String
        Dim i As Integer
        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT11
                Select Case DeklaracjaWersja
                    Case 22
                        i = 18
                    Case Else
                        i = 14
                End Select
            Case enDeklaracjaTyp.PIT40
                Select Case DeklaracjaWersja
                    Case 21
                        i = 17
                    Case Else
                        i = 13
                End Select
            Case enDeklaracjaTyp.PIT8C
                i = 14
            Case Else
                Return False
        End Select
        krajkod = _Param("KrajKOD").ToString.Trim.ToUpper
        kraj = _Param("P" & i).ToString.Trim.ToUpper

        ' Code "PL" must pair with the name "POLSKA", compared in upper case after trimming.
        If krajkod = "PL" And (Not kraj = "POLSKA") Then
            Return True
        End If

        ' Other codes are checked against the name that the dictionary file gives for the
        ' "krajsymbol" entry. The dictionary's upper-cased name must equal the field exactly, so
        ' "niemcy" matches a dictionary name of "Niemcy".
        Dim x As New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        Dim z As String
        z = x.GetName("krajsymbol", krajkod).Trim.ToUpper
        If Not kraj = z Then
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' Returns True as soon as one required address field is empty. With KrajKOD "PL", seven fields
    ''' are required; otherwise a single field is required, at a position that depends on the
    ''' version.
    ''' </summary>
    Private Function DeklaracjaZeroweAdresy(ByVal typ As enDeklaracjaTyp) As Boolean
        Dim i As Integer
        Dim itemsIndex() As Integer
        Select Case DeklaracjaTyp
            Case enDeklaracjaTyp.PIT8C
                If _Param("KrajKOD") = "PL" Then
                    itemsIndex = {15, 16, 17, 19, 21, 22, 23}
                Else
                    itemsIndex = {21}
                End If
            Case enDeklaracjaTyp.PIT11
                Select Case DeklaracjaWersja
                    Case 22
                        If _Param("KrajKOD") = "PL" Then
                            itemsIndex = {19, 20, 21, 23, 25, 26, 27}
                        Else
                            itemsIndex = {25}
                        End If
                    Case Else
                        If _Param("KrajKOD") = "PL" Then
                            itemsIndex = {15, 16, 17, 19, 21, 22, 23}
                        Else
                            itemsIndex = {21}
                        End If
                End Select
            Case enDeklaracjaTyp.PIT40
                Select Case DeklaracjaWersja
                    Case 21
                        If _Param("KrajKOD") = "PL" Then
                            itemsIndex = {18, 19, 20, 22, 24, 25, 27}
                        Else
                            itemsIndex = {24}
                        End If
                    Case Else
                        If _Param("KrajKOD") = "PL" Then
                            itemsIndex = {14, 15, 16, 18, 20, 21, 22}
                        Else
                            itemsIndex = {20}
                        End If
                End Select
            Case Else
                Return False
        End Select

        ' The loop always runs to index 6. With a one-element list, the later indexes throw and
        ' the Catch swallows them, so only the existing entries decide the result.
        For i = 0 To 6
            Try
                If _Param("P" & itemsIndex(i)) = "" Then Return True
            Catch ex As Exception
            End Try
        Next
        Return False
    End Function


    ''' <summary>
    ''' SaveEDeklaracja runs on every call. The Firma save happens only when Save is True, which
    ''' lets DeklaracjaShow reprint a stored declaration without saving it again. The print key is
    ''' built in lower case; for example, DeklaracjaN "PIT11" gives "deklaracja.pit11".
    ''' </summary>
    Private Sub Print(Optional ByVal Save As Boolean = True, Optional ByVal DeklaracjaN As String = "", Optional ByVal ContinuousParam As Integer = 0)
        Dim KeyName As String
        Dim Param As WydrukiHashTable

        SaveEDeklaracja()
        If Save Then
            Dim F As New Firma(False)
            F.DeklaracjaPITSave(DeklaracjaName, DeklaracjaWersja, _Param, Rok, Miesiac, _CurrentDeklaracjaPracID)
        End If


        If DeklaracjaN = "" Then DeklaracjaN = DeklaracjaName
        KeyName = "deklaracja." & DeklaracjaN
        KeyName = KeyName.ToLower
        ' Printing receives a WydrukiHashTable built from _Param rather than _Param itself.
        Param = New WydrukiHashTable(_Param)
        PrintStart(KeyName, Param, ContinuousParam)

    End Sub

    ''' <summary>
    ''' Builds the edit grid from the definition file named after DeklaracjaName and
    ''' DeklaracjaWersja, then shows the second tab. NoRefresh is held True while rows are added and
    ''' cleared afterwards.
    ''' </summary>
    Private Sub Edit()
        Dim FileName As String
        Dim ds As DataSet
        Dim dt As DataTable
        Dim i As Integer
        Dim descr As String
        Dim fieldKey As String
        Dim fieldValue As String

        DsgEdit.NoRefresh = True
        With DsgEdit.Columns
            .Clear()
            .Add(New dsGrid.ColumnHeader("LP", 40, HorizontalAlignment.Center, "Deklaracja PIT"))
            .Add(New dsGrid.ColumnHeader("Pole", 300, HorizontalAlignment.Left, ""))
            .Add(New dsGrid.ColumnHeader("Wartość", 150, HorizontalAlignment.Left, ""))
        End With

        FileName = MyApplication.CurrentDirectory() & "deklaracje\" & DeklaracjaName & "_" & DeklaracjaWersja & ".xml"

        ds = New DataSet
        ds.ReadXml(FileName)
        dt = ds.Tables("item")

        DsgEdit.Items.Clear()
        ' Field numbers 1 to 214 are probed, and only numbers with a description in the file
        ' become rows. Each row key is "P" plus the number, the same key ChangeField uses to write
        ' back into _Param.
        For i = 1 To 214
            descr = FindFieldDescription(dt, i)
            If Not descr = "" Then
                fieldKey = "P" & i
                fieldValue = ""
                If _Param.ContainsKey(fieldKey) Then
                    fieldValue = _Param(fieldKey)
                End If
                DsgEdit.Items.Add(New dsGrid.dsGridItem("P" & i, New String() {i, descr, fieldValue}, -1))
            End If
        Next
        DsgEdit.NoRefresh = False

        TabPage2.Visible = True
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Linear search of the "item" table. Column 0 holds the field number and column 3 its
    ''' description. An empty string means the number is not described, and Edit skips it.
    ''' </summary>
    Private Function FindFieldDescription(ByVal dt As DataTable, ByVal Number As Integer) As String
        For i As Integer = 0 To dt.Rows.Count - 1
            If CType(dt.Rows(i)(0), Integer) = Number Then
                Return dt.Rows(i)(3).ToString
            End If
        Next
        Return ""
    End Function

    Private Sub ChangeField()
        If DsgEdit.SelectedItem Is Nothing Then Exit Sub
        Dim Item As dsGrid.dsGridItem = DsgEdit.SelectedItem

        Dim NewValue As String
        NewValue = InputBox("Wprowadź nową wartość dla pola: " & Item.Column(1), "Korekta", Item.Column(2), Me.Left, Me.Top + Me.Height)
        ' An empty answer, which InputBox also returns on Cancel, leaves the field unchanged, so a
        ' field cannot be cleared from here.
        If NewValue = "" Then Exit Sub

        ' Updates both the backing _Param value and the visible cell, keeping Print in step with
        ' what the grid shows.
        _Param(Item.Key) = NewValue
        Item.Column(2) = NewValue
        DsgEdit.Refresh()
    End Sub

    Private Sub FrmPlaceDeklaracjePIT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblKryteria.Text = "Deklaracje skarbowe"

        Dim F As New Firma(False)
        txtImie.Text = F.PitImie
        txtNazwisko.Text = F.PitNazwisko

        lstPitR.Value = False
        dscbNIP3.Value = False
        DeklaracjaTypShow()
        ' The edit tab stays hidden until Edit fills it and makes it visible.
        TabControl1.TabPages(1).Visible = False

        ' The string keys "1", "2", "3", "5" and "6" are the values matched in
        ' XPanelCommand2_CommandClick. The empty Add calls insert separators.
        With XPanelCommand2.Commands
            .Add("Generuj deklarację (wydruk)", "1", 0, True, True)
            .Add("Generuj deklarację (edycja)", "2", 0, True, True)
            .Add()
            .Add("Pokaż deklarację", "5", 0, True, False)
            .Add("Usuń deklarację", "6", 0, True, False)
            .Add()
            .Add("Zmień wartośc pola", "3", 0, True, False)
        End With
        lstPrac.SelectedIndex = 0
        dsprzegladDeklaracjiType.SelectedIndex = 0
        dsRodzajFormularza.SelectedIndex = 0
    End Sub

    Private Sub optpit4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optpit40.Click, optpit11.Click, optpit4.Click, optPit2.Click, _
                                                                                optPit4R.Click, optPIT8C.Click, optIFT1r.Click, optPit8AR.Click
        DeklaracjaTypShow()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ChangeTab()
    End Sub


    Private Sub DsgEdit_ItemDblClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsgEdit.ItemDblClick
        ChangeField()
    End Sub

    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick
        Select Case ExecuteName
            ' On the first tab, a new declaration is generated; once the edit tab is active, the
            ' edited _Param is printed instead. PIT11 is refused when DataOd and DataDo fall in
            ' different years.
            Case 1
                If TabControl1.SelectedIndex = 0 Then
                    If DeklaracjaTyp = enDeklaracjaTyp.PIT11 And (Not DataOd.Year = DataDo.Year) Then
                        MsgBox("Rok w polu 'data od' i 'data do' musi być taki sam", MsgBoxStyle.Information, "Operacja niemożliwa")
                    Else
                        Generate(False)
                    End If
                Else
                    Print()
                End If
            Case 2

                ' With the first lstPrac entry selected, the editable preview is refused for
                ' PIT11, PIT40 and PIT2, as the message states.
                If lstPrac.SelectedIndex = 0 Then
                    Select Case DeklaracjaTyp
                        Case enDeklaracjaTyp.PIT11, enDeklaracjaTyp.PIT40, enDeklaracjaTyp.PIT2
                            MsgBox("Nie można jednocześnie wygenerować podglądu dla wielu osób", MsgBoxStyle.Information, "Operacja niemożliwa")
                            Exit Sub
                    End Select
                End If
                Generate(True)
            Case 3
                ChangeField()
            Case 5
                DeklaracjaShow()
            Case 6
                DeklaracjaDelete()
        End Select
    End Sub

    Private Sub dsRodzajDeklaracji_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsprzegladDeklaracjiType.SelectedIndexChanged
        DeklarcjeShow()
    End Sub

    ''' <summary>
    ''' Runs only while the third tab is active, so selecting a type elsewhere does nothing. The
    ''' combo index maps to a type string passed to DeklaracjaPITList together with Rok. Index 0
    ''' passes "".
    ''' </summary>
    Private Sub DeklarcjeShow()
        If TabControl1.SelectedIndex <> 2 Then Exit Sub

        With dsDeklaracjiList
            .Columns.Clear()
            .Columns.Add(New dsGrid.ColumnHeader("Typ", 100, HorizontalAlignment.Left, "Lista obliczonych deklaracji"))
            .Columns.Add(New dsGrid.ColumnHeader("Wer.", 80, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Rok", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Okres", 100, HorizontalAlignment.Left, ""))
            .Columns.Add(New dsGrid.ColumnHeader("Dla", 200, HorizontalAlignment.Left, ""))
        End With

        Dim F As New Firma(False)
        Dim [type] As String = ""

        Select Case dsprzegladDeklaracjiType.SelectedIndex
            Case 0
                [type] = ""
            Case 1
                [type] = "pit4"
            Case 2
                [type] = "pit11"
            Case 3
                [type] = "pit40"
            Case 4
                [type] = "pit2"
            Case 5
                [type] = "pit4r"
            Case 6
                [type] = "pit8ar"
            Case 7
                [type] = "pit8c"
            Case 8
                [type] = "ift1r"
        End Select

        Dim dt As DataTable = F.DeklaracjaPITList([type], Rok)

        dsDeklaracjiList.Fill(dt)
    End Sub

    Private Sub DeklaracjaShow()
        If dsDeklaracjiList.SelectedItem Is Nothing Then
            MsgBox("Wybierz deklaracje", MsgBoxStyle.Information, "Deklaracje")
            Exit Sub
        End If
        ' The list row's Key is the stored declaration id, and column 0 holds the name used to
        ' pick the print layout.
        Dim deklID As Long
        Dim decklName As String
        Dim deklar As Firma.structDeklaracjaPIT
        deklID = dsDeklaracjiList.SelectedItem.Key
        decklName = dsDeklaracjiList.SelectedItem.Column(0)
        Dim F As New Firma(False)
        deklar = F.DeklaracjaPITGet(deklID)
        ' The old table is cleared before _Param is pointed at the stored fields.
        If Not _Param Is Nothing Then _Param.Clear()
        _Param = deklar.PolaHashTable
        Try
            ' Removed first so that the Add below does not fail on an existing key. Any error from
            ' Remove is ignored.
            _Param.Remove("deklaracja.wersja")
        Catch
        End Try
        _Param.Add("deklaracja.wersja", deklar.Wersja)

        Print(False, decklName)
    End Sub

    Private Sub DeklaracjaDelete()
        If dsDeklaracjiList.SelectedItem Is Nothing Then
            MsgBox("Wybierz deklaracje", MsgBoxStyle.Information, "Deklaracje")
            Exit Sub
        End If
        ' Deletion needs a Yes answer. The list is then reloaded so the removed row disappears.
        If MsgBox("Na pewno usunąć deklarację ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Deklaracje") = MsgBoxResult.No Then Exit Sub
        Dim deklID As Long
        deklID = dsDeklaracjiList.SelectedItem.Key

        Dim F As New Firma(False)
        F.DeklaracjaPITDelete(deklID)
        DeklarcjeShow()
    End Sub

    Private Sub chkEdEklaracjeInfor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEdEklaracjeInfor.CheckedChanged
        lstPracSetIndex()
    End Sub

    ''' <summary>
    ''' Keeps lstPrac in step with the checkbox: index 0 when checked, index 1 otherwise.
    ''' </summary>
    Private Sub lstPracSetIndex()
        If chkEdEklaracjeInfor.Checked Then
            lstPrac.SelectedIndex = 0
        Else
            lstPrac.SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Commas from FormatToDecimal are replaced with dots. For example, "1234,50" becomes
    ''' "1234.50".
    ''' </summary>
    Private Function fmtDEC(ByVal val As Decimal) As String
        Dim tmp As String
        tmp = Formating.FormatToDecimal(val)
        tmp = tmp.Replace(",", ".")
        Return tmp
    End Function
End Class
