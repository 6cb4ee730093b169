Imports Lanlerix.Kadry.Logic

Partial Public Class frmPlaceObliczanie
    Inherits KadryApplication.Controls.BaseForm


    ''' <summary>
    ''' The date picked in the main window, copied on every show or refresh; the constants valid at
    ''' this date fill _htStale, and the calculator is created with it.
    ''' </summary>
    Private _CurrentDate As Date
    ''' <summary>
    ''' Month and year of _CurrentDate; Kalendarz uses them to load calendars, and the header label
    ''' shows them.
    ''' </summary>
    Private _CurrentMies As Integer
    Private _CurrentRok As Integer
    ''' <summary>
    ''' The payroll period chosen in the main window, loaded in Execute; StaleInit reads its payment
    ''' fields and UsunPlace deletes by its ID.
    ''' </summary>
    Private _currentOkres As Place.structOkres



    Private FirmaLogic As Firma


    ''' <summary>
    ''' Rebuilt with _CurrentDate on each show or refresh, so it always matches the date last read
    ''' from the main window.
    ''' </summary>
    Private Calculator As MyCalc

    ''' <summary>
    ''' Kalendarz reads this for its missing-calendar message, so it must point to the employee
    ''' whose calendar is being looked up.
    ''' </summary>
    Private Pracownik As Kadry.cPracownik

    ''' <summary>
    ''' Constants valid at _CurrentDate; filled by StaleInit and read by StalaGetWartoscEx.
    ''' </summary>
    Private _htStale As Hashtable
    ''' <summary>
    ''' Constants valid on the period's payment date; StalaGetWartoscEx uses this table for
    ''' payout-period constants only.
    ''' </summary>
    Private _htStaleMomentWyplaty As Hashtable

    ''' <summary>
    ''' FillPrac fills this list; when it ends up empty, Execute disables both buttons.
    ''' </summary>
    Friend WithEvents PracList As System.Windows.Forms.CheckedListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdOblicz As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents pbAll As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSkladnik As System.Windows.Forms.Label
    Friend WithEvents pbPrac As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstPoziomDo As System.Windows.Forms.ComboBox
    Friend WithEvents lstPoziomOd As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The order of the three entries matters, because UsunPlace tests SelectedIndex = 2 for the
    ''' "do not compute again" choice.
    ''' </summary>
    Friend WithEvents lstObliczStale As System.Windows.Forms.ComboBox
    Friend WithEvents chkObliczone As System.Windows.Forms.CheckBox
    Friend WithEvents ckhEkwiwalentUrlopEtat As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Set to Visible = False, so neither equivalent-leave checkbox is shown to the user.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ckhEkwiwalentUrlopZaokr As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Starts checked, so the group option is the default choice.
    ''' </summary>
    Friend WithEvents rdGrupa As System.Windows.Forms.RadioButton
    Friend WithEvents rdPrac As System.Windows.Forms.RadioButton
    Friend WithEvents btnDelete As System.Windows.Forms.Button


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PracList = New System.Windows.Forms.CheckedListBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnDelete = New System.Windows.Forms.Button
        Me.cmdOblicz = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblTime = New System.Windows.Forms.Label
        Me.pbAll = New System.Windows.Forms.ProgressBar
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSkladnik = New System.Windows.Forms.Label
        Me.pbPrac = New System.Windows.Forms.ProgressBar
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ckhEkwiwalentUrlopZaokr = New System.Windows.Forms.CheckBox
        Me.ckhEkwiwalentUrlopEtat = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstPoziomDo = New System.Windows.Forms.ComboBox
        Me.lstPoziomOd = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lstObliczStale = New System.Windows.Forms.ComboBox
        Me.chkObliczone = New System.Windows.Forms.CheckBox
        Me.rdGrupa = New System.Windows.Forms.RadioButton
        Me.rdPrac = New System.Windows.Forms.RadioButton
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PracList
        '
        Me.PracList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PracList.BackColor = System.Drawing.Color.Beige
        Me.PracList.Location = New System.Drawing.Point(4, 73)
        Me.PracList.Name = "PracList"
        Me.PracList.Size = New System.Drawing.Size(348, 409)
        Me.PracList.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(432, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(368, 312)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.btnDelete)
        Me.TabPage1.Controls.Add(Me.cmdOblicz)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(360, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Obliczanie"
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(80, 240)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(196, 28)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "Usuń obliczone płace"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'cmdOblicz
        '
        Me.cmdOblicz.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.cmdOblicz.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOblicz.Location = New System.Drawing.Point(80, 188)
        Me.cmdOblicz.Name = "cmdOblicz"
        Me.cmdOblicz.Size = New System.Drawing.Size(196, 44)
        Me.cmdOblicz.TabIndex = 9
        Me.cmdOblicz.Text = "Oblicz płace"
        Me.cmdOblicz.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox2.Controls.Add(Me.lblTime)
        Me.GroupBox2.Controls.Add(Me.pbAll)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 68)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cały proces"
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(8, 16)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(320, 20)
        Me.lblTime.TabIndex = 5
        Me.lblTime.Text = "Przewidywany pozostały czas:"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbAll
        '
        Me.pbAll.Location = New System.Drawing.Point(4, 36)
        Me.pbAll.Name = "pbAll"
        Me.pbAll.Size = New System.Drawing.Size(324, 24)
        Me.pbAll.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox1.Controls.Add(Me.lblSkladnik)
        Me.GroupBox1.Controls.Add(Me.pbPrac)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(344, 72)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Aktualna osoba"
        '
        'lblSkladnik
        '
        Me.lblSkladnik.Location = New System.Drawing.Point(8, 16)
        Me.lblSkladnik.Name = "lblSkladnik"
        Me.lblSkladnik.Size = New System.Drawing.Size(324, 24)
        Me.lblSkladnik.TabIndex = 3
        Me.lblSkladnik.Text = "Składnik:"
        '
        'pbPrac
        '
        Me.pbPrac.Location = New System.Drawing.Point(4, 40)
        Me.pbPrac.Name = "pbPrac"
        Me.pbPrac.Size = New System.Drawing.Size(324, 24)
        Me.pbPrac.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(360, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Opcje"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox5.Controls.Add(Me.ckhEkwiwalentUrlopZaokr)
        Me.GroupBox5.Controls.Add(Me.ckhEkwiwalentUrlopEtat)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 148)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(340, 68)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ekwiwalent za urlop"
        Me.GroupBox5.Visible = False
        '
        'ckhEkwiwalentUrlopZaokr
        '
        Me.ckhEkwiwalentUrlopZaokr.Location = New System.Drawing.Point(12, 40)
        Me.ckhEkwiwalentUrlopZaokr.Name = "ckhEkwiwalentUrlopZaokr"
        Me.ckhEkwiwalentUrlopZaokr.Size = New System.Drawing.Size(256, 20)
        Me.ckhEkwiwalentUrlopZaokr.TabIndex = 12
        Me.ckhEkwiwalentUrlopZaokr.Text = "Zaokrąglanie wyników pośrednich"
        '
        'ckhEkwiwalentUrlopEtat
        '
        Me.ckhEkwiwalentUrlopEtat.Location = New System.Drawing.Point(12, 20)
        Me.ckhEkwiwalentUrlopEtat.Name = "ckhEkwiwalentUrlopEtat"
        Me.ckhEkwiwalentUrlopEtat.Size = New System.Drawing.Size(256, 20)
        Me.ckhEkwiwalentUrlopEtat.TabIndex = 11
        Me.ckhEkwiwalentUrlopEtat.Text = "Uwzględniaj wymiar eteatu"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.lstPoziomDo)
        Me.GroupBox4.Controls.Add(Me.lstPoziomOd)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(344, 80)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Oblicz składniki w poziomach:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Do:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Od:"
        '
        'lstPoziomDo
        '
        Me.lstPoziomDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPoziomDo.Location = New System.Drawing.Point(64, 48)
        Me.lstPoziomDo.Name = "lstPoziomDo"
        Me.lstPoziomDo.Size = New System.Drawing.Size(200, 21)
        Me.lstPoziomDo.TabIndex = 1
        '
        'lstPoziomOd
        '
        Me.lstPoziomOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPoziomOd.Location = New System.Drawing.Point(64, 24)
        Me.lstPoziomOd.Name = "lstPoziomOd"
        Me.lstPoziomOd.Size = New System.Drawing.Size(200, 21)
        Me.lstPoziomOd.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FloralWhite
        Me.GroupBox3.Controls.Add(Me.lstObliczStale)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(344, 48)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Zmienne globalne"
        '
        'lstObliczStale
        '
        Me.lstObliczStale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstObliczStale.Items.AddRange(New Object() {"Zmienne globalne nie obliczone - OBLICZ", "Zmienne globalne obliczone - OBLICZ ponownie", "Zmienne globalne obliczone - NIE OBLICZAJ"})
        Me.lstObliczStale.Location = New System.Drawing.Point(8, 16)
        Me.lstObliczStale.Name = "lstObliczStale"
        Me.lstObliczStale.Size = New System.Drawing.Size(328, 21)
        Me.lstObliczStale.TabIndex = 3
        '
        'chkObliczone
        '
        Me.chkObliczone.Location = New System.Drawing.Point(7, 54)
        Me.chkObliczone.Name = "chkObliczone"
        Me.chkObliczone.Size = New System.Drawing.Size(344, 16)
        Me.chkObliczone.TabIndex = 11
        Me.chkObliczone.Text = "Tylko osoby którym jeszcze nie obliczono płac."
        '
        'rdGrupa
        '
        Me.rdGrupa.AutoSize = True
        Me.rdGrupa.Checked = True
        Me.rdGrupa.Location = New System.Drawing.Point(7, 35)
        Me.rdGrupa.Name = "rdGrupa"
        Me.rdGrupa.Size = New System.Drawing.Size(165, 17)
        Me.rdGrupa.TabIndex = 12
        Me.rdGrupa.TabStop = True
        Me.rdGrupa.Text = "Obliczanie dla wybranej grupy"
        Me.rdGrupa.UseVisualStyleBackColor = True
        '
        'rdPrac
        '
        Me.rdPrac.AutoSize = True
        Me.rdPrac.Location = New System.Drawing.Point(185, 35)
        Me.rdPrac.Name = "rdPrac"
        Me.rdPrac.Size = New System.Drawing.Size(167, 17)
        Me.rdPrac.TabIndex = 13
        Me.rdPrac.Text = "Obliczanie dla wybranej osoby"
        Me.rdPrac.UseVisualStyleBackColor = True
        '
        'frmPlaceObliczanie
        '
        Me.AutoScroll = False
        Me.ClientSize = New System.Drawing.Size(818, 496)
        Me.Controls.Add(Me.rdPrac)
        Me.Controls.Add(Me.rdGrupa)
        Me.Controls.Add(Me.chkObliczone)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PracList)
        Me.Name = "frmPlaceObliczanie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obliczanie płac"
        Me.Controls.SetChildIndex(Me.PracList, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.chkObliczone, 0)
        Me.Controls.SetChildIndex(Me.rdGrupa, 0)
        Me.Controls.SetChildIndex(Me.rdPrac, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
    ''' <summary>
    ''' Zwraca czy stan licencji pozwala na obsługę tak dużo pracowników
    ''' </summary>
    Private Function SprawdzLicencje() As Boolean
        ' Only employees not yet dismissed count against the licence limit.
        Dim iPracCnt As Integer = KadryLogic.PracownicyNieZwolnieniCount
        ' Val reads the leading number of the licence spec and gives 0 if there is none, so any
        ' active employee then exceeds the limit. Example: spec "50" with 51 active employees
        ' returns False.
        Dim iPracLicencja As Integer = Val(Licencja.ProgramSpec)
        ' Equal counts pass: a spec of 50 with 50 active employees returns True.
        If iPracLicencja < iPracCnt Then
            MsgBox("UWAGA ilość obsługiwanych pracowników przekroczyła ilość dopuszczalną na podstawie posiadanej licencji. W celu zalegalizowania obsługi skontaktuj się z dostawcą oprogramowania", MsgBoxStyle.Exclamation, "Licencja")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Two-level cache: employee ID to calendar ID, then calendar ID to the calendar for
    ''' _CurrentMies/_CurrentRok. Entries are not keyed by month, so KalendarzeClear must run before
    ''' the month changes.
    ''' </summary>
    Private ReadOnly Property Kalendarz(ByVal PracID As Int64) As CzasPracy.structKalendarz
        Get
            If _KalendarzePrac(PracID) = Nothing Then 'nie znamy pointera na kalendarz tego pracownika
                ' Only asked when the employee has no cached entry yet.
                Dim iKalID As Int64 = CzasPracyLogic.GetPracKalId(PracID)
                ' For an Int64, comparing with Nothing means comparing with 0, so a calendar ID of
                ' 0 counts as no calendar.
                If iKalID <> Nothing Then
                    _KalendarzePrac.Add(PracID, iKalID)
                Else
                    ' The message uses the Pracownik field, not PracID, so Pracownik must already
                    ' hold the employee being computed.
                    MsgBox("Brak definicji kalendarza dla:" & _
                                vbTab & vbTab & vbNewLine & _
                                 "- pracownika: " & Pracownik.Name & vbNewLine & _
                                "W celu zapewnienia prawidlowych obliczen należy przypisać pracownikowi kalendarz.", _
                                MsgBoxStyle.Information, "Obliczanie płac")
                    ' The missing calendar is not cached, so the message appears again on every
                    ' call for the same employee. Callers get a calendar with ID 0.
                    Return New CzasPracy.structKalendarz With {.ID = 0}
                End If
            End If
            ' From here on the first-level entry exists, because the branch above either added it
            ' or returned.
            Dim ID As Int64 = _KalendarzePrac(PracID) 'mamy pointer
            ' The second level is keyed by calendar ID, so employees who share a calendar cause
            ' only one load.
            If _Kalendarze(ID) Is Nothing Then 'czy kalendarz jest już w ramie
                ' Calendars are stored after conversion, so every cached entry is already in the
                ' converted form.
                If SystemGodzinowy Then
                    ' SystemGodzinowy is passed to KalendarzGet and also decides whether the
                    ' result is converted before caching.
                    _Kalendarze.Add(ID, CzasPracyLogic.KalendarzGet(ID, _CurrentMies, _CurrentRok, SystemGodzinowy).ConvertFromSystemGodzinowy)
                Else
                    _Kalendarze.Add(ID, CzasPracyLogic.KalendarzGet(ID, _CurrentMies, _CurrentRok, SystemGodzinowy))
                End If
            End If
            Return _Kalendarze(ID)
        End Get
    End Property

    ''' <summary>
    ''' Clears both levels, so the next Kalendarz call asks again for the employee's calendar ID as
    ''' well as the calendar itself.
    ''' </summary>
    Private Sub KalendarzeClear()
        _Kalendarze.Clear()
        _KalendarzePrac.Clear()
    End Sub

    ''' <summary>
    ''' Reads only the hashtables StaleInit fills, so StaleInit must have run before any constant is
    ''' read.
    ''' </summary>
    Private ReadOnly Property StalaGetWartoscEx(ByVal Stala As Place.enStaleFinansowe) As Decimal
        Get
            ' Constants of the payout-period type are read from the table valid at the payment
            ' date; all others from the table valid at _CurrentDate.
            If PlaceLogic.IsStalaTypNaOkresWyplaty(Stala) Then
                Return PlaceLogic.StalaFinansowaGet(Stala, _htStaleMomentWyplaty, 0D)
            Else
                Return PlaceLogic.StalaFinansowaGet(Stala, _htStale, 0D)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Needs _currentOkres loaded first, because the payout date comes from the period's payment
    ''' day, month and year.
    ''' </summary>
    Private Sub StaleInit()
        _htStale = PlaceLogic.StaleFinansoweGetHT(False, _CurrentDate)
        ' DateSerial builds the lookup date from the period's payment year, month and day, in that
        ' order.
        _htStaleMomentWyplaty = PlaceLogic.StaleFinansoweGetHT(False, DateSerial(Me._currentOkres.WyplataRok, Me._currentOkres.WyplataMiesiac, Me._currentOkres.WyplataDzien))
    End Sub


    ''' <summary>
    ''' Only "show" and "refresh" are handled, and both do the same full reload; any other procedure
    ''' name does nothing.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                ' Starts enabled; any failed check below switches off both the compute and delete
                ' buttons.
                Dim bControlki As Boolean = True
                ' A new Firma object is created on every show or refresh rather than reused.
                FirmaLogic = New Firma(False)

                Dim dData As Date = fMain.DateTimePicker1.Value
                _CurrentDate = dData
                _CurrentMies = dData.Month
                _CurrentRok = dData.Year

                ' A current period ID of -1 means no period is defined, so only the buttons are
                ' switched off here.
                If fMain.CurrentOkresID = -1 Then
                    Dim sMsg As String
                    sMsg = "Nie zdefiniowano okresów płacowych." & vbNewLine
                    sMsg &= "W celu zdefiniowania okresu płacowego proszę skorzystać z Menu: Płace / Definiowanie / Okresy rozliczeniowe i tam założyć nowy okres rozliczeniowy, który w polu Typ będzie miał wartość 'Dotyczy płac'."
                    MsgBox(sMsg, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
                    bControlki = False
                Else
                    _currentOkres = PlaceLogic.OkresGetStruct(fMain.CurrentOkresID)
                    If _currentOkres.Zamkniety Then
                        Dim sMsg As String = "Ten okres płacowy jest zamknięty." & vbNewLine & "Otworzyć okres ?"
                        ' DefaultButton2 makes No the default, so pressing Enter leaves the period
                        ' closed and the buttons disabled.
                        If MsgBox(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            ' Reopens the period through PlaceLogic before the local copy is
                            ' changed.
                            PlaceLogic.OkresPlacowyOtworz(_currentOkres.ID)
                            ' Updates the local copy so it matches the reopened period without
                            ' reading it again.
                            _currentOkres.Zamkniety = False
                            bControlki = True
                        Else
                            bControlki = False
                        End If
                    End If

                    ' Periods meant for contracts are refused here even after reopening; only wage
                    ' periods are shown.
                    If _currentOkres.Typ = Place.enOkresTyp.Zlecen Then
                        Dim sMsg As String
                        sMsg = "Aktywny okres rozliczeniowy '" & fMain.CurrentOkresName & "' jest przeznaczony dla umów zleceń." & vbNewLine
                        sMsg &= "Proszę zmienić aktywny okres w głównym oknie programu na odpowiedni dla liczenia płac." & vbNewLine
                        sMsg &= "Jeżeli nie ma dostępnego takiego okresu, to proszę w Menu: Płace / Definiowanie / Okresy rozliczeniowe założyć okres, który w polu Typ będzie miał wartość 'Dotyczy płac'."
                        MsgBox(sMsg, MsgBoxStyle.Information)
                        bControlki = False

                    Else
                        ' The period is shown only when it is not a contract period.
                        ShowOkres()
                    End If

                End If

                ' The constants, the calculator and the employee list are refreshed on every path,
                ' even when the checks above have disabled the buttons.
                StaleInit()
                Calculator = New MyCalc(_CurrentDate)
                FillPrac()

                ' With nobody listed there is nothing to compute or delete.
                If PracList.Items.Count = 0 Then bControlki = False

                ' Both buttons share one flag, so any failed check, or an empty list, disables
                ' computing and deleting together.
                cmdOblicz.Enabled = bControlki
                btnDelete.Enabled = bControlki

                ' The month is not zero-padded, so March is shown as 3.
                lblKryteria.Text = "Obliczanie płac za: " & _CurrentMies & "/" & _CurrentRok
        End Select
    End Sub

    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' This window allows no standard commands, whatever the operation.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Deletes computed pay in the current period for every entry in PracList, and for PracID 0
    ''' when the global values are to be recomputed.
    ''' </summary>
    Private Sub UsunPlace()
        Me.Cursor = Cursors.WaitCursor

        ' The count covers all items in PracList, so check marks do not limit which employees are
        ' deleted.
        Dim iCount As Integer = Me.PracList.Items.Count
        Dim iStart As Integer
        ' Index 2 means the global values are already computed and should be kept. Any other
        ' choice adds a first pass with x = -1, which deletes for PracID 0 before the employees.
        If lstObliczStale.SelectedIndex = 2 Then
            iStart = 0
        Else
            ' Starting at -1 adds one pass for PracID 0 before the first employee.
            iStart = -1
        End If

        ' With an empty list and iStart = 0 the loop does nothing.
        For x As Integer = iStart To iCount - 1
            Dim PracID As Int64
            If x = -1 Then
                PracID = 0
            Else
                ' Column 0 of each item is converted to Int64 to serve as the employee ID.
                PracID = CType(Me.PracList.Items(x).item(0), Int64)
            End If
            ' The PracID 0 pass is not logged, so Items(-1) is never read. Column 0 holds the ID
            ' and column 1 the text written to the log.
            If PracID <> Nothing Then
                ' The log text adds the picker's year and month after "; ", with the month not
                ' padded, so March ends the text in "-3".
                LogWrite(Log.enOperationID.usunPlace, CType(Me.PracList.Items(x).item(1) & "; " & fMain.DateTimePicker1.Value.Year & "-" & fMain.DateTimePicker1.Value.Month, String))
            End If
            ' Runs on every pass, including the PracID 0 pass, whether or not a log entry was
            ' written.
            PlaceLogic.PlaceUsunObliczone(PracID, _currentOkres.ID)
        Next

        ' Restores the normal cursor once the last deletion call has returned.
        Me.Cursor = Cursors.Default
    End Sub

End Class
