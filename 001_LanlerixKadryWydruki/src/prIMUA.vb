''' <summary>
''' Builds and prints monthly or yearly information sheets on insured employees' social and health
''' contributions. Init reads the print parameters and lists the selected employees. For each
''' employee and month it calls GenerateRmuaForPrac, which decides which insurance-code blocks the
''' month needs and has rmua_mies_oblicz fill an sRMUAkwoty with bases, contributions, benefits and
''' absences; these are queued as PracRmuaPage entries in PracRmuaCol. PrintDetail then walks that
''' collection two entries per page, drawing the header once and each entry through DrukujRmuaPage,
''' while KoniecDruku tells PrintEndPage when the walk has passed the end. The calculation shares
''' rok, _pl_mies and _PL_pracID, so GetObliczonaKwota only gives the intended employee and month
''' after rmua_mies_oblicz sets them, and the drawing helpers share the cols layout array.
''' </summary>
Public Class prIMUA
    Inherits Lanlerix.Kadry.Wydruki.Print

    ''' <summary>
    ''' Payroll-logic instance used for every amount, rate and contract lookup in the calculation.
    ''' </summary>
    Protected LogicPlace As New Logic.Place
    ''' <summary>
    ''' Used by GenerateRmuaForPrac for days worked; rmua_mies_oblicz creates its own local instance
    ''' instead.
    ''' </summary>
    Protected LogicCzasPracy As New Logic.CzasPracy

    ''' <summary>
    ''' Monthly or yearly mode; Init reads it to pick the reporting date, the document-name suffix,
    ''' the progress step and how many months each employee gets.
    ''' </summary>
    Public Typ As enTyp = enTyp.rmuaMiesieczne

    ''' <summary>
    ''' Reporting year from the parameters; every amount lookup and the printed period use it.
    ''' </summary>
    Private rok As Integer
    ''' <summary>
    ''' Employee rows listed by Init; column 0 of each row holds the employee ID.
    ''' </summary>
    Private data As DataTable
    ''' <summary>
    ''' Queue of PracRmuaPage entries, one-based like any VB Collection; filled in Init and read by
    ''' index in PrintDetail, two per page.
    ''' </summary>
    Private PracRmuaCol As Collection

    ''' <summary>
    ''' Set by PrintDetail once an index past the last entry is reached; PrintEndPage returns its
    ''' negation.
    ''' </summary>
    Private KoniecDruku As Boolean = False
    ''' <summary>
    ''' Index of the last entry handed out by PrintDetail; it only ever increases, so the collection
    ''' is walked once per instance.
    ''' </summary>
    Private CurrentDetail As Integer = 0
    ''' <summary>
    ''' Column x positions shared by the drawing helpers: seven columns for the header and sections
    ''' 1 and 3 to 5, five for section 2. DrukujRmuaPage reads cols(6) before switching, so it
    ''' relies on the seven-column layout being in place when it starts.
    ''' </summary>
    Private cols() As Integer

    ''' <summary>
    ''' Month and employee used by GetObliczonaKwota; rmua_mies_oblicz sets both before any lookup.
    ''' </summary>
    Private _pl_mies As Integer
    Private _PL_pracID As Integer

    Public Sub New()
        ' No title section; DrukujRMUAHeader draws the header inside the first detail instead.
        Me(enSections.Title) = False
        ' Fixed page count; Init sets MaxPage from the number of queued entries.
        CalculatePagesMode = Print.enCalculatePagesMode.Fixed
    End Sub

    Public Enum enTyp
        rmuaMiesieczne
        rmuaRoczne
    End Enum

    ''' <summary>
    ''' One printable block: an employee, a month, the code variant ("" for the employee's own code,
    ''' or "1211" or "1240"), its computed amounts, whether it ends that employee's run, and whether
    ''' a default block is shown under 0110.
    ''' </summary>
    Private Class PracRmuaPage
        Public PracID As Long
        Public Mies As Integer
        Public Kod As String
        ''' <summary>
        ''' A structure field, passed ByRef to rmua_mies_oblicz so the amounts are written into this
        ''' entry.
        ''' </summary>
        Public RMUAkwoty As sRMUAkwoty
        ''' <summary>
        ''' Set in Init on the final entry an employee contributes; DrukujRmuaPage adds the payer
        ''' statement and signatures only then.
        ''' </summary>
        Public Last As Boolean
        Public Filtr1211 As Boolean

        Public Sub New()
        End Sub
        Public Sub PracRmuaMies()
            Last = False
            Filtr1211 = False
        End Sub
    End Class

    ''' <summary>
    ''' Value type holding one block's bases, contributions (insured, payer and BP columns),
    ''' benefits, sick pay and absence rows; rmua_mies_oblicz fills it and DrukujRmuaPage prints it
    ''' field by field.
    ''' </summary>
    Private Structure sRMUAkwoty
        ''' <summary>
        ''' Zeros the amounts and drops the absence table; PodstChorobowa and PodstWypadkowa are not
        ''' touched here, but rmua_mies_oblicz assigns both on every path, so nothing carries over
        ''' between blocks.
        ''' </summary>
        Sub Clear()
            PodstEmerytRent = 0.0
            PodstEmerytRent = 0.0
            SklEmerytUbezp = 0.0
            SklEmerytPl = 0.0
            SklRentUbezp = 0.0
            SklRentPl = 0.0
            PodstZdrowotna = 0.0
            SklZdrowotna = 0.0
            SklChorUbezp = 0.0

            SklChorobPL = 0.0
            SklWypUB = 0.0
            SklWypPL = 0.0

            ZasChorobowy = 0.0
            ZasMacierzynski = 0.0
            ZasOpiekunczy = 0.0
            ZasRehabilitacyjny = 0.0
            ZasWyrownawczy = 0.0

            WynChorobowe = 0.0

            SklEmerytBP = 0.0
            SklChorobBP = 0.0
            SklRentBP = 0.0
            SklWypBP = 0.0

            NieobecDT = Nothing

        End Sub

        'Skład Rent
        Public PodstEmerytRent As Decimal

        'Skł Chorobowa
        Public PodstChorobowa As Decimal
        'Skł Wypadkowa
        Public PodstWypadkowa As Decimal

        Public SklEmerytUbezp As Decimal
        Public SklEmerytPl As Decimal

        Public SklRentUbezp As Decimal
        Public SklRentPl As Decimal

        Public PodstZdrowotna As Decimal
        Public SklZdrowotna As Decimal

        'Skł Chorobowa
        Public SklChorUbezp As Decimal
        'Skł Wypadkowa
        Public SklWypPL As Decimal 'zus.28

        Public SklEmerytBP As Decimal
        Public SklChorobBP As Decimal
        Public SklRentBP As Decimal
        Public SklWypBP As Decimal

        Public SklChorobPL As Decimal
        Public SklWypUB As Decimal

        'Zasiłki
        Public ZasChorobowy As Decimal
        Public ZasMacierzynski As Decimal
        Public ZasOpiekunczy As Decimal
        Public ZasRehabilitacyjny As Decimal
        Public ZasWyrownawczy As Decimal

        'Przerwy w opłacaniu składek, Wynagrodzenia chorobowe
        Public WynChorobowe As Decimal

        'Przerwy w opłacaniu składek
        Public NieobecDT As DataTable

        ''' <summary>
        ''' True only when every amount is zero or negative and there are no absence rows; one
        ''' positive amount or one absence row makes the block worth printing. A block whose only
        ''' figure is a correction of -50.00 therefore counts as empty.
        ''' </summary>
        Function IsEmpty() As Boolean
            If PodstEmerytRent > 0.0 Then Return False
            If PodstChorobowa > 0.0 Then Return False
            If PodstWypadkowa > 0.0 Then Return False
            If PodstEmerytRent > 0.0 Then Return False

            If SklEmerytUbezp > 0.0 Then Return False
            If SklEmerytPl > 0.0 Then Return False

            If SklRentUbezp > 0.0 Then Return False
            If SklRentPl > 0.0 Then Return False
            If PodstZdrowotna > 0.0 Then Return False
            If SklZdrowotna > 0.0 Then Return False
            If SklChorUbezp > 0.0 Then Return False
            If SklChorobPL > 0.0 Then Return False
            If SklWypUB > 0.0 Then Return False
            If SklWypPL > 0.0 Then Return False


            If ZasChorobowy > 0.0 Then Return False
            If ZasMacierzynski > 0.0 Then Return False
            If ZasOpiekunczy > 0.0 Then Return False
            If ZasRehabilitacyjny > 0.0 Then Return False
            If ZasWyrownawczy > 0.0 Then Return False

            If WynChorobowe > 0.0 Then Return False

            ' A Nothing table counts as no absences.
            If NieobecDT IsNot Nothing AndAlso NieobecDT.Rows.Count > 0 Then Return False

            If SklEmerytBP > 0.0 Then Return False
            If SklChorobBP > 0.0 Then Return False
            If SklRentBP > 0.0 Then Return False
            If SklWypBP > 0.0 Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Total printed as Razem składki: the pension, disability, sickness and accident
        ''' contributions of insured and payer; health and the BP fields are left out.
        ''' </summary>
        Function SumaSkladek() As Decimal
            Return SklEmerytUbezp + SklEmerytPl + SklRentUbezp + SklRentPl + SklChorUbezp + SklChorobPL + SklWypUB + SklWypPL
        End Function
    End Structure

    ''' <summary>
    ''' Appends to PracRmuaCol every block one employee needs for one month, in a fixed order: a
    ''' 1240 block, a 1211 block, a block for a month with days worked but no placa amounts, and the
    ''' default block. Each test is independent, so a month can yield zero to four entries; all but
    ''' the third are dropped when IsEmpty. Needs rok and PracRmuaCol set by Init.
    ''' </summary>
    Private Sub GenerateRmuaForPrac(ByVal PracID As Long, ByVal Mies As Integer)
        Dim PracRmuaItem As PracRmuaPage
        Dim AddRmua As Boolean

        Dim Pracownik As New Logic.Kadry.cPracownik(PracID)
        ' Amounts for codes 54, 55, 224 and 225 (type 2), used below only to test all-zero versus
        ' any-positive.
        Dim placa(3) As Decimal

        placa(0) = LogicPlace.GetObliczonaKwotaExt(PracID, 54, rok, Mies, Mies, CType(2, Logic.Place.enSkladnikiWedlugTypu), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, False, 0, "")
        placa(1) = LogicPlace.GetObliczonaKwotaExt(PracID, 55, rok, Mies, Mies, CType(2, Logic.Place.enSkladnikiWedlugTypu), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, False, 0, "")
        placa(2) = LogicPlace.GetObliczonaKwotaExt(PracID, 224, rok, Mies, Mies, CType(2, Logic.Place.enSkladnikiWedlugTypu), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, False, 0, "")
        placa(3) = LogicPlace.GetObliczonaKwotaExt(PracID, 225, rok, Mies, Mies, CType(2, Logic.Place.enSkladnikiWedlugTypu), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, False, 0, "")

        ' Only employees whose own four-digit code is not 1240 can get a separate 1240 block.
        If Pracownik.KodUbezpieczenia4 <> "1240" Then
            ' The five amounts, the same kinds rmua_mies_oblicz sums for the 1240 pension base,
            ' are each converted to Long and joined with bitwise Or, so the result is nonzero when
            ' any one rounds to a nonzero whole number. Example: 0.30 and 0.40 both convert to 0,
            ' giving 0 and no block, while 120.40 converts to 120 and triggers one.
            Dim KwotaSumaZusBez = CLng(LogicPlace.GetObliczonaKwotaZUS(rok, Mies, PracID, CType(136, Logic.Place.enSkladnikiTraktujJako), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, Lanlerix.Kadry.Logic.Place.enTObliczOkres.toPelenOkres, 0, 0)) _
                Or LogicPlace.GetObliczonaKwotaZUS(rok, Mies, PracID, CType(220, Logic.Place.enSkladnikiTraktujJako), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, Lanlerix.Kadry.Logic.Place.enTObliczOkres.toPelenOkres, 0, 0) _
                Or LogicPlace.GetObliczonaKwotaZUS(rok, Mies, PracID, CType(221, Logic.Place.enSkladnikiTraktujJako), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, Lanlerix.Kadry.Logic.Place.enTObliczOkres.toPelenOkres, 0, 0) _
                Or LogicPlace.GetObliczonaKwotaZUS(rok, Mies, PracID, CType(223, Logic.Place.enSkladnikiTraktujJako), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, Lanlerix.Kadry.Logic.Place.enTObliczOkres.toPelenOkres, 0, 0) _
                Or LogicPlace.GetObliczonaKwotaZUS(rok, Mies, PracID, CType(222, Logic.Place.enSkladnikiTraktujJako), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, Lanlerix.Kadry.Logic.Place.enTObliczOkres.toPelenOkres, 0, 0)

            ' A nonzero Long counts as True here.
            If KwotaSumaZusBez Then
                PracRmuaItem = New PracRmuaPage
                PracRmuaItem.PracID = PracID
                PracRmuaItem.Mies = Mies
                PracRmuaItem.Kod = "1240"
                ' Fills the entry's RMUAkwoty in place; the emptiness test then runs on the
                ' result.
                Me.rmua_mies_oblicz(PracID, Mies, PracRmuaItem.Kod, PracRmuaItem.RMUAkwoty)
                If Not PracRmuaItem.RMUAkwoty.IsEmpty Then
                    PracRmuaCol.Add(PracRmuaItem)
                End If
            End If

        End If


        ' A positive amount for code 217 (type 3) triggers a 1211 block; rmua_mies_oblicz reads
        ' the same code, with its flag set to True, as that block's pension base.
        If LogicPlace.GetObliczonaKwotaExt(PracID, 217, rok, Mies, Mies, CType(3, Logic.Place.enSkladnikiWedlugTypu), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, False, 0, "") > 0 Then
            PracRmuaItem = New PracRmuaPage
            PracRmuaItem.PracID = PracID
            PracRmuaItem.Mies = Mies
            PracRmuaItem.Kod = "1211"
            Me.rmua_mies_oblicz(PracID, Mies, PracRmuaItem.Kod, PracRmuaItem.RMUAkwoty)
            If Not PracRmuaItem.RMUAkwoty.IsEmpty Then
                PracRmuaCol.Add(PracRmuaItem)
            End If
        End If

        ' A month with days worked but all four placa amounts at zero always gets a default block,
        ' even when IsEmpty would reject it.
        If LogicCzasPracy.ObecnoscGet(PracID, Mies, rok).DniPrzepracowane > 0 And _
            placa(0) = 0 And placa(1) = 0 And placa(2) = 0 And placa(3) = 0 Then
            PracRmuaItem = New PracRmuaPage
            PracRmuaItem.PracID = PracID
            PracRmuaItem.Mies = Mies
            PracRmuaItem.Kod = ""
            Me.rmua_mies_oblicz(PracID, Mies, PracRmuaItem.Kod, PracRmuaItem.RMUAkwoty)
            PracRmuaCol.Add(PracRmuaItem)
        End If

        AddRmua = False
        ' Set for employees with code 1211 who have any positive placa amount; DrukujRmuaPage then
        ' prints the default block under 0110 instead of the employee's own code.
        If Pracownik.KodUbezpieczenia4 = "1211" And (placa(0) > 0 Or placa(1) > 0 Or placa(2) > 0 Or placa(3) > 0) Then
            AddRmua = True
        End If

        ' The default block is always computed and kept only when not IsEmpty; together with the
        ' block above, one month can hold two default blocks.
        PracRmuaItem = New PracRmuaPage
        PracRmuaItem.PracID = PracID
        PracRmuaItem.Mies = Mies
        PracRmuaItem.Kod = ""
        PracRmuaItem.Filtr1211 = AddRmua
        Me.rmua_mies_oblicz(PracID, Mies, PracRmuaItem.Kod, PracRmuaItem.RMUAkwoty)
        If Not PracRmuaItem.RMUAkwoty.IsEmpty Then
            PracRmuaCol.Add(PracRmuaItem)
        End If
    End Sub

    ''' <summary>
    ''' ZUS amount of one kind for rok, _pl_mies and _PL_pracID, by default over the full period.
    ''' Only rmua_mies_oblicz sets those two fields, so a call made elsewhere uses whatever employee
    ''' and month were computed last.
    ''' </summary>
    Private Function GetObliczonaKwota(ByVal Typ As Logic.Place.enSkladnikiTraktujJako, Optional ByVal TypOkresu As Logic.Place.enTObliczOkres = Logic.Place.enTObliczOkres.toPelenOkres) As Decimal
        Return LogicPlace.GetObliczonaKwotaZUS(rok, _pl_mies, _PL_pracID, Typ, Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, TypOkresu, 0, 0)
    End Function

    ''' <summary>
    ''' Computes every amount of one block into Kwoty. The first Select sets pension, disability and
    ''' health figures: 1211 takes a direct base times financial rates, 1240 sums five benefit kinds
    ''' as the base and derives only the payer shares, and any other code sums payroll and contract
    ''' (uz) amounts. The second Select sets sickness and accident figures, zero for 1211 and 1240.
    ''' Everything after it is computed the same way for every code.
    ''' </summary>
    Private Sub rmua_mies_oblicz(ByVal PracID As Long, ByVal Mies As Integer, ByVal KodUbezp As String, ByRef Kwoty As sRMUAkwoty)
        ' First day of the month, the date at which the financial rates are looked up.
        Dim data As Date = DateSerial(rok, Mies, 1)
        ' Contract amounts for the month, read once and then queried by kind for the insured and
        ' payer shares.
        Dim uz As Logic.Place.structUmowaZlecenieWynagrodzenie = LogicPlace.UZObliczoneGet(PracID, rok, Mies, 0, CType(0, Logic.Place.enUmowaZleceiaTyp), CType(2, Logic.Place.enSkladnikiWedlugTypu), "")

        Kwoty.Clear()

        ' Must precede every GetObliczonaKwota call below; CInt throws OverflowException when
        ' PracID exceeds the Integer range.
        _pl_mies = Mies
        _PL_pracID = CInt(PracID)

        Dim decval As Decimal

        Select Case KodUbezp
            Case "1211" 'Renciści
                Kwoty.PodstEmerytRent = LogicPlace.GetObliczonaKwotaExt(PracID, 217, rok, Mies, Mies, CType(3, Logic.Place.enSkladnikiWedlugTypu), Lanlerix.Kadry.Logic.Place.enOkresTyp.oDowolny, True, 0, "")
                ' Payer shares are base times the rate valid at data, passed to Zaokr with step
                ' 0.01: a base of 1234.56 at a rate of 0.065 gives 80.2464 before rounding. The
                ' insured shares stay zero from Clear.
                Kwoty.SklEmerytPl = Common.Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Logic.Place.enStaleFinansowe.zusEmerytPl, data, True), 0.01D)
                Kwoty.SklRentPl = Common.Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Logic.Place.enStaleFinansowe.zusRentPl, data, True), 0.01D)

                ' The health base is a fixed financial constant rather than a computed amount, and
                ' the contribution is that base times the health rate.
                Kwoty.PodstZdrowotna = LogicPlace.StalaFinansowaGet(Logic.Place.enStaleFinansowe.ZusPodstZdrowotna, data, True)
                decval = LogicPlace.StalaFinansowaGet(Logic.Place.enStaleFinansowe.ZusSkladkaZdrowotna, data, True)
                Kwoty.SklZdrowotna = Common.Formating.Zaokr(Kwoty.PodstZdrowotna * decval, 0.01D)
            Case "1240" 'Bez świadczeń
                ' Sum of the same five kinds tested in GenerateRmuaForPrac and later summed into
                ' ZasMacierzynski, so in a 1240 block both fields show the same total.
                Kwoty.PodstEmerytRent = GetObliczonaKwota(CType(136, Logic.Place.enSkladnikiTraktujJako)) _
                                        + GetObliczonaKwota(CType(220, Logic.Place.enSkladnikiTraktujJako)) _
                                        + GetObliczonaKwota(CType(221, Logic.Place.enSkladnikiTraktujJako)) _
                                        + GetObliczonaKwota(CType(223, Logic.Place.enSkladnikiTraktujJako)) _
                                        + GetObliczonaKwota(CType(222, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.SklEmerytPl = Common.Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Logic.Place.enStaleFinansowe.zusEmerytPl, data, True), 0.01D)
                Kwoty.SklRentPl = Common.Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Logic.Place.enStaleFinansowe.zusRentPl, data, True), 0.01D)

                ' Health base and contribution combine payroll and contract amounts as in the
                ' default case, though DrukujRmuaPage prints no health row for 1240.
                Kwoty.PodstZdrowotna = GetObliczonaKwota(CType(56, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.PodstZdrowotna += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, CType(56, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.SklZdrowotna = GetObliczonaKwota(CType(62, Logic.Place.enSkladnikiTraktujJako)) + LogicPlace.UzObliczoneGetWartosc(CType(62, Logic.Place.enSkladnikiTraktujJako), uz)

            Case Else
                ' Each figure adds payroll amounts to the matching contract amounts; for example,
                ' the insured pension share is kinds 58 and 69 plus the contract value for 58.
                Kwoty.PodstEmerytRent = GetObliczonaKwota(CType(54, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.PodstEmerytRent += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, CType(54, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.SklEmerytUbezp = GetObliczonaKwota(CType(58, Logic.Place.enSkladnikiTraktujJako)) _
                                        + GetObliczonaKwota(CType(69, Logic.Place.enSkladnikiTraktujJako)) _
                                        + LogicPlace.UzObliczoneGetWartosc(CType(58, Logic.Place.enSkladnikiTraktujJako), uz)

                Kwoty.SklEmerytPl = GetObliczonaKwota(CType(65, Logic.Place.enSkladnikiTraktujJako)) _
                                    + GetObliczonaKwota(CType(73, Logic.Place.enSkladnikiTraktujJako)) _
                                    + LogicPlace.UzObliczoneGetWartosc(CType(65, Logic.Place.enSkladnikiTraktujJako), uz)

                Kwoty.SklRentUbezp = GetObliczonaKwota(CType(59, Logic.Place.enSkladnikiTraktujJako)) + LogicPlace.UzObliczoneGetWartosc(CType(59, Logic.Place.enSkladnikiTraktujJako), uz)

                Kwoty.SklRentPl = GetObliczonaKwota(CType(66, Logic.Place.enSkladnikiTraktujJako)) + LogicPlace.UzObliczoneGetWartosc(CType(66, Logic.Place.enSkladnikiTraktujJako), uz) _
                                    + GetObliczonaKwota(CType(74, Logic.Place.enSkladnikiTraktujJako)) + LogicPlace.UzObliczoneGetWartosc(CType(74, Logic.Place.enSkladnikiTraktujJako), uz)


                Kwoty.PodstZdrowotna = GetObliczonaKwota(CType(56, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.PodstZdrowotna += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, CType(56, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.SklZdrowotna = GetObliczonaKwota(CType(62, Logic.Place.enSkladnikiTraktujJako)) + LogicPlace.UzObliczoneGetWartosc(CType(62, Logic.Place.enSkladnikiTraktujJako), uz)
        End Select

        Select Case KodUbezp
            Case "1211", "1240"
                ' 1211 and 1240 blocks carry no sickness or accident base or insured share;
                ' SklChorobPL and SklWypUB below are still computed for them.
                Kwoty.PodstChorobowa = 0.0
                Kwoty.PodstWypadkowa = 0.0
                Kwoty.SklChorUbezp = 0.0
                Kwoty.SklWypPL = 0.0
            Case Else
                Kwoty.PodstChorobowa = GetObliczonaKwota(CType(224, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.PodstChorobowa += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, CType(224, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.PodstWypadkowa = GetObliczonaKwota(CType(225, Logic.Place.enSkladnikiTraktujJako))
                Kwoty.PodstWypadkowa += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, CType(225, Logic.Place.enSkladnikiTraktujJako))

                ' When both newer bases are zero, kind 55 supplies one value used for both the
                ' sickness and the accident base, so a sickness base of 4000.00 shows 4000.00 in
                ' both rows.
                If Kwoty.PodstChorobowa = 0.0 And Kwoty.PodstWypadkowa = 0.0 Then
                    'stara wersja do Maja 2012
                    Kwoty.PodstChorobowa = GetObliczonaKwota(CType(55, Logic.Place.enSkladnikiTraktujJako))
                    Kwoty.PodstChorobowa += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, CType(55, Logic.Place.enSkladnikiTraktujJako))
                    Kwoty.PodstWypadkowa = Kwoty.PodstChorobowa
                End If

                Kwoty.SklChorUbezp = GetObliczonaKwota(CType(60, Logic.Place.enSkladnikiTraktujJako)) _
                                    + LogicPlace.UzObliczoneGetWartosc(CType(60, Logic.Place.enSkladnikiTraktujJako), uz) _
                                    + GetObliczonaKwota(CType(71, Logic.Place.enSkladnikiTraktujJako)) _
                                    + LogicPlace.UzObliczoneGetWartosc(CType(71, Logic.Place.enSkladnikiTraktujJako), uz)

                Kwoty.SklWypPL = GetObliczonaKwota(CType(68, Logic.Place.enSkladnikiTraktujJako)) _
                                    + GetObliczonaKwota(CType(72, Logic.Place.enSkladnikiTraktujJako)) _
                                    + LogicPlace.UzObliczoneGetWartosc(CType(68, Logic.Place.enSkladnikiTraktujJako), uz)
        End Select

        ' BP columns are always zero.
        Kwoty.SklEmerytBP = 0.0
        Kwoty.SklRentBP = 0.0
        Kwoty.SklChorobBP = 0.0
        Kwoty.SklWypBP = 0.0

        Kwoty.SklChorobPL = GetObliczonaKwota(CType(67, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.SklWypUB = GetObliczonaKwota(CType(61, Logic.Place.enSkladnikiTraktujJako))

        ' Sickness benefit adds kinds 132, 133, 134 and 163; the other benefit and sick-pay totals
        ' below are built the same way from their own kinds.
        Kwoty.ZasChorobowy = GetObliczonaKwota(CType(132, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.ZasChorobowy += GetObliczonaKwota(CType(133, Logic.Place.enSkladnikiTraktujJako)) _
                                + GetObliczonaKwota(CType(134, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.ZasChorobowy += GetObliczonaKwota(CType(163, Logic.Place.enSkladnikiTraktujJako))

        Kwoty.ZasMacierzynski = GetObliczonaKwota(CType(136, Logic.Place.enSkladnikiTraktujJako)) _
                                + GetObliczonaKwota(CType(220, Logic.Place.enSkladnikiTraktujJako)) _
                                + GetObliczonaKwota(CType(221, Logic.Place.enSkladnikiTraktujJako)) _
                                + GetObliczonaKwota(CType(223, Logic.Place.enSkladnikiTraktujJako)) _
                                + GetObliczonaKwota(CType(222, Logic.Place.enSkladnikiTraktujJako))

        Kwoty.ZasOpiekunczy = GetObliczonaKwota(CType(135, Logic.Place.enSkladnikiTraktujJako))

        Kwoty.ZasRehabilitacyjny = GetObliczonaKwota(CType(137, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.ZasRehabilitacyjny += GetObliczonaKwota(CType(138, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.ZasRehabilitacyjny += GetObliczonaKwota(CType(185, Logic.Place.enSkladnikiTraktujJako))

        Kwoty.ZasWyrownawczy = GetObliczonaKwota(CType(129, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.ZasWyrownawczy += GetObliczonaKwota(CType(130, Logic.Place.enSkladnikiTraktujJako))

        Kwoty.WynChorobowe = GetObliczonaKwota(CType(79, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.WynChorobowe += GetObliczonaKwota(CType(80, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.WynChorobowe += GetObliczonaKwota(CType(82, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.WynChorobowe += GetObliczonaKwota(CType(162, Logic.Place.enSkladnikiTraktujJako))
        Kwoty.WynChorobowe += GetObliczonaKwota(CType(81, Logic.Place.enSkladnikiTraktujJako))

        ' Local instance that shadows the class field of the same name.
        Dim LogicCzasPracy As New Logic.CzasPracy
        ' DrukujRmuaPage reads Rows.Count of this table directly, so it must not be Nothing.
        Kwoty.NieobecDT = LogicCzasPracy.NieobecnosciwMiesiacuzKodemNieobecnosci(PracID, rok, Mies)

    End Sub

    ''' <summary>
    ''' Reads year, selection type, group and employee IDs, lists employees and names the document
    ''' after the first one listed. It then builds PracRmuaCol behind a progress window and sets
    ''' MaxPage, stopping the print when no employee or no entry is found.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()

        ' The dek.* key wins; the second key only supplies the fallback value.
        rok = CInt(Parameters("dek.rok", Parameters("rok", "")))
        Dim mies As Integer = 0

        Dim PracTyp As Integer = CInt(Parameters("prac.typ", 3))
        Dim KrID As Integer = CInt(Parameters("group.id", Parameters("groupid", "")))
        Dim PracID As Long = CLng(Parameters("prac.id", Parameters("pracid", "")))

        Dim Kad As New Logic.Kadry

        ' prac.typ must be 0 to 3. Any other value leaves data unset, and the Rows check below
        ' then fails.
        ' Monthly mode lists those employed in the reported month. Yearly mode takes no date, so
        ' those hired or released during rok are listed too; months with nothing add no entry.
        Dim okres As Date = Nothing
        If Me.Typ = enTyp.rmuaMiesieczne Then okres = DateSerial(rok, CInt(Parameters("dek.mies", Parameters("miesiac"))), 1)
        Select Case PracTyp
            Case 0, 1 'Wszyscy, Wszyscy w Grupie
                data = Kad.PracownicyIDFromGroupFIltr(-1, 0, okres, 0, "")
            Case 2 'Grupa
                data = Kad.PracownicyIDFromGroupFIltr(KrID, 0, okres, 0, "")
            Case 3 'Pracownika
                data = Kad.PracownicyIDFromGroupFIltr(PracID, -1, okres, 0, "")
        End Select

        ' No listed employees: nothing to compute or print.
        If data.Rows.Count = 0 Then
            StopPrinting = True
            Exit Sub
        End If

        Dim NazwaDokumentu As String = ""
        ' The name comes from the first employee in data, shaped as Nazwisko_Imie_<ZUS id name and
        ' number>_R<rok>_IMUA (or _IRUA in yearly mode), even when several employees are printed.
        Dim FirstPrac As New Logic.Kadry.cPracownik(CLng(data.Rows(0).Item(0)))
        NazwaDokumentu &= FirstPrac.Nazwisko
        NazwaDokumentu &= "_" & FirstPrac.Imie
        NazwaDokumentu &= "_" & FirstPrac.ZusIdentyfikatorName & FirstPrac.ZusIdentyfikatorWlasciwy
        NazwaDokumentu &= "_R" & rok
        NazwaDokumentu &= "_"
        Select Case Typ
            Case enTyp.rmuaMiesieczne
                NazwaDokumentu &= "IMUA"
            Case enTyp.rmuaRoczne
                NazwaDokumentu &= "IRUA"
        End Select
        DocumentName = NazwaDokumentu

        Dim Dr As DataRow

        Dim frmM As New frmMessage("Trwa obliczanie")
        Dim IncVal As Decimal
        Dim IncVal_sum As Decimal = 0
        Select Case Typ
            Case enTyp.rmuaMiesieczne
                ' Progress step in percent: 4 employees give 25 each, and yearly mode splits that
                ' over 12 months. ShowStatus runs before the step is added, so the bar shows 0,
                ' 25, 50 and 75, then the final call shows 100.
                IncVal = 100 / data.Rows.Count
            Case enTyp.rmuaRoczne
                IncVal = 100 / (data.Rows.Count * 12)
        End Select

        PracRmuaCol = New Collection

        For Each Dr In data.Rows
            PracID = CLng(Dr.Item(0))
            Select Case Typ
                Case enTyp.rmuaMiesieczne
                    ' Month is reread from the same parameters that set okres.
                    GenerateRmuaForPrac(PracID, CInt(Parameters("dek.mies", Parameters("miesiac", ""))))

                    frmM.ShowStatus(CInt(IncVal_sum))
                    IncVal_sum += IncVal
                Case enTyp.rmuaRoczne
                    mies = 1
                    ' All twelve months are computed per employee in order, so entries stay
                    ' grouped by employee and ascending month.
                    Do While mies <= 12
                        GenerateRmuaForPrac(PracID, mies)

                        frmM.ShowStatus(CInt(IncVal_sum))
                        IncVal_sum += IncVal

                        mies += 1
                    Loop
            End Select

            ' Marks the newest entry as the end of this employee's run so the payer statement
            ' prints after it; if the employee added nothing, the mark falls again on the previous
            ' employee's already marked entry.
            If PracRmuaCol.Count > 0 Then
                CType(PracRmuaCol.Item(PracRmuaCol.Count), PracRmuaPage).Last = True
            End If
        Next
        frmM.ShowStatus(100)
        frmM.Close()
        frmM = Nothing

        ' No entry at all: stop and tell the user.
        If PracRmuaCol.Count = 0 Then
            StopPrinting = True
            MsgBox("Nie znaleziono danych uzasadniających potrzebę wydruku deklaracji", MsgBoxStyle.Information)
        Else
            ' Two entries per page, rounded up: 5 entries give (5 + 1) \ 2 = 3 pages, and 4 give
            ' 2.
            MaxPage = (PracRmuaCol.Count + 1) \ 2
        End If

    End Sub

    Protected Overloads Overrides Sub BeginPrint(ByRef e As System.Drawing.Printing.PrintEventArgs)
        MyBase.BeginPrint(e)
    End Sub

    ''' <summary>
    ''' Each call draws up to two consecutive entries on one page, starting Y at 0, and the header
    ''' only before entry 1 of the whole run. When the index passes the last entry, KoniecDruku is
    ''' set and the call returns: with 3 entries, the first call draws 1 and 2, and the second draws
    ''' 3 and then sets the flag.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim Y As Integer = 0

        CurrentDetail += 1

        If CurrentDetail = 1 Then
            Me.DrukujRMUAHeader(g, CType(PracRmuaCol.Item(CurrentDetail), PracRmuaPage), Y)
        End If


        If CurrentDetail <= PracRmuaCol.Count Then
            Me.DrukujRmuaPage(g, CType(PracRmuaCol.Item(CurrentDetail), PracRmuaPage), Y)
        Else
            KoniecDruku = True
            Exit Sub
        End If

        ' The second entry continues below the first, with Y carried through the ByRef parameter.
        CurrentDetail += 1

        If CurrentDetail <= PracRmuaCol.Count Then
            Me.DrukujRmuaPage(g, CType(PracRmuaCol.Item(CurrentDetail), PracRmuaPage), Y)
        Else
            KoniecDruku = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns False once PrintDetail has moved past the last entry.
    ''' </summary>
    Protected Overrides Function PrintEndPage(ByVal g As System.Drawing.Graphics) As Boolean
        Return Not KoniecDruku
    End Function

    ''' <summary>
    ''' Draws the title strip, report number and date, payer data and the first entry's employee
    ''' data from the top of the page, leaving Y below them. It also sets cols to the seven-column
    ''' layout that DrukujRmuaPage expects on entry.
    ''' </summary>
    Private Sub DrukujRMUAHeader(ByVal g As Graphics, ByVal page As PracRmuaPage, ByRef Y As Integer)
        Y = 0

        With Me
            ' Seven edges 111 units apart, from 0 to 666.
            .cols = New Integer() {0, 111, 222, 333, 444, 555, 666}
        End With

        Select Case Typ
            Case enTyp.rmuaMiesieczne
                ' The title box starts 23 units left of column 0 and runs to column 3.
                Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Informacja Miesięczna dla Osoby ubezpieczonej", cols(0) - 23, cols(3), Y, Print.enWypelnienie.Mocne)
            Case enTyp.rmuaRoczne
                Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Informacja Roczna dla Osoby ubezpieczonej", cols(0) - 23, cols(3), Y, Print.enWypelnienie.Mocne)
        End Select
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "nr raportu:" & Parameters("numer.raportu", "") & ", z dnia: " & Parameters("data", ""), cols(3), cols(6), Y, Print.enWypelnienie.Mocne)
        RamkaAddWysokosc(Y)

        Y += 5

        Dim fir As New Logic.Firma(False)
        Dim kad As New Logic.Kadry

        Me.RamkiGrupujace(g, "", "Dane płatnika i ubezpieczonego", Y, enRamkiIloscWierszy.Wiersze5, cols(6))
        Dim Nazwa As String = fir.NazwaSkrocona
        ' A payer with no short name and Rodzaj 1 shows the owner's name instead.
        If Nazwa = "" And fir.Rodzaj = 1 Then
            Nazwa = kad.WlascicielImieNazwisko
        End If

        Me.RamkaPodwojna(g, "Nazwa skrócona", Nazwa, cols(0), cols(1), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)

        Me.RamkaPodwojna(g, "NIP", fir.Nip, cols(0), cols(1), cols(2), Y, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "REGON", fir.Regon, cols(2), cols(3), cols(4), Y, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "PESEL", fir.Pesel, cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)

        Dim Pracownik As New Logic.Kadry.cPracownik(page.PracID)

        Me.RamkaPodwojna(g, "Nazwisko i imię", Pracownik.Name, cols(0), cols(1), cols(4), Y, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Wymiar etatu", Pracownik.WymiarEtatuString, cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)

        Me.RamkaPodwojna(g, "Identyfikator ZUS", Pracownik.ZusIdentyfikatorWithName, cols(0), cols(1), cols(3), Y, HorizontalAlignment.Left)
        ' Field PODST_ROCZNA_PRZEKROCZ, defaulting to 0, prints as Tak when it converts to True
        ' and Nie otherwise.
        Me.RamkaPodwojna(g, "Przekroczenie rocznej podstawy ZUS", CStr(IIf(CBool(Pracownik.Field("PODST_ROCZNA_PRZEKROCZ", 0)), "Tak", "Nie")), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)

        Y += 5

    End Sub

    ''' <summary>
    ''' Draws one entry in five numbered sections: period and insurance code, contribution table,
    ''' benefits, absence table and, only for a Last entry, the payer statement and signatures. Y
    ''' advances past everything drawn, so a second entry on the same page starts below it.
    ''' </summary>
    Private Sub DrukujRmuaPage(ByVal g As Graphics, ByVal page As PracRmuaPage, ByRef Y As Integer)
        Dim czesc As String

        Dim Pracownik As New Logic.Kadry.cPracownik(page.PracID)

        Me.RamkaGrupujacaLewa(g, "1", Y, enRamkiIloscWierszy.Wiersze4)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Okres rozliczeniowy " & CStr(page.Mies) & "/" & CStr(rok), cols(0), cols(6), Y, Print.enWypelnienie.Mocne)
        RamkaAddWysokosc(Y)

        Dim KodUbezp As String = ""
        Dim KodUbezp4 As String = ""
        ' The code shown is a four-digit title followed by the employee's fifth and sixth code
        ' parts. Default blocks use the employee's own code, or 0110 when Filtr1211 is set; 1211
        ' and 1240 blocks put their own prefix in front of the employee's parts.
        Select Case page.Kod
            Case ""
                If page.Filtr1211 Then
                    KodUbezp = "0110" & Pracownik.KodUbezpieczenia5th & Pracownik.KodUbezpieczenia6th
                    KodUbezp4 = "0110"
                Else
                    KodUbezp = Pracownik.KodUbezpieczenia
                    KodUbezp4 = Pracownik.KodUbezpieczenia4
                End If
            Case "1211" 'Renciści
                KodUbezp = "1211" & Pracownik.KodUbezpieczenia5th & Pracownik.KodUbezpieczenia6th
                KodUbezp4 = "1211"
            Case "1240" 'Bez świadczeń
                KodUbezp = "1240" & Pracownik.KodUbezpieczenia5th & Pracownik.KodUbezpieczenia6th
                KodUbezp4 = "1240"
        End Select

        czesc = "Kod ubezpieczenia: " & KodUbezp & ", "
        ' Dictionary file mapping each code part to the name shown in the text line.
        Dim c As New Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        czesc &= c.GetName("tytulubezpieczenia", KodUbezp4) & ", "
        czesc &= c.GetName("kodtytulubezp1", Pracownik.KodUbezpieczenia5th) & ", "
        czesc &= c.GetName("kodtytulubezp2", Pracownik.KodUbezpieczenia6th)

        ' The code text wraps inside a fixed box 57 units high, after which Y skips that box plus
        ' 5.
        DrawStringWrap(g, czesc, Fonts(enStandardFont.Tekst8), Brushes.Black, New Rectangle(23, Y, cols(6) - 23, 57), 1, -1)
        Y += 57
        Y += 5

        With Me
            ' Five-column layout for the contribution table; restored to seven columns once it is
            ' done.
            .cols = New Integer() {0, 200, 350, 490, 666}
        End With
        Me.RamkiGrupujace(g, 2, "Podstawy, składki społeczne i zdrowotne", Y, enRamkiIloscWierszy.Wiersze8, cols(4))
        Me.RamkaPojedyncza(g, "Składki rodzaje / Finansowanie", cols(0), cols(1), Y, Print.enWypelnienie.Lekkie)
        Me.RamkaPojedyncza(g, "Podstawa", cols(1), cols(2), Y, Print.enWypelnienie.Lekkie)
        Me.RamkaPojedyncza(g, "Skł.Ubezpieczony", cols(2), cols(3), Y, Print.enWypelnienie.Lekkie)
        Me.RamkaPojedyncza(g, "Skł.Płatnik/Budżet Państwa", cols(3), cols(4), Y, Print.enWypelnienie.Lekkie)
        RamkaAddWysokosc(Y)

        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Emerytalna", cols(0), cols(1), Y, Print.enWypelnienie.Lekkie)
        ' The pension base is drawn as bare text rather than as a framed cell, and the Rentowa row
        ' has no base cell, so PodstEmerytRent is the one base shown for both.
        Me.DrawString(g, Common.Formating.FormatToCurrency(page.RMUAkwoty.PodstEmerytRent), Fonts(enStandardFont.Tekst8B), cols(1) + 23 + 2, Y + 1 + 9.5, HorizontalAlignment.Left)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklEmerytUbezp), cols(2), cols(3), Y, Print.enWypelnienie.Brak)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklEmerytPl), cols(3), cols(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)

        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Rentowa", cols(0), cols(1), Y, Print.enWypelnienie.Lekkie)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklRentUbezp), cols(2), cols(3), Y, Print.enWypelnienie.Brak)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklRentPl), cols(3), cols(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)

        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Chorobowa", cols(0), cols(1), Y, Print.enWypelnienie.Lekkie)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.PodstChorobowa), cols(1), cols(2), Y, Print.enWypelnienie.Brak)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklChorUbezp), cols(2), cols(3), Y, Print.enWypelnienie.Brak)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklChorobPL), cols(3), cols(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)

        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Wypadkowa", cols(0), cols(1), Y, Print.enWypelnienie.Lekkie)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.PodstWypadkowa), cols(1), cols(2), Y, Print.enWypelnienie.Brak)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklWypUB), cols(2), cols(3), Y, Print.enWypelnienie.Brak)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklWypPL), cols(3), cols(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)

        ' Spans the insured and payer columns and prints SumaSkladek, so health is not included.
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Razem składki", cols(0), cols(1), Y, Print.enWypelnienie.Lekkie)
        Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SumaSkladek), cols(2), cols(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)

        ' Health row for default and 1211 blocks only; 1240 blocks compute health figures but show
        ' none.
        Select Case page.Kod
            Case "", "1211"
                Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, "Zdrowotna", cols(0), cols(1), Y, Print.enWypelnienie.Lekkie)
                Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.PodstZdrowotna), cols(1), cols(2), Y, Print.enWypelnienie.Brak)
                Me.RamkaPojedyncza(g, enStandardFont.Tekst8B, Common.Formating.FormatToCurrency(page.RMUAkwoty.SklZdrowotna), cols(2), cols(4), Y, Print.enWypelnienie.Brak)
                RamkaAddWysokosc(Y)
            Case "1240"

        End Select

        Y += 5

        With Me
            ' Back to seven columns, which sections 3 to 5 and the opening lines of the next entry
            ' need.
            .cols = New Integer() {0, 111, 222, 333, 444, 555, 666}
        End With

        Me.RamkiGrupujace(g, 3, "Zasiłki/wynagrodzenia chorobowe", Y, enRamkiIloscWierszy.Wiersze3, cols(6))

        Me.RamkaPodwojna(g, "Chorobowy", Common.Formating.FormatToCurrency(page.RMUAkwoty.ZasChorobowy), cols(0), cols(1), cols(2), Y, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Macierzyński", Common.Formating.FormatToCurrency(page.RMUAkwoty.ZasMacierzynski), cols(2), cols(3), cols(4), Y, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Opiekuńczy", Common.Formating.FormatToCurrency(page.RMUAkwoty.ZasOpiekunczy), cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)

        Me.RamkaPodwojna(g, "Rehabilitacyjny", Common.Formating.FormatToCurrency(page.RMUAkwoty.ZasRehabilitacyjny), cols(0), cols(1), cols(2), Y, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Wyrównawczy", Common.Formating.FormatToCurrency(page.RMUAkwoty.ZasWyrownawczy), cols(2), cols(3), cols(4), Y, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Wyn.chorobowe", Common.Formating.FormatToCurrency(page.RMUAkwoty.WynChorobowe), cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)

        Y += 5

        ' Top of section 4, kept so the left group frame can be drawn after the table height is
        ' known.
        Dim TmpY As Integer = Y

        Dim TabelaCols() As Integer = New Integer() {0, 70, 140, 210, 666}

        Dim CaptionTable() As String = {"Data od", "Data do", "Kod", "Nazwa"}

        Me.RamkaGrupujacaGorna(g, "Przerwy w opłacaniu składek", Y, cols(6), HorizontalAlignment.Left)
        ' Absence rows under four captions, with column edges at 0, 70, 140, 210 and 666.
        Me.RamkaTabela(g, CaptionTable, TabelaCols, Nothing, page.RMUAkwoty.NieobecDT, 23, Y, Me.Fonts(enStandardFont.Tekst6))

        ' Frame height is one 19-unit row for the captions plus one per absence, so 3 absences
        ' give 76; NieobecDT must not be Nothing here.
        Me.RamkaGrupujacaLewa(g, 4, TmpY, (page.RMUAkwoty.NieobecDT.Rows.Count + 1) * 19)

        Y += 5

        ' Statement and signatures only after an employee's final entry.
        If page.Last Then 'Ostatnia strona
            Me.RamkiGrupujace(g, 5, "Oświadczenie płatnika (data wypełnienia: " & Parameters("data", "") & ")", Y, enRamkiIloscWierszy.Wiersze3, cols(6))
            Me.DrawString(g, "Oświadczam, że dane zawarte w formularzu są zgodne ze stanem prawnym i faktycznym.", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
            Me.DrawString(g, "Jestem świadomy (-ma) odpowiedzialności karnej za zeznanie nieprawdy lub zatajenie prawdy.", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
            Y += 35
            Me.Podpisy(g, "miejsce na podpis i pieczątkę adresową płatnika", Y, 0, 50)
            Y += 5
        End If

        ' Gap before a second entry on the same page.
        Y += 10
    End Sub

End Class
