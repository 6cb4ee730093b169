' Fills a Hashtable of print parameters for a PIT declaration with the identification data of the
' employer (FillFirma), an employee (FillPracownik) and the signer (FillOswiadczenie), and fetches
' computed pay amounts for given months. Most values go under numbered keys "P" followed by a
' counter, which each routine advances by one for every slot it fills, so the order of Add calls
' fixes which form field receives which value. The same data also goes under named keys such as
' "nip" or "podatnik.pesel". The chosen declaration type and version (DeklaracjaTyp,
' DeklaracjaWersja) decide which slots exist. Because Hashtable.Add throws on an existing key,
' each routine expects its keys to be absent from the table it is given.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common.Enums
Imports System.Xml.Serialization
Imports System.Xml
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Common.Xml
Imports KadryApplication.Controls

Partial Public Class FrmPlaceDeklaracjePIT
    Inherits BaseForm

#Region "Firma"
    ''' <summary>
    ''' Numbering starts after the header slots chosen per declaration type. Example for PIT4 and a
    ''' legal entity without RodzajFormularza: P1 is the NIP, P4 the month, P5 the year, P6 the tax
    ''' office and P7 is 1. P8 is the name and P9 to P18 the address.
    ''' </summary>
    Private Sub FillFirma(ByVal Param As Hashtable, ByVal TypDeklaracji As enDeklaracjaTyp, Optional ByVal RodzajFormularza As Boolean = False)
        Dim lOK As Boolean
        Dim pFirma As New Firma(False)

        ' P1 is always the NIP; P2 and P3 are never filled here.
        Param.Add("P1", pFirma.Nip)

        Dim lPrefix As Integer

        ' This Select reads the form's DeklaracjaTyp, while the name selects further down read the
        ' TypDeklaracji argument. A type not listed here leaves lPrefix at 0, so numbering would
        ' continue from P0.
        Select Case DeklaracjaTyp
            Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT11, FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT8C
                Param.Add("P4", DataOd.Year)
                lPrefix = 6

            Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT40
                Param.Add("P4", Rok)
                lPrefix = 6

            Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT4
                Param.Add("P4", MiesiacFmt)
                Param.Add("P5", Rok)
                ' Tax office line: the prefix, then the office name, a comma, then the city and
                ' street of the office.
                Dim s As String = PrefiksNaczelnik + pFirma.UrzadSkarbowy.Nazwa + ", " + pFirma.UrzadSkarbowy.AdresMiasto + " " + pFirma.UrzadSkarbowy.AdresUlica
                Param.Add("P6", s)
                lPrefix = 7

            Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT4R, FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT8AR
                Param.Add("P4", Rok)
                Dim sNazwa As String = PrefiksNaczelnik + pFirma.UrzadSkarbowy.Nazwa + ", " + pFirma.UrzadSkarbowy.AdresMiasto + " " + pFirma.UrzadSkarbowy.AdresUlica
                Param.Add("P5", sNazwa)
                lPrefix = 6
                ' The office code goes into the form's _Param table, not into the Param argument.
                _Param.Add("uskod", pFirma.UrzadSkarbowy.KodUrzeduPIT)

            Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.IFT1R
                Param.Add("P4", DataOd)
                Param.Add("P5", DataDo)
                lPrefix = 7
        End Select

        ' The optional form-kind slot takes the first free number and pushes every later slot up
        ' by one.
        If RodzajFormularza Then
            Param.Add("P" & lPrefix, FOrmularzRodzaj)
            lPrefix = lPrefix + 1
        End If
        ' Taxpayer-kind code: 2 for a natural person and 1 otherwise. The named key below uses 1
        ' and 0 instead.
        Param.Add("P" & lPrefix, IIf(pFirma.Rodzaj = Firma.enFirmaRodzaj.OsobaFizyczna, 2, 1))
        lPrefix = lPrefix + 1
        Param.Add("osobafizyczna", IIf(pFirma.Rodzaj = Firma.enFirmaRodzaj.OsobaFizyczna, 1, 0))

        If pFirma.Rodzaj = Firma.enFirmaRodzaj.OsobaFizyczna Then
            Select Case TypDeklaracji
                Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT8C

                    ' For PIT8C a blank slot comes before the name. The legal-entity branch puts
                    ' the name first and the blank second, so both branches use two slots.
                    Param.Add("P" & lPrefix, "")
                    lPrefix = lPrefix + 1
                    Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia)
                    lPrefix = lPrefix + 1

                Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT11

                    ' A PIT11 version outside 18 to 22 adds no name slot. The address slots then
                    ' start one number lower.
                    Select Case DeklaracjaWersja
                        Case 18
                            Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia & " " & pFirma.Pesel)
                            lPrefix = lPrefix + 1
                        Case 19, 20, 21, 22

                            Param.Add("P" & lPrefix, "")
                            lPrefix = lPrefix + 1
                            Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia)
                            lPrefix = lPrefix + 1
                    End Select

                Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.IFT1R

                    Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia)
                    lPrefix = lPrefix + 1

                Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT40
                    ' Only PIT40 versions 16, 17, 19 and 20 get a name slot here, whereas a legal
                    ' entity always gets one for PIT40.
                    Select Case DeklaracjaWersja
                        Case 16
                            Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia & " " & pFirma.Pesel)
                            lPrefix = lPrefix + 1
                        Case 17, 19, 20
                            Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia)
                            lPrefix = lPrefix + 1
                    End Select

                Case FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT4R, FrmPlaceDeklaracjePIT.enDeklaracjaTyp.PIT8AR
                    Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia)
                    lPrefix = lPrefix + 1

                Case Else
                    Param.Add("P" & lPrefix, pFirma.Nazwisko & " " & pFirma.Imie & " " & pFirma.DataUrodzenia)
                    lPrefix = lPrefix + 1
            End Select

            ' The residence address must be selected before the address block below reads Kraj,
            ' Ulica and the other fields.
            pFirma.AdresSet(Firma.enAdresTyp.Zamieszkania, 0)
            Param.Add("nip", pFirma.Nip)
            Param.Add("imiepierwsze", pFirma.Imie)
            Param.Add("nazwisko", pFirma.Nazwisko)
            Param.Add("dataurodzenia", pFirma.DataUrodzenia)
            Param.Add("pesel", pFirma.Pesel)
        Else
            ' Legal entity: the name slot holds the company name followed by the REGON, except in
            ' Case Else, which gives the bare name.
            Select Case TypDeklaracji
                Case (enDeklaracjaTyp.PIT8C)
                    Param.Add("P" & lPrefix, pFirma.Nazwa + " " + pFirma.Regon)
                    lPrefix = lPrefix + 1
                    Param.Add("P" & lPrefix, "")
                    lPrefix = lPrefix + 1
                Case enDeklaracjaTyp.PIT11
                    Select Case DeklaracjaWersja
                        Case 18
                            Param.Add("P" & lPrefix, pFirma.Nazwa + " " + pFirma.Regon)
                            lPrefix = lPrefix + 1
                        Case 19, 20, 21, 22
                            Param.Add("P" & lPrefix, pFirma.Nazwa + " " + pFirma.Regon)
                            lPrefix = lPrefix + 1
                            Param.Add("P" & lPrefix, "")
                            lPrefix = lPrefix + 1
                    End Select
                Case enDeklaracjaTyp.IFT1R
                    Param.Add("P" & lPrefix, pFirma.Nazwa + " " + pFirma.Regon)
                    lPrefix = lPrefix + 1
                Case enDeklaracjaTyp.PIT4R, enDeklaracjaTyp.PIT8AR, enDeklaracjaTyp.PIT40
                    Param.Add("P" & lPrefix, pFirma.Nazwa + " " + pFirma.Regon)
                    lPrefix = lPrefix + 1
                Case Else
                    Param.Add("P" & lPrefix, pFirma.Nazwa)
                    lPrefix = lPrefix + 1
            End Select

            ' Selects the company's own address for the address block below.
            pFirma.AdresSet(Firma.enAdresTyp.Firma, 0)
            Param.Add("nip", pFirma.Nip)
            Param.Add("pelnanazwa", pFirma.Nazwa)
            Param.Add("regon", pFirma.Regon)
        End If

        ' Decides whether the ten address slots are written. They are left out for PIT11 versions
        ' above 19, PIT8AR above 2, PIT4R above 3 and PIT40 above 18.
        lOK = True
        If DeklaracjaTyp = enDeklaracjaTyp.PIT11 And DeklaracjaWersja > 19 Then lOK = False
        If DeklaracjaTyp = enDeklaracjaTyp.PIT8AR And DeklaracjaWersja > 2 Then lOK = False
        If DeklaracjaTyp = enDeklaracjaTyp.PIT4R And DeklaracjaWersja > 3 Then lOK = False
        If DeklaracjaTyp = enDeklaracjaTyp.PIT40 And DeklaracjaWersja > 18 Then lOK = False

        ' PIT8C never gets the address and IFT1R always does, whatever the version checks above
        ' found.
        If DeklaracjaTyp = enDeklaracjaTyp.PIT8C Then lOK = False
        If DeklaracjaTyp = enDeklaracjaTyp.IFT1R Then lOK = True

        ' Ten consecutive slots, in order: country, province, district, commune, street, house,
        ' flat, town, postal code, post office.
        If lOK Then
            Param.Add("P" & lPrefix, pFirma.Kraj)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.Wojewodztwo)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.Powiat)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.GminaDzielnica)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.Ulica)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.NrDomu)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.NrLokalu)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.Miasto)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.Kod)
            lPrefix = lPrefix + 1
            Param.Add("P" & lPrefix, pFirma.Poczta)
            lPrefix = lPrefix + 1

            ' Named copies of the address, written only when the numbered address slots are
            ' written.
            Param.Add("wojewodztwo", pFirma.Wojewodztwo)
            Param.Add("powiat", pFirma.Powiat)
            Param.Add("gmina", pFirma.GminaDzielnica)
            Param.Add("ulica", pFirma.Ulica)
            Param.Add("nrdomu", pFirma.NrDomu)
            Param.Add("nrlokalu", pFirma.NrLokalu)
            Param.Add("miejscowosc", pFirma.Miasto)
            Param.Add("kodpocztowy", pFirma.Kod)
            Param.Add("poczta", pFirma.Poczta)
        End If
    End Sub
#End Region

#Region "Pracownik"
    ''' <summary>
    ''' Numer is the first free slot and is passed ByVal, so the caller's counter does not advance.
    ''' UsNumer is a fixed slot for the tax office. Example for PIT11 version 22, Numer 10, no
    ''' tax-obligation flag and a PESEL on record: P10 is 1, P11 is the PESEL, P12 to P14 are blank,
    ''' P15 to P17 are surname, name and birth date, and P18 to P27 are the address.
    ''' </summary>
    Private Sub FillPracownik(ByVal Param As Hashtable, ByVal ID As Int64, ByVal Numer As Int32, ByVal UsNumer As Int32, Optional ByVal PESEL As Boolean = False, Optional ByVal NIPPESEL As Boolean = True)
        Dim pPrac As New cPracownik(ID)
        Dim Tmp As String
        Dim iObowiazekPodatkowy As Integer

        ' Passes 0 as the default, the same value the identifier choice below tests for.
        Param.Add("pracownik.identyfikatorpit", pPrac.Field("identyfikatorpit", 0))

        iObowiazekPodatkowy = 0
        ' Only for PIT11 version 22 and PIT40 version 21, the stored tax-obligation value plus one
        ' fills the next slot. The same condition later adds the three foreign-identifier slots.
        If (DeklaracjaTyp = enDeklaracjaTyp.PIT11 And DeklaracjaWersja = 22) Or _
            (DeklaracjaTyp = enDeklaracjaTyp.PIT40 And DeklaracjaWersja = 21) Then

            iObowiazekPodatkowy = CInt(pPrac.Field("obowiazekpodatkowy", 0))
            Param.Add("P" & Numer, iObowiazekPodatkowy + 1)
            Numer = Numer + 1
        End If

        Select Case DeklaracjaTyp
            ' IFT1R gets no identifier slot at all.
            Case enDeklaracjaTyp.IFT1R

            Case Else
                If NIPPESEL Then
                    ' With an identifier type of 0, the PESEL is used when present and the NIP
                    ' otherwise. Any other identifier type always uses the NIP.
                    If pPrac.Field("identyfikatorpit", 0) = 0 Then

                        If pPrac.PESEL <> "" Then
                            Param.Add("P" & Numer, pPrac.PESEL)
                            Numer = Numer + 1
                            ' This form field records whether the slot just written holds a NIP
                            ' (True) or a PESEL (False).
                            _currentPracIdentyfikatorNIP = False
                        Else
                            Param.Add("P" & Numer, pPrac.NIP)
                            Numer = Numer + 1
                            _currentPracIdentyfikatorNIP = True
                        End If

                    Else
                        Param.Add("P" & Numer, pPrac.NIP)
                        Numer = Numer + 1
                        _currentPracIdentyfikatorNIP = True
                    End If

                Else

                    Param.Add("P" & Numer, pPrac.NIP)
                    Numer = Numer + 1
                    _currentPracIdentyfikatorNIP = True
                End If
        End Select

        If (DeklaracjaTyp = enDeklaracjaTyp.PIT11 And DeklaracjaWersja = 22) Or _
            (DeklaracjaTyp = enDeklaracjaTyp.PIT40 And DeklaracjaWersja = 21) Then

            ' With an obligation value of 0, the three foreign slots stay blank, so the numbering
            ' matches the filled case.
            If iObowiazekPodatkowy = 0 Then
                Param.Add("P" & Numer, "")
                Numer = Numer + 1
                Param.Add("identyfikator.zagraniczny", "")
                Param.Add("P" & Numer, "")
                Numer = Numer + 1
                Param.Add("P" & Numer, "")
                Numer = Numer + 1

            Else
                Param.Add("P" & Numer, pPrac.Field("zagranicznyNIP", ""))
                Numer = Numer + 1

                ' Looks up the display name of the identifier type in the dictionary file,
                ' defaulting the type to 1 when the field is missing.
                Dim dict As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                Dim pIdentyfikatorZagranicyNazwa As String = dict.GetName("identyfikatorpit", pPrac.Field("identyfikatorpit", 1))
                Param.Add("identyfikator.zagraniczny", pPrac.IdentyfikatorZagranicznyKOD)
                Param.Add("P" & Numer, pIdentyfikatorZagranicyNazwa)
                Numer = Numer + 1

                Dim pKraj As String = pPrac.Field("krajZagrNIP", "")
                ' The country is left blank when it is Poland, compared without regard to case.
                If pKraj.ToLower = "pl" Then pKraj = ""
                Param.Add("P" & Numer, pKraj)
                Numer = Numer + 1

            End If

        End If


        ' For PIT40 versions 17 to 20 the birth date comes before the surname and first name.
        If (DeklaracjaTyp = enDeklaracjaTyp.PIT40 And ((DeklaracjaWersja > 16) And (DeklaracjaWersja < 21))) Then
            Param.Add("P" & Numer, pPrac.DataUrodzenia)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Nazwisko)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Imie)
            Numer = Numer + 1

        ElseIf (DeklaracjaTyp = enDeklaracjaTyp.IFT1R) Then
            ' IFT1R order: surname, first name, father's name, mother's name, birth date, birth
            ' place, then two blank slots.
            Param.Add("P" & Numer, pPrac.Nazwisko)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Imie)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Field("IMIEOJCA", ""))
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Field("IMIEMATKI", ""))
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.DataUrodzenia)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Field("MIEJSCEURODZ", ""))
            Numer = Numer + 1

            Param.Add("P" & Numer, "")
            Numer = Numer + 1
            Param.Add("P" & Numer, "")
            Numer = Numer + 1

        Else
            Param.Add("P" & Numer, pPrac.Nazwisko)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Imie)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.DataUrodzenia)
            Numer = Numer + 1

            ' The PESEL is repeated here only when the caller asks for it.
            If PESEL Then
                Param.Add("P" & Numer, pPrac.PESEL)
                Numer = Numer + 1
            End If
        End If

        ' Uses the registered address and falls back to the residence address when the registered
        ' one is empty.
        pPrac.SetAdres(cPracownik.enAdresTyp.Meldunkowy)

        If pPrac.AdresIsPusty Then pPrac.SetAdres(cPracownik.enAdresTyp.Zamieszkania)

        Param.Add("KrajKOD", pPrac.KrajKOD)

        ' IFT1R takes six address slots without province, district, commune or post office. Every
        ' other type takes ten.
        If DeklaracjaTyp = enDeklaracjaTyp.IFT1R Then
            Param.Add("P" & Numer, pPrac.Kraj)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Miasto)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Kod)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.Ulica)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.NumerDomu)
            Numer = Numer + 1
            Param.Add("P" & Numer, pPrac.NumerLokalu)
            Numer = Numer + 1
        Else

            Param.Add("P" & Numer, pPrac.Kraj)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Wojewodztwo)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Powiat)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.GminaDzielnica)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Ulica)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.NumerDomu)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.NumerLokalu)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Miasto)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Kod)
            Numer = Numer + 1

            Param.Add("P" & Numer, pPrac.Poczta)
            Numer = Numer + 1
        End If

        'URZAD SKARBOWY-----------------------------------------------------------------------
        Tmp = PrefiksNaczelnik + pPrac.UrzadSkarbowy

        ' Written at the caller-given UsNumer, independent of the running counter, so the caller
        ' must choose a slot number that the counter does not reach.
        Param.Add("P" & UsNumer, Tmp)

        ' The office code goes into the form's _Param table, not into the Param argument.
        _Param.Add("uskod", pPrac.UrzadSkarbowyKOD)

        ' Named copies of the employee data, written for every declaration type whatever numbered
        ' slots were filled.
        Param.Add("podatnik.nip", pPrac.NIP)
        Param.Add("podatnik.imiepierwsze", pPrac.Imie)
        Param.Add("podatnik.nazwisko", pPrac.Nazwisko)
        Param.Add("podatnik.dataurodzenia", pPrac.DataUrodzenia)
        Param.Add("podatnik.miejsceurodzenia", pPrac.Field("MIEJSCEURODZ", ""))
        Param.Add("podatnik.imieojca", pPrac.Field("IMIEOJCA", ""))
        Param.Add("podatnik.imiematki", pPrac.Field("IMIEMATKI", ""))
        Param.Add("podatnik.pesel", pPrac.PESEL)
        Param.Add("podatnik.wojewodztwo", pPrac.Wojewodztwo)
        Param.Add("podatnik.powiat", pPrac.Powiat)
        Param.Add("podatnik.gmina", pPrac.GminaDzielnica)
        Param.Add("podatnik.ulica", pPrac.Ulica)
        Param.Add("podatnik.nrdomu", pPrac.NumerDomu)
        Param.Add("podatnik.nrlokalu", pPrac.NumerLokalu)
        Param.Add("podatnik.miejscowosc", pPrac.Miasto)
        Param.Add("podatnik.kodpocztowy", pPrac.Kod)
        Param.Add("podatnik.poczta", pPrac.Poczta)
    End Sub
#End Region

#Region "Oswiadczenie"
    ''' <summary>
    ''' Puts the form's Imie and Nazwisko into two consecutive slots starting at OdNumeru.
    ''' </summary>
    Private Sub FillOswiadczenie(ByVal Param As Hashtable, ByVal OdNumeru As Integer)
        Param.Add("P" & OdNumeru, Imie)
        Param.Add("P" & (OdNumeru + 1), Nazwisko)
    End Sub
#End Region

    ''' <summary>
    ''' Delegates to GetObliczonaKwotaExt for the months MIesOD to MIesDO of Rok. The call uses no
    ''' breakdown by component type and the period mode, with the remaining arguments fixed.
    ''' </summary>
    Private Function GetKwota(ByVal PracID As Int64, ByVal Typ As Place.enSkladnikiTraktujJako,
    ByVal Rok As Int64, ByVal MIesOD As Int64, ByVal MIesDO As Int64) As Decimal
        Dim Kwota As Decimal
        With Place
            Kwota = .GetObliczonaKwotaExt(PracID, Typ, Rok, MIesOD, MIesDO, Place.enSkladnikiWedlugTypu.NieOkreslony, Place.enOkresTyp.Okres, False, 0, "")
        End With
        Return Kwota
    End Function

    ''' <summary>
    ''' Two steps: load the computed results for the employee and months, then take from them the
    ''' value of the requested kind.
    ''' </summary>
    Private Function GetKwotaUZ(ByVal PracID As Int64, ByVal Typ As Place.enSkladnikiTraktujJako,
        ByVal Rok As Int64, ByVal MIesOD As Int64, ByVal MIesDO As Int64, Optional ByVal SqlWhere As String = "") As Decimal

        Dim Kwota As Decimal
        Dim UZObliczone As Place.structUmowaZlecenieWynagrodzenie
        With Place
            ' The contract type and component type are left unspecified. SqlWhere, empty by
            ' default, is passed through as an extra filter.
            UZObliczone = .UZObliczoneGet(PracID, Rok, MIesOD, MIesDO, Place.enUmowaZleceiaTyp.NieOkreslony, Place.enSkladnikiWedlugTypu.NieOkreslony, SqlWhere)
            Kwota = .UzObliczoneGetWartosc(Typ, UZObliczone)
        End With
        Return Kwota
    End Function
End Class
