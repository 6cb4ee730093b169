' Builds two kinds of output from payroll data. The ZUS part computes, per employee and summed
' over all employees, contribution bases and contributions for the 12100/12110/12400 code group,
' and holds small code-matching and amount helpers. ZUS_RP7 writes one semicolon-separated CSV per
' employee: a personal data line, absence periods from 2000 onwards grouped into six sections,
' then one wage row per year of employment. CreateRP7 must open the file and the progress window
' before CreateRP7_osoba runs, because every writer uses the shared Plik field and the frmmsg
' status display.
Imports Lanlerix.Common
Imports Lanlerix.Data
Imports Lanlerix.Kadry.Logic.Place
Partial Public Class ZUS
    Inherits BaseLogic

    Private Structure TNBChor
        Dim DataOD As Date
        Dim DataDo As Date
        Dim Ldni As Long
        Dim Kod As String
        Dim KodChor As String
        Dim Kwota As Decimal
    End Structure
    ''' <summary>
    ''' Values start at 1 and rise by one in declared order, so fddmmrrrr is 2, fcur is 4 and
    ''' fcurbezzera is 13.
    ''' </summary>
    Private Enum enfTyp
        fddmm = 1
        fddmmrrrr
        fmmrrrr
        fcur
        fnum
        fstr
        FSTRL
        FSTRU
        fbool
        FSTRbezMYS
        fnumbezzera
        fstrkod
        fcurbezzera
    End Enum

    ''' <summary>
    ''' Only the first two characters of KodZUS are compared, so a listed code longer than two
    ''' characters can never match. For example, "121000" matches "12". With no codes passed, UBound
    ''' is -1, the loop is skipped and the result is False.
    ''' </summary>
    Private Function ZusCzyKod2Jest(ByVal KodZUS As String, ByVal ParamArray Kody() As String) As Boolean
        Dim ik As Long
        Dim str As String = Left(KodZUS, 2)
        For ik = 0 To UBound(Kody)
            If Kody(ik) = str Then
                Return True
            End If
        Next ik
        Return False
    End Function

    ''' <summary>
    ''' The prefix length comes from Kody(0), so every listed code is compared as if it had that
    ''' length, and a call with no codes throws on Kody(0). For example, KodZUS "121100" with
    ''' ("1211", "1240") takes the prefix "1211" and returns True.
    ''' </summary>
    Private Function ZusCzyKodJest(ByVal KodZUS As String, ByVal ParamArray Kody() As String) As Boolean
        Dim ik As Long
        Dim str As String = Left(KodZUS, Kody(0).Length)
        For ik = 0 To UBound(Kody)
            If Kody(ik) = str Then
                Return True
            End If
        Next ik
        Return False
    End Function

    ''' <summary>
    ''' With no filter, the result is "01100" plus the last character of Kod. "1240" and "1211" keep
    ''' the last two characters, so "121100" with "1240" gives "124000". Any other filter gives an
    ''' empty string.
    ''' </summary>
    Private Function KodFiltr(ByVal Kod As String, Optional ByVal Filtr As String = "") As String
        If Filtr = "" Then Return "01100" & Right(Kod, 1)
        If Filtr = "1240" Then Return "1240" & Right(Kod, 2)
        If Filtr = "1211" Then Return "1211" & Right(Kod, 2)
        Return ""
    End Function
    ''' <summary>
    ''' Codes of four or more characters that start with 1211 or 1240 become "01100" plus the last
    ''' character, so "121101" gives "011001". Other codes come back unchanged. The length check
    ''' keeps Substring from throwing on short codes.
    ''' </summary>
    Private Function KodFiltr2(ByVal Kod As String) As String
        Dim sl As String
        If Kod.Length > 3 Then
            sl = Kod.Substring(0, 4)
            If sl = "1211" OrElse sl = "1240" Then Return "01100" & Right(Kod, 1)
        End If
        Return Kod
    End Function

    ''' <summary>
    ''' Goes through every row PracownicyNameFromGrup(-1) returns and sends each selected employee
    ''' through GetPodstSkl_WychowawczyiMacierzynski. The temporaries can be reused because that
    ''' routine assigns all five outputs on every call.
    ''' </summary>
    Public Sub GetPodstSkl_WychowawczyiMacierynskiAll(ByRef PodstawaEmerytalnoRentowa As Decimal, ByRef Sklemerytalna As Decimal, ByRef SklRentowa As Decimal, ByRef PodstawaZdrowotna As Decimal, ByRef SklZdrowotna As Decimal)
        ' All outputs are reset here, so with no matching employee they are zero.
        PodstawaEmerytalnoRentowa = 0
        Sklemerytalna = 0
        SklRentowa = 0
        PodstawaZdrowotna = 0
        SklZdrowotna = 0
        Dim K As New Kadry
        Dim dt As DataTable = K.PracownicyNameFromGrup(-1)
        Dim PodEmerytzemp As Decimal
        Dim SklEmerztmp As Decimal
        Dim SklRentztmp As Decimal
        Dim PodZdrtmp As Decimal
        Dim SklZdrtmp As Decimal

        For Each r As DataRow In dt.Rows
            ' Only employees that ZusCzyKod5Jest reports as having one of these three codes add to
            ' the totals.
            If ZusCzyKod5Jest(CLng(r("id")), "12100", "12110", "12400") Then
                GetPodstSkl_WychowawczyiMacierzynski(CLng(r("id")), PodEmerytzemp, SklEmerztmp, SklRentztmp, PodZdrtmp, SklZdrtmp)
                ' The pension and health bases and contributions are summed across employees.
                PodstawaEmerytalnoRentowa += PodEmerytzemp
                Sklemerytalna += SklEmerztmp
                SklRentowa += SklRentztmp
                PodstawaZdrowotna += PodZdrtmp
                SklZdrowotna += SklZdrtmp
            End If
        Next

    End Sub
    ''' <summary>
    ''' The employee's code chooses the branch. With 12100 or 12110, the health base is the full
    ''' constant base and the pension base is that same base, prorated by day. Otherwise a base is
    ''' set only when parental allowance components exist, and the health base stays zero. Maternity
    ''' allowance is then added to the pension base alone, and each contribution is its base times
    ''' the matching rate constant, rounded to 0.01.
    ''' </summary>
    Private Sub GetPodstSkl_WychowawczyiMacierzynski(ByVal PracID As Long, ByRef PodstawaEmerytalnoRentowa As Decimal, ByRef Sklemerytalna As Decimal, ByRef SklRentowa As Decimal, ByRef PodstawaZdrowotna As Decimal, ByRef SklZdrowotna As Decimal)
        Dim CP As New CzasPracy
        Dim kwota As Decimal
        PodstawaEmerytalnoRentowa = 0
        Sklemerytalna = 0
        SklRentowa = 0
        PodstawaZdrowotna = 0
        ' _Osoba is a class field, so this call replaces it and later readers see this employee.
        _Osoba = New Kadry.cPracownik(PracID)
        If ZusCzyKod5Jest2(_Osoba.KodUbezpieczenia, "12100", "12110") Then
            'Czy jest  12100 12110
            kwota = Me(Place.enStaleFinansowe.podstawa_emerytalno_rentowa_dla_wychowawczego)
            PodstawaZdrowotna = kwota
            ' Proration applies only when worked-day components are present. For example, a base
            ' of 3000 with GetDecNB returning 6 for 12 and 4 for 13 gives 3000 / 30 * 10 = 1000.
            ' With no worked days, the full base is kept.
            If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DniPRZEPRACOWANE, Place.enTObliczOkres.enWszystkie, 0) > 0 Then kwota = kwota / 30 * (CP.GetDecNB(PracID, privROK, privMIES, 12, "") + CP.GetDecNB(PracID, privROK, privMIES, 13, ""))
            PodstawaEmerytalnoRentowa = kwota

        Else
            ' The two parental allowance component types are summed only to test for presence; the
            ' amount itself is replaced by the constant base.
            kwota = Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasWychowawczy, Place.enTObliczOkres.enWszystkie, 0) + Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasWychowawczySamMat, Place.enTObliczOkres.enWszystkie, 0)
            If kwota > 0 Then
                kwota = Me(Place.enStaleFinansowe.podstawa_emerytalno_rentowa_dla_wychowawczego)
                If Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DniPRZEPRACOWANE, Place.enTObliczOkres.enWszystkie, 0) > 0 Then kwota = kwota / 30 * (CP.GetDecNB(PracID, privROK, privMIES, 12, "") + CP.GetDecNB(PracID, privROK, privMIES, 13, ""))
                PodstawaEmerytalnoRentowa = kwota
            End If
        End If
        ' Maternity allowance raises only the pension base, so the health contribution ignores it.
        kwota = Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0)
        If kwota > 0 Then PodstawaEmerytalnoRentowa += kwota
        Sklemerytalna = Lanlerix.Common.Formating.Zaokr(PodstawaEmerytalnoRentowa * Me(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent), 0.01D)
        SklRentowa = Lanlerix.Common.Formating.Zaokr(PodstawaEmerytalnoRentowa * Me(Place.enStaleFinansowe.ubezpieczenie_rentowe_procent), 0.01D)
        SklZdrowotna = Lanlerix.Common.Formating.Zaokr(PodstawaZdrowotna * Me(Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent_2), 0.01D)
    End Sub
    ''' <summary>
    ''' Sums the calculated amounts of six family allowance component types over all periods;
    ''' components that are not present simply add nothing.
    ''' </summary>
    Private Function DodatkiRodzinne(ByVal PracID As Long) As Decimal
        Dim value As Decimal
        value = 0
        value = Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka, Place.enTObliczOkres.enWszystkie, 0)
        value += Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka2, Place.enTObliczOkres.enWszystkie, 0)
        value += Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania, Place.enTObliczOkres.enWszystkie, 0)
        value += Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania2, Place.enTObliczOkres.enWszystkie, 0)
        value += Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyRozpoczecieNauki, Place.enTObliczOkres.enWszystkie, 0)
        value += Me.GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.DodatekRodzinnyUrodzenieDziecka, Place.enTObliczOkres.enWszystkie, 0)
        DodatkiRodzinne = value
    End Function
    ''' <summary>
    ''' The result goes into the UZkwoty field rather than being returned, so callers read it from
    ''' there.
    ''' </summary>
    Private Sub ObliczUmowyZlecenia(ByVal PRacID As Long)

        UZkwoty = Me._PlaceLogic.UZObliczoneGet(PRacID, privROK, privMIES, 0, Place.enUmowaZleceiaTyp.Wszystkie, Place.enSkladnikiWedlugTypu.ZUS, "")
    End Sub
    ''' <summary>
    ''' Writes the same UZkwoty field through the _tylkopodlegzdrow variant, so whichever of the two
    ''' loaders ran last decides its contents.
    ''' </summary>
    Private Sub ObliczUmowyZleceniaTylkoPodlegZdrow(ByVal PRacID As Long)

        UZkwoty = Me._PlaceLogic.UZObliczoneGet_tylkopodlegzdrow(PRacID, privROK, privMIES, 0, Place.enUmowaZleceiaTyp.Wszystkie, Place.enSkladnikiWedlugTypu.ZUS, "")
    End Sub


End Class

''' <summary>
''' Plik is opened by CreateFile and written by every report step; frmmsg is created in CreateRP7
''' and used for progress inside CreateRP7_osoba.
''' </summary>
Public Class ZUS_RP7
    Inherits BaseLogic
    Private _SystemGodzinowy As Boolean
    Private PracIdSql As String
    Private Plik As System.IO.StreamWriter
    Private PlaceLogic As New Place
    Private CzasPracyLogic As New CzasPracy
    Private KadryLogic As New Kadry
    Private frmmsg As frmMessage
    Private _IDosoby As Integer = 1

    Public Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

    ''' <summary>
    ''' The file name is "rp7_PESEL" plus the employee's PESEL plus ".csv". CreateFile joins path
    ''' and name without adding a separator, so the export path has to end with one.
    ''' </summary>
    Public Sub CreateRP7(ByVal PracID As Long, ByVal SystemGodzinowy As Boolean)

        Dim komunikat As String = ""
        Dim StringBuilder, NazwaPlik As String
        Dim ComLogic As Common
        _SystemGodzinowy = SystemGodzinowy
        Dim Pracownik As Kadry.cPracownik = New Kadry.cPracownik(PracID)
        ComLogic = New Common
        StringBuilder = ComLogic.GetExportPath
        NazwaPlik = "rp7_PESEL" + Pracownik.PESEL + ".csv"
        If CreateFile(StringBuilder, NazwaPlik) Then
            Dim msg As String
            msg = "Proszę czekać." & vbNewLine & "Trwa generowanie RP7" & vbNewLine & vbNewLine
            msg &= "UWAGA z uwagi na charakter i złożoność sprawozdania obliczenia mogą potrwać dłuższy czas – prosimy o cierpliwość i nie zamykanie okna"
            frmmsg = New frmMessage
            frmmsg.ShowMessage(msg, 0)
            ' The report is written only after the file and the message window exist; closing Plik
            ' afterwards flushes what was written.
            CreateRP7_osoba(PracID)
            frmmsg.Close()
            Plik.Close()
            komunikat = "Plik o nazwie " + NazwaPlik + " zapisany na ścieżce: " + StringBuilder + vbNewLine
            MsgBox(komunikat, MsgBoxStyle.Information, "RP7")
        End If

    End Sub
    ''' <summary>
    ''' Overwrites any existing file (append is False) using ISO8859-2 encoding. Any failure to open
    ''' shows a message and returns False, and CreateRP7 then writes nothing.
    ''' </summary>
    Private Function CreateFile(ByVal path As String, ByVal file As String) As Boolean

        Try
            Plik = New System.IO.StreamWriter(path + file, False, System.Text.Encoding.GetEncoding("ISO8859-2"))
        Catch
            MsgBox("Brak dostepu do katalogu: " & path, MsgBoxStyle.Exclamation)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The header line ends with vbNewLine before WriteLine adds another, which leaves a blank line
    ''' before the absence sections. Progress is shown at 30 after absences and 100 after wages.
    ''' </summary>
    Private Sub CreateRP7_osoba(ByVal ID As Long)
        Dim StringZap As String = ""
        Dim Pracownik As Kadry.cPracownik = New Kadry.cPracownik(ID)
        StringZap += "Pracownik:" & Pracownik.Name & ";"
        StringZap += "ur:" & Pracownik.DataUrodzenia & ";PESEL:" + Pracownik.PESEL
        StringZap &= ";Zatr.od:" & Pracownik.DataZatrudnienia & ";do:" & Pracownik("DATAZWOLNIENIA", "") & ";na stanowisku:" & Pracownik.Stanowisko & vbNewLine
        Plik.WriteLine(StringZap)
        Plik.WriteLine("Nieobecnosci")
        rp7_nb(ID)
        frmmsg.ShowStatus(30)
        Dim RokPocz, RokKonca As Integer
        Plik.WriteLine("Wynagrodzenia")
        ' Year 1 is the default Date value, meaning no hire date is set, so the wage rows then
        ' start at 1999.
        If Pracownik.DataZatrudnienia.Year = 1 Then
            RokPocz = 1999
        Else
            RokPocz = Pracownik.DataZatrudnienia.Year
        End If
        ' When there is no leave date, the rows run to the current year; otherwise they end in the
        ' leave year.
        If Pracownik("DATAZWOLNIENIA", "").ToString = "" Then
            RokKonca = Date.Now.Year
        Else
            RokKonca = CDate(Pracownik("DATAZWOLNIENIA", "")).Year
        End If
        rp7_wynagrodzenia(ID, RokPocz, RokKonca)
        frmmsg.ShowStatus(100)

    End Sub
    ''' <summary>
    ''' Writes one row per year with five values, from ObliczonyWRoku_Rp7 with the third argument 1
    ''' to 5, labelled Kol.2 to Kol.6, then their sum. Each row ends with a trailing semicolon, for
    ''' example "2020;a;b;c;d;e;sum;". The local PlaceLogic shadows the field.
    ''' </summary>
    Private Sub rp7_wynagrodzenia(ByVal ID As Long, ByVal RokPocz As Integer, ByVal RokKonca As Integer)
        Dim tempstr As String
        Dim PlaceLogic As New Place
        Dim RP7_kol As Decimal
        tempstr = "Rok;Kol.2;Kol.3;Kol.4;Kol.5;Kol.6;suma"
        Plik.WriteLine(tempstr)
        For irok As Integer = RokPocz To RokKonca
            Dim sum As Decimal = 0
            tempstr = irok & ";"
            For imies As Integer = 1 To 5
                RP7_kol = PlaceLogic.ObliczonyWRoku_Rp7(ID, irok, imies)
                tempstr += RP7_kol & ";"
                sum += RP7_kol
            Next
            tempstr += sum & ";"
            Plik.WriteLine(tempstr)
        Next
    End Sub
    ''' <summary>
    ''' Every section covers 1 January 2000 to today. The six sections are built into one string and
    ''' written with a single WriteLine.
    ''' </summary>
    Private Sub rp7_nb(ByVal ID As Long)
        Dim CzasPrcLogic As New CzasPracy
        Dim OdDat As Date

        Dim DoDat As Date
        OdDat = DateSerial(2000, 1, 1)
        DoDat = Today
        'grupa okresy niezdolnosci od pracy i zasilek chorob
        Dim TempStr As String = "Okresy, za które wypłacono wynagrodzenie za czas niezdolnosci do pracy:" & vbNewLine
        Dim tab() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn}
        TempStr &= fillNB(CzasPrcLogic.NieobecnosciListDaty(ID, OdDat, DoDat, tab, CzasPracy.enNieobecnosciTypy.NieWybrana, ""))
        TempStr &= "Okresy, za które wypłacono zasiłek chorobowy:" & vbNewLine
        tab = {CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas}
        TempStr &= fillNB(CzasPrcLogic.NieobecnosciListDaty(ID, OdDat, DoDat, tab, CzasPracy.enNieobecnosciTypy.NieWybrana, ""))
        'zasikek opiekunczy
        TempStr &= "Okresy, za które wypłacono zasiłek opiekuńczy:" & vbNewLine
        tab = {CzasPracy.enNieobecnosciTypy.Urlopopiekunczy, CzasPracy.enNieobecnosciTypy.UrlopopiekunczyCzlonek}
        TempStr &= fillNB(CzasPrcLogic.NieobecnosciListDaty(ID, OdDat, DoDat, tab, CzasPracy.enNieobecnosciTypy.NieWybrana, ""))
        'zasilek rehab
        TempStr &= "Okresy, za które wypłacono swiadczenie rehabilitacyjne:" & vbNewLine
        tab = {CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90}
        TempStr &= fillNB(CzasPrcLogic.NieobecnosciListDaty(ID, OdDat, DoDat, tab, CzasPracy.enNieobecnosciTypy.NieWybrana, ""))
        'urlop Bezp
        TempStr &= "Okresy urlopów bezpłatnych" & vbNewLine
        tab = {CzasPracy.enNieobecnosciTypy.Urlopbezplatny, CzasPracy.enNieobecnosciTypy.UrlopBezplatnyObligatoryjny}
        TempStr &= fillNB(CzasPrcLogic.NieobecnosciListDaty(ID, OdDat, DoDat, tab, CzasPracy.enNieobecnosciTypy.NieWybrana, ""))
        'urlop Wych.
        TempStr &= "Okresy urlopów wychowawczych" & vbNewLine
        tab = {CzasPracy.enNieobecnosciTypy.Urlopwychowawczy, CzasPracy.enNieobecnosciTypy.UrlopwychowawczySamMat}
        TempStr &= fillNB(CzasPrcLogic.NieobecnosciListDaty(ID, OdDat, DoDat, tab, CzasPracy.enNieobecnosciTypy.NieWybrana, ""))
        Plik.WriteLine(TempStr)


    End Sub
    ''' <summary>
    ''' Reads the first two columns of each row as the start and end of a period. An empty table
    ''' yields "brak", and a blank line always separates sections.
    ''' </summary>
    Private Function fillNB(ByVal dt As DataTable) As String
        Dim s As String = ""
        For Each r As DataRow In dt.Rows
            s &= "Od: " & r(0) & " do: " & r(1) & vbNewLine
        Next
        If s = "" Then s = "brak"
        s += vbNewLine
        Return s
    End Function


End Class
