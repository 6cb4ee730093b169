Imports Xunit
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic
Imports KadryApplication

' Pay templates (place.szablony) and opening balances (bilans.otwarcia) on a new firm's Kadry
' database made by the program's scripts (kadry.sql, kadry_default1.sql).
<Collection("SqlServer")>
Public Class SzablonyBOTests

    Private Shared Licznik As Integer

    Public Sub New(ByVal F As SqlServerFixture)
        Licznik += 1
        Dim Db As String = "SzablonyBO" & Licznik & "_Kadry"
        SqlServerFixture.RunScript(F.CreateDatabase(Db, "kadry.sql"), "kadry_default1.sql")
        Zmienne.DBServerName = F.ServerName : Zmienne.DatabaseName = Db
        Zmienne.Authorization = 1 : Zmienne.Login = SqlServerFixture.Login : Zmienne.Password = SqlServerFixture.Password
    End Sub

    ' A loaded template or annual-analysis list saved again keeps its components bare and its
    ' 'traktuj jako' entries with "TJ" (every line got "TJ", and loading that file gave "error").
    <Fact>
    Public Sub LoadedPayTemplateSavedAgainLoadsTheSame()
        Dim a As String = System.IO.Path.GetTempFileName(), b As String = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllLines(a, {"TJ45", "4", "71"})
        Using f As New frmPlaceSzablonyPlac
            f.ListaPlacDefLoad(a)
            f.ListaPlacDefSave(b)
        End Using
        Assert.Equal(System.IO.File.ReadAllLines(a), System.IO.File.ReadAllLines(b))
        ' The annual analysis (place.analiza.roczna) keeps its lists of components the same way.
        Using f As New frmPlaceAnalizaRoczna
            f.ListaPlacDefLoad(a)
            f.ListaPlacDefSave(b)
        End Using
        Assert.Equal(System.IO.File.ReadAllLines(a), System.IO.File.ReadAllLines(b))
    End Sub

    ' Each opening-balance standard adds all of its components (6 and 7), which it picks by group.
    <Fact>
    Public Sub OpeningBalanceStandardsAddAllTheirComponents()
        Using f As New frmPlaceBO
            Dim l As Windows.Forms.ListBox = f.Controls.Find("lstWybrane", True)(0)
            For Each m As String In {"FillSkladniki", "WybierzStandard1", "Clear", "WybierzStandard2"}
                If m = "Clear" Then Assert.Equal("22 35 29 34 71 155", String.Join(" ", l.Items.Cast(Of Data.DataRowView).Select(Function(r) r("id"))))
                f.GetType().GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Next
            Assert.Equal("2 4 6 8 25 26 27", String.Join(" ", l.Items.Cast(Of Data.DataRowView).Select(Function(r) r("id"))))
        End Using
    End Sub
    ' A component added to a loaded template by "<<" is refused with the message and is neither
    ' shown nor saved (Mono's ListBox kept it in a bound list's Items without throwing).
    <Fact>
    Public Sub ComponentAddedToALoadedTemplateIsRefused()
        Dim a As String = System.IO.Path.GetTempFileName(), b As String = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllLines(a, {"TJ45", "4", "71"})
        Dim msg As Integer = 0
        Dim t As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each m In Windows.Forms.Application.OpenForms.OfType(Of Windows.Forms.Form)().Where(Function(x) x.Visible AndAlso TypeOf x IsNot frmPlaceSzablonyPlac).ToList()
                                   msg += 1 : m.Close()
                               Next
                           End Sub
        t.Start()
        Using f As New frmPlaceSzablonyPlac
            f.ListaPlacDefLoad(a)
            f.GetType().GetMethod("FillSkladniki", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Dim s As KadryApplication.Controls.SkladnikiWybor = f.Controls.Find("SkladnikiWybor1", True)(0)
            s.CurrentGroupID = 1 : s.Execute("refresh.new", 2)
            f.GetType().GetMethod("btnAdd_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, Nothing})
            f.ListaPlacDefSave(b)
        End Using
        t.Stop()
        Assert.Equal(1, msg)
        Assert.Equal(System.IO.File.ReadAllLines(a), System.IO.File.ReadAllLines(b))
    End Sub
End Class
