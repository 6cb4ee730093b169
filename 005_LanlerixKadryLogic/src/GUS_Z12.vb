''' <summary>
''' GUS Z-12 (the survey of the structure of wages by occupation): for the employees of the group
''' employed through October of the year, a line each in z12_&lt;year&gt;.csv in the export folder:
''' sex, year of birth, occupation code, education, years of service, etat, the hours paid in
''' October (normal and overtime), the gross pay of October and of the whole year.
''' </summary>
Public Class GUS_Z12
    Inherits BaseLogic

    Public Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

    Public Sub CreateZ12(ByVal GroupID As Long, ByVal Rok As Integer, ByVal Data As Date, ByVal SystemGodzinowy As Boolean)
        Dim Sciezka As String = (New Common).GetExportPath()
        Dim Plik As String = "z12_" & Rok & ".csv"
        Dim Linie As List(Of String) = WierszeZ12(GroupID, Rok, SystemGodzinowy)
        Try
            System.IO.File.WriteAllLines(Sciezka & Plik, Linie.ToArray, System.Text.Encoding.GetEncoding("ISO8859-2"))
        Catch
            MsgBox("Brak dostepu do katalogu: " & Sciezka, MsgBoxStyle.Exclamation)
            Return
        End Try
        MsgBox("Plik o nazwie " & Plik & " zapisany na ścieżce: " & Sciezka & vbNewLine & "Pracowników: " & (Linie.Count - 1), MsgBoxStyle.Information, "GUS Z-12")
    End Sub

    ''' <summary>The header and one line per employee (the fields separated by ';').</summary>
    Public Function WierszeZ12(ByVal GroupID As Long, ByVal Rok As Integer, ByVal SystemGodzinowy As Boolean) As List(Of String)
        Dim Kd As New Kadry(ConnectionString)
        Dim Cp As New CzasPracy(ConnectionString)
        Dim Pl As New Place
        Dim Wybor As New PracownicyWyborSQL
        Wybor.OrderedBy = PracownicyWyborSQL.enOrderBy.Name
        Wybor.FromGroup(GroupID)
        Wybor.ZatrudnieniWPazdzierniku(Rok)
        Dim Linie As New List(Of String)
        Linie.Add("Nazwisko i imię;Płeć;Rok urodzenia;Kod zawodu;Wykształcenie;Staż (lat);Etat;Godziny w październiku;Wynagrodzenie w październiku;Wynagrodzenie w roku")
        For Each R As DataRow In Lanlerix.Common.ADONET.GetQuery(ConnectionString, Wybor.GetSQL("id"), False, "ADO.NET").Rows
            Dim Prac As New Kadry.cPracownik(CLng(R(0)))
            Dim Obec As CzasPracy.StructObecnoscGodziny = Cp.ObecnoscGet(Prac.ID, 10, Rok)
            Dim Godziny As Decimal = Obec.GodzinyNormalne + Obec.NadGodziny0 + Obec.NadGodziny1 + Obec.NadGodziny2 + Obec.NadGodziny3
            If SystemGodzinowy Then Godziny = CzasPracy.NaDziesietne(Obec.GodzinyNormalne) + CzasPracy.NaDziesietne(Obec.NadGodziny0) + CzasPracy.NaDziesietne(Obec.NadGodziny1) + CzasPracy.NaDziesietne(Obec.NadGodziny2) + CzasPracy.NaDziesietne(Obec.NadGodziny3)
            Dim Pazdziernik As Decimal = Pl.GetObliczonaKwotaExt(Prac.ID, Place.enSkladnikiTraktujJako.Brutto, Rok, 10, 10, Place.enSkladnikiWedlugTypu.Standard, Place.enOkresTyp.Place)
            Dim WRoku As Decimal = Pl.GetObliczonaKwotaExt(Prac.ID, Place.enSkladnikiTraktujJako.Brutto, Rok, 1, 12, Place.enSkladnikiWedlugTypu.Standard, Place.enOkresTyp.Place)
            Dim Urodzony As String = IIf(Prac.DataUrodzenia = Nothing, "", Prac.DataUrodzenia.Year.ToString)
            Linie.Add(String.Join(";", New String() {Prac.Name, Prac.PlecSymbol, Urodzony, CStr(Prac("kod_zawodu", "")), CStr(Prac("szk_wyksztalcenie_id", "")), _
                Format(Prac.StazLat, "0.##"), Prac.WymiarEtatuString, Format(Godziny, "0.##"), Format(Pazdziernik, "0.00"), Format(WRoku, "0.00")}))
        Next
        Return Linie
    End Function

End Class
