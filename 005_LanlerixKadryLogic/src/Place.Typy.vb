Imports Lanlerix.Common

''' <summary>
''' Names of the treat-as kinds (traktuj_jako) under which parts of the pay code look them up,
''' the ZUS rounding and the making of a standard component.
''' </summary>
Partial Public Class Place

    ''' <summary>The standard components, by the traktuj_jako of their group.</summary>
    Public Enum enSkladnikTraktujJako
        SkladnikStandardowy = enSkladnikiTraktujJako.WynagrodzenieZasadnicze
        Dodatek = enSkladnikiTraktujJako.GrDodatek
        Premia = enSkladnikiTraktujJako.GrPremia
        PremiaStala = enSkladnikiTraktujJako.GrPremia
        PremiaRegulaminowa = enSkladnikiTraktujJako.GrPremiaRegulaminowa
        Potracenie = enSkladnikiTraktujJako.GrPotraceniaInne
        Ubezpieczenie = enSkladnikiTraktujJako.GrUbezpieczenia
        Nadgodziny = enSkladnikiTraktujJako.GrNadgodziny
    End Enum

    ''' <summary>Kinds used from 2008 on.</summary>
    Public Enum enSkladnikWedlugR2008
        SkladnikBHChorobowy = enSkladnikiTraktujJako.PodstSredniaChoroba
        SkladnikZaokraglenieUPodatek = enSkladnikiTraktujJako.ZaliczkaNaPodatek
    End Enum

    ''' <summary>Kinds used from 2013 on for the lowering of the sickness base.</summary>
    Public Enum enSkladnikWedlugR2013
        Skl_PoDod_FP7 = 439
        RyczaltHospVeh = 440
        RyczałtDiety = 441
        ZUSFirmowaSIWAProc = 442
    End Enum

    ''' <summary>ZUS amounts are rounded to the grosz, half up.</summary>
    Public Shared Function ZusZaokrSpec(ByVal Kwota As Decimal) As Decimal
        Return Formating.Zaokr(Kwota, 0.01D)
    End Function

    ''' <summary>
    ''' Makes a standard component of the kind (its group, treat-as kind and the name of
    ''' SkladnikStandardGetNazwa) as a fixed amount on the first user level (10): pay adds to
    ''' gross, the payout, the tax and ZUS bases and the averages and is lowered by sickness and
    ''' leave; a deduction comes off the payout. Returns its id. DefForPrac marks it standard for
    ''' every employee (def_for_prac).
    ''' </summary>
    Public Function SkladnikStandardAdd(ByVal Typ As enSkladnikiStandardowe, ByVal Nazwa As String, ByVal Kwota As Double, ByVal DefForPrac As Boolean) As Long
        Dim Grupa As Integer, TraktujJako As Integer, Potracenie As Boolean = False
        Select Case Typ
            Case enSkladnikiStandardowe.Dodatek, enSkladnikiStandardowe.DodatekPytanie : Grupa = 13 : TraktujJako = enSkladnikTraktujJako.Dodatek
            Case enSkladnikiStandardowe.Premia, enSkladnikiStandardowe.PremiaStala : Grupa = 15 : TraktujJako = enSkladnikTraktujJako.Premia
            Case enSkladnikiStandardowe.Potracenie, enSkladnikiStandardowe.PotracenieKomornik : Grupa = 14 : TraktujJako = enSkladnikTraktujJako.Potracenie : Potracenie = True
            Case enSkladnikiStandardowe.Ubezpieczenie : Grupa = 14 : TraktujJako = enSkladnikTraktujJako.Ubezpieczenie : Potracenie = True
            Case enSkladnikiStandardowe.Nadgodziny, enSkladnikiStandardowe.NadgodzinyMiesieczne : Grupa = 16 : TraktujJako = enSkladnikTraktujJako.Nadgodziny
            Case Else : Grupa = 12 : TraktujJako = enSkladnikTraktujJako.SkladnikStandardowy
        End Select
        If Nazwa = "" Then Nazwa = SkladnikStandardGetNazwa(Typ, CStr(Kwota))
        Dim DT As DataTable = LogicSql.Query(ConnectionString, _
            "INSERT INTO placeskladniki (nazwa,wartosc,grupa_id,traktuj_jako,potracenie,visible,visiblelistaskladnikow,staly,systemowy,def_for_prac,poziom,obliczany_prog,kontrola,zaokr,typ_zaokres,srd_chor_typ,dec_urlop,dec_choroba,dod_brutto,dod_podstopod,dod_zus1,dod_zus2,dod_zus3,dod_zus4,dod_srdurlop,dod_srddchoroba,dod_dowyplaty,dod_potrwyplaty) VALUES (@nazwa,@wartosc,@grupa,@tj,@potr,1,1,1,0,@def,10,0,0,0.01,0,0,@p,@p,@p,@p,@p,@p,@p,@p,@p,@p,@p,@potr); SELECT SCOPE_IDENTITY() AS ID", _
            LogicSql.P("@nazwa", Nazwa), LogicSql.P("@wartosc", Formating.ToDBNumeric(CDec(Kwota))), LogicSql.P("@grupa", Grupa), LogicSql.P("@tj", TraktujJako), LogicSql.P("@potr", Potracenie), LogicSql.P("@p", Not Potracenie), LogicSql.P("@def", DefForPrac))
        If DT.Rows.Count = 0 Then Return 0
        Return CLng(ADONET.CorrectNull(DT.Rows(0)(0), 0))
    End Function

End Class
