Imports Xunit

Public Class KwotySlownieTests
    ' Amounts in words, as bills and transfer orders print them.
    <Fact>
    Public Sub AmountInWords()
        Dim k As New Lanlerix.Common.KwotySlownie()
        Assert.Equal("jeden milion dwieście trzydzieści cztery tysiące pięćset sześćdziesiąt siedem złotych 89/100", k.Slownie(1234567.89D).Trim())
        ' Groups ending in 12 to 14 take the genitive plural, whatever their hundreds.
        Assert.Equal("trzysta dwanaście milionów dwieście trzynaście tysięcy sto czternaście złotych", k.Slownie(312213114D).Trim())
    End Sub
End Class

Public Class Part002Tests
    Private Shared Function TempXml(ByVal Text As String) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "part002_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim file As String = IO.Path.Combine(dir, "test.xml")
        IO.File.WriteAllText(file, Text)
        Return file
    End Function

    ' Settings (KadrySettings.xml): a value is read, a new one is written to the file and read back.
    <Fact>
    Public Sub VariableInFileReadsAndWritesSettings()
        Dim file As String = TempXml("<?xml version=""1.0"" encoding=""utf-8""?><sections><section name=""okno""><item key=""width"" value=""800"" /></section></sections>")
        Dim v As New Lanlerix.Common.Xml.VariableInFile(file)
        Assert.Equal("800", v.GetVariable("okno", "width"))
        Assert.Equal("x", v.GetVariable("okno", "brak", "x"))
        v.SetVariable("okno", "height", "600")
        v.SetVariable("menu", "prosty", "1")
        v.Close()

        Dim again As New Lanlerix.Common.Xml.VariableInFile(file)
        Assert.Equal("800", again.GetVariable("okno", "width"))
        Assert.Equal("600", again.GetVariable("okno", "height"))
        Assert.Equal("1", again.GetVariable("menu", "prosty"))
    End Sub

    ' Main menu (Kadrymenu.xml): the item tree is built under its parents and a click gives the command.
    <Fact>
    Public Sub XMLMagicMenuBuildsMenuAndRaisesCommand()
        Dim file As String = TempXml("<?xml version=""1.0"" encoding=""utf-8""?><sections>" &
            "<section name=""main"" count=""4"">" &
            "<item id=""1"" t=""Plik"" C="""" i=""0"" p=""0"" />" &
            "<item id=""2"" t=""Koniec"" C=""C:exit"" i=""0"" p=""1"" />" &
            "<item id=""3"" t=""Kadry"" C="""" i=""0"" p=""0"" />" &
            "<item id=""4"" t=""Pracownicy"" C=""F:pracownicy.dane"" i=""0"" p=""3"" />" &
            "</section></sections>")
        Dim mm As New Lanlerix.Controls.Common.XMLMagicMenu(file, "main")
        Dim clicked As New List(Of String)
        AddHandler mm.MenuItemClick, Sub(s, c) clicked.Add(c)
        Dim menu = mm.CreateMenu()
        Assert.Equal(2, menu.MenuCommands.Count)
        Assert.Equal("Kadry", menu.MenuCommands(1).Text)
        Assert.Equal("Koniec", menu.MenuCommands(0).MenuCommands(0).Text)
        menu.MenuCommands(0).PerformClick()
        menu.MenuCommands(1).MenuCommands(0).PerformClick()
        Assert.Equal(New String() {"F:pracownicy.dane"}, clicked.ToArray())
    End Sub

    ' Dictionary files: a new name gets the next ID, is saved, and shows in the SQL CASE.
    <Fact>
    Public Sub DictionaryAddNameSavesNextId()
        Dim file As String = TempXml("<?xml version=""1.0"" encoding=""utf-8""?><sections><section name=""stan""><item key=""1"" value=""wolny"" /><item key=""2"" value=""żonaty"" /></section></sections>")
        Dim d As New Lanlerix.Common.Xml.Dictionary(file)
        d.AddName("stan", "wdowiec")
        Dim again As New Lanlerix.Common.Xml.Dictionary(file)
        Assert.Equal("wdowiec", again.GetName("stan", "3"))
        Assert.Equal("CASE s WHEN 1 THEN 'wolny' WHEN 2 THEN 'żonaty' WHEN 3 THEN 'wdowiec'  END", again.GetCaseString("stan", "s"))

        ' The next ID follows the highest one, also when the items are not in ID order.
        file = TempXml("<?xml version=""1.0"" encoding=""utf-8""?><sections><section name=""plec""><item key=""2"" value=""kobieta"" /><item key=""1"" value=""mężczyzna"" /></section></sections>")
        Call New Lanlerix.Common.Xml.Dictionary(file).AddName("plec", "inna")
        again = New Lanlerix.Common.Xml.Dictionary(file)
        Assert.Equal("kobieta", again.GetName("plec", "2"))
        Assert.Equal("inna", again.GetName("plec", "3"))
    End Sub

    ' Rows are saved as SQL text: decimals with a dot, dates month first, booleans as 1/0, under the
    ' program's culture (pl-PL with dd-MM-yyyy dates).
    <Fact>
    Public Sub SqlBuilderFormatsValues()
        Dim pl As New Globalization.CultureInfo("pl-PL")
        pl.DateTimeFormat.ShortDatePattern = "dd-MM-yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = pl
        Dim t As New DataTable("t")
        t.Columns.Add("id", GetType(Integer))
        t.Columns.Add("nazwa", GetType(String))
        t.Columns.Add("kwota", GetType(Decimal))
        t.Columns.Add("data", GetType(Date))
        t.Columns.Add("aktywny", GetType(Boolean))
        Dim r As DataRow = t.Rows.Add(7, "Jan", 1234.5D, New Date(2024, 3, 5), True)
        Dim b As New Lanlerix.Common.ADONET.SqlBuilder
        Assert.Equal("INSERT INTO t (nazwa,kwota,data,aktywny) VALUES ('Jan',1234.5,'3/5/2024',1)", b.GetInsertSql("t", r))
        Assert.Equal("UPDATE t SET nazwa='Jan',kwota=1234.5,data='3/5/2024',aktywny=1 WHERE id=7", b.GetUpdateSql("t", r, 7))
        ' A date read year first, as the database gives it, keeps its day and month.
        Assert.Equal("'12/30/2001'", Lanlerix.Common.Formating.ToDBDateFromDBString("2001-12-30"))
    End Sub

    ' Edit fields: a number that can't be read, or hours with no minutes after the comma, is
    ' marked wrong when the field is left, not taken as valid or thrown.
    <Fact>
    Public Sub NumberFieldMarksUnreadableTextWrong()
        Dim Kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        Try
            Using tb As New Lanlerix.Controls.dsTextBox With {.Type = GetType(Decimal)}
                tb.Text = "12.50"
                tb.Validate()
                Assert.False(tb.IsValid)
                tb.SystemGodzinowy = True
                tb.Text = "7,"
                tb.Validate()
                Assert.False(tb.IsValid)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Kultura
        End Try
    End Sub

    ' Pay amounts round half away from zero.
    <Fact>
    Public Sub ZaokrRoundsHalfAwayFromZero()
        Assert.Equal(2.35D, Lanlerix.Common.Formating.Zaokr(2.345D))
        Assert.Equal(-2.35D, Lanlerix.Common.Formating.Zaokr(-2.345D))
        Assert.Equal(3D, Lanlerix.Common.Formating.Zaokr(2.5D, 1D))
    End Sub

    ' Form task panels: a click in the strip below the last task, or in a panel with no tasks, runs
    ' nothing (it ran the first task, a hidden Nowe dane on most forms, or failed on an empty panel);
    ' an index past the end gives the first task, as the list's fallback means.
    Private Class Zadania
        Inherits Lanlerix.Controls.XPanelCommand
        Public Sub Klik(ByVal Y As Integer)
            OnMouseMove(New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, 30, CaptionHeight + Y, 0))
            OnMouseUp(New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 1, 30, CaptionHeight + Y, 0))
        End Sub
    End Class

    <Fact>
    Public Sub TaskPanelClickBelowTheTasksRunsNothing()
        Dim Wykonane As New List(Of String)
        Using p As New Zadania, Pusty As New Zadania
            p.Commands.Add("Nowe dane", "new", 1, False, True)
            p.Commands.Add("Pomoc dla okna", "help", 1, True, True)
            p.Commands.Add("Zamknij okno", "close", 1, True, True)
            AddHandler p.CommandClick, Sub(n As String, ByRef c As Boolean) Wykonane.Add(n)
            AddHandler Pusty.CommandClick, Sub(n As String, ByRef c As Boolean) Wykonane.Add(n)
            ' Tasks start 4 px below the caption and are 22 px high; the hidden one takes no room.
            p.Klik(4 + 30) : p.Klik(4 + 44 + 2)
            Pusty.Klik(6)
            Assert.Equal(New String() {"close"}, Wykonane.ToArray())
            Assert.Equal("new", p.Commands(7).ExecuteText)
        End Using
    End Sub

    ' A combo box never taken out of edit mode (a dialog with no data manager) gives the text typed in
    ' it and takes a value set in code, as one that was.
    <Fact>
    Public Sub ComboNeverOutOfEditModeKeepsItsValue()
        Using f As New System.Windows.Forms.Form, Wpis As New Lanlerix.Controls.dsComboBox, Lista As New Lanlerix.Controls.dsComboBox
            f.Controls.Add(Wpis) : f.Controls.Add(Lista)
            Wpis.Text = "Kierownik"
            Assert.Equal("Kierownik", Wpis.Value)
            Assert.Equal("'Kierownik'", Wpis.DbStringValue)
            Wpis.Value = "Księgowa"
            Assert.Equal("Księgowa", Wpis.Text)
            Lista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Lista.SetData(New String() {"Biuro", "Produkcja"}, New String() {"1", "2"})
            Lista.Value = "2"
            Assert.Equal("Produkcja", Lista.Text)
            Assert.Equal("2", Lista.Value)
        End Using
    End Sub

    ' A number or date combo holding text that is no number or date fails the check (it passed and the
    ' save failed); a number, a list's numeric ID, any text in a text combo and a yes/no combo pass.
    <Fact>
    Public Sub TypedComboWithTextOfAnotherTypeIsInvalid()
        Using f As New System.Windows.Forms.Form, Kwota As New Lanlerix.Controls.dsComboBox, Data As New Lanlerix.Controls.dsComboBox,
              Lista As New Lanlerix.Controls.dsComboBox, Wpis As New Lanlerix.Controls.dsComboBox, TakNie As New Lanlerix.Controls.dsComboBoxBool
            f.Controls.AddRange(New System.Windows.Forms.Control() {Kwota, Data, Lista, Wpis, TakNie})
            Kwota.Type = GetType(Decimal) : Data.Type = GetType(Date)
            Kwota.Text = "abc" : Kwota.Validate()
            Assert.False(Kwota.IsValid)
            Assert.Equal("To nie jest liczba!", Kwota.ErrorMessage)
            Data.Text = "jutro" : Data.Validate()
            Assert.False(Data.IsValid)
            Kwota.Text = "1 234,50" : Kwota.Validate()
            Assert.True(Kwota.IsValid)
            Data.Text = "2026-12-01" : Data.Validate()
            Assert.True(Data.IsValid)
            Lista.Type = GetType(Integer)
            Lista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Lista.SetData(New String() {"Biuro", "Produkcja"}, New String() {"1", "5"})
            Lista.Value = "5" : Lista.Validate()
            Assert.True(Lista.IsValid)
            Wpis.Text = "Kierownik" : Wpis.Validate()
            Assert.True(Wpis.IsValid)
            TakNie.Value = False : TakNie.Validate()
            Assert.True(TakNie.IsValid)
        End Using
    End Sub
End Class
