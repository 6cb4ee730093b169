' Declares the pay module's shared enumerations, its helper structures and one private counting
' routine inside the Place partial class. The enumerations give numeric codes for period kinds,
' transfer purposes, pay-list layouts, lookup keys, summing windows and pay-component kinds. Many
' extra names resolve to the same numbers, so callers that spell a kind differently still compare
' equal. The structures carry one calculation's ZUS bases and contributions, a bank transfer with
' a Hashtable round trip of its main fields, a civil contract with its pay breakdown, and a
' pay-list header. IloscOsobUbezpWYpadkowo passes a group's people through Kadry,
' GetObliczonaKwotaExt, CzasPracy and UmowaZlecenieZWypdkowym to count those who count toward
' accident insurance in one month.
Partial Public Class Place
    Inherits BaseLogic


#Region "*** Enum"
    ''' <summary>
    ''' Only three distinct values exist here, 0 to 2, and every later name is an alias of one of
    ''' them. Code that receives a value cannot tell Miesiac, Okres or CalyRok apart from
    ''' PlaceIUmowy, because all of them are 2. Turning a value back into text with ToString or
    ''' Enum.GetName may return any of the names that share its number.
    ''' </summary>
    Public Enum enOkresTyp
        Place = 0
        UmowyZlecenia = 1
        PlaceIUmowy = 2
        ' Names the screens use for the same kinds of period
        placowy = 0
        Umowa = 1
        Zlecen = 1
        zlecenie = 1
        PlacViaUmowaZlecenie = 2
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Biezacy = PlaceIUmowy
        CalyRok = PlaceIUmowy
        MR = PlaceIUmowy
        Miesiac = PlaceIUmowy
        NiePobieraj = PlaceIUmowy
        Okres = PlaceIUmowy
        oDowolny = PlaceIUmowy
    End Enum

    ''' <summary>
    ''' Transfer purposes are numbered 0 to 5. Callers compare these numbers, so new purposes take
    ''' the next free number rather than being slotted in beside related names.
    ''' </summary>
    Public Enum enPrzelewyTyp
        ZaWyplaty = 0
        ZaDeklaracje = 1
        ZaUmowyZlecenia = 2
        ZaUmowyZleceniaPodatek = 3
        ZaZaliczki = 4
        ZaUmowyZleceniaPodatekZryczaltowany = 5
    End Enum

    ''' <summary>
    ''' Predefined layouts take 0 to 3, the contract list takes 100, and 1000 stands for any
    ''' user-defined layout. structListaPlac.DefListaTyp maps a stored definition ID onto this
    ''' range.
    ''' </summary>
    Public Enum enListaPlacTyp
        Stadardowa = 0
        Skrocona = 1
        Rozszerzona = 2
        Pelna = 3
        UmowZlecen = 100
        Definiowana = 1000
        ' Names the pay-list print (prPlaceListaPlac) uses for the same layouts
        ListaPlac = Stadardowa
        UmowaZlecenie = Pelna
        Premia = Skrocona
        Zasilek = UmowZlecen
        Rachunek = Rozszerzona
    End Enum

    ''' <summary>
    ''' Selects the key used to look a pay component up: 0 for its ID, 1 for its treat-as kind and 2
    ''' for its cost account. Indeks and Kod are the same numbers as ID and KontoKosztow.
    ''' </summary>
    Public Enum enSkladnikWg
        ID = 0
        TraktujJako = 1
        KontoKosztow = 2
        ' The pay-list definitions' names: by index (id) and by code (cost account)
        Indeks = 0
        Kod = 2
    End Enum

    ''' <summary>
    ''' The core windows are numbered 0 to 6. For example, SumaRokDoMiesiaca resolves to 2, the
    ''' previous months plus the current one, while SumaRokDoMiesOstat, ile_mies_wstecz,
    ''' ile_dni_wstecz and SumaMiesiecBiezacyMin1 all collapse to 0, the previous months only.
    ''' </summary>
    Public Enum enSkladnikOkresySum
        PoprzednieMies = 0
        AktualnyMies = 1
        PoprzednieMiesAktualnyMies = 2
        PoprzednieMiesAktualnyMiesAktWyplata = 3
        PoprzedniRok = 4
        PoprzednieMiesOnlyPdstawowy = 5
        AktualnyRok = 6
        ' The name the pay calculation screen uses for the months before.
        OkresPopUmowyOMie = 0
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Miesieczne = AktualnyMies
        SumaMiesiecBiezacy = AktualnyMies
        SumaRokDoMiesiaca = PoprzednieMiesAktualnyMies
        SumaRokDoMiesOstat = PoprzednieMies
        Podatkowe = AktualnyRok
        ile_mies_wstecz = PoprzednieMies
        ile_dni_wstecz = PoprzednieMies
        SumaMiesiecBiezacyMin1 = PoprzednieMies
        ' Values the pay calculation, the PIT declarations and the printouts ask for, added at the end
        Od_Wypracowane = 7
        Od_WypracowaneRok = 8
    End Enum

    ''' <summary>
    ''' The standard kinds start at 1, and no member has the value 0. A variable of this type that
    ''' is never assigned holds 0, which matches none of the names.
    ''' </summary>
    Public Enum enSkladnikiStandardowe
        Zasadnicza = 1
        ZasadniczaZaGodzine = 2
        Dodatek = 3
        Premia = 4
        Potracenie = 5
        Ubezpieczenie = 6
        Akord = 7
        Nadgodziny = 8
        NadgodzinyMiesieczne = 9
        PremiaStala = 10
        PotracenieKomornik = 11
        DodatekPytanie = 12
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        PodstawaWynagrodzenia = Zasadnicza
        PodstawaWynagodzenia = Zasadnicza
        PodstawaPraca = Zasadnicza
        PodstawaMiesieczna_SkladnikStandardowe = Zasadnicza
        PodstawaWymiaru_SkladnikStandardowe = Zasadnicza
        Potracenia = Potracenie
        PotraceniaInne = Potracenie
        PotraceniaInneKalkulowane = Potracenie
        PotraceniaInneUmowaZlecenie = Potracenie
        Nadgodziny_50 = Nadgodziny
        Nadgodziny_100 = Nadgodziny
        NadgodzinyOdStawkiGodzinowej = Nadgodziny
        NadgodzinyOdStawkiMiesiecznej = NadgodzinyMiesieczne
        PremiaKalkulowana = Premia
        DodatekKalkulowany = Dodatek
        ' Values the pay calculation, the PIT declarations and the printouts ask for, added at the end
        InneSklakniki = 13
        NagrodaRoczna = 14
        NagrodaZUmowyOZlecenie = 15
        Zastepstwo = 16
    End Enum

    ''' <summary>
    ''' Most aliases collapse to Standard (0). EkwiwW_ostatnieWyplaty, Kasowa, Wyplata,
    ''' WedlugWyplaty and the two Przelewy names resolve to Wyplaty (4), and Okres resolves to
    ''' Obliczenia (3). No alias resolves to US (1) or ZUS (2).
    ''' </summary>
    Public Enum enSkladnikiWedlugTypu
        Standard = 0
        US = 1
        ZUS = 2
        Obliczenia = 3
        Wyplaty = 4
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Wszystkie = Standard
        All = Standard
        NieOkreslony = Standard
        One = Standard
        Najnizsze = Standard
        TypZrodlowy = Standard
        Zmienny = Standard
        Stały = Standard
        chorobowe = Standard
        podstawa_chorobowych = Standard
        miesieczne = Standard
        EkwiwW_granatMiesieczne = Standard
        EkwiwW_ostatnieWyplaty = Wyplaty
        Kasowa = Wyplaty
        Wyplata = Wyplaty
        WedlugWyplaty = Wyplaty
        PrzelewySumy = Wyplaty
        PrzelewyKwotyHistoryczneIPotracenia = Wyplaty
        Okres = Obliczenia
    End Enum


    ''' <summary>
    ''' Central numbering of the calculated and treat-as values that the pay calculation reads and
    ''' writes. Values 1 to 83 are contiguous, and after that the numbering has gaps. No member has
    ''' 84 to 111, 113 to 121, 123, 140 to 143, 160 or 165 to 166. Casting one of those integers to
    ''' this type gives a value with no name.
    ''' </summary>
    Public Enum enSkladnikiTraktujJako
        DniKalendarzowe = 1
        DniRobocze = 2
        DniSwiateczne = 3
        DniPRZEPRACOWANE = 4
        GodzKalendarzowe = 5
        GodzRobocze = 6
        GodzSwiateczne = 7
        GodzPrzepracowane = 8


        ''' <summary>
        ''' Godz1 (9) and Nadgodz2 to Nadgodz5 (10 to 13) are contiguous, but Nadgodz1 sits far away
        ''' at 184. The aliases further down follow this layout: GodzinyNormalne is 9, NadGodziny0
        ''' is 184, NadGodziny1 to NadGodziny3 are 10 to 12, and GodzinyNocne is 13.
        ''' </summary>
        Godz1 = 9
        ' (Nadgodziny 100%): Godziny realizowane przez pracownika ponad czas pracy, 
        'wynikający z obowiązującego przepisu prawa, umowy o pracę, ustalonego rozkładu
        'czasu pracy, obejmujące: pracę w godzinach nadliczbowych lub w przedłużonym
        'dobowym wymiarze czasu pracy, a także pracę w niedziele i święta, jeżeli taki
        'system czasu pracy został przyjęty, realizowane od 1 do 12 godziny pracy, 
        'za które przysługuje dodatek lub zwolnienie od pracy, w łącznej wysokości 
        'co najmniej 100% stawki wynagrodzenia za 1 godzinę pracy 

        Nadgodz2 = 10
        'Nadgodziny (50%): Między 13 a 24
        Nadgodz3 = 11
        'Nadgodziny (70%): Między 25 a 40
        Nadgodz4 = 12
        ' (Normalne Godziny): Godziny realizowane zgodnie z obowiązującym czasem
        'pracy, obejmujące zarówno w dobowym przeciętnym tygodniowym wymiarze (40) 
        'oraz inne okresy rozliczeniowe (przy przeciętnym wymiarze czasu pracy).
        'Może się kumulować do 200% dodatek, plus podstawowe do 100
        Nadgodz5 = 13
        'Nadgodziny (2x)

        'staż w latach i miesiącach i dniach
        StazLatO = 14
        ''' <summary>
        ''' Together with StazLatO, these form O/F pairs for years, months and days, numbered 14 to
        ''' 19. StazLatEfekt is 20. The aliases StazOgolem, StazLat, StazOgolemMies, StazMies,
        ''' StazOgolemDni and StazDni map onto the same pairs in the same order.
        ''' </summary>
        StazLatF = 15
        StazMiesO = 16
        StazMiesF = 17
        StazDniO = 18
        StazDniF = 19
        StazLatEfekt = 20

        'prosze bedzia dodawac nowe rodzaje skladnikow na koncu
        DniUrlopu = 21
        DniChoroby = 22
        PodstSredniaUrlop = 23
        PodstSredniaChoroba = 24
        PodstStazPracy = 25 'zaznacz miasz urlopowy
        PodstPremia = 26


        'prosze bedzia dodawac nowe rodzaje skladnikow na koncu


        'POLA WYLIOCZANE DANEJ LIOSCI PUNTKOW
        Podstnetto = 27
        PodstBrutto = 28
        Podstopodatk = 29
        PodstDoWyplaty = 30
        PotrDoWyplaty = 31
        'prosze bedzia dodawac nowe rodzaje skladnikow na koncu

        ZUSsredniMiesPodstSkl = 32

        'srednia dzienna podstawa na chorobowy
        'prosze bedzia dodawac nowe rodzaje skladnikow na koncu
        SrednieDzienWynChoroba = 33
        'prosze bedzia dodawac nowe rodzaje skladnikow na koncu
        WynUrlopZmienne = 34
        ''' <summary>
        ''' The tax chain runs from 35 to 46. Several later aliases with unrelated-looking names
        ''' land here. PodstawaOpodatkObnizona is 35 and PodstawaOpodatkObnizona20 is 36.
        ''' PodstawaOpodatkObnizona20M3 is 37 and PodOpodPomnDaneProg is 38. UbezpZdrow7M3 is 39,
        ''' the tax advance, while UbezpZdrow7 is a separate kind, 369.
        ''' </summary>
        Dochod = 35
        PodstawaNaliczeniaPodatku = 36
        NaliczonyPodatek = 37
        NaliczonyPodatek_Zdrowotne = 38
        ZaliczkaNaPodatek = 39
        ObnizenieProguPodatkowego = 40
        KwotaOdliczenOdPodatku = 41
        ZwolnieniePodatkoweAkt = 42
        KosztyUzyskania = 43
        UlgaPodatkowa = 44
        Brutto = 45
        Netto = 46

        PodatekProcent = 47
        ZaliczkaNaWyplatePotr = 48
        Rata = 49
        Kredyt = 50
        DoWyplatyRazem = 51
        DoWyplaty = 52
        ROR = 53


        'ubezpieczenia spoleczne SKLADKI ZUSsklad
        ZusPodstEmerytRent = 54
        ZusPodstChorobWyp = 55
        ZusPodstZdrow = 56
        ZusPodstFPiFGSP = 57

        ZusSklEmerytUB = 58
        ZusSklRentUB = 59
        ZusSklChorobUB = 60
        ZusSklWypUB = 61
        ZusSklZdrow = 62
        ZusSklZdrowNaliczona = 63
        ZusSklPPE = 64
        ZusSklEmerytPL = 65
        ZusSklRentPL = 66
        ZusSklChorobPL = 67
        ZusSklWypPL = 68
        ZusSklEmerytPFRON = 69
        ZusSklRentPFRON = 70
        ZusSklChorobPFRON = 71
        ZusSklWypPFRON = 72
        ZusSklEmerytBP = 73
        ZusSklRentBP = 74
        ZusSklFP = 75
        ZusSklFGSP = 76
        ZusSklSumaUB = 77
        ZusRefundacjaFP = 78


        ''' <summary>
        ''' Sick pay and holiday pay take 79 to 83. The declaration names later reuse 79 as
        ''' WynagrodzenieChorobowe. ZasilekChorobowyNaDziecko and ZasilekChorobowyNaDziecko2 resolve
        ''' to WynChorob and WynChorob100.
        ''' </summary>
        WynChorob = 79
        WynChorob100 = 80
        WynChorobFGSP = 81
        WynChorob100FGSP = 82
        WynZaUrlop = 83


        'prosze bedzia dodawac nowe rodzaje skladnikow na koncu

        ZasRodzinny1d = 112
        ZasPielegnacyjny = 122
        ZasWychowawczySamMat = 124 ' Zasiłek macierzysński i zasiłek wychowawczy
        ZasPogrzebowy = 125
        ZasPogrzebowy100 = 126
        ZasPorodowy = 127
        ZasWychowawczy = 128
        ZasWyrownawczy = 129
        ZasWyrownawczy100 = 130

        WynagrodzenieZasadnicze = 131

        ZasilekChorobowy = 132
        ZasilekChorobowy100 = 133
        ZasilekChorobowy100UbezpChor = 134
        ZasilekOpiekunczy = 135
        ZasilekMacierzynski = 136
        ZasilekRehabilitacyjny = 137
        ZasilekRehabilitacyjny100 = 138
        Etat = 139

        ''' <summary>
        ''' PodstPom1 to PodstPom10 take 144 to 153, but PodstPom11 to PodstPom15 take 188 to 192.
        ''' The PodPom aliases follow the same split, so a loop over a numeric range would not reach
        ''' all fifteen.
        ''' </summary>
        PodstPom1 = 144
        PodstPom2 = 145
        PodstPom3 = 146
        PodstPom4 = 147
        PodstPom5 = 148
        PodstPom6 = 149
        PodstPom7 = 150
        PodstPom8 = 151
        PodstPom9 = 152
        PodstPom10 = 153
        ZusSklZdrowOdliczana = 154
        ZastosujProgPodatkowy = 155
        WynUrlopStale = 156
        PodstSredniaUrlopStale = 157
        PodstawaNaliczeniaPodatku2 = 158

        UwzglednijwRSA220 = 159

        EkwiwalentZaUrlop = 161
        WynChorob70 = 162
        ZasilekChorobowy70 = 163

        ZUSpodstdlawychowawczego = 164


        DodatekRodzinnyUrodzenieDziecka = 167
        DodatekRodzinnyRehabilitacjaDziecka = 168
        DodatekRodzinnyRozpoczecieNauki = 169
        DodatekRodzinnyNaukaPozaMiejscemZamieszkania = 170
        DodatekRodzinnyRehabilitacjaDziecka2 = 171
        DodatekRodzinnyNaukaPozaMiejscemZamieszkania2 = 172
        Komornik = 173
        GrPremia = 174
        GrDodatek = 175
        GrNadgodziny = 176
        GrPoraNocna = 177
        GrFunduszSocjalny = 178
        GrOdprawa = 179
        GrRyczaltkilometrowy = 180
        GrEkwiwalenty = 181
        GrUbezpieczenia = 182
        GrPotraceniaInne = 183
        ''' <summary>
        ''' This is the first overtime tier, although Nadgodz2 to Nadgodz5 are 10 to 13.
        ''' </summary>
        Nadgodz1 = 184

        ZasilekRehabilitacyjny90 = 185
        OddelegowanieZaGranice = 186
        ZwiazekZawodowy = 187
        PodstPom11 = 188
        PodstPom12 = 189
        PodstPom13 = 190
        PodstPom14 = 191
        PodstPom15 = 192
        RataOszczedzania = 193
        DoplataPodatku = 194
        ZwrotPodatku = 195
        PrzychodAutorski = 196
        KosztyAutorskie = 197
        StazBranzowyLat = 198
        StazBranzowyLatRazem = 199
        SrednieDzienneZasilekRehab = 200
        ZaliczkaNaPodatekZryczaltowany = 201
        ZaliczkaNaPodatekBezZryczaltowanego = 202
        UZBruttoZVat = 203
        UZVat = 204
        UZPotracenieDobrowolne = 205

        UZDoWyplatyPrzelew = 206
        UZDoWyplatyGotowka = 207
        ZaUrlopOkoliczZeSkladnikowZmiennych = 208
        Podstawa_13 = 209
        Wyplata_13_poprok = 210
        Wyplata_13_aktrok = 211
        PodstawaFEP = 212
        SkladkaFEP = 213
        ZasilkiWyplacaZUS = 214
        GrPremiaUznaniowa = 215
        GrPremiaRegulaminowa = 216

        PodstawaEmeryRentUrlopuWychowKod1211 = 217
        ZaliczkaNaPodatekZryczaltowanyNierezydent = 218
        DniDelegacji = 219

        ZasilekMacierzynski80 = 220
        ZasilekMacierzynskiDodatkowy80 = 221

        ZasilekRodzicielski80 = 222
        ZasilekRodzicielski60 = 223
        ZusPodstChorob = 224
        ZusPodstWyp = 225

        GodzinyWyjscPrywatnych = 226
        GodzinyOdpracowaniaWyjsc = 227
        PrzychodDoPit8C = 228

        ' Names the declarations use for kinds above, under the same number
        WynagrodzenieChorobowe = 79
        SwiadczenieRehabilitacyjne = 137
        SwiadczenieRehabilitacyjneWypadkowe = 138
        ZasilekChorobowyWypadkowy = 133
        ZasilekOpiekunczyDziecko = 135
        ZasilekPielegnacyjny = 122
        ZasilekRodzinny = 112
        ZasilekWyrownawczy = 129
        DodatekUrodzenieDziecka = 167
        DodatekKsztalcenieNiepelnosprawnego = 168
        DodatekRokSzkolny = 169
        DodatekNaukaPozaMiejscem = 170
        DodatekOpiekaUrlopWychowawczy = 128
        DodatekSamotneWychowanie = 124
        ' Kinds the declarations ask for, added at the end
        ZasilekMacierzynskiDodatkowy = 229
        ZasilekRodzicielski = 230
        ZasilekOjcowski = 231
        ZasilekNaWarunkachMacierzynskiego = 232
        ZasilekChorobowyCiaza = 233
        DodatekWielodzietnosc = 234
        BrutoBezZasilkow = 235
        FundZdrowRekompensata = 236
        PraceSzczegolneWarunki11 = 237
        PraceSzczegolneWarunki12 = 238
        PraceWWarunkachSzczegolnychStalychLubPodwyzszonych = 239
        RyczaltWLasnymSamochodzie = 240
        WynagrodzenieZaCzasPoborowPrzeszkolenieWojskowe = 241
        ZusSklChorobInneErpBezpieczWYCH_Syst_zapat_roz_wyoszcz = 242
        ZusSklChorobWyrownUSP = 243
        ZusSklEmerytEmerPomEmeryt = 244
        ZusSklEmerytUBDodatkowa = 245
        ZusSklWypInneErpBezpieczWYP_Syst_zapat_roz_Wyoszcz = 246
        ZusutracRezrOpDod = 247
        ' Names the pay calculation, the PIT declarations and the printouts use for kinds above
        PodBrutto = Brutto
        PodStOpodatkowana = Podstopodatk
        DoplatyNetto = PodstDoWyplaty
        PotracaneBrutto = PotrDoWyplaty
        PodstawaZUS = ZusPodstEmerytRent
        Skl_zus_emery_rentowe = ZusPodstEmerytRent
        PodstEmerytRent = ZusPodstEmerytRent
        PodstawaZUSChoroboweWyrAS = ZusPodstChorobWyp
        PodstawaZUSWypadkWyrAS = ZusPodstWyp
        PodstawaChorobowa = SrednieDzienWynChoroba
        PodstawaChorobowaWypadkowa = SrednieDzienneZasilekRehab
        PodstChorUb_WypPrac = ZusPodstChorobWyp
        PodstawaZUSZdrow = ZusPodstZdrow
        PodstSklZdrowotnej = ZusPodstZdrow
        Skl_FP_FGSP = ZusPodstFPiFGSP
        ''' <summary>
        ''' PodstawaFP is a literal inside the alias block. The number 326 is used by no other name.
        ''' </summary>
        PodstawaFP = 326
        ZerowaniePodstawyFPFGSP = ZusPodstFPiFGSP
        ZusEmeryt = ZusSklEmerytUB
        ZusRent = ZusSklRentUB
        ZusChorob = ZusSklChorobUB
        ZusWyp = ZusSklWypUB
        ZusPPE = ZusSklPPE
        ZusEmerytPL = ZusSklEmerytPL
        ZusRentPL = ZusSklRentPL
        ZusChorobPL = ZusSklChorobPL
        ZusWypPL = ZusSklWypPL
        ZusEmerytPFRON = ZusSklEmerytPFRON
        ZusRentPFRON = ZusSklRentPFRON
        ZusChorobPFRON = ZusSklChorobPFRON
        ZusWypPFRON = ZusSklWypPFRON
        ZusEmerytBP = ZusSklEmerytBP
        ZusRentBP = ZusSklRentBP
        ZusFP = ZusSklFP
        ZusFGSP = ZusSklFGSP
        ZusSumaMyPlatnicy = ZusSklSumaUB
        ZusPracownika = ZusSklSumaUB
        SklEmerytUbezp = ZusSklEmerytUB
        SklRentyUbezp = ZusSklRentUB
        SklChorobUB = ZusSklChorobUB
        SklWypadkowa_UB = ZusSklWypUB
        SklEmerytPl = ZusSklEmerytPL
        SklRentyPl = ZusSklRentPL
        SklChorobPl = ZusSklChorobPL
        SklWypadkowa_P = ZusSklWypPL
        Składka_emerytalna_ubezpieczony_ZUS = ZusSklEmerytUB
        Składka_rentowa_ubezpieczony_ZUS = ZusSklRentUB
        Składka_chorobowa_ubezpieczony_ZUS = ZusSklChorobUB
        Składka_wypadkowa_ubezpieczony_ZUS = ZusSklWypUB
        Składka_emerytalna_płatnik_ZUS = ZusSklEmerytPL
        Składka_rentowa_płatnik_ZUS = ZusSklRentPL
        Składka_chorobowa_płatnik_ZUS = ZusSklChorobPL
        Składka_wypadkowa_płatnik_ZUS = ZusSklWypPL
        Składka_zdrowotna_potrącona_ZUS = ZusSklZdrow
        Skladka_na_Fundusz_Pracy_ZUS = ZusSklFP
        Skladka_na_Fundusz_Gwarantowanych_Swiadczen_Pracowniczych_ZUS = ZusSklFGSP
        ''' <summary>
        ''' These three literals take 438 to 440, just past Świadczenie_pielęgnacyjne (437), the
        ''' highest number in the final appended block. A new kind needs a number outside all values
        ''' already taken.
        ''' </summary>
        SkInb__PLATNIK__FP = 438
        SkInb__PLATNIK__FGSP = 439
        SkInb__PLATNIK__PPE = 440
        KUprzywileje = KosztyUzyskania
        KosztyUzyskaniaWlasne = KosztyUzyskania
        KosztyUzysk = KosztyUzyskania
        KosztyUP = KosztyUzyskania
        UlgaPodatkowaUprzyw = UlgaPodatkowa
        UlgaPodatkZrodlo = UlgaPodatkowa
        PodstawaOpodatkObnizona = Dochod
        PodstawaOpodatkObnizona20 = PodstawaNaliczeniaPodatku
        PodstawaOpodatkObnizona20M3 = NaliczonyPodatek
        PodOpodPomnDaneProg = NaliczonyPodatek_Zdrowotne
        ''' <summary>
        ''' UbezpZdrow7M3, Podatek and Zaliczka_na_podatek_np_PIT_4 all resolve to 39, the tax
        ''' advance, so a check for any one of them matches the other two as well.
        ''' </summary>
        UbezpZdrow7M3 = ZaliczkaNaPodatek
        Podatek = ZaliczkaNaPodatek
        Zaliczka_na_podatek_np_PIT_4 = ZaliczkaNaPodatek
        PodatekNalezny = PodatekProcent
        PodatekKwota = KwotaOdliczenOdPodatku
        SkladkaUbezpZdrowotnego = ZusSklZdrowNaliczona
        UbezpZdrowotneZAliment = ZusSklZdrow
        ZUS_skl_zdrow = ZusSklZdrow
        ZUS_skladkazdrow_pobrana = ZusSklZdrow
        NadplaconaSklUbezpZdrow = ZusSklZdrowOdliczana
        SkladkaZdrowotnaOdliczana = ZusSklZdrowOdliczana
        SkladkaZdrowotna = ZusSklZdrow
        Zus_skl_zdrow_odl_od_zal_na_pod = ZusSklZdrowOdliczana
        PotrVyplataPodstawa2 = DoWyplatyRazem
        PotrVyplataPodstawa1 = DoWyplaty
        DoWyplatyBank = ROR
        PodChoroba = PodstSredniaChoroba
        PodstawaChoroby = PodstSredniaChoroba
        PodUrlop = PodstSredniaUrlop
        PodstawaUrlopowa = PodstSredniaUrlop
        PodUrlopStale = PodstSredniaUrlopStale
        ProgiPodatkZrodlo = ZastosujProgPodatkowy
        ZasilkiRodzinne = ZasRodzinny1d
        ZAS_Rodzinny = ZasRodzinny1d
        ZasilkiMacierzynskieDodatkowe = ZasilekMacierzynskiDodatkowy80
        ZasilekWychowawczy = ZasWychowawczy
        ZASILEK_WYCHOWAWCZY = ZasWychowawczy
        ZASILEK_PIELEGNACYJNY = ZasPielegnacyjny
        ZasilkiWyplacaneZUS = ZasilkiWyplacaZUS
        ChorobowyZasilekChorobowy = ZasilekChorobowy
        ChorobowyZasilelUopieka = ZasilekOpiekunczy
        Choroby_80 = ZasilekChorobowy
        Choroby_100 = ZasilekChorobowy100
        ZasilekRehabilitacyjny_100 = ZasilekRehabilitacyjny100
        PodNetto = Podstnetto
        PodStaz = PodstStazPracy
        PodPremia = PodstPremia
        PodPom1 = PodstPom1
        PodPom2 = PodstPom2
        PodPom3 = PodstPom3
        PodPom4 = PodstPom4
        PodPom5 = PodstPom5
        PodPom6 = PodstPom6
        PodPom7 = PodstPom7
        PodPom8 = PodstPom8
        PodPom9 = PodstPom9
        PodPom10 = PodstPom10
        PodPom11 = PodstPom11
        PodPom12 = PodstPom12
        PodPom13 = PodstPom13
        PodPom14 = PodstPom14
        PodPom15 = PodstPom15
        PodstDo13 = Podstawa_13
        PrzychoduAutora = PrzychodAutorski
        UrlopWymiar = DniUrlopu
        ChorobowyWymiar = DniChoroby
        PrywatneWyjscia = GodzinyWyjscPrywatnych
        DniWolne = DniSwiateczne
        DniW = DniPRZEPRACOWANE
        GodzinyKalendarzowe = GodzKalendarzowe
        GodzinyRobocze = GodzRobocze
        GodzinyDomyslnieWolne = GodzSwiateczne
        GodzinyPrzepracowane = GodzPrzepracowane
        GodzinyNormalne = Godz1
        NadGodziny0 = Nadgodz1
        NadGodziny1 = Nadgodz2
        NadGodziny2 = Nadgodz3
        NadGodziny3 = Nadgodz4
        StazOgolem = StazLatO
        StazLat = StazLatF
        StazOgolemMies = StazMiesO
        StazMies = StazMiesF
        StazOgolemDni = StazDniO
        StazDni = StazDniF
        StazBranzowyRazemLat = StazBranzowyLatRazem
        PrzelewNadplatyPodatku = ZwrotPodatku
        DoplataPodDochodowy = DoplataPodatku
        TerminowaZaliczka = ZaliczkaNaWyplatePotr
        WymiarEtatu = Etat
        NiewykorTypEkwiwal = EkwiwalentZaUrlop
        WynagrodzenieNetto = DoWyplatyRazem
        WynagrodzenieBrutto = Brutto
        Przychod = Brutto
        SrMiesPodstZUS = ZUSsredniMiesPodstSkl
        NieoplacUrlopMacierz = PodstawaEmeryRentUrlopuWychowKod1211
        SrednieDzienneRehab = SrednieDzienneZasilekRehab
        UrlopWynagrodzenieStale = WynUrlopStale
        UrlopyWyploconeZmienne = WynUrlopZmienne
        UrlopWynagrodzeniaWszystkie = WynZaUrlop
        ' Kinds the pay calculation, the PIT declarations and the printouts ask for, added at the end
        AutomatyczneRRTermin = 248
        BIC_B_firma = 249
        BIC_B_zus = 250
        BIC_Chor_wynagrodz = 251
        Brutto2 = 252
        Brutto_ZUS = ZusSklSumaUB
        ChorobBezprawne = 254
        ChorobStale = 255
        ChorobowaPotracenieBrutto = 256
        ChorobowyWyrownanie = 257
        Choroby_80_100 = 258
        ChouloparesEkwiwalent = ZasilekMacierzynski80
        CzesciowaRehabilitacjaDziecka = DodatekRodzinnyRehabilitacjaDziecka2
        CzesciowaRozpoczeciaRokuSzkolnego = DodatekRodzinnyRozpoczecieNauki
        CzesciowaUrodzeniaDziecka = DodatekRodzinnyUrodzenieDziecka
        CzyNaZleceMamyODoU = 263
        DRDziecieStudent = DodatekRodzinnyNaukaPozaMiejscemZamieszkania2
        DRdziecieNauka = DodatekRodzinnyNaukaPozaMiejscemZamieszkania
        Diety_Wyn_niepodl = 266
        DochodyRPO = ROR
        DodatkoweWynagrodzenie12 = 268
        DomaHonoraria = 269
        DziecPracPodstDoWiek = 270
        DziecPracujOd4111Wielkosc = 271
        DziecieRehabilitacja = DodatekRodzinnyRehabilitacjaDziecka
        DzieńWolnyZaPracęWSWiecieDodatkoweZasilekRodzinny = 273
        Ekw = 274
        Ekw0 = 275
        EkwBZ = 276
        EkwCh = 277
        EkwInne = 278
        EkwMacierz = 279
        EkwNZZ = 280
        EkwOM = 281
        EkwOdDniWolnych = ZasilekMacierzynskiDodatkowy80
        EkwOjOpNZ = 283
        EkwPozostale = 284
        EkwZZ = 285
        EkwiwalentCzesciowy = EkwiwalentZaUrlop
        GodzinyNocne = Nadgodz5
        Honoraria = 288
        IleMiesiecyWStaluZwolnienieZPodatku = 289
        KPWynagDzien = 290
        KPWynagDzien2 = 291
        KPWynagMies = 292
        Koszty20Praw = 293
        Koszty50 = KosztyAutorskie
        KosztyB0 = 295
        KosztyB10 = 296
        KosztyB30 = 297
        KosztyStale = 298
        KosztyStale4 = 299
        KosztyStale5 = 300
        KosztyUZK = 301
        Kwota_składki_na_ubezpieczenie_wypadkowe_odliczana_od_zaliczki_na_podatek_dochodowy = 302
        NaKosztyUzyskaniaPrzychodu = KosztyUzyskania
        ''' <summary>
        ''' This Nadgodziny is 304 and has no link to enSkladnikStandardowe.Nadgodziny (8). Qualify
        ''' it with the enum's name wherever both enums are in scope.
        ''' </summary>
        Nadgodziny = 304
        NagrodaJubileuszowaZrównującaSięZpit91 = 305
        NaleznaSkladkaNaUbezpieczenieSpoleczneIInneRozlicz = ZusSklSumaUB
        ODDZIELNIK14WynagrodzenieDodatkoweDlaPracownikowokreślonychWUstawieZdnia27Sierpnia1997rOrehabilitacjiZawodowejISpołecznejOrazZatrudnianiuOsóbNiepełnosprawnychPodlegającewynagrodzenieZaUrlopowanie = 307
        ODDZIELNIK16WynagrodzenieZaUrlopowanieSpełniającychWarunekUszczerbkuNaZdrowiu = 308
        OdliczenieZa1Miesiac = 309
        OdprawaPośmiertnaSuplementowaPodlegająObowiązkowemuubezpieczeniuSpołecznemu = 310
        OprocentowanieUbezpieczenWlasciwych = PodstawaZUSZdrow
        PIT4_DoZwrotuNad = ZwrotPodatku
        PIT4_Komornicze = 313
        PIT4_NaPodstawie_art40 = ZaliczkaNaPodatekBezZryczaltowanego
        PIT4_Nastepujace = ZaliczkaNaPodatek
        PIT4_PracodawcaPIT36blokada = 316
        PIT4_PrzekazPodAgWyk = ZaliczkaNaPodatek
        PIT8AR_art13 = ZaliczkaNaPodatekZryczaltowany
        PIT8AR_art30b = ZaliczkaNaPodatekZryczaltowanyNierezydent
        PodatekDodatkowy = 320
        Podatek_przeniesiony_z_US = 321
        PodstAlimentow = 322
        PodstawaEmerPlndoPrzeniesienia = 323
        PodstawaOpodatkObnizona20B = 324
        PodstawaUZK = 325
        PodstawaZUSPapiery = ZusPodstFPiFGSP
        PotraceniePozyczkaKredytMies = Rata
        PotraceniePozyczkaKredytProcent = Kredyt
        PotraceniePozyczkaKredytStala = RataOszczedzania
        PrzychodKoszty50 = PrzychodAutorski
        RekompPrNauczInne_L = 331
        RekompPrNauczInne_O = 332
        RekompensataZaPracęWSWiecieDodatkoweZasilekRodzinny = 333
        SkInb_BRUTTO_minus_NZAL_minus_DEL = Brutto
        SkInb__PLATNIK__PPK = 335
        SkInb__PLATNIK__PRACZ = 336
        SkInb__PRACOWNIK__PPE = 337
        SkInb__PRACOWNIK__PPE_ZM = 338
        SkInb__PRACOWNIK__PPK = 339
        SkInb__PRACOWNIK__PPK_DODATKOWA = 340
        SkInb__PRACOWNIK__PPK_ZM = 341
        SkInb__PRACOWNIK__PRACZ = 342
        SklChorob_UB_Z = 343
        SklEmerytSzk_Pl = 344
        SklEmerytSzk_UB = 345
        SklRentyPl_Z = 346
        SklWypadkowa_P_Z = 347
        Skl_NieobecnosciZaNiepelnosprawnego = 348
        Skl_ilos_godz = PodstSredniaUrlopStale
        Skl_kredyt = Rata
        Skl_kredyt_stala = RataOszczedzania
        Skl_zdrowot_chorob_temp = ZusPodstChorob
        Skl_zus_chorobowe = ZusPodstChorobWyp
        Skl_zus_wypadkowe_temp = ZusPodstWyp
        SkladkaNaZdrowieOdEmerytury = 355
        SkladkaNaZdrowieOdUmowYZlecen = 356
        SkladkaZdrow_P = ZusSklZdrow
        Skladki_na_PPK_pobrane_ZUS = 358
        SkladnikNettoP = 359
        Składki_nienależne_płatnik = 360
        Składki_nienależne_płatnik_wypadkowa = 361
        Składki_nienależne_ubezpieczony = 362
        SrPodstawaZUS = 363
        SredniaDzienneUrlop = SrednieDzienWynChoroba
        StypendiumnaukowePŁ = 365
        SwiadczenieRehabilitacyjneWyrownanie = 366
        Swiadczenie_rehabilitacyjny_vat08 = 367
        Swiadczenie_rehabilitacyjny_vat23 = 368
        UbezpZdrow7 = 369
        UrlopSanator = 370
        UrlopUlgaZmienne = 371
        WAR_PODATEK_DOCHODOWY = ZaliczkaNaPodatek
        WAR_skladki_ZUS = ZusSklSumaUB
        WymagDoPodstawy9 = 374
        WynUmStypendium = 375
        WynagrodzenieChorobowe_Absencja_80 = 376
        WynagrodzenieChorobowe_Absencja_Macierz = 377
        WynagrodzenieChorobowe_Absencja_Opiek = 378
        WynagrodzenieChorobowe_Rehabilitacja = 379
        WynagrodzenieOświadczenieNFZPodlegajaceOUS = 380
        WynagrodzeniePodlegająceUrlopKadry = 381
        WynagrodzenieZaOkresWyplata = Brutto
        Wynagrodzenie_z_tytułu_rekompensaty = 383
        Wynikowe_na_konto_zusowe_roznica = NaliczonyPodatek
        Wyr_Sp_Urlopu_UP = 385
        WysokoscProgu = ZastosujProgPodatkowy
        ZUS_do_koszt = ZusSklSumaUB
        Z_chorob = 388
        Z_sam_naucz_szkola = 389
        Z_sam_wychow_dzieck = 390
        Z_wych_pobrany_dzie_zmar = 391
        Z_wynagr_chor_obniz100 = 392
        ZaliczkaDoZaplaty = 393
        ZaliczkaEnadeTerminie = 394
        ZaliczkaEnadeZaplaty = 395
        ZaliczkaPoTerminie = 396
        Zas_naucz_szkola = 397
        Zas_wych_zdalne = 398
        ''' <summary>
        ''' These rows tie benefit names to the sick-pay codes 79 to 82 and 162. For example,
        ''' ZasileKOpiekuncze1do28 is WynChorob70 and ZasilekOpiekunczy80 is WynChorobFGSP.
        ''' </summary>
        ZasileKOpiekuncze1do28 = WynChorob70
        ZasileKOpiekunczeINNY = WynChorob100FGSP
        ZasilekChorobowyNaDziecko = WynChorob
        ZasilekChorobowyNaDziecko2 = WynChorob100
        ZasilekChorobowyWyrownanie = 403
        ZasilekConajmnie50 = ZasilekRehabilitacyjny90
        ZasilekMacierzynskiInny = ZasilekRodzicielski60
        ZasilekMacierzynskiStale = 406
        ZasilekOpiekunczy80 = WynChorobFGSP
        ZasilekOpiekunczyRat = 408
        ZasilekOpiekunczyWyrownanie = 409
        ZasilekPielegnacyjny5 = ZasilekOpiekunczy
        ZasilekPielegnacyjny5_3 = ZasilekMacierzynski
        ZasilekRehabilitacyjny_75 = 412
        ZasilekWGranicach60 = ZasilekRehabilitacyjny100
        ZasilekWGranicachMniejLimit = ZasilekChorobowy100
        ZasilekWGranicachMniejLimit3012 = ZasilekChorobowy100UbezpChor
        ZasilekWGranicachPoOdliczeniach = ZasilekChorobowy
        ZasilekWGranicachRwnLimit = ZasilekChorobowy70
        ZasilekWGranicachUzawodowy = ZasilekRehabilitacyjny
        ZasilekWspolnieZInnaOs = ZasilekRodzicielski80
        ZasilekWyrownPodst = 420
        ZasilekWyrownRodzinny = 421
        ZasilkiRodzicielskieCzesc = ZasilekRodzicielski80
        ZasilkiRodzicielskieCzescDodatk = ZasilekRodzicielski60
        Zasiłek_chorobowy_umowy_vat07 = 424
        Zasiłek_chorobowy_umowy_vat23 = 425
        Zasiłek_chorobowy_wypadkowy_ratio = 426
        Zasiłek_chorobowy_wypadkowy_vat07 = 427
        Zasiłek_chorobowy_wypadkowy_vat23 = 428
        Zasiłek_opiekuńczy = 429
        Zasiłek_rodzinny_vat08 = 430
        Zasiłek_rodzinny_vat23 = 431
        Zasiłekprzedemerytalny = 432
        Zwrot_wypłaconych_zasiłków_ratio = 433
        Zwrot_wypłaconych_zasiłków_vat07 = 434
        Zwrot_wypłaconych_zasiłków_vat23 = 435
        Zwrot_wypłaconych_świadczeń_socjalnych = 436
        Świadczenie_pielęgnacyjne = 437
        WlasneKUP = KosztyAutorskie
    End Enum

#End Region

#Region "*** Struktury"
#Region "Place - klasy pomocnicze"


    ''' <summary>
    ''' Holds one calculation's ZUS bases, the flags for which contributions to compute, and the
    ''' computed amounts. It is a value type, so assigning it copies every field. Calling Clear on a
    ''' copy, or through a property that returns the structure, leaves the original unchanged.
    ''' </summary>
    Public Structure structZUS

        Public PodstawaEmerytalnoRentowa As Decimal
        Public PodstawaChorobowa As Decimal
        Public PodstawaWypadkowa As Decimal
        Public PodstawaZdrowotna As Decimal
        Public PodstawaFPiFGSP As Decimal

        ''' <summary>
        ''' Clear does not touch these flags, so they keep their values across a reset while the
        ''' bases and amounts go back to zero.
        ''' </summary>
        Public PoliczEmerytalna As Boolean
        Public PoliczRentowa As Boolean
        Public PoliczChorobowa As Boolean
        Public PoliczWypadkowa As Boolean
        Public PoliczZdrowotna As Boolean
        Public PoliczFP As Boolean
        Public PoliczFGSP As Boolean

        ''' <summary>
        ''' The contribution fields from here to SklSumaUB follow enSkladnikiTraktujJako 58 to 77 in
        ''' order: the UB, health, PPE, PL, PFRON, BP, FP and FGSP groups, then the sum.
        ''' </summary>
        Public SklEmerytUB As Decimal
        Public SklRentUB As Decimal
        Public SklChorobUB As Decimal
        Public SklWypUB As Decimal

        ''' <summary>
        ''' These three health amounts correspond to ZusSklZdrowNaliczona (63), ZusSklZdrow (62) and
        ''' ZusSklZdrowOdliczana (154).
        ''' </summary>
        Public SklZdrowNaliczona As Decimal
        Public SklZdrow As Decimal
        Public SklZdrowOdliczana As Decimal

        Public SklPPE As Decimal

        Public SklEmerytPL As Decimal
        Public SklRentPL As Decimal
        Public SklChorobPL As Decimal
        Public SklWypPL As Decimal
        Public SklEmerytPFRON As Decimal
        Public SklRentPFRON As Decimal
        Public SklChorobPFRON As Decimal
        Public SklWypPFRON As Decimal


        Public SklEmerytBP As Decimal
        Public SklRentBP As Decimal

        Public SklFP As Decimal
        Public SklFGSP As Decimal

        ''' <summary>
        ''' This is a plain field. Nothing in the structure adds up the UB fields into it, so
        ''' whoever fills in the parts must also set the sum.
        ''' </summary>
        Public SklSumaUB As Decimal

        'obliczone ZUS
        Public UmowaZlecenie As Boolean

        ''' <summary>
        ''' A plain property over a private field with no checks. Clear resets it to
        ''' enZusPoliczony.Nie.
        ''' </summary>
        Private _Obliczony As enZusPoliczony
        Public Property Obliczony() As enZusPoliczony
            Get
                Return _Obliczony
            End Get
            Set(ByVal value As enZusPoliczony)
                _Obliczony = value
            End Set
        End Property

        ''' <summary>
        ''' Zeroes every base and contribution, sets UmowaZlecenie to False and Obliczony to
        ''' enZusPoliczony.Nie. The Policz flags are left as they are.
        ''' </summary>
        Public Sub Clear()
            PodstawaEmerytalnoRentowa = 0
            PodstawaChorobowa = 0
            PodstawaWypadkowa = 0
            PodstawaZdrowotna = 0
            PodstawaFPiFGSP = 0

            SklEmerytUB = 0
            SklRentUB = 0
            SklChorobUB = 0
            SklWypUB = 0

            SklZdrowNaliczona = 0
            SklZdrow = 0
            SklZdrowOdliczana = 0

            SklPPE = 0

            SklEmerytPL = 0
            SklRentPL = 0
            SklChorobPL = 0
            SklWypPL = 0
            SklEmerytPFRON = 0
            SklRentPFRON = 0
            SklChorobPFRON = 0
            SklWypPFRON = 0


            SklEmerytBP = 0
            SklRentBP = 0

            SklFP = 0
            SklFGSP = 0

            SklSumaUB = 0

            UmowaZlecenie = False
            Obliczony = enZusPoliczony.Nie


        End Sub
    End Structure

    ''' <summary>
    ''' Holds one bank transfer: payee, payer, tax-transfer details, amount, title and date. The two
    ''' account numbers always pass through setters that remove spaces.
    ''' </summary>
    Public Structure sPrzelew
        Public OdbiorcaNazwa As String
        Public OdbiorcaNazwaCd As String
        Private _OdbiorcaRachunek As String

        Public OdbiorcaAdres1 As String
        Public OdbiorcaAdres2 As String
        Public OdbiorcaMiejscowosc As String
        Public OdbiorcaKodPocztowy As String
        Public OdbiorcaUlica As String

        Public ZleceniodawcaNazwa As String
        Public ZleceniodawcaNazwaCd As String
        Public ZleceniodawcaAdres1 As String
        Public ZleceniodawcaAdres2 As String

        Public Podatkowy_NIPfirmy As String
        Public Podatkowy_Rok As String
        Public Podatkowy_Miesiac As String
        Public Podatkowy_SymbolFormularza As String

        Private _ZleceniodawcaRachunek As String
        Public Kwota As Decimal
        Public Tytulem As String
        Public TytulemCd As String
        Public Data As Date

        ''' <summary>
        ''' Removes every space and then trims whitespace at both ends, so "12 3456 7890" is stored
        ''' as "1234567890". Assigning Nothing makes Replace throw a NullReferenceException. The
        ''' Catch handles it, and the field ends up holding "".
        ''' </summary>
        Public Property OdbiorcaRachunek() As String
            Get
                Return _OdbiorcaRachunek
            End Get
            Set(ByVal value As String)
                Try
                    _OdbiorcaRachunek = value.Replace(" ", "").Trim
                Catch
                    _OdbiorcaRachunek = ""
                End Try
            End Set
        End Property
        ''' <summary>
        ''' Returns the eight characters starting at index 2 when the cleaned number is longer than
        ''' ten characters. For example, "12345678901234567890123456" gives "34567890", while a
        ''' ten-character value gives "". A default instance holds Nothing here, so assign the
        ''' account or call Clear before reading this, or Length will throw.
        ''' </summary>
        Public ReadOnly Property OdbiorcaRachunekNumerBanku() As String
            Get
                If Me.OdbiorcaRachunek.Length > 10 Then
                    Return Me.OdbiorcaRachunek.Substring(2, 8)
                Else
                    Return ""
                End If
            End Get
        End Property

        Public Property ZleceniodawcaRachunek() As String
            Get
                Return _ZleceniodawcaRachunek
            End Get
            Set(ByVal value As String)
                ' If(value, "") turns Nothing into "" before the spaces are stripped. The result
                ' matches the payee setter above, but without raising and catching an exception.
                _ZleceniodawcaRachunek = If(value, "").Replace(" ", "").Trim
            End Set
        End Property

        ''' <summary>
        ''' Uses the same rule as the payee's version. A cleaned value of "1234567890" (ten
        ''' characters) gives "", and anything longer gives characters 3 to 10.
        ''' </summary>
        Public ReadOnly Property ZleceniodawcaRachunekNumerBanku() As String
            Get
                If Me.ZleceniodawcaRachunek.Length > 10 Then
                    Return Me.ZleceniodawcaRachunek.Substring(2, 8)
                Else
                    Return ""
                End If
            End Get
        End Property

        ''' <summary>
        ''' Resets every field. The two account numbers go through their setters, and Data gets the
        ''' default Date value, midnight on the first day of year 1, the same value a new structure
        ''' holds.
        ''' </summary>
        Public Sub Clear()
            OdbiorcaNazwa = ""
            OdbiorcaNazwaCd = ""
            OdbiorcaRachunek = ""

            OdbiorcaAdres1 = ""
            OdbiorcaAdres2 = ""

            ZleceniodawcaNazwa = ""
            ZleceniodawcaNazwaCd = ""
            ZleceniodawcaRachunek = ""

            ZleceniodawcaAdres1 = ""
            ZleceniodawcaAdres2 = ""

            Kwota = 0
            Tytulem = ""
            TytulemCd = ""
            Data = #12:00:00 AM#

            Podatkowy_NIPfirmy = ""
            Podatkowy_Rok = ""
            Podatkowy_Miesiac = ""
            Podatkowy_SymbolFormularza = ""

            OdbiorcaMiejscowosc = ""
            OdbiorcaUlica = ""
            OdbiorcaKodPocztowy = ""
        End Sub

        ''' <summary>
        ''' Writes 14 entries under keys that start with "przelew." and keeps Data as a Date and
        ''' Kwota as a Decimal. The address, locality, street and postcode fields are not written.
        ''' Hashtable.Add throws ArgumentException if a key is already present, so the table must
        ''' not already hold any of these keys, and calling this twice on one table fails.
        ''' </summary>
        Public Sub ToHashTable(ByVal ht As Hashtable)
            ht.Add("przelew.data", Data)
            ht.Add("przelew.kwota", Kwota)
            ht.Add("przelew.o_nazwa", OdbiorcaNazwa)
            ht.Add("przelew.o_nazwacd", OdbiorcaNazwaCd)
            ht.Add("przelew.o_rachunek", OdbiorcaRachunek)
            ht.Add("przelew.tytulem", Tytulem)
            ht.Add("przelew.tytulemcd", TytulemCd)
            ht.Add("przelew.z_nazwa", ZleceniodawcaNazwa)
            ht.Add("przelew.z_nazwacd", ZleceniodawcaNazwaCd)
            ht.Add("przelew.z_rachunek", ZleceniodawcaRachunek)
            ht.Add("przelew.podatkowy.nipfirmy", Podatkowy_NIPfirmy)
            ht.Add("przelew.podatkowy.rok", Podatkowy_Rok)
            ht.Add("przelew.podatkowy.miesiac", Podatkowy_Miesiac)
            ht.Add("przelew.podatkowy.symbolformularza", Podatkowy_SymbolFormularza)
        End Sub

        ''' <summary>
        ''' Reads the same 14 keys back. A missing key gives Nothing: CDec turns that into 0, CDate
        ''' into the default Date, and CStr into Nothing, except that the account setters store "".
        ''' Fields without a key, such as the addresses, keep their previous values, so call Clear
        ''' first for a full reset.
        ''' </summary>
        Public Sub FromHashTable(ByVal ht As Hashtable)
            Data = CDate(ht(""))
            Data = CDate(ht("przelew.data"))
            Kwota = CDec(ht("przelew.kwota"))
            OdbiorcaNazwa = CStr(ht("przelew.o_nazwa"))
            OdbiorcaNazwaCd = CStr(ht("przelew.o_nazwacd"))
            OdbiorcaRachunek = CStr(ht("przelew.o_rachunek"))
            Tytulem = CStr(ht("przelew.tytulem"))
            TytulemCd = CStr(ht("przelew.tytulemcd"))
            ZleceniodawcaNazwa = CStr(ht("przelew.z_nazwa"))
            ZleceniodawcaNazwaCd = CStr(ht("przelew.z_nazwacd"))
            ZleceniodawcaRachunek = CStr(ht("przelew.z_rachunek"))
            Podatkowy_NIPfirmy = CStr(ht("przelew.podatkowy.nipfirmy"))
            Podatkowy_Rok = CStr(ht("przelew.podatkowy.rok"))
            Podatkowy_Miesiac = CStr(ht("przelew.podatkowy.miesiac"))
            Podatkowy_SymbolFormularza = CStr(ht("przelew.podatkowy.symbolformularza"))

        End Sub
    End Structure
    ''' <summary>
    ''' Holds one civil-contract header. The three dates are kept as strings, so any parsing or
    ''' comparison is left to the reader.
    ''' </summary>
    Public Structure structUmowaZlecenie
        Public ID As Long
        Public PracID As Long
        Public NR As Long
        Public Numer As String
        Public Temat As String
        Public Rodzaj As enUmowaZleceiaTyp
        Public WynagrodzenieOpis As String

        Public DataOD As String
        Public DataDo As String
        Public DATAZawarcia As String

        Public UbezpSpol_EMER As Boolean
        Public UbezpSpol_RENT As Boolean
        Public UbezpSpol_CHOR As Boolean
        Public UbezpSpol_WYPAD As Boolean
        Public UbezpSpol_ZDROW As Boolean

        Public ubezpspol_FP As Boolean
        Public ubezpspol_FGSP As Boolean

        ''' <summary>
        ''' Returns True as soon as any of the six pension, disability, sickness, accident, FP or
        ''' FGSP flags is set. UbezpSpol_ZDROW is not consulted, so a contract with only the health
        ''' flag set returns False.
        ''' </summary>
        Public ReadOnly Property PodlegaZus() As Boolean
            Get
                If Me.UbezpSpol_EMER = True Then
                    Return True
                ElseIf Me.UbezpSpol_RENT = True Then
                    Return True
                ElseIf Me.UbezpSpol_CHOR = True Then
                    Return True
                ElseIf Me.UbezpSpol_WYPAD = True Then
                    Return True
                ElseIf Me.ubezpspol_FP = True Then
                    Return True
                ElseIf Me.ubezpspol_FGSP = True Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property
        ''' <summary>
        ''' Builds a new Dictionary("umowazlecenie.typ") on every read and indexes it with the
        ''' integer value of Rodzaj. The label therefore depends on that lookup's entries at the
        ''' time of the read.
        ''' </summary>
        Public ReadOnly Property RodzajStr() As String
            Get
                Dim dictRodz As New Dictionary("umowazlecenie.typ")
                Dim rodzstr As String = dictRodz(CInt(Me.Rodzaj))
                Return rodzstr
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Holds the amounts of one contract payment, from the gross amount with VAT through tax and
    ''' contributions to the split between transfer and cash. The totals that are derived from other
    ''' fields are computed by the properties below rather than stored.
    ''' </summary>
    Public Structure structUmowaZlecenieWynagrodzenie
        Public BruttoZVat As Decimal
        Public Vat As Decimal
        Public Brutto As Decimal
        Public Koszty As Decimal

        Public PodstawaOpodatkowania As Decimal
        Public Podatek As Decimal
        Public PodatekZryczaltowany As Decimal
        Public PodatekZryczaltowanyNieRezydent As Decimal
        Public Netto As Decimal

        Public ZusSklUbezp As Decimal

        Public Potracenia As Decimal
        Public DoWyplatyPrzelew As Decimal
        Public DoWyplatyGotowka As Decimal

        Public Zuszdrowotne As Decimal

        Public ZUSSKL_zdrowodlicz As Decimal
        Public ZUSSKL_zdrownalicz As Decimal
        Public ZUSSKL_emer As Decimal
        Public ZUSSKL_rent As Decimal
        Public ZUSSKL_rent2 As Decimal
        Public ZUSSKL_chor As Decimal
        Public ZUSSKL_wyp As Decimal
        Public ZUSSKL_fp As Decimal
        Public ZUSSKL_fgsp As Decimal

        Public KosztyProc As Decimal
        Public PodatekProc As Decimal
        Public VATProc As Decimal
        Public IleWystapien As Integer
   
        ''' <summary>
        ''' Computed on every read from the stored fields. For example, Netto 850, Vat 230 and
        ''' Potracenia 50 give 1030.
        ''' </summary>
        Public ReadOnly Property DoWyplaty() As Decimal
            Get
                Return Me.Netto + Me.Vat - Me.Potracenia
            End Get
        End Property

        ''' <summary>
        ''' Adds only tax, the insured person's social contributions and health. The Potracenia
        ''' field is not included, so this differs from the deduction used by DoWyplaty. For
        ''' example, 100 + 137 + 78 gives 315.
        ''' </summary>
        Public ReadOnly Property SumaPotracen() As Decimal
            Get
                Return Me.Podatek + Me.ZusSklUbezp + Me.Zuszdrowotne
            End Get
        End Property

        ''' <summary>
        ''' Removes both flat-rate parts from the total tax. For example, Podatek 120,
        ''' PodatekZryczaltowany 20 and PodatekZryczaltowanyNieRezydent 0 give 100. If the parts
        ''' exceed Podatek, the result is negative.
        ''' </summary>
        Public ReadOnly Property PodatekBezZryczaltowanego() As Decimal
            Get
                Return Me.Podatek - Me.PodatekZryczaltowany - Me.PodatekZryczaltowanyNieRezydent
            End Get
        End Property

        ''' <summary>
        ''' Zeroes the amounts and IleWystapien. DoWyplatyPrzelew, DoWyplatyGotowka, KosztyProc,
        ''' PodatekProc and VATProc keep their values.
        ''' </summary>
        Public Sub Clear()
            BruttoZVat = 0
            Vat = 0
            Brutto = 0
            Koszty = 0

            PodstawaOpodatkowania = 0
            Podatek = 0
            PodatekZryczaltowany = 0
            PodatekZryczaltowanyNieRezydent = 0

            Netto = 0
            ZusSklUbezp = 0
            Zuszdrowotne = 0

            ZUSSKL_zdrowodlicz = 0
            ZUSSKL_zdrownalicz = 0
            ZUSSKL_emer = 0
            ZUSSKL_rent = 0
            ZUSSKL_rent2 = 0
            ZUSSKL_chor = 0
            ZUSSKL_wyp = 0
            ZUSSKL_fp = 0
            ZUSSKL_fgsp = 0

            Potracenia = 0
            IleWystapien = 0
        End Sub
    End Structure
    ''' <summary>
    ''' Holds a pay-list header: its identity, its date, the definition and period it belongs to,
    ''' and integer layout settings.
    ''' </summary>
    Public Structure structListaPlac
        Public ID As Long
        Public Data As Date
        Public Numer As String
        Public Nazwa As String
        Public DlaPrac As String
        Public DefListaID As Integer
        Public OkresID As Long

        Public Rows As Integer
        Public Cols As Integer
        Public Format As Integer
        Public Orient As Integer
        Public Typ As Integer
        Public PracRow As Integer

        ''' <summary>
        ''' IDs below 1000 are returned as the enum value itself, and anything from 1000 up becomes
        ''' Definiowana. For example, 2 gives Rozszerzona, 100 gives UmowZlecen and 1500 gives
        ''' Definiowana. An ID such as 5 comes back as an unnamed value, because no member has 5.
        ''' </summary>
        Public Function DefListaTyp() As enListaPlacTyp
            If DefListaID < 1000 Then
                Return DefListaID
            Else
                Return enListaPlacTyp.Definiowana
            End If
        End Function
        
    End Structure

#End Region


#End Region

#Region "*** Metody prywatne"
    ''' <summary>
    ''' Counts, for one month, the people in a group who show accident insurance. The first test is
    ''' a computed accident contribution (the insured share, the payer share or PFRON), looked up
    ''' through GetObliczonaKwotaExt for the single-month range Mies to Mies. Employees in the
    ''' month's employment window may also count through one of eleven sickness, rehabilitation or
    ''' care absences. Any employee-type person may count through a contract found by
    ''' UmowaZlecenieZWypdkowym. Each person adds at most 1 to the result.
    ''' </summary>
    Private Function IloscOsobUbezpWYpadkowo(ByVal Rok As Integer, ByVal Mies As Integer, ByVal GroupID As Long) As Decimal
        'liczenie ilosci osob
        Dim k As New Kadry
        ' Each row of this table is one person and must carry an "id" column. An empty group gives
        ' 0.
        Dim Tab As DataTable = k.PracownicyIDFromGroup(GroupID, False)
        Dim row As DataRow
        Dim ileUbezp As Decimal = 0
        For Each row In Tab.Rows
            Dim pracID As Long = row.Item("id")
            Dim pracObj As New Kadry.cPracownik(pracID)
            ' Only the two groups of employer types in the Case lists are examined. People of any
            ' other type are skipped and never counted.
            Select Case pracObj.PracodawcaTyp
                Case Kadry.enPracodawcaTyp.Właściciel, Kadry.enPracodawcaTyp.Wspolnik, Kadry.enPracodawcaTyp.OsobaWspolpracujaca
                    ' All six contribution lookups pass the same arguments apart from the kind:
                    ' Obliczenia, enOkresTyp.Place, False, 0 and "". Any amount above zero counts.
                    Dim wyp As Decimal = Me.GetObliczonaKwotaExt(pracID, Place.enSkladnikiTraktujJako.ZusSklWypUB, Rok, Mies, Mies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "")
                    ' The three kinds are checked in order, and each later lookup runs only if the
                    ' earlier ones gave zero or less. Owners and partners never reach the absence
                    ' or contract checks.
                    If wyp > 0 Then
                        ileUbezp = ileUbezp + 1
                    Else
                        wyp = Me.GetObliczonaKwotaExt(pracID, Place.enSkladnikiTraktujJako.ZusSklWypPL, Rok, Mies, Mies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "")
                        If wyp > 0 Then
                            ileUbezp = ileUbezp + 1
                        Else
                            wyp = Me.GetObliczonaKwotaExt(pracID, Place.enSkladnikiTraktujJako.ZusSklWypPFRON, Rok, Mies, Mies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "")
                            If wyp > 0 Then
                                ileUbezp = ileUbezp + 1
                            End If
                        End If
                    End If
                Case Kadry.enPracodawcaTyp.Pracownik, Kadry.enPracodawcaTyp.OsobaZwolniona, Kadry.enPracodawcaTyp.Uczen
                    ' DaysInMonth sets the bound to the month's last calendar day, so someone
                    ' hired on that day still counts as employed in the month.
                    If pracObj.DataZatrudnienia <= DateSerial(Rok, Mies, DateTime.DaysInMonth(Rok, Mies)) Then
                        ' The indexer is given Nothing as its default. When there is no dismissal
                        ' date, CDate turns Nothing into the default Date, and comparing with
                        ' Nothing then tests for that default.
                        Dim dataZwol As Date = CDate(pracObj("data_zwolnienia", Nothing))
                        ' Someone dismissed on or after the first day of the month is still inside
                        ' the window.
                        If dataZwol = Nothing OrElse dataZwol >= DateSerial(Rok, Mies, 1) Then
                            Dim wyp As Decimal
                            wyp = Me.GetObliczonaKwotaExt(pracID, Place.enSkladnikiTraktujJako.ZusSklWypUB, Rok, Mies, Mies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "")
                            If wyp > 0 Then
                                ileUbezp = ileUbezp + 1
                                ' Continue For ends this person's checks at the first match, which
                                ' stops a double count and skips the contract check at the end.
                                Continue For
                            Else
                                wyp = Me.GetObliczonaKwotaExt(pracID, Place.enSkladnikiTraktujJako.ZusSklWypPL, Rok, Mies, Mies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "")
                                If wyp > 0 Then
                                    ileUbezp = ileUbezp + 1
                                    Continue For
                                Else
                                    wyp = Me.GetObliczonaKwotaExt(pracID, Place.enSkladnikiTraktujJako.ZusSklWypPFRON, Rok, Mies, Mies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, False, 0, "")
                                    If wyp > 0 Then
                                        ileUbezp = ileUbezp + 1
                                        Continue For
                                    End If
                                End If
                            End If
                            ' A new CzasPracy is created for each person. Each of the eleven
                            ' absence kinds is queried for the month, and any day above zero
                            ' counts the person.
                            Dim ch As New CzasPracy
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Urlopopiekunczy) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                            If ch.NieobecnosciwMiesiacuDni(pracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopopiekunczyCzlonek) > 0 Then
                                ileUbezp = ileUbezp + 1
                                Continue For
                            End If
                        End If
                    End If
                    'Wyliczanie czy umowa zlecenie wyzwala wypadkowe
                    If Me.UmowaZlecenieZWypdkowym(pracID, Rok, Mies) Then
                        ileUbezp = ileUbezp + 1
                    End If

            End Select
        Next row
        ' The count is whole people but is returned as a Decimal.
        Return ileUbezp
    End Function

#End Region
End Class
