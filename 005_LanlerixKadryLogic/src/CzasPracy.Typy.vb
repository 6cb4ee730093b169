''' <summary>
''' Types of the working-time logic: the month's calendar, attendance and absence totals, leave
''' and benefit-day counts, and the absence types stored in nieobecnosci.typ.
''' </summary>
Partial Public Class CzasPracy

    ''' <summary>
    ''' Day and hour totals of one calendar. The day counts are whole numbers and are never
    ''' converted. GodzinyRobocze is the only field that ConvertFromSystemGodzinowy changes.
    ''' </summary>
    Public Structure structKalendarz
        Public ID As Long
        Public NazwaKalendarza As String
        Public DniKalendarzowe As Integer
        Public DniRobocze As Integer
        Public DniWolne As Integer
        Public GodzinyRobocze As Decimal
        ''' <summary>Hours kept as hour.minute (7,30) turned into decimal hours (7,5); returns the result.</summary>
        Public Function ConvertFromSystemGodzinowy() As structKalendarz
            ' The structure overwrites its own field, so the variable the method is called on
            ' changes too, and the returned value is a copy taken after the change. A value must
            ' therefore be converted once only, since a second call would read the decimal result
            ' as hour.minute again.
            GodzinyRobocze = NaDziesietne(GodzinyRobocze)
            Return Me
        End Function
    End Structure

    ''' <summary>
    ''' Monthly hour totals. Nine fields match, apart from letter case, the obecnosci columns that
    ''' ObecnoscSetImport writes, and GodzinyOdpracowaniaWyjsc is the only field named differently.
    ''' </summary>
    Public Structure StructObecnoscGodziny
        Public GodzinyNormalne As Decimal
        Public NadGodziny0 As Decimal
        Public NadGodziny1 As Decimal
        Public NadGodziny2 As Decimal
        Public NadGodziny3 As Decimal
        Public GodzinyNocne As Decimal
        Public GodzinyRazem As Decimal
        ''' <summary>
        ''' ObecnoscSetImport stores 0 in this column in both of its branches.
        ''' </summary>
        Public NadgodzinyOkres As Decimal
        ''' <summary>
        ''' A count of days, not hours: in obecnosci it holds the number of detail rows of the
        ''' month, which is why ConvertFromSystemGodzinowy leaves it untouched.
        ''' </summary>
        Public DniPrzepracowane As Decimal
        Public GodzinyOdpracowaniaWyjsc As Decimal
        Public Function ConvertFromSystemGodzinowy() As StructObecnoscGodziny
            ' Each hour field goes through NaDziesietne on its own. A new hour field needs a
            ' matching entry here, or it stays in hour.minute form after conversion.
            GodzinyNormalne = NaDziesietne(GodzinyNormalne) : GodzinyRazem = NaDziesietne(GodzinyRazem) : GodzinyNocne = NaDziesietne(GodzinyNocne)
            NadGodziny0 = NaDziesietne(NadGodziny0) : NadGodziny1 = NaDziesietne(NadGodziny1) : NadGodziny2 = NaDziesietne(NadGodziny2) : NadGodziny3 = NaDziesietne(NadGodziny3)
            NadgodzinyOkres = NaDziesietne(NadgodzinyOkres) : GodzinyOdpracowaniaWyjsc = NaDziesietne(GodzinyOdpracowaniaWyjsc)
            Return Me
        End Function
        ''' <summary>
        ''' Zeroes all ten fields, which gives the same value as a newly declared structure.
        ''' </summary>
        Public Sub Clear()
            GodzinyNormalne = 0 : NadGodziny0 = 0 : NadGodziny1 = 0 : NadGodziny2 = 0 : NadGodziny3 = 0
            GodzinyNocne = 0 : GodzinyRazem = 0 : NadgodzinyOkres = 0 : DniPrzepracowane = 0 : GodzinyOdpracowaniaWyjsc = 0
        End Sub
    End Structure

    ''' <summary>One row of nieobecnosci.</summary>
    Public Structure structNieobecnosc
        ''' <summary>
        ''' An ID above 0 marks a found absence. ObecnoscDetalePracGet shows Symbol only in that
        ''' case, so a default structure, with ID 0, stands for no absence on that day.
        ''' </summary>
        Public ID As Long
        Public PracID As Long
        Public Typ As enNieobecnosciTypy
        Public Symbol As String
        Public DataOd As Date
        Public DataDo As Date
        Public PlatnaRok As Integer
        Public PlatnaMies As Integer
        Public KodNieobecnosci As String
        Public KodChoroby As String
        Public DniNieobecnosci As Decimal
        ''' <summary>Days (to the month's end) of the absences paid in this month (platna_rok, platna_mies), also of earlier months.</summary>
        Public DniNieobecnosciOpoznione As Decimal
        Public DniNieobecnosciRobocze As Decimal
        Public GodzinyNieobecnosciRobocze As Decimal
        ''' <summary>The name of the type: the absence dictionary (rodzajenieobecnosci), else the type's own name.</summary>
        Public Function TypName() As String
            ' The dictionary file is read again on every call. The lookup key is the type's
            ' number, so all aliases of one number get the same name.
            Try
                Dim Nazwa As String = New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml").GetName("rodzajenieobecnosci", CInt(Typ))
                ' An empty name is handled like a failed lookup and falls through to the enum
                ' name.
                If Nazwa <> "" Then Return Nazwa
            Catch
            End Try
            ' Any exception from the lookup also ends here, for example a missing file. When
            ' several names share one number, Enum.ToString may return any of them, so the
            ' fallback text for 25 is not guaranteed to be Urlopopiekunczy.
            Return Typ.ToString
        End Function
    End Structure

    ''' <summary>Absence totals of one month as the pay and attendance calculations need them.</summary>
    Public Structure structNieobecnosciObliczeniowe
        Public DniNieobecnosci As Decimal
        Public DniNieobecnosciRobocze As Decimal
        Public GodzinyNieobecnosciRobocze As Decimal
        Public DniChoroby As Decimal
        Public DniUrlopu As Decimal
        Public DniUrlopuzWynagrodzeniem As Decimal
        Public GodzinyUrlopuZWynagrodzeniem As Decimal
        Public GodzinyUrlopuZWynagrodzeniemTylkoUrlop As Decimal
        Public GodzinyUrlopuZWynagrodzeniemTylkoOkolicz As Decimal
        Public DniNieobecnosciRehab As Decimal
        Public DniDelegacji As Decimal
        Public GodzinyWyjscPrywatnych As Decimal
        ''' <summary>A sickness that runs on from the previous month.</summary>
        Public ChoroboweStartPopMies As Boolean
        ''' <summary>Calendar days of sickness and rehabilitation, by which the monthly pay is lowered.</summary>
        Public DniChorobyZmniejszajace As Decimal
        ''' <summary>Working hours of unpaid leave and unexcused absence, by which the pay is lowered.</summary>
        Public GodzinyUrlopuBezWynagrodzenia As Decimal
        ''' <summary>
        ''' Only the six Godziny fields are converted. The day counts and ChoroboweStartPopMies keep
        ''' their values.
        ''' </summary>
        Public Function ConvertFromSystemGodzinowy() As structNieobecnosciObliczeniowe
            ' As in StructObecnoscGodziny, a new hour field must be added to this list or it is
            ' returned unconverted.
            GodzinyNieobecnosciRobocze = NaDziesietne(GodzinyNieobecnosciRobocze) : GodzinyUrlopuZWynagrodzeniem = NaDziesietne(GodzinyUrlopuZWynagrodzeniem)
            GodzinyUrlopuZWynagrodzeniemTylkoUrlop = NaDziesietne(GodzinyUrlopuZWynagrodzeniemTylkoUrlop) : GodzinyUrlopuZWynagrodzeniemTylkoOkolicz = NaDziesietne(GodzinyUrlopuZWynagrodzeniemTylkoOkolicz)
            GodzinyWyjscPrywatnych = NaDziesietne(GodzinyWyjscPrywatnych) : GodzinyUrlopuBezWynagrodzenia = NaDziesietne(GodzinyUrlopuBezWynagrodzenia)
            Return Me
        End Function
    End Structure

    ''' <summary>hour.minute (7,30) to decimal hours (7,5).</summary>
    Public Shared Function NaDziesietne(ByVal Godziny As Decimal) As Decimal
        ' Ret starts at 0 and is returned as TimeToDecimal leaves it. The function is Shared, so
        ' the nested structures call it without an instance of CzasPracy.
        Dim Ret As Decimal
        TimeToDecimal(Godziny, Ret)
        Return Ret
    End Function

    ''' <summary>
    ''' Filled by UrlopyGetDni from one urlopy row. Every numeric field stays 0 when that row is
    ''' missing or appears more than once.
    ''' </summary>
    Public Structure structUrlop
        Public Nalezny As Decimal
        Public Z_zeszlego As Decimal
        Public UrlopUzupelniajacy As Decimal
        Public RazemNalezny As Decimal
        Public Wykorzystane As Decimal
        Public Pozostalo As Decimal
        Public DzienDlaDziecka As Decimal
        Public DzienDlaDziecka_nalezny As Decimal
        Public UrlopNaniedyspozycje As Decimal
        Public UrlopNaniedyspozycje_nalezny As Decimal
        Public DziennaNormaCzasuPracy As Decimal
        Public UrlopRehabilitacyjny As Decimal
        Public UrlopRehabilitacyjnyNalezny As Decimal
        Public UrlopSzkoleniowy As Decimal
        Public UrlopSzkoleniowyNalezny As Decimal
        ''' <summary>
        ''' True only when UrlopyGetDni found exactly one row. This tells a stored leave record of
        ''' all zeros apart from having no record at all.
        ''' </summary>
        Public IsObliczony As Boolean
    End Structure

    ''' <summary>Benefit days used in a year (the columns of dnizasilkowe).</summary>
    Public Structure structDniZasilkowe
        ''' <summary>
        ''' Whole day counts, unlike the Decimal day fields of the other structures in this class.
        ''' </summary>
        Public ChoroboweW As Integer
        Public ChoroboweZ As Integer
        Public Macierzynskie As Integer
        Public MacierzynskieDod As Integer
        Public MacierzynskieOjcowskie As Integer
        Public Opiekuncze As Integer
        Public OpiekunczeRodz As Integer
        Public Rehabilitacyjne As Integer
        Public Rodzicielski As Integer
        Public Wychowawcze As Integer
        Public SaDniZasilkowe As Boolean
    End Structure

    ''' <summary>
    ''' Groups of absence types. NieUwzgledniaj lists by the type alone.
    ''' </summary>
    Public Enum enGrupyNieobecnosci
        ''' <summary>
        ''' 0 is the default of any field of this type, so an unset group means listing by type
        ''' alone.
        ''' </summary>
        NieUwzgledniaj = 0
        ChoroboweWynID = 1
        ChoroboweZasID = 2
        RehabilitacyjneID = 3
        Chorobowy = 4
        ZasilkiChorobowe = 5
        ZasilkiOpiekuńcze = 6
        ZwolnienieRehabilitacyjne = 7
        UrlopBezplatny = 8
        UmowaOPrace = 9
        NieobecnosciZaplatne = 10
        CzasPracy = 11
        Nieobecnośći_InneGodzinowe = 12
    End Enum

    ''' <summary>
    ''' Absence types, as stored in nieobecnosci.typ. Names that other screens use for the same
    ''' type stand beside it with the same number.
    ''' </summary>
    Public Enum enNieobecnosciTypy
        ''' <summary>
        ''' The numbers are what nieobecnosci.typ stores, so an existing number must keep its
        ''' meaning. Renumbering a member would relabel every stored absence of that type.
        ''' </summary>
        NieWybrana = 0
        ''' <summary>
        ''' Shares 0 with NieWybrana, so a default Typ compares equal to both names.
        ''' </summary>
        Wszystkie = 0
        ' sickness: wynagrodzenie (paid by the employer) and zasiłek (paid by ZUS)
        NieobzpowoduchorobyWyn = 1
        WynagrodzenieChorobowe = 1
        UopChorobyWynagrodzenia = 1
        ChorobowePlatnePrzezPracodawce = 1
        ''' <summary>
        ''' From 1 to 6, each odd number is a Wyn variant and the even number after it is the
        ''' matching Zas variant.
        ''' </summary>
        NieobzpowoduchorobyZas = 2
        ZasilekChorobowy = 2
        Nieobzpowoduchoroby100Wyn = 3
        WynagrodzenieChoroboweWypadkowe = 3
        Nieobzpowoduchoroby100Zas = 4
        Zas100 = 4
        ZasUzawodowy = 4
        chorobazawodowa = 4
        Nieobzpowoduchoroby70Wyn = 5
        Nieobzpowoduchoroby70Zas = 6
        Nieobecnoscizpowoduchoroby = 7
        Choroba = 7
        Chorobowe = 7
        Okresrehabilitacyjny = 8
        swiadczenierehabilitacyjne = 8
        Okresrehabilitacyjny100 = 9
        swiadczenierehabilitacyjneci = 9
        Okresrehabilitacyjny90 = 10
        ' maternity, parental, paternity
        Urlopmacierzynski = 11
        Macierzynskie = 11
        Urlop_macierzynski = 11
        ZasilekMacierzynski = 11
        UrlopMacierzynskiZas = 12
        UrlopMacierzynski80 = 13
        UrlopMacierzynskiZas80 = 14
        UrlopMacierzynskiDodatkowy = 15
        Urlop_macierzynski_dodatkowy = 15
        DodatkowyUrlopMacierzynskiZas = 16
        UrlopMacierzynskiDod80 = 17
        DodatkowyUrlopMacierzynskiZas80 = 18
        UrlopRodzicielski60 = 19
        UrlopRodzicielskiZas60 = 20
        UrlopRodzicielski80 = 21
        UrlopRodzicielskiZas80 = 22
        UrlopOjcowski = 23
        Urlop_ojcowski = 23
        Urlop_tacierzynski = 23
        UrlopOjcowskiZas = 24
        Urlop_ojcowski_II = 24
        ' care
        Urlopopiekunczy = 25
        ''' <summary>
        ''' Seven names point to 25, so code that tests for any one of them also catches absences
        ''' entered under the others.
        ''' </summary>
        Opiekunczy = 25
        ZasilekOpiekunczy = 25
        UopZasilekOpiekunczy = 25
        OpiekaNadDzieckiemZasilek = 25
        ChorobaDziecka = 25
        ZasilekChorNaDziecko70P = 25
        UrlopopiekunczyCzlonek = 26
        Opiekunczyczlonka = 26
        ' child-care leave
        Urlopwychowawczy = 27
        UrlopyWychowawcze = 27
        Wychowawcze = 27
        Urlop_wychowawczy = 27
        UrlopwychowawczySamMat = 28
        Urlop_wychowawczy_II = 28
        NieplanowanyUrlopWychowawczy = 29
        UrlopWychowawczyCzesciowy = 30
        Uwychniepelny = 30
        Uwychpenywym = 30
        ' unpaid
        Urlopbezplatny = 31
        UrlopyBezplatne = 31
        Niobecnosc_Bezplatny = 31
        UrBezpUOPUmowaOPrace = 31
        UrlopBezplatnyObligatoryjny = 32
        UrlopUbezplatnymacierzynski = 33
        UrlopUbezplatnyRodzicielski = 34
        ' annual and other leave, absences
        UrlopWypoczynkowy = 35
        Urlop = 35
        Urlopy = 35
        Urlop_wypoczynkowy = 35
        Urlop_Wypoczynkwowy = 35
        UrlopWypoczynkowyPlanowany = 36
        UrlopNaZadanie = 37
        UrlopOkolicznosciowy = 38
        ZwolnieniaOkolicznosciowe = 38
        Nieobecnoscusprawiedliwiona = 39
        Nieobecnoscnieusprawiedliwiona = 40
        Nieobecnosc = 40
        WyjsciePrywatne = 41
        Delegacja = 42
        UrlopZdrowotny = 43
        UrlopZdrowotnyZast = 44
        Okreswyrownawczy = 45
        Okreswyrownawczy100 = 46
        ' corrections of benefits paid earlier
        WyrownanieZasilkuMacierzynksiego = 47
        WyrownanieZasilkuMacierzynksiegoDod = 48
        WyrownanieZasilkuMacierzynksiegoDod80 = 49
        WyrownanieZasilkuRodzicielskiegoDod60 = 50
        WyrownanieZasilkuRodzicielskiegoDod80 = 51
        WyrownanieZasilkuOjcowskiego = 52
        WyrownanieZasilkuOpiekunczego = 53
        WyrownanieZasilkuChorobowegoUbezpChor = 54
        WyrownanieZasilkuChorobowegoUbezpWyp = 55
        WyrownanieSwiadczeniaRehabUbezpChor = 56
        WyrownanieSwiadczeniaRehabUbezpWyp = 57
        WyrownanieWynChorSrPrac = 58
        ' further names used by the screens and printouts
        KsiazeczkaLekarska = 59
        NZwolnienieZOpieki = 60
        OplataZPrzerwy = 61
        PlatnaNieobecnoscWczasieOpiekiNadDzieckiem = 62
        NiezdWykUmIPracKrotWzSil = 63
        ZwolnieniaPlatneZaczesneObraz = 64
        OpiekaWychowKorzystanie = 65
        SiłaWyższaNieplatna = 66
        SiłaWyższaPlatna = 67
        SprawyUrzedowe = 68
        UrlopNaZasadzieWychowczegoKorzystKrótszyWymWym = 69
        UrlopDlaCon = 70
        ZwolnienieArt188 = 71
        Nieprzepracowana = 72
        swiadczeniepielegnacyjne = 73
        Place_dodatkowy = 74
        Zas25 = 75
        Zas50 = 76
        Zas60 = 77
        NieSkl = 78
        NieSkl2 = 79
        WyrownanieWyplaty = 80
        EkwOdDniWolnychZakłady20osob = 81
        ZasilekWspolnieZInnaOs = 82
        Opieka_nad_dzieckiem = 83
        Opieka_nad_dzieckiem_I = 84
        Opieka_nad_dzieckiem_II = 85
        Przerwa_w_opiece_matki = 86
        Urlop_lub_swiadectwo = 87
        Urlop_wychow_do_pracy_w_kraju = 88
        ''' <summary>
        ''' Two spellings for 88, and both print and compare as the same type.
        ''' </summary>
        Urlop_wychowawczy_do_pracy_w_kraju = 88
        Urlop_wychow_nauczyciel = 89
        Urlop_wychow_nauczyciel_II = 90
        Urlop_wychow_szkoly_wyzsze_II = 91
        Urlop_wychow_ucz_szkol_wyzsza = 92
        Urlop_wychow_za_granice = 93
        ''' <summary>
        ''' The highest number in use. A new type needs a number not yet listed here, because
        ''' reusing a number only adds another alias to an existing type.
        ''' </summary>
        Urlop_wychow_za_granicame_II = 94
    End Enum

End Class
