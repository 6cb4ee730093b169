' Declares the numeric codes and small record types shared by the Place logic. There is one large
' enum of codes for financial constants, plus enums for a period filter, a component kind, a kind
' of civil-law bill and the stage a ZUS calculation has reached. There are also structures
' carrying a period, one pay component and one bill. Many enum members are aliases that share one
' integer, so code using different names reads and compares the same code. Only the integer is
' kept in a variable, so code cannot tell which alias was written, and the numbers must stay
' fixed.
Partial Public Class Place
    Inherits BaseLogic

    ''' <summary>
    ''' Members without an explicit value count up from podatek_prog_1 = 1, so each value is its
    ''' position: podatek_procent_1 is 6, placa_minimalna is 39 and PodatekNieRezydenciUmowyCywilne
    ''' is 69. Inserting or reordering a member in this run shifts every number after it.
    ''' </summary>
    Public Enum enStaleFinansowe As Integer
        podatek_prog_1 = 1
        podatek_prog_2
        podatek_prog_3
        podatek_prog_4
        podatek_prog_5
        podatek_procent_1
        podatek_procent_2
        podatek_procent_3
        podatek_procent_4
        podatek_procent_5
        ulga_podatkowa
        koszty_uzyskania_przychodu
        koszty_uzyskania_przychodu_podwyzszone
        koszty_uzyskania_przychodu_uz
        ubezpieczenie_emerytalne_procent
        ubezpieczenie_rentowe_procent
        ubezpieczenie_chorobowe_procent
        ubezpieczenie_fundusz_pracy_procent
        ubezpieczenie_fundusz_gsp_procent
        ubezpieczenie_zdrowotne_procent
        ubezpieczenie_zdrowotne_procent_2
        podstawa_maksymalna
        podstawa_dla_wlasciciela
        podstawa_dla_wlasciciela_zdrowotna
        ubezpieczenie_wypadkowe_procent
        pogrzebowy
        wychowawczy
        wychowawczy_samotnych_matek
        pielegnacyjny
        rodzinny
        rodzinny_3dziecko
        rodzinny_4dziecko
        rodzinnydodatek_naukapozamiejscemzamieszkania
        rodzinnydodatek_naukapozamiejscemzamieszkania_podwyzszone
        rodzinnydodatek_rehabilitacja
        rodzinnydodatek_rehabilitacja2
        rodzinnydodatek_rozpoczecienauki
        rodzinnydodatek_urodzeniedziecka
        placa_minimalna
        ekwiwalent_za_urlop_wsp
        Obnizanie_chorobowe_dziel
        podstawa_chorobowa_z_miesiecy
        podstawa_urlopowa_z_miesiecy
        podstawa_emerytalno_rentowa_dla_wychowawczego
        kwota_wolna_od_podatku
        ekwiwalent_za_urlop_Etat
        ekwiwalent_za_urlop_Zaokr
        ZaswiadczeniaOZarobkachMetodaKasowa
        WynagrodzenieZaUrlopSrednieUwzglednianeMiesiecyWyplaconych
        ZasilekChorobowySrednieUwzglednianeMiesiecyWyplaconych
        PodstawaZUSDlaOddelegowanychZagranica
        StazPracYUwzgledniajUrlopBezplatny
        StazPracyUwzgledniajUrlopWYchowawczy
        NaliczWynagrodzeniePrzyDniuPracyi30dniachChorobyWMiesiacu
        NaliczWynagrodzeniePrzyCalymMiesiacuChorobywLutym
        KorygujNaleznyUrlopoNieobecnosciUrlopBezplatny
        WskaznikWaloryzacjiRehabilitacyjnego
        WartoscPrzychoduPodatkuZryczaltowanego
        podstawa_emerytalno_rentowa_dla_zdrowotnego
        ObnizanieKosztowDoWysDochodu
        liczeniewynzaurlopokolicznzezmiennychzbm
        PrzecietneMiesieczneWynagrodzeniewPoprzednimKwartale
        LiczSkladkiFPFPGS5560lat
        LiczSkladkiFPFPGS5560latOdNastMies
        ekwiwalent_za_urlop_wylacznie3mies
        SkladkaFEPproc
        DomyslnaStawkaVAT
        PrzecietneMiesWynWPopKwart
        PodatekNieRezydenciUmowyCywilne
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Wynagrodzenie_minimalne = placa_minimalna
        kwota_minimalna = placa_minimalna
        PodstawaMaksymalna = podstawa_maksymalna
        PodstawaZusRoczna = podstawa_maksymalna
        KwotaUlgiPodatkowej = ulga_podatkowa
        KwotaZmniejszajacaPodatek = kwota_wolna_od_podatku
        ProcentSkladkaEmerytalna = ubezpieczenie_emerytalne_procent
        zusEmerytPl = ubezpieczenie_emerytalne_procent
        ProcentSkladkaRentowa = ubezpieczenie_rentowe_procent
        SkladkaZdrowotnaProc = ubezpieczenie_zdrowotne_procent
        Sk_zdro_procent = ubezpieczenie_zdrowotne_procent
        ZusSkladkaZdrowotna = ubezpieczenie_zdrowotne_procent
        Sk_zdro_procent_pod = ubezpieczenie_zdrowotne_procent_2
        Wypadkowe_Składka = ubezpieczenie_wypadkowe_procent
        ZusPodstZdrowotna = podstawa_dla_wlasciciela_zdrowotna
        Podstawa_skladki_zdrowot = podstawa_dla_wlasciciela_zdrowotna
        Podstawa_skladek_emerytal_rent_chorob = podstawa_dla_wlasciciela
        EkwiwZaUrlopZaokr = ekwiwalent_za_urlop_Zaokr
        KZMSloaMin = koszty_uzyskania_przychodu
        KZMSloaMax = koszty_uzyskania_przychodu_podwyzszone
        PodstawaEmErUrWychowzaOkPrawiePrz1 = podstawa_emerytalno_rentowa_dla_wychowawczego
        ''' <summary>
        ''' ProgIOd to ProgVOd become 1 to 5 and ProgISkladkaProc to ProgVSkladkaProc become 6 to
        ''' 10, so the n-th Prog name pairs with the n-th procent name exactly as the original
        ''' members do.
        ''' </summary>
        ProgIOd = podatek_prog_1
        ProgIIOd = podatek_prog_2
        ProgIIIOd = podatek_prog_3
        ProgIVOd = podatek_prog_4
        ProgVOd = podatek_prog_5
        ProgISkladkaProc = podatek_procent_1
        ProgIISkladkaProc = podatek_procent_2
        ProgIIISkladkaProc = podatek_procent_3
        ProgIVSkladkaProc = podatek_procent_4
        ProgVSkladkaProc = podatek_procent_5
        ' Values the pay calculation, the PIT declarations and the printouts ask for, added at the end
        DziecPracOd4111WielkoscPowyzejProc = 70
        EkwiwUrlopObliczZOdDniWoln = ekwiwalent_za_urlop_Etat
        EkwiwalentPomniejszenieUS = 72
        EkwiwalentPomniejszenieZUS = 73
        ''' <summary>
        ''' IPIT1_PK1 to IPIT1_PK5 are 74 to 78, and IPIT1_PS1 to IPIT1_PS5 are 79 to 83.
        ''' </summary>
        IPIT1_PK1 = 74
        IPIT1_PK2 = 75
        IPIT1_PK3 = 76
        IPIT1_PK4 = 77
        IPIT1_PK5 = 78
        IPIT1_PS1 = 79
        IPIT1_PS2 = 80
        IPIT1_PS3 = 81
        IPIT1_PS4 = 82
        IPIT1_PS5 = 83
        Koszty20PrawMax = 84
        Koszty20PrawMin = 85
        Koszty20PrawPlus = 86
        KosztyB0 = 87
        KosztyB10 = 88
        KosztyB30 = 89
        KosztyStale1 = 90
        KosztyStale5 = 91
        KosztyStale6 = 92
        KwotaMiesUop = 93
        KwotaUop0 = 94
        KwotaUop2wynagrodzenie = 95
        Kwota_do_podstawy_ogranicz_jak_zagranica = 96
        LiczLiczyaverageNBarchive = 97
        LimitKosztowAutorskich = 98
        MinWRchor = 99
        PodstDochodu_SkladkaZdr = 100
        PodstawaEkwiwalentu = 101
        Procent_srednich_na_rehabilitacje = 102
        SystemWynagrodzen_Baza = 103
        SystemWynagrodzen_OdejmowanieChoroby_ETAT = 104
        SystemWynagrodzen_OdjemowanieChoroby_Praco = 105
        UdzialKosztowDoPodstawyDlaAutorow = 106
        UrlopUlgaDodatkowe_NieWliczacEkwiwalentu = 107
        UwzglKalLiczbaMiesiecy = 108
        Wartosc_Zwykly_UrlopLiczonyZGodzin = 109
        ZUS_L4_przysługujeL4ZaDziennyPracownikaNaDobe_JESLI_TAK__TO_TRAKTOWANE_BEDZIE_TAK_JAKBY_LICZONE_BYLO_NA_POSZCZEGOLNE_DNI = 110
        ''' <summary>
        ''' zusRentPl is an alias of ubezpieczenie_rentowe_procent (16). A member added after it
        ''' without a value would count on to 17 and collide with ubezpieczenie_chorobowe_procent,
        ''' so anything appended here needs an explicit number.
        ''' </summary>
        zusRentPl = ubezpieczenie_rentowe_procent
    End Enum

    Public Enum enTObliczOkres As Integer
        ''' <summary>
        ''' enWszystkie is 0, which is also what an unassigned variable or field of this type holds,
        ''' so the default filter is the same as enWszystkie and its older aliases.
        ''' </summary>
        enWszystkie = 0
        enPodstawowy = 1
        enPierwszy = 2
        ' Names of an older version for the same filter: every period of the month.
        Okres = 0
        Place = 0
        Biezacy = 0
        toPelenOkres = 0
    End Enum

    Public Enum enTypySkladnikow As Integer
        ''' <summary>
        ''' Definiowane is 0 and therefore the value of an unassigned variable of this type, not
        ''' Wszystkie, which is 2.
        ''' </summary>
        Definiowane = 0
        Systemowe = 1
        Wszystkie = 2
        ' The components picker starts with every component
        Stale_skladnik = 2
    End Enum

    Public Enum enUmowaZleceiaTyp As Integer
        ''' <summary>
        ''' Wszystkie is 0, which is also the Rodzaj of a structUmowaZlecenieRachunek that was never
        ''' given one. Such a bill therefore carries the same code as All, NieOkreslony,
        ''' OdJuzOpodatkowana and OdZrodlaPrzychodu.
        ''' </summary>
        Wszystkie = 0
        UmowaZlecenie = 1
        UmowaoDzielo = 2
        UmowaoDzieloWrazzPrzeniesieniemPrawAutorskich = 3
        UmowaoUdzialwPracachOrganowStanowiacychOsobPrawnych = 4
        KontraktMenadzerski = 5
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Zlecenie = UmowaZlecenie
        UmowaOUzlecenie = UmowaZlecenie
        ZleceniePPD = UmowaZlecenie
        ' Kinds of mandate this version never stores (a mandate is always UmowaZlecenie): the
        ' pensioner income certificates add them beside Zlecenie, so they match no bill.
        ZlecenieZwykle = -1
        ZlecenieStudenckie = -2
        EmeryciRencisci = -3
        UmowaONaDzielo = UmowaoDzielo
        Dzielo = UmowaoDzielo
        UmowaONaDzieloIPrzeniesieniemPrawAutorskich = UmowaoDzieloWrazzPrzeniesieniemPrawAutorskich
        UmowaODzieloWrazZPrawami = UmowaoDzieloWrazzPrzeniesieniemPrawAutorskich
        UmowaOUdzialWPracachOrganowSpolki = UmowaoUdzialwPracachOrganowStanowiacychOsobPrawnych
        UmowaUdzialOrganachStanowiacych = UmowaoUdzialwPracachOrganowStanowiacychOsobPrawnych
        UmowaONaWykonanieUslug = KontraktMenadzerski
        All = Wszystkie
        NieOkreslony = Wszystkie
        OdJuzOpodatkowana = Wszystkie
        OdZrodlaPrzychodu = Wszystkie
        ''' <summary>
        ''' Opcja_A and Opcja_B are the same integers as kinds 4 and 5, so a comparison against
        ''' either name also matches the longer name it aliases.
        ''' </summary>
        Opcja_A = UmowaoUdzialwPracachOrganowStanowiacychOsobPrawnych
        Opcja_B = KontraktMenadzerski
        ' Names the lists by group of the print catalogue (umowa.zlecenie.lista.dzial.1 to .5) use
        Odebrana = UmowaZlecenie
        Przyjelo = UmowaoDzieloWrazzPrzeniesieniemPrawAutorskich
        Przyjmuje = KontraktMenadzerski
        Wykonuje = UmowaoUdzialwPracachOrganowStanowiacychOsobPrawnych
        Wykonywana = UmowaoDzielo
    End Enum

    Public Enum enZusPoliczony As Integer
        ''' <summary>
        ''' Nie (0) to Etap3_zdrowotneSkladki (3) follow the order of the Etap numbers, and 0 is
        ''' also the value of an unassigned variable of this type.
        ''' </summary>
        Nie = 0
        Etap1_skladki = 1
        Etap2_zdrowotnePodstawa = 2
        Etap3_zdrowotneSkladki = 3
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        CzesciowoNaliczony = Etap2_zdrowotnePodstawa
    End Enum

    ''' <summary>
    ''' Being a Structure, a structOkres is copied whole on assignment and on ByVal passing, so
    ''' changing a field of a copy leaves the original unchanged. Unassigned, it has ID 0, Nazwa
    ''' Nothing, every number 0 and both flags False.
    ''' </summary>
    Public Structure structOkres
        Public ID As Long
        Public Nazwa As String
        Public Rok As Integer
        Public Miesiac As Integer
        ''' <summary>
        ''' The ZUS, Us and Wyplata year and month pairs are kept apart from Rok and Miesiac, so one
        ''' period can hold a different month for each of them.
        ''' </summary>
        Public ZusRok As Integer
        Public ZusMiesiac As Integer
        Public UsRok As Integer
        Public UsMiesiac As Integer
        Public WyplataRok As Integer
        Public WyplataMiesiac As Integer
        Public WyplataDzien As Integer
        Public WyplataNumer As Integer
        Public Podstawowy As Boolean
        Public Zamkniety As Boolean
        Public Typ As enOkresTyp
    End Structure

    Public Structure structPlacePracownikaSkladnik
        ''' <summary>
        ''' Typ is a plain Integer rather than an enum type, so nothing limits which numbers it
        ''' holds.
        ''' </summary>
        Public Typ As Integer
        Public Wartosc As Decimal
    End Structure

    ''' <summary>
    ''' Unassigned, Rodzaj is 0 (Wszystkie), every Date field holds Date.MinValue and the strings
    ''' are Nothing, so a bill built without them carries these values.
    ''' </summary>
    Public Structure structUmowaZlecenieRachunek
        Public ID As Long
        Public PracID As Long
        Public Wynagrodzenie As structUmowaZlecenieWynagrodzenie
        Public Rodzaj As enUmowaZleceiaTyp
        Public NUMER As String
        Public TEMAT As String
        Public DATADokumentu As Date
        Public DATARozpoczecia As Date
        Public DATAZakonczenia As Date
        Public DATAWykonania As Date
        Public DATAWyplacenia As Date
        Public FormaPlatnosci As Integer
        Public OKRES_ID As Long
    End Structure
End Class
