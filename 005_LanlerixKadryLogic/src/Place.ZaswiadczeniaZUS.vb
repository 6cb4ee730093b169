' Builds the month-by-month tables for sickness-benefit certificates and derives the sickness-pay
' amounts behind them. The two Zaswiadczenie functions walk back from NaDzien one calendar month
' per row, oldest first, and load attendance, absence and calendar data for each month. They fill
' the rows from the SrednieDzienneWynagrodzenieChoroba* functions. Those functions either read
' contract payouts or build SQL over computed payroll components and hand it to the shared SQL
' routine. Both certificate functions add each month's positive base onto the caller's PS_suma
' and, when any month counted, set PS_srednia to the rounded mean. The private helpers scale,
' label and format absence data and periods.
Imports Lanlerix.Common
Imports Lanlerix.Common.ADONET

Partial Public Class Place
    Inherits BaseLogic

   
    ''' <summary>
    ''' Scales Kwota by a fixed rate chosen by absence type and passes the result to Formating.Zaokr
    ''' with step 0.01; e.g. Kwota 150.00 with a 70% sickness type gives 105.00. For the additional
    ''' maternity and parental types Proc is multiplied in as it stands, so Kwota 100,
    ''' UrlopRodzicielski60 and Proc 0.5 give 100 * 0.6 * 0.5 = 30.00.
    ''' </summary>
    Private Function GetSrednieDzienneWYnagrodzenie(ByVal Typ As CzasPracy.enNieobecnosciTypy, ByVal Kwota As Decimal, ByVal Proc As Decimal) As Decimal
        Select Case Typ
            Case CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn
                Return Kwota
            Case CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn
                Return Formating.Zaokr(Kwota * 0.7, 0.01)
            Case CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas
                Return Formating.Zaokr(Kwota * 0.8, 0.01)
            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90
                Return Formating.Zaokr(Kwota * 0.9, 0.01)
            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny
                Return Formating.Zaokr(Kwota * 0.75, 0.01)
            Case CzasPracy.enNieobecnosciTypy.UrlopopiekunczyCzlonek, CzasPracy.enNieobecnosciTypy.Urlopopiekunczy
                Return Formating.Zaokr(Kwota * 0.8, 0.01)

            Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy
                Return Formating.Zaokr(Kwota * Proc, 0.01)
            Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynski80
                Return Formating.Zaokr(Kwota * 0.8, 0.01)
            Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80
                Return Formating.Zaokr(Kwota * 0.8 * Proc, 0.01)

            Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80
                Return Formating.Zaokr(Kwota * 0.8 * Proc, 0.01)
            Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60
                Return Formating.Zaokr(Kwota * 0.6 * Proc, 0.01)


        End Select
        ' Any type not matched above, such as Urlopmacierzynski or Okresrehabilitacyjny100,
        ' returns Kwota unchanged and unrounded.
        Return Kwota
    End Function


    ''' <summary>
    ''' Joins the positive day counts into labels in a fixed order: index 4 first, then 0, 1, 2, 3,
    ''' 5 and 6. For example {3,0,0,0,0,2,0} gives "Cz:3,Ro:2". tb needs at least seven elements,
    ''' and at least one count must be positive, because the trailing comma is cut with a
    ''' length-minus-one Substring.
    ''' </summary>
    Private Function GetSumDni(ByVal tb As Integer()) As String
        Dim ReturnDeklara As String = ""
        If (tb(4) > 0) Then ReturnDeklara &= "Cw:" & tb(4) & ","
        If (tb(0) > 0) Then ReturnDeklara &= "Cz:" & tb(0) & ","
        If (tb(1) > 0) Then ReturnDeklara &= "R:" & tb(1) & ","
        If (tb(2) > 0) Then ReturnDeklara &= "M:" & tb(2) & ","
        If (tb(3) > 0) Then ReturnDeklara &= "O:" & tb(3) & ","
        If (tb(5) > 0) Then ReturnDeklara &= "Ro:" & tb(5) & ","
        If (tb(6) > 0) Then ReturnDeklara &= "Md:" & tb(6) & ","
        ' Every appended label ends with a comma, so dropping the last character removes only the
        ' final separator.
        Return ReturnDeklara.Substring(0, ReturnDeklara.Length - 1)
    End Function
    ''' <summary>
    ''' Maps an absence type to a short label. For the additional maternity and parental types Proc
    ''' is inserted as text, so Proc "60" gives "Rod.60%", and the default empty Proc gives "Rod.%".
    ''' </summary>
    Private Function GetNBSHortName(ByVal Typ As CzasPracy.enNieobecnosciTypy, Optional ByVal Proc As String = "") As String
        Select Case Typ
            Case CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, _
                 CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn, _
                 CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn
                Return "wyn.chor"
            Case CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas : Return "chor.100%"
            Case CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas : Return "chor.70%"
            Case CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas : Return "chor.80%"
            Case CzasPracy.enNieobecnosciTypy.UrlopopiekunczyCzlonek, CzasPracy.enNieobecnosciTypy.Urlopopiekunczy : Return "op.80%"
            Case CzasPracy.enNieobecnosciTypy.Urlopmacierzynski : Return "mac.100%"
            Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynski80 : Return "mac.80%"
            Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDod80 : Return "mac.dod." & Proc & "%"

            Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy : Return "mac.dod." & Proc & "%"
            Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80 : Return "Rod." & Proc & "%"
            Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielski60 : Return "Rod." & Proc & "%"
            Case CzasPracy.enNieobecnosciTypy.UrlopOjcowski : Return "Ojc.100%"
            Case CzasPracy.enNieobecnosciTypy.Okreswyrownawczy : Return "wyr.80%"
            Case CzasPracy.enNieobecnosciTypy.Okreswyrownawczy100 : Return "wyr.100%"
            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny : Return "reh.75%"
            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100 : Return "reh.100%"
            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90 : Return "reh.90%"
        End Select
        ' Types without a label, including the 100% sickness-pay types grouped under "wyn.chor"
        ' only when they are the Wyn variants, fall through to an empty string.
        Return ""
    End Function
    ''' <summary>
    ''' Formats the span of PrzezMiesiecy months that ends just before month Zmiesiaca. With
    ''' Zmiesiaca 7 and PrzezMiesiecy 3 in year Y it gives "4/yy-6/yy". With Zmiesiaca 3 and
    ''' PrzezMiesiecy 12, the start becomes 3 of Y-1 and the end becomes 2 of Y. Only a single step
    ''' back across a year boundary is handled.
    ''' </summary>
    Private Function GetOkres(ByVal Rok As Integer, ByVal Zmiesiaca As Integer, ByVal PrzezMiesiecy As Integer) As String
        Dim rfrom, rto As Integer
        rfrom = Rok
        rto = Rok
        Dim startMies As Integer
        Dim stopMies As Integer
        startMies = Zmiesiaca - PrzezMiesiecy
        If (startMies < 1) Then
            startMies = 12 + startMies
            rfrom = rfrom - 1
        End If

        ' When the stop month does not pass 12, the end year is set to the start year. For
        ' example, Zmiesiaca 1 and PrzezMiesiecy 3 give 10 to 12, all in Y-1; without this reset
        ' the end would show year Y.
        stopMies = (startMies + PrzezMiesiecy) - 1
        If stopMies > 12 Then
            stopMies = stopMies - 12
        Else
            rto = rfrom
        End If

        ' Expects a four-digit year and shows its last two digits. The end year is the year of the stop month.
        Dim yrfrom As String = "/" & rfrom.ToString().Substring(2)
        Dim yrto As String = "/" & rto.ToString().Substring(2)
        Dim temp As String
        temp = startMies & yrfrom & "-" & stopMies & yrto

        Return temp
    End Function

#Region "Zaświadczenia ZUS"
    ''' <summary>
    ''' Fills twelve rows, the twelve months before NaDzien's month, oldest first. The month of
    ''' NaDzien itself is excluded. gp, gr, w1 and w2 stay zero. w3 holds the gross pay and w5 the
    ''' gross minus the employee contribution from SrednieDzienneWynagrodzenieChorobaObliczUZ.
    ''' PS_suma is added to and never reset, so callers must pass the starting value they want.
    ''' PS_srednia is left untouched when no month has a positive base.
    ''' </summary>
    Public Function ZaswiadczenieDoZasilkuUZ(ByVal PracID As Long, ByVal NaDzien As DateTime, ByVal SystemGodzinowy As Boolean, ByRef PS_suma As Decimal, ByRef PS_srednia As Decimal) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("rok", GetType(Int16))
        dt.Columns.Add("mies", GetType(Int16))

        dt.Columns.Add("gp", GetType(Int16))
        dt.Columns.Add("gr", GetType(Int16))

        dt.Columns.Add("w1", GetType(Decimal))
        dt.Columns.Add("w2", GetType(Decimal))
        dt.Columns.Add("w3", GetType(Decimal))
        dt.Columns.Add("w4", GetType(Decimal))
        dt.Columns.Add("w5", GetType(Decimal))

        Dim ileWynagrodzeniChorobowy As Integer = 0
        Dim i As Integer = 12
        While (i >= 1)
            Dim Rok As Integer = NaDzien.Year
            ' Steps back i months from NaDzien. For example, with NaDzien in March and i = 12, the
            ' raw month is -9, which becomes 3 of the previous year.
            Dim Mies As Integer = NaDzien.Month - i

            If (Mies < 1) Then
                Mies = 12 + Mies
                Rok -= 1
            End If

            Dim CzasP As New CzasPracy()

            Dim Ob As CzasPracy.StructObecnoscGodziny = CzasP.ObecnoscGet(PracID, Mies, Rok)

            Dim nb As CzasPracy.structNieobecnosciObliczeniowe = CzasP.NieobecnosciObliczenioweGet(PracID, Mies, Rok, SystemGodzinowy, False)
            Dim kal As CzasPracy.structKalendarz = CzasP.KalendarzGet(CzasP.GetPracKalId(PracID), Mies, Rok, SystemGodzinowy)
            Dim dr As DataRow = dt.NewRow()
            dr(0) = Rok
            dr(1) = Mies

            dr(2) = 0
            dr(3) = 0

            Dim SU80Wyn As Decimal = 0
            Dim SU80Zas As Decimal = 0
            Dim wyn As Decimal = 0
            ' K0 arrives in SU80Wyn (gross) and K1 in SU80Zas (gross minus contributions), by
            ' parameter position.
            SrednieDzienneWynagrodzenieChorobaObliczUZ(PracID, Rok, Mies, SU80Wyn, SU80Zas)

            dr(4) = 0
            dr(5) = 0
            dr(6) = SU80Wyn
            ' The value from GetChoroboweObnizanieProcent is multiplied by 100 before it is
            ' stored, so a returned 0.2 appears as 20.
            dr(7) = Decimal.Multiply(GetChoroboweObnizanieProcent(Rok, Mies, PracID, 0), Convert.ToDecimal(100))
            Dim PS As Decimal = SU80Zas
            dr(8) = PS
            ' Only months with a positive base count toward the mean. For example, bases 3000,
            ' 3100 and 0 with PS_suma starting at 0 give a sum of 6100 and a mean of 6100 / 2 =
            ' 3050.00.
            If PS > 0 Then
                ileWynagrodzeniChorobowy += 1
                PS_suma += PS
            End If
           
            dt.Rows.Add(dr)

            i -= 1
        End While
        If (ileWynagrodzeniChorobowy > 0) Then
            PS_srednia = Formating.Zaokr(PS_suma / ileWynagrodzeniChorobowy, 0.01)
        End If

        Return dt
    End Function
    ''' <summary>
    ''' Builds the same layout as the UZ variant, but the number of months starts from
    ''' GetChoroboweLiczonezMies and can be cut by two Yes/No dialogs. Both dialogs default to No,
    ''' so their text and timing are part of the call. The rows run from month NaDzien-l up to the
    ''' month before NaDzien.
    ''' </summary>
    Public Function ZaswiadczenieDoZasilku(ByVal PracID As Long, ByVal NaDzien As DateTime, ByVal SystemGodzinowy As Boolean, ByRef PS_suma As Decimal, ByRef PS_srednia As Decimal) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("rok", GetType(Int16))
        dt.Columns.Add("mies", GetType(Int16))

        dt.Columns.Add("gp", GetType(Int16))
        dt.Columns.Add("gr", GetType(Int16))

        dt.Columns.Add("w1", GetType(Decimal))
        dt.Columns.Add("w2", GetType(Decimal))
        dt.Columns.Add("w3", GetType(Decimal))
        dt.Columns.Add("w4", GetType(Decimal))
        dt.Columns.Add("w5", GetType(Decimal))

        Dim l As Integer = GetChoroboweLiczonezMies(NaDzien, PracID, 1)
        Dim Kad As New Kadry()

        Dim DataZmianyEtatu As DateTime = New System.DateTime()
        Dim WypelnijWszystkiceMiesiace As Boolean = False
        Dim lPoZmianie As Integer = l
        ' lPoZmianie starts equal to l and is passed to JestZmianaEtatu. Its value after the call
        ' becomes the month count when the user declines to include the months before the change.
        If (Kad.JestZmianaEtatu(PracID, NaDzien, lPoZmianie, DataZmianyEtatu)) Then
            If (MsgBox("UWAGA - dla pracownika od " & DataZmianyEtatu.Month & "/" & DataZmianyEtatu.Year & " nastąpiła zmiana wymiaru etatu. Czy miesiące przed zmianą etatu uwzględnić na wydruku? " _
             , MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Zmiana etatu") = MsgBoxResult.No) Then
                l = lPoZmianie
            Else
                WypelnijWszystkiceMiesiace = True
            End If
        Else
            WypelnijWszystkiceMiesiace = True
        End If
        ' The first-month check runs only when all months are kept, that is, when there was no
        ' change or the user answered Yes. Answering No there lowers l by one, which drops the
        ' oldest month, because the loop starts at i = l.
        If (WypelnijWszystkiceMiesiace) Then

            If (Not Kad.JestPierwszyMiesiacPelnymOkresemUbezp(PracID, NaDzien, l)) Then
                If (MsgBox("UWAGA - dla pracownika pierwszy miesiąc nie jest PEŁNYM miesiącem kalendarzowym ubezpieczenia. Czy miesiąc ten uwzględnić na wydruku ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Niepełny miasiąc") = MsgBoxResult.No) Then
                    l = l - 1
                End If
            End If
        End If


        Dim ileWynagrodzeniChorobowy As Integer = 0
        Dim i As Integer = l
        While (i >= 1)
            Dim Rok As Integer = NaDzien.Year
            Dim Mies As Integer = NaDzien.Month - i

            If (Mies < 1) Then
                Mies = 12 + Mies
                Rok -= 1
            End If

            Dim CzasP As New CzasPracy()

            Dim Ob As CzasPracy.StructObecnoscGodziny = CzasP.ObecnoscGet(PracID, Mies, Rok)

            Dim nb As CzasPracy.structNieobecnosciObliczeniowe = CzasP.NieobecnosciObliczenioweGet(PracID, Mies, Rok, SystemGodzinowy, False)
            Dim kal As CzasPracy.structKalendarz = CzasP.KalendarzGet(CzasP.GetPracKalId(PracID), Mies, Rok, SystemGodzinowy)
            Dim dr As DataRow = dt.NewRow()
            dr(0) = Rok
            dr(1) = Mies

            ' gp is the days worked plus the days of paid leave, and gr is the working days from
            ' the employee's calendar for that month.
            dr(2) = Ob.DniPrzepracowane + nb.DniUrlopuzWynagrodzeniem
            dr(3) = kal.DniRobocze

            Dim K0wyn As Decimal = 0
            Dim K1zas As Decimal = 0
            Dim SU80Wyn As Decimal = 0
            ' The ByRef parameters map by position: K0 goes into K1zas, K1 into K0wyn and K4 into
            ' SU80Wyn. So w1 = K4, w2 = K0 and w3 = K1.
            SrednieDzienneWynagrodzenieChorobaOblicz(PracID, Rok, Mies, SystemGodzinowy, Ob, nb, kal, K1zas, K0wyn, SU80Wyn)
            dr(4) = SU80Wyn
            dr(5) = K1zas

            dr(6) = K0wyn
            dr(7) = Decimal.Multiply(GetChoroboweObnizanieProcent(Rok, Mies, PracID, 0), Convert.ToDecimal(100))
            ' The base for the month is the amount computed for components treated as
            ' PodstSredniaChoroba, over the single month Mies to Mies.
            Dim PS As Decimal = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.PodstSredniaChoroba, Rok, Mies, Mies, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.Place, False, 0, "")
            dr(8) = PS
            If (PS > 0) Then
                ileWynagrodzeniChorobowy += 1
                PS_suma += PS
            End If
            dt.Rows.Add(dr)

            i -= 1
        End While
        If (ileWynagrodzeniChorobowy > 0) Then
            PS_srednia = Formating.Zaokr(PS_suma / ileWynagrodzeniChorobowy, 0.01)
        End If

        Return dt
    End Function
#End Region

    ''' <summary>
    ''' Computes over a single payroll period given by OkresID. It keeps only components flagged
    ''' DOD_SRDDCHOROBA with srd_chor_typ below 2 or equal to 4. The per-group outputs are
    ''' discarded, and only their sum is returned.
    ''' </summary>
    Public Function SrednieDzienneWynagrodzenieChorobaOblicz(ByVal PracID As Long, ByVal OkresID As Long, ByVal PracObec As CzasPracy.StructObecnoscGodziny, ByVal PracNB As CzasPracy.structNieobecnosciObliczeniowe, ByVal kal As CzasPracy.structKalendarz) As Decimal

        Dim SQL As String = "SELECT skl_wartosc,SKL_wartosc2,dec_urlop,dec_choroba,srd_chor_typ,staly,placeskladniki.traktuj_jako FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        SQL &= String.Format("WHERE prac_id={0} and okres_id={1}", PracID, OkresID)
        SQL &= " and placeskladniki.DOD_SRDDCHOROBA=1 and (placeskladniki.srd_chor_typ<2 or placeskladniki.srd_chor_typ=4)"

        ' The descending order puts srd_chor_typ 4 rows ahead of the lower types when the rows are
        ' processed.
        SQL &= " ORDER BY srd_chor_typ DESC"
        Dim K0 As Decimal = 0
        Dim K1 As Decimal = 0
        Dim K4 As Decimal = 0
        Return SrednieDzienneWynagrodzenieChorobaObliczSQL(PracID, SQL, PracObec, PracNB, kal, K0, K1, K4)

    End Function
    ''' <summary>
    ''' Same filter as the OkresID overload, but it covers every payroll period of the given year
    ''' and month through the subquery. Several runs in one month therefore all contribute. K0, K1
    ''' and K4 are returned by reference.
    ''' </summary>
    Public Function SrednieDzienneWynagrodzenieChorobaOblicz(ByVal PracID As Long, ByVal Rok As Integer, _
                                                             ByVal Mies As Integer, ByVal SystemGodzinowy As Boolean, _
                                                             ByVal PracObec As CzasPracy.StructObecnoscGodziny, _
                                                             ByVal PracNB As CzasPracy.structNieobecnosciObliczeniowe, _
                                                             ByVal kal As CzasPracy.structKalendarz, _
                                                             ByRef K0 As Decimal, ByRef K1 As Decimal, ByRef K4 As Decimal) As Decimal
        Dim SQL As String = "SELECT skl_wartosc,SKL_wartosc2,dec_urlop,dec_choroba,srd_chor_typ,staly,placeskladniki.traktuj_jako FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        SQL &= String.Format("WHERE prac_id={0} and okres_id IN (SELECT ID FROM PlaceOkresy WHERE rok_Id={1} and mies_id={2})", PracID, Rok, Mies)
        SQL &= " and placeskladniki.DOD_SRDDCHOROBA=1 and (placeskladniki.srd_chor_typ<2 or placeskladniki.srd_chor_typ=4)"

        SQL &= " ORDER BY srd_chor_typ DESC"

        Return SrednieDzienneWynagrodzenieChorobaObliczSQL(PracID, SQL, PracObec, PracNB, kal, K0, K1, K4)

    End Function
    ''' <summary>
    ''' Reads the month's contract payouts, limited to contracts with sickness insurance by the
    ''' extra " and UbezpSpol_CHOR=1" condition. For example, gross 2000.00 and contributions of
    ''' 274.20 give K0 = 2000.00 and K1 = 1725.80, and K1 is returned.
    ''' </summary>
    Public Function SrednieDzienneWynagrodzenieChorobaObliczUZ(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByRef K0 As Decimal, ByRef K1 As Decimal) As Decimal

        Dim WartsZUS As structUmowaZlecenieWynagrodzenie = UZObliczoneGet(PracID, Rok, Mies, Mies,
                                                                           enUmowaZleceiaTyp.Wszystkie, _
                                                                           enSkladnikiWedlugTypu.Wyplaty,
                                                                           " and UbezpSpol_CHOR=1")
        ' Both outputs are cleared first, so a month without a positive sickness contribution
        ' returns zeros whatever the caller passed in.
        K0 = 0 : K1 = 0
        ' 1. PS = podstawa zus pracownika za miesiac  (wynagr. chorobowy brutto - skł. ZUS pracowniczy za miesiac) 
        If WartsZUS.ZUSSKL_chor > 0 Then
            K0 = WartsZUS.Brutto
            K1 = WartsZUS.Brutto - WartsZUS.ZusSklUbezp
        End If

        Return K1

    End Function
    ''' <summary>
    ''' Funkcja zwraca sumę składników K0, K1 i K4 wyliczonych dla wyników zapytania
    ''' </summary>
    Public Function SrednieDzienneWynagrodzenieChorobaObliczSQL(ByVal PracID As Long, ByVal SQL As String, _
                                                             ByVal PracObec As CzasPracy.StructObecnoscGodziny, _
                                                             ByVal PracNB As CzasPracy.structNieobecnosciObliczeniowe, _
                                                             ByVal kal As CzasPracy.structKalendarz, _
                                                             ByRef K0 As Decimal, ByRef K1 As Decimal, ByRef K4 As Decimal) As Decimal
        ' Clears the three outputs before any row is handled, so values from the caller never
        ' reach the result.
        K0 = 0 : K1 = 0 : K4 = 0
        Dim tb As DataTable = GetQuery(ConnectionString, SQL, False, "ADO.NET")

        Dim drow As DataRow
        Dim procentDniRobAktPrac As Decimal = 1

        ' Ratio of the calendar working days to the days worked plus paid leave. For example, 21
        ' working days against 15 + 3 = 18 days gives about 1.1667. With no such days the ratio
        ' stays 1.
        If PracObec.DniPrzepracowane + PracNB.DniUrlopuzWynagrodzeniem > 0 Then
            procentDniRobAktPrac = kal.DniRobocze / (PracObec.DniPrzepracowane + PracNB.DniUrlopuzWynagrodzeniem)
        End If

        ' Ratios below 1 are raised to 1, so 20 working days against 22 days present gives 1.
        If procentDniRobAktPrac < 1 Then procentDniRobAktPrac = 1

        Dim zmienne As Decimal = 0
        Dim mc As Decimal = 0 ' ilosc miesiecy, z ktorych byly wyplacane skladniki

        Dim dZmienne As DataRow = Nothing
        ' Rows treated as WynUrlopZmienne are held back and processed after all other rows, with
        ' the zmienne and mc totals the other rows have built up. If several such rows exist, only
        ' the last one is kept and processed.
        For Each drow In tb.Rows
            If (drow("traktuj_jako") = enSkladnikiTraktujJako.WynUrlopZmienne) Then
                dZmienne = drow
                Continue For
            End If
            SrednieDzienneWynagrodzenieChorobaObliczPom(drow, procentDniRobAktPrac, PracObec, PracNB, kal, K0, K1, K4, zmienne, mc)
        Next
        If dZmienne IsNot Nothing Then
            SrednieDzienneWynagrodzenieChorobaObliczPom(dZmienne, procentDniRobAktPrac, PracObec, PracNB, kal, K0, K1, K4, zmienne, mc)
        End If

        ' The return value is the sum of the three group totals, which are also available
        ' separately through the ByRef parameters.
        Dim result As Decimal = K0 + K1 + K4
        Return result

    End Function


End Class
