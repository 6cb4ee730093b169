Imports Xunit
Imports KadryApplication

Public Class Part003Tests

    ' A pay component's formula (place.oblicz): precedence, brackets, the decimal comma, the
    ' comparisons and the functions of the formula editor, and identifiers asked of the caller.
    Private Class Wzor
        Inherits ParseExpression
        Public Overrides Function LookIdentifier(ByVal Name As String) As Decimal
            Select Case Name
                Case "ZAS" : Return 3000D
                Case "ZAS@2" : Return 9000D
            End Select
            Return MyBase.LookIdentifier(Name)
        End Function
    End Class

    <Fact>
    Public Sub FormulaOfAPayComponent()
        Dim w As New Wzor
        Assert.Equal(14D, w.Evaluate("2 + 3 * 4"))
        Assert.Equal(20D, w.Evaluate("( 2 + 3 ) * 4"))
        Assert.Equal(300D, w.Evaluate("ZAS * 0,1"))
        Assert.Equal(1.5D, w.Evaluate("3/2"))
        Assert.Equal(-1D, w.Evaluate("- 1"))
        Assert.Equal(3000D, w.Evaluate("Max ( ZAS , 2500 )"))
        Assert.Equal(3000D, w.Evaluate("ZAS@2 / 3"))
        Assert.Equal(123.46D, w.Evaluate("Zaokr ( 123,456 , 0,01 )"))
        Assert.Equal(123D, w.Evaluate("Zaokr ( 123,456 )"))
        Assert.Equal(50D, w.Evaluate("Jezeli ( ZAS > 2000 , 50 , 0 )"))
        Assert.Equal(0D, w.Evaluate("Jezeli ( ZAS < 2000 , 50 , 0 )"))
        Assert.Equal(0D, w.Evaluate(""))
    End Sub

    <Fact>
    Public Sub FormulaErrorsAreReported()
        Dim w As New Wzor
        Assert.Throws(Of ArgumentException)(Function() w.Evaluate("NIEZNANY + 1"))
        Assert.Throws(Of FormatException)(Function() w.Evaluate("( 2 + 3"))
        Assert.Throws(Of FormatException)(Function() w.Evaluate("Max ( 1 )"))
        Assert.Throws(Of FormatException)(Function() w.Evaluate("2 3"))
    End Sub

    ' A civil-contract bill (place.umowyzleceniarachunki): the employee's social contributions
    ' come off the gross, costs from the rest, the base and the tax are whole zloty, and the
    ' deductible health contribution lowers the tax but never below zero.
    <Fact>
    Public Sub BillOfACivilContract()
        Dim k As New frmPlaceUmowyZleceniaRachunki.structRachunekKwoty With {.Brutto = 1000D, .KosztyProc = 20D, .PodatekProc = 12D}
        k = frmPlaceUmowyZleceniaRachunki.Oblicz(k, 0.0976D, 0.015D, 0.0245D, 0.09D, 0.0775D)
        Assert.Equal(137.1D, k.ZusSkl)
        Assert.Equal(172.58D, k.Koszty)
        Assert.Equal(690D, k.Podstawa)
        Assert.Equal(77.66D, k.ZdrowNalicz)
        Assert.Equal(16D, k.Podatek)
        Assert.Equal(769.24D, k.Netto)

        ' A contract without insurance, with VAT: only costs and tax come off.
        k = New frmPlaceUmowyZleceniaRachunki.structRachunekKwoty With {.Brutto = 500D, .StawkaVat = 23D, .KosztyProc = 20D, .PodatekProc = 12D}
        k = frmPlaceUmowyZleceniaRachunki.Oblicz(k, 0, 0, 0, 0, 0)
        Assert.Equal(615D, k.BruttoZVat)
        Assert.Equal(48D, k.Podatek)
        Assert.Equal(452D, k.Netto)

        ' No tax to lower: the health deduction is cut to the tax, which stays at zero.
        k = New frmPlaceUmowyZleceniaRachunki.structRachunekKwoty With {.Brutto = 100D, .KosztyProc = 20D, .PodatekProc = 0D}
        k = frmPlaceUmowyZleceniaRachunki.Oblicz(k, 0, 0, 0, 0.09D, 0.0775D)
        Assert.Equal(0D, k.ZdrowOdlicz)
        Assert.Equal(0D, k.Podatek)
        Assert.Equal(91D, k.Netto)
    End Sub

    ' pracownicy.umowy: a new contract's place of work is typed, not picked from the list; saving it
    ' must give the typed text (it gave a null reference, error 91, and nothing was saved).
    <Fact>
    Public Sub NewContractTakesTypedPlaceOfWork()
        Using f As New frmPracUmowy
            Dim c As Lanlerix.Controls.dsComboBox = f.Controls.Find("dsmiejscepracy", True)(0)
            c.EditMode = True
            c.Text = "Warszawa, biuro"
            Assert.Equal("'Warszawa, biuro'", c.DbStringValue)
        End Using
    End Sub

    ' pracownicy.dane, "Nowe dane" after an employee was shown: the marital status default (6) is in no
    ' list entry, and under Mono the combo kept the shown entry's text with no item picked; saving gave
    ' a null reference (error 91) and no employee. The empty pick is stored as null.
    <Fact>
    Public Sub NewEmployeeSavesMaritalStatusDefaultAsNull()
        Using f As New frmPracDane
            Dim c As Lanlerix.Controls.dsComboBox = f.Controls.Find("dsSTANCYWILNY", True)(0)
            c.SetData(New String() {"Kawaler / panna"}, New String() {"0"})
            c.EditMode = False : c.Value = 0
            c.Value = c.DefaultValue : c.EditMode = True
            Assert.Equal("null", c.DbStringValue)
        End Using
    End Sub

    ' listy.plac.definiowanie: a picked layout is shown in view mode, where the combos (orientation,
    ' rows, columns) must stand as Simple, their text in a text box: as a DropDownList the view-mode
    ' paint covered it and the layout showed its name alone.
    <Fact>
    Public Sub PayListLayoutCombosShowTheirValuesInViewMode()
        Using f As New frmPlaceDefListy
            f.GetType().GetMethod("ChangeEditMode", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {False})
            Dim c As Lanlerix.Controls.dsComboBox = f.Controls.Find("dsWierszy", True)(0)
            c.Text = "4"
            Assert.False(c.EditMode)
            Assert.Equal(Windows.Forms.ComboBoxStyle.Simple, c.DropDownStyle)
            Assert.Equal("4", c.Text)
        End Using
    End Sub

    ' place.umowyzleceniarachunki: a saved bill shows its payment form by name in view mode; the
    ' combo stood in edit mode as a DropDown, which dropped the value the bill holds.
    <Fact>
    Public Sub CivilContractBillShowsItsPaymentFormInViewMode()
        Using f As New frmPlaceUmowyZleceniaRachunki
            Dim c As Lanlerix.Controls.dsComboBox = f.Controls.Find("dsformaplatnosci", True)(0)
            c.SetData(New String() {"Gotówka", "Przelew"}, New String() {"0", "1"})
            c.Value = 1
            Assert.Equal(Windows.Forms.ComboBoxStyle.Simple, c.DropDownStyle)
            Assert.Equal("Przelew", c.Text)
        End Using
    End Sub

    ' firma.dane, bank accounts, "Otwórz nowe": the typed number is written as 2 digits and groups
    ' of 4; a number of one character is kept as it is, where Substring threw and nothing was added.
    <Fact>
    Public Sub CompanyBankAccountNumberIsGrouped()
        ' The form's constructor reads the company from the database; the formatting needs none of it.
        Dim f = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(frmDaneFirmy)), frmDaneFirmy)
        Assert.Equal("12 3456 7890 1234 5678 9012 3456", f.RachunekFormat("12345678901234567890123456"))
        Assert.Equal("12 345", f.RachunekFormat("12 345"))
        Assert.Equal("5", f.RachunekFormat(" 5"))
    End Sub

    ' place.przelewy: with no transfer settings in KadrySettings.xml the print options start at
    ' their first entries and the margins at 0; the empty defaults could not be indexes, the load
    ' failed (conversion from "" to Integer) and left the options blank.
    <Fact>
    Public Sub TransfersFormLoadsWithoutSavedSettings()
        Dim file As String = Lanlerix.Common.MyApplication.CurrentDirectory() & "KadrySettings.xml"
        Dim saved As String = IO.File.ReadAllText(file)
        Try
            IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?><sections />")
            Using f As New frmPrzelewy
                f.GetType().GetMethod("LoadSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
                For Each name As String In {"cmbWydrukROdzaj", "cmbIleBlankietow", "cmbNazwaROdzaj"}
                    Assert.Equal(0, CType(f.Controls.Find(name, True)(0), Windows.Forms.ComboBox).SelectedIndex)
                Next
                Assert.Equal("0", f.Controls.Find("txtX", True)(0).Text)
                Assert.Equal("0", f.Controls.Find("txtY", True)(0).Text)
            End Using
        Finally
            IO.File.WriteAllText(file, saved)
        End Try
    End Sub

    ' place.analiza.roczna and the components picker: the group list draws each row with LineLimit,
    ' which leaves out a line taller than the row, so rows of 13 pixels opened blank.
    <Fact>
    Public Sub ComponentGroupListShowsItsEntries()
        Using f As New frmSkladnikiList, b As New Drawing.Bitmap(100, 30), g = Drawing.Graphics.FromImage(b)
            Dim c As Windows.Forms.ComboBox = f.Controls.Find("cmbGrupy", True)(0)
            g.DrawString("Dodatki", c.Font, Drawing.Brushes.Black, New Drawing.RectangleF(0, 0, 100, c.ItemHeight), New Drawing.StringFormat(Drawing.StringFormatFlags.LineLimit))
            Assert.Contains(Enumerable.Range(0, 3000), Function(i) b.GetPixel(i Mod 100, i \ 100).A > 0)
        End Using
    End Sub

    ' pracownicy.swiadectwapracy: the form loads (and fills its list) at its designed size, where its
    ' 400-pixel detail panel left the list less than one row; Mono then scrolled past the only item
    ' picked, and the next fill and every paint failed (GetItemRectangle index out of range).
    <Fact>
    Public Sub EmploymentCertificateListHoldsItsFirstItem()
        Using f As New frmPracSwiadectwaPracy
            Dim l As Windows.Forms.ListBox = f.Controls.Find("ListBox1", True)(0)
            Assert.InRange(l.ClientSize.Height, l.ItemHeight, Integer.MaxValue)
        End Using
    End Sub

    ' pracownicy.historia: the length of a period of employment in years, months and days, both
    ' ends counted. A year step over 29 February, a start on the 31st and a month step into February
    ' rolled into March, so a whole year came out as one year and twelve months.
    <Fact>
    Public Sub EmploymentPeriodLengthOverFebruary()
        Using f As New frmPracHistoriaZatrudnienia
            Dim m = f.GetType().GetMethod("RoznicaDat", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim staz = Function(od As Date, doDnia As Date) CType(m.Invoke(f, New Object() {od, doDnia}), Integer())
            Assert.Equal({2, 0, 0}, staz(#3/1/2019#, #2/28/2021#))
            Assert.Equal({5, 0, 0}, staz(#3/1/2019#, #2/29/2024#))
            Assert.Equal({0, 1, 1}, staz(#1/31/2021#, #3/1/2021#))
            Assert.Equal({0, 2, 0}, staz(#12/30/2020#, #2/28/2021#))
        End Using
    End Sub

    ' listy.plac.definiowanie: a column name holding the separator "#" is saved and read back as
    ' one name; it split into a bogus item, and reading the template failed.
    <Fact>
    Public Sub PayListColumnNameWithSeparatorReadsBack()
        Using f As New frmPlaceDefListy
            Dim t = f.GetType()
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim nazwy = CType(t.GetField("_kolumnyNazwy", flags).GetValue(f), String())
            Dim kolumny = CType(t.GetField("_kolumny", flags).GetValue(f), Microsoft.VisualBasic.Collection())
            t.GetMethod("ListInit", flags).Invoke(f, Nothing)
            nazwy(5) = "Premia #2"
            Dim zapis = CStr(t.GetMethod("KolumnsCode", flags).Invoke(f, {5}))
            t.GetMethod("KolumnsDecode", flags).Invoke(f, {zapis, 5})
            Assert.Equal("Premia 2", nazwy(5))
            Assert.Equal(0, kolumny(5).Count)
        End Using
    End Sub

    ' zus.deklaracje (RMUA, IMUA) and the other wizards that hide themselves to print: the last step
    ' hides the modal wizard and shows the modal print dialog, after which the window manager makes
    ' the main window, itself modal, the active one (as openbox does). Mono then ignored the wizard's
    ' Close; its dialog ended with the main window still disabled and no window on screen.
    Private Class HidingWizard
        Inherits KadryApplication.Controls.BaseKreator
        Public Sub New()
            InitBase()
        End Sub
        Public Overrides Sub StepChange(ByVal OldStep As Integer, ByVal NewStep As Integer, ByVal Key As String)
            Me.Hide()
            Using d As New Windows.Forms.Form
                AddHandler d.Shown, Sub() d.BeginInvoke(Sub() d.DialogResult = Windows.Forms.DialogResult.OK)
                d.ShowDialog()
            End Using
        End Sub
        Public Sub Finish()
            UpdateStep(1)
        End Sub
    End Class

    Private Declare Function XOpenDisplay Lib "libX11" (ByVal Name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11" (ByVal Display As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11" (ByVal Display As IntPtr, ByVal Name As String, ByVal OnlyIfExists As Boolean) As IntPtr
    Private Declare Function XChangeProperty Lib "libX11" (ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Prop As IntPtr, ByVal Type As IntPtr, ByVal Format As Integer, ByVal Mode As Integer, ByRef Data As IntPtr, ByVal Count As Integer) As Integer
    Private Declare Function XDeleteProperty Lib "libX11" (ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Prop As IntPtr) As Integer
    Private Declare Function XSync Lib "libX11" (ByVal Display As IntPtr, ByVal Discard As Boolean) As Integer
    Private Declare Function XCloseDisplay Lib "libX11" (ByVal Display As IntPtr) As Integer

    <Fact>
    Public Sub WizardThatHidItselfToPrintEnablesTheMainWindowAgain()
        Dim enabled As Boolean
        Dim x As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim active As IntPtr = XInternAtom(x, "_NET_ACTIVE_WINDOW", False)
        Using main As New Windows.Forms.Form, w As New HidingWizard
            AddHandler w.Shown, Sub() w.BeginInvoke(Sub()
                                                         XChangeProperty(x, XDefaultRootWindow(x), active, New IntPtr(33), 32, 0, main.Handle, 1)
                                                         XSync(x, False)
                                                         w.Finish()
                                                     End Sub)
            AddHandler main.Shown, Sub()
                                       w.ShowDialog()
                                       enabled = main.Enabled
                                       main.DialogResult = Windows.Forms.DialogResult.OK
                                   End Sub
            main.ShowDialog()
        End Using
        XDeleteProperty(x, XDefaultRootWindow(x), active)
        XCloseDisplay(x)
        Assert.True(enabled)
    End Sub
End Class

' Płace → Przelewy (przelewy) on a firm's databases made by the program's scripts, through the SQL
' Server stand-in: the PKO BP file of the wage transfers of 12/2026, single transfers.
<Collection("SqlServer")>
Public Class Part003DbTests
    Private ReadOnly F As SqlServerFixture

    Public Sub New(ByVal Fixture As SqlServerFixture)
        F = Fixture
    End Sub

    ''' <summary>Exports one wage transfer per amount of Kwoty (employees in name order, no bank
    ''' chosen) as the form's "Przelewy pojedyńcze" command does; returns the file's lines.</summary>
    Private Function PkoBP(ByVal Firma As String, ByVal ParamArray Kwoty() As Decimal) As String()
        Dim cs As String = F.CreateDatabase(Firma & "_Kadry", "kadry.sql")
        F.CreateDatabase(Firma & "_Firma", "firma.sql")
        F.CreateDatabase(Firma & "_Common", "calritixcommon.sql")
        Lanlerix.Kadry.Logic.Zmienne.DBServerName = F.ServerName
        Lanlerix.Kadry.Logic.Zmienne.DatabaseName = Firma & "_Kadry"
        Lanlerix.Kadry.Logic.Zmienne.FirmaDatabaseName = Firma & "_Firma"
        Lanlerix.Kadry.Logic.Zmienne.CalritixCommonDatabaseName = Firma & "_Common"
        Lanlerix.Kadry.Logic.Zmienne.Authorization = 1
        Lanlerix.Kadry.Logic.Zmienne.Login = SqlServerFixture.Login
        Lanlerix.Kadry.Logic.Zmienne.Password = SqlServerFixture.Password
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeokresy (nazwa,rok_id,mies_id,typ,wyplata_nr,podstawowy,zamkniety,wyp_dzien,wyp_miesiac,wyp_rok,zus_rok,zus_miesiac,us_rok,us_miesiac) VALUES ('12/2026',2026,12,0,1,1,0,31,12,2026,2026,12,2026,12)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Przelew na rachunek (ROR)',53)")
        For i As Integer = 1 To Kwoty.Length
            Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1,bank_konto) VALUES ('Osoba" & i & "','A','" & i & "1102010260000042270201111')")
            Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (" & i & ",1,1," & Str(Kwoty(i - 1)) & ")")
        Next
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Firma) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(dir)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' The form takes its month from the main window, as when opened from the menu.
        Dim fMain As Reflection.FieldInfo = GetType(frmMain).Assembly.GetType("KadryApplication.modMain").GetField("fMain")
        Using main As New frmMain, f As New frmPrzelewy, t As New Windows.Forms.Timer With {.Interval = 200}
            fMain.SetValue(Nothing, main)
            CType(main.Controls.Find("DateTimePicker1", True)(0), Windows.Forms.DateTimePicker).Value = #12/31/2026#
            ' The message "Zapisano plik" is answered.
            AddHandler t.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) x.Modal).ToList.ForEach(Sub(x) x.Close())
            Dim c = Function(name As String) f.Controls.Find(name, True)(0)
            Try
                f.Show()
                CType(c("lstDokumenty"), Windows.Forms.ListBox).SetSelected(0, True)
                CType(c("cmbRodzaj"), Windows.Forms.ComboBox).SelectedIndex = 2
                CType(c("cmbStronaKodowa"), Windows.Forms.ComboBox).SelectedIndex = 1
                c("lblPath").Text = dir
                c("txtDataPrzelwu").Text = CStr(#12/31/2026#)
                t.Start()
                Dim polecenie As Type = f.GetType().GetNestedType("enPrzelew", flags)
                f.GetType().GetMethod("GenerujPrzelew", flags, Nothing, {polecenie}, Nothing).Invoke(f, {[Enum].Parse(polecenie, "PrzelewyPojedyncze")})
                t.Stop()
                Using r As New IO.StreamReader(New IO.FileStream(dir & c("txtPlik").Text, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), Text.Encoding.GetEncoding(1250))
                    Return r.ReadToEnd().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                End Using
            Finally
                fMain.SetValue(Nothing, Nothing)
                IO.Directory.Delete(dir, True)
            End Try
        End Using
    End Function

    ' Two transfers give one header and one debit line of their total, and the trailer counts the
    ' debit and the two transfers (find 28: the header and debit were written again before each
    ' transfer). When the last employee's amount is 0 the file still ends with its trailer and is
    ' closed (find 31: the End step never ran, and the file stayed open and empty).
    <Fact>
    Public Sub PkoBPFileHasOneHeaderAndItsTrailer()
        Dim kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        Try
            Dim l As String() = PkoBP("P003P", 3000D, 2000D)
            Assert.Equal(5, l.Length)
            Assert.StartsWith(":ITZB:6.1::20261231:", l(0))
            Assert.StartsWith("ID:SO593:KO500000:", l(1))
            Assert.StartsWith("ID11102010260000042270201111:SO60:KO300000:", l(2))
            Assert.StartsWith("ID21102010260000042270201111:SO60:KO200000:", l(3))
            Assert.Equal(":3:1000000:", l(4))

            l = PkoBP("P003Q", 3000D, 0D)
            Assert.Equal(4, l.Length)
            Assert.StartsWith("ID11102010260000042270201111:SO60:KO300000:", l(2))
            Assert.Equal(":2:600000:", l(3))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = kultura
        End Try
    End Sub
End Class
