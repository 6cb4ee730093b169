' Defines the personnel data shapes and their text forms: an employment-contract record, a
' work-certificate record, employer and address type enums, an employee wrapper and a seniority
' record. The contract and certificate structures store numeric kind IDs and turn them into
' printable Polish phrases by looking them up in the Kadrydictionary.xml dictionary. cPracownik
' answers most properties from its cached employee DataRow. Only the hire date (when dataprzyjecia
' is null) and the tax-office properties run their own SQL, with a connection string rebuilt from
' Zmienne settings on each call. Address properties share one column prefix chosen by SetAdres, so
' SetAdres must run before they are read when a non-registered address is wanted.
Imports System.Xml
Partial Public Class Kadry
    Inherits BaseLogic

    ''' <summary>
    ''' One employment contract as read from storage; the Date fields keep the Date default (year 1)
    ''' when unset, which DatyString relies on.
    ''' </summary>
    Public Structure structUmowaoPrace
        Dim ID As Long
        Dim DoUmowyID As Long
        Dim PracID As Long
        Dim DataUmowy As Date
        Dim DataZatrudnienia As Date
        Dim RodzajID As Long
        Dim DataOd As Date
        Dim DataDo As Date
        Dim RodzajPracy As String
        Dim MiejscePracy As String
        Dim WymiarEtatu As String
        Dim Wynagrodzenie As String
        Dim InneWarunki As String
        Dim GodzinDodatku As String
        Dim Postanowienia As String
        Dim RozwiazanieOkres As String
        Dim RozwiazanieData As String
        Dim ROzwiazaniePrzyczyny As String
        Dim ROzwazanieOkresData As Date
        Dim ROzwazanieOkresDataPolowa As Date
        Dim RozwiazanieTyp As Long
        ''' <summary>The printouts' spelling of ROzwiazaniePrzyczyny.</summary>
        Public ReadOnly Property ROzwiaznaniePrzyczyny() As String
            Get
                Return ROzwiazaniePrzyczyny
            End Get
        End Property
        ''' <summary>
        ''' Opens the dictionary file on every read and maps RodzajID through the "umowyrodzaj"
        ''' section, so callers in loops pay one file load per access.
        ''' </summary>
        Public ReadOnly Property RodzajName() As String
            Get
                Dim DC As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                Return DC.GetName("umowyrodzaj", RodzajID)
            End Get
        End Property
        Public ReadOnly Property RodzajString() As String
            Get
                Return "Umowa na " & RodzajName
            End Get
        End Property
        ''' <summary>
        ''' Builds the period phrase from the contract kind: kinds 0, 2, 3 and 4 print "od
        ''' &lt;start&gt;" plus " do &lt;end&gt;" only when DataDo has been set (year 1000 or later,
        ''' since an unset Date has year 1); kind 1 prints only the start; any other kind prints
        ''' nothing. Dates are concatenated with the current culture's date format.
        ''' </summary>
        Public ReadOnly Property DatyString() As String
            Get
                Select Case RodzajID
                    Case 0, 2, 3, 4
                        Return "od " & DataOd & IIf(DataDo.Year < 1000, "", " do " & DataDo)
                    Case 1
                        Return "od " & DataOd
                    Case Else
                        Return ""
                End Select
            End Get
        End Property
        ''' <summary>
        ''' Same text as RodzajString followed by a space and DatyString; when DatyString is empty
        ''' the result ends in a trailing space.
        ''' </summary>
        Public ReadOnly Property RodzajWithDatyString() As String
            Get
                Dim Ret As String
                Ret = "Umowa na " & RodzajName
                Ret &= " " & DatyString
                Return (Ret)
            End Get
        End Property
        ''' <summary>
        ''' Looks up RozwiazanieTyp in the "wypowiedzeniarodzaj" dictionary section, loading the
        ''' file on each read like RodzajName.
        ''' </summary>
        Public ReadOnly Property RozwiazanieTypStr() As String
            Get
                Dim DC As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                Return DC.GetName("wypowiedzeniarodzaj", RozwiazanieTyp)
            End Get
        End Property
    End Structure
    ''' <summary>
    ''' Work certificate record; OkresOD/OkresDO bound the period it covers and RodzajID selects its
    ''' kind.
    ''' </summary>
    Public Structure StructSwiadectwoPracy
        Dim ID As Long
        Dim PracID As Long
        Dim RodzajID As Long
        Dim Rozwiazanie As String
        Dim Data As Date
        Dim OkresOD, OkresDO As Date
        Dim Dane0, Dane1 As String
        ''' <summary>
        ''' Resolves the certificate kind through the "swiadectwo.pracy.typ" dictionary section,
        ''' reloading the file on each read.
        ''' </summary>
        Public ReadOnly Property RodzajName() As String
            Get
                Dim DC As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                Return (DC.GetName("swiadectwo.pracy.typ", RodzajID))
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' Values match the numbers stored in pracownicy.pracodawca_typ, so their order must not
    ''' change.
    ''' </summary>
    Public Enum enPracodawcaTyp
        Pracownik = 0
        Właściciel = 1
        Wspolnik = 2
        OsobaWspolpracujaca = 3
        OsobaZwolniona = 4
        Uczen = 5
        ' Names the pay calculation, the PIT declarations and the printouts use for the same values
        Etat = Pracownik
        ' Values the pay calculation, the PIT declarations and the printouts ask for, added at the end
        PracodawcaNieokreslony = 6
    End Enum

    Partial Public Class cPracownik
        ''' <summary>
        ''' Selects which address column set SetAdres points the address properties at; the alias
        ''' members share the base values and so hit the same SetAdres cases.
        ''' </summary>
        Enum enAdresTyp
            Zameldowania
            Zamieszkania
            Korespondencji
            Korespondencja = Korespondencji
            ' Names the pay calculation, the PIT declarations and the printouts use for the same values
            Meldunkowy = Zameldowania
            Korespondencyjny = Korespondencji
        End Enum
        ''' <summary>
        ''' Column-name prefix for the address properties: "" for registered, "AM_" for residence,
        ''' "AK_" for correspondence. Before SetAdres is called it is Nothing, which VB concatenates
        ''' as an empty string, so the registered address is read.
        ''' </summary>
        Private _adresPrefiks As String
        ''' <summary>
        ''' The employee's pracownicy row; every column-backed property reads it, so values reflect
        ''' the row as loaded, not later database changes.
        ''' </summary>
        Private _row As DataRow
        Private _ID As Long
        ''' <summary>
        ''' Removes dashes, trims, removes every inner space and keeps at most 11 characters, e.g.
        ''' "850 101-123-45" becomes "85010112345".
        ''' </summary>
        Public ReadOnly Property PESELNorm() As String
            Get
                Dim Ret As String
                Ret = PESEL
                Ret = Ret.Replace("-", "").Trim.Replace(" ", "")
                If Ret.Length > 11 Then Ret = Ret.Substring(0, 11)
                Return Ret
            End Get
        End Property
        Public ReadOnly Property ZusIdentyfikator() As String
            Get
                Return (Me("zus_identyfikator", "").ToString)
            End Get
        End Property
        ''' <summary>
        ''' Picks the identifier value that matches the ZUS identifier kind: normalized PESEL for
        ''' "P", normalized NIP for "N", the document number for "1" or "2", and an empty string for
        ''' "R" or any other kind.
        ''' </summary>
        Public ReadOnly Property ZusIdentyfikatorWlasciwy() As String
            'Przedmiot ubezpieczenia
            Get
                Select Case ZusIdentyfikator
                    Case "P" : Return (PESELNorm)
                    Case "N" : Return (NIPnorm)
                    Case "R" : Return ("")
                    Case "1", "2" : Return (Me("doknumer", ""))
                    Case Else : Return ("")
                End Select
            End Get
        End Property
        Public ReadOnly Property ZusIdentyfikatorName() As String
            Get
                Select Case (Me("zus_identyfikator", "").ToString)
                    Case "P" : Return ("Pesel")
                    Case "N" : Return ("NIP")
                    Case "R" : Return ("Regon")
                    Case "1", "2" : Return ("Dok_tożsamości")
                    Case Else : Return ("nieznany")
                End Select
            End Get
        End Property
        ''' <summary>
        ''' Unlike ZusIdentyfikatorWlasciwy, this shows the raw PESEL and NIP, not the normalized
        ''' forms.
        ''' </summary>
        Public ReadOnly Property ZusIdentyfikatorWithName() As String
            Get
                Select Case (Me("zus_identyfikator", "").ToString)
                    Case "P" : Return ("Pesel:" & PESEL)
                    Case "N" : Return ("NIP: " & NIP)
                    Case "R" : Return ("")
                    Case "1", "2" : Return ("Dok: " & Me("doknumer", ""))
                    Case Else : Return ("")
                End Select
            End Get
        End Property
        Public ReadOnly Property Ulica() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "ulica"), ""))
            End Get
        End Property
        Public ReadOnly Property NumerDomu() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "nrdomu"), ""))
            End Get
        End Property
        Public ReadOnly Property NumerLokalu() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "nrmieszkania"), ""))
            End Get
        End Property
        Public ReadOnly Property Miasto() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "miasto"), ""))
            End Get
        End Property
        Public ReadOnly Property Kod() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "Kod"), ""))
            End Get
        End Property
        Public ReadOnly Property Poczta() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "poczta"), ""))
            End Get
        End Property
        Public ReadOnly Property Powiat() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "Powiat"), ""))
            End Get
        End Property
        Public ReadOnly Property GminaDzielnica() As String
            Get
                Return (Common.ADONET.CorrectNull(Me._row(Me._adresPrefiks & "GminaDzielnica"), ""))
            End Get
        End Property
        ''' <summary>
        ''' Reads Gmina_kod without the address prefix, so it returns the same value whichever
        ''' address SetAdres selected.
        ''' </summary>
        Public ReadOnly Property GminaKod() As String
            Get
                Return (Common.ADONET.CorrectNull(Me._row("Gmina_kod"), ""))
            End Get
        End Property
        Public ReadOnly Property Wojewodztwo() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "Wojewodztwo"), ""))
            End Get
        End Property
        ''' <summary>
        ''' Falls back to "Polska" when the column is null, and KrajKOD below falls back to "PL", so
        ''' blank countries read as domestic.
        ''' </summary>
        Public ReadOnly Property Kraj() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "kraj"), "Polska"))
            End Get
        End Property
        Public ReadOnly Property KrajKOD() As String
            Get
                Return (Common.ADONET.CorrectNull(_row(Me._adresPrefiks & "KRAJ_KOD"), "PL"))
            End Get
        End Property
        ''' <summary>
        ''' Only the three base values are handled; the aliases resolve to them, so every member of
        ''' enAdresTyp sets a prefix.
        ''' </summary>
        Public Sub SetAdres(ByVal Typ As enAdresTyp)
            Select Case Typ
                Case enAdresTyp.Zameldowania : _adresPrefiks = ""
                Case enAdresTyp.Zamieszkania : _adresPrefiks = "AM_"
                Case enAdresTyp.Korespondencji : _adresPrefiks = "AK_"
            End Select
        End Sub
        ''' <summary>
        ''' Produces a suffix meant to follow other address text, e.g. gmina "Mokotów" and empty
        ''' powiat give ", gm:Mokotów"; both empty give "".
        ''' </summary>
        Public ReadOnly Property GminaPowiatOpis() As String
            Get
                Dim Ret As String = ""
                If GminaDzielnica <> "" Then
                    Ret &= ", gm:" & GminaDzielnica
                End If
                If Powiat <> "" Then
                    Ret &= ", p:" & Powiat
                End If
                Return (Ret)
            End Get
        End Property
        ''' <summary>
        ''' Treats the address as empty when both street and city are blank, even if postcode or
        ''' house number are filled.
        ''' </summary>
        Public ReadOnly Property AdresIsPusty() As Boolean
            Get
                If Ulica <> "" Then Return (False)
                If Miasto <> "" Then Return (False)
                Return (True)
            End Get
        End Property
        ''' <summary>
        ''' Postcode and city first, then the street part, e.g. "00-001 Warszawa, ul. Polna 5/3";
        ''' with no street it becomes "00-001 Warszawa, 5/3".
        ''' </summary>
        Public ReadOnly Property Adres() As String
            Get
                Dim ret As String
                ret = AdresPart2 & ", " & AdresPart1
                Return (ret)
            End Get
        End Property
        ''' <summary>
        ''' The "ul. " prefix and the following space appear only when a street exists; the "/lokal"
        ''' suffix appears only when a flat number exists.
        ''' </summary>
        Public ReadOnly Property AdresPart1() As String
            Get
                Dim Ret As String = ""
                If Ulica <> "" Then Ret = "ul. " & Ulica & " "
                Ret &= NumerDomu
                If NumerLokalu <> "" Then Ret &= "/" & NumerLokalu
                Return (Ret)
            End Get
        End Property
        Public ReadOnly Property AdresPart2() As String
            Get
                Return (Kod & " " & Miasto)
            End Get
        End Property
        ''' <summary>
        ''' True for owners, partners and cooperating persons (values 1–3); employees, dismissed
        ''' persons, apprentices and unset values give False.
        ''' </summary>
        Public ReadOnly Property Pracodawca() As Boolean
            Get
                If PracodawcaTyp = enPracodawcaTyp.Właściciel Or _
                   PracodawcaTyp = enPracodawcaTyp.Wspolnik Or _
                   PracodawcaTyp = enPracodawcaTyp.OsobaWspolpracujaca Then
                    Return (True)
                Else
                    Return (False)
                End If
            End Get
        End Property
        ''' <summary>
        ''' A null pracodawca_typ becomes 0, i.e. Pracownik.
        ''' </summary>
        Public ReadOnly Property PracodawcaTyp() As enPracodawcaTyp
            Get
                Return (Common.ADONET.CorrectNull(_row("pracodawca_typ"), 0))
            End Get
        End Property
        Public ReadOnly Property PracownikTyp() As enPracownikTyp
            Get
                Return (Common.ADONET.CorrectNull(_row("prac_typ"), 0))
            End Get
        End Property
        ''' <summary>
        ''' Either classification column marking the person as dismissed is enough.
        ''' </summary>
        Public ReadOnly Property Zwolniony() As Boolean
            Get
                If PracodawcaTyp = enPracodawcaTyp.OsobaZwolniona Then Return (True)
                If PracownikTyp = enPracownikTyp.OsobaZwolniona Then Return (True)
                Return (False)
            End Get
        End Property

        ''' <summary>
        ''' Prefers dataprzyjecia from the row. When it is null, takes datazatrudnienia from the
        ''' employee's contract with the earliest dataumowy. With no contracts it returns the Date
        ''' default (year 1).
        ''' </summary>
        Public ReadOnly Property DataZatrudnienia() As Date
            Get
                Dim Ret As Date
                If Not IsDBNull(Me._row("dataprzyjecia")) Then
                    Ret = CDate(Me._row("dataprzyjecia"))
                Else
                    Dim Query, conString As String
                    Dim dt As DataTable
                    Query = "SELECT TOP 100 PERCENT datazatrudnienia FROM pracownicyumowy "
                    Query &= "WHERE prac_id=" & Me._ID & " ORDER BY dataumowy"
                    conString = GetConnectionString
                    dt = Common.ADONET.GetQuery(conString, Query, False, "ADO.NET")
                    If dt.Rows.Count > 0 Then
                        Ret = CDate(dt.Rows(0).Item("datazatrudnienia"))
                    End If
                End If
                Return (Ret)
            End Get
        End Property
        ''' <summary>
        ''' Works at month granularity. It returns False when hiring falls after month Mies of year
        ''' Rok or dismissal falls before it. E.g. hired in month 5 of year Y: (4, Y) gives False,
        ''' (5, Y) gives True. A Date default on either side skips that check.
        ''' </summary>
        Public Function JestZatrudniony(ByVal Mies As Integer, ByVal Rok As Integer) As Boolean
            Dim Ret As Date

            Ret = DataZatrudnienia
            If Ret <> CDate(Nothing) Then
                If Ret.Year > Rok Then
                    Return (False)
                End If
                If Ret.Year = Rok And Ret.Month > Mies Then
                    Return (False)
                End If
            End If
            ' Reads the dismissal date through the class indexer with Nothing as fallback, so a
            ' missing date becomes the Date default and the check is skipped.
            Ret = Me("DATAZWOLNIENIA", Nothing)
            If Ret <> CDate(Nothing) Then
                If Ret.Year < Rok Then
                    Return (False)
                End If
                If Ret.Year = Rok And Ret.Month < Mies Then
                    Return (False)
                End If
            End If
            Return (True)
        End Function
        ''' <summary>
        ''' Warning text shown when JestZatrudniony excludes this person from attendance marking.
        ''' </summary>
        Public Function JestZatrudnionyMSG() As String
            Return ("UWAGA przy zaznaczaniu obecnosci zostanie pominięta osoba: " & Name & " z uwagi na datę zatrudnienia/zwolnienia tej osoby - sprawdź dane w oknie ‘Dane pracownika’ lub 'umowy o pracę'")
        End Function
        ''' <summary>
        ''' Total seniority in years as a fraction, e.g. staz_l 3 and staz_m 6 give 3 + 6/12 = 3.5;
        ''' the month part is computed in Double before conversion to Decimal.
        ''' </summary>
        Public ReadOnly Property StazLat() As Decimal
            Get
                Dim fl, fm As Integer
                fl = Common.ADONET.CorrectNull(_row("staz_l"), 0)
                fm = Common.ADONET.CorrectNull(_row("staz_m"), 0)
                If fm <> 0 Then Return (fl + fm / 12.0)
                Return (CDec(fl))
            End Get
        End Property

        Public ReadOnly Property StazSzkola() As Decimal
            Get
                Return (Common.ADONET.CorrectNull(_row("szk_okres"), 0))
            End Get
        End Property

        ''' <summary>
        ''' Copies the stored seniority columns into a structStaz. The NieFirma fields have no
        ''' columns here and stay 0.
        ''' </summary>
        Public ReadOnly Property Staz() As structStaz
            Get
                Dim RetStaz As structStaz

                RetStaz.Lat = Common.ADONET.CorrectNull(Me._row("staz_l"), 0)
                RetStaz.Miesiecy = Common.ADONET.CorrectNull(Me._row("staz_m"), 0)
                RetStaz.Dni = Common.ADONET.CorrectNull(Me._row("staz_d"), 0)
                RetStaz.FirmaLat = Common.ADONET.CorrectNull(Me._row("staz_fl"), 0)
                RetStaz.FirmaMiesiecy = Common.ADONET.CorrectNull(Me._row("staz_fm"), 0)
                RetStaz.FirmaDni = Common.ADONET.CorrectNull(Me._row("staz_fd"), 0)
                RetStaz.SzkolaOkres = Common.ADONET.CorrectNull(Me._row("SZK_OKRES"), 0)
                RetStaz.BranzowyLat = Common.ADONET.CorrectNull(Me._row("staz_bl"), 0)
                RetStaz.BranzowyMiesiecy = Common.ADONET.CorrectNull(Me._row("staz_bm"), 0)
                RetStaz.BranzowyDni = Common.ADONET.CorrectNull(Me._row("staz_bd"), 0)
                RetStaz.BranzowyRazemLat = Common.ADONET.CorrectNull(Me._row("staz_brl"), 0)
                RetStaz.BranzowyRazemMiesiecy = Common.ADONET.CorrectNull(Me._row("staz_brm"), 0)
                RetStaz.BranzowyRazemDni = Common.ADONET.CorrectNull(Me._row("staz_brd"), 0)
                Return RetStaz
            End Get
        End Property

        Public ReadOnly Property Stanowisko() As String
            Get
                Return (Common.ADONET.CorrectNull(Me._row("stanowisko"), ""))
            End Get
        End Property
        ''' <summary>
        ''' Fraction of full time, etat divided by etat1, e.g. 1 and 2 give 0.5. A zero or null
        ''' denominator returns 1, so a missing fraction counts as full time, while a null numerator
        ''' with a set denominator gives 0.
        ''' </summary>
        Public ReadOnly Property WymiarEtatu() As Decimal
            Get
                Dim Mian As Decimal
                Mian = Common.ADONET.CorrectNull(Me._row("etat1"), 0)
                If Mian = 0 Then Return (1)
                Return (Common.ADONET.CorrectNull(Me._row("etat"), 0) / Mian)
            End Get
        End Property
        ''' <summary>
        ''' Raw "numerator/denominator" text, e.g. "1/2"; null columns show as "0/0".
        ''' </summary>
        Public ReadOnly Property WymiarEtatuString() As String
            Get
                Return ((Common.ADONET.CorrectNull(Me._row("etat"), 0) & "/" & Common.ADONET.CorrectNull(Me._row("etat1"), 0)).Trim)
            End Get
        End Property
        ''' <summary>
        ''' A null kod_ubezpieczenia falls back to the default 0, not to an empty string.
        ''' </summary>
        Public ReadOnly Property KodUbezpieczenia() As String
            Get
                Return (Common.ADONET.CorrectNull(Me._row("kod_ubezpieczenia"), 0))
            End Get
        End Property
        Public ReadOnly Property KodUbezpieczenia4() As String
            Get
                Return (ExtractKodUbezpieczenia4(KodUbezpieczenia))
            End Get
        End Property
        ''' <summary>
        ''' Does not trim first, unlike ExtractKodUbezpieczenia4; shorter codes come back unchanged.
        ''' </summary>
        Public ReadOnly Property KodUbezpieczenia2() As String
            Get
                Dim Ret As String
                Ret = KodUbezpieczenia
                If Ret.Length >= 2 Then Ret = Ret.Substring(0, 2)
                Return (Ret)
            End Get
        End Property
        Public ReadOnly Property KodUbezpieczenia5th() As String
            Get
                Return (ExtractKodUbezpieczenia5th(KodUbezpieczenia))
            End Get
        End Property
        Public ReadOnly Property KodUbezpieczenia6th() As String
            Get
                Return (ExtractKodUbezpieczenia6th(KodUbezpieczenia))
            End Get
        End Property
        ''' <summary>
        ''' Leading part of an insurance code after trimming, e.g. "011010" gives "0110"; codes
        ''' shorter than 4 come back whole.
        ''' </summary>
        Public Function ExtractKodUbezpieczenia4(ByVal val As String) As String
            val = val.Trim
            If val.Length >= 4 Then val = val.Substring(0, 4)
            Return (val)
        End Function
        ''' <summary>
        ''' Returns the fifth character only when the trimmed code is exactly 6 long, e.g. "011010"
        ''' gives "1"; any other length gives "".
        ''' </summary>
        Public Function ExtractKodUbezpieczenia5th(ByVal val As String) As String
            Dim Ret As String = ""
            val = val.Trim
            If val.Length = 6 Then Ret = val.Substring(4, 1)
            Return (Ret)
        End Function
        ''' <summary>
        ''' Same rule as the fifth-character extractor, so "011010" gives "0" and a 4-character code
        ''' gives "".
        ''' </summary>
        Public Function ExtractKodUbezpieczenia6th(ByVal val As String) As String
            Dim Ret As String = ""
            val = val.Trim
            If val.Length = 6 Then Ret = val.Substring(5, 1)
            Return (Ret)
        End Function
        ''' <summary>
        ''' Joins the employee's us_ID to the tax-office view and formats "name, postcode city
        ''' street house flat". A null or unmatched us_ID drops out of the inner join and returns
        ''' "".
        ''' </summary>
        Public ReadOnly Property UrzadSkarbowy() As String
            Get
                Dim Query As String
                Dim dt As DataTable
                Dim ID As String
                Query = "SELECT calritixcommon.dbo.vurzedyskarbowe.* "
                Query &= "FROM pracownicy INNER JOIN calritixcommon.dbo.vurzedyskarbowe ON pracownicy.us_ID=calritixcommon.dbo.vurzedyskarbowe.id"
                Query &= " WHERE pracownicy.id=" & Me.ID
                dt = Common.ADONET.GetQuery(GetConnectionString, Query, False, "ADO.NET")
                If Common.ADONET.IsRecord(dt) Then
                    ID = Common.ADONET.CorrectNull(dt.Rows(0).Item("nazwa"), "")
                    ID &= ", " & Common.ADONET.CorrectNull(dt.Rows(0).Item("kod"), "") & " " & Common.ADONET.CorrectNull(dt.Rows(0).Item("miasto"), "")
                    ID &= " " & Common.ADONET.CorrectNull(dt.Rows(0).Item("ulica"), "") & " " & Common.ADONET.CorrectNull(dt.Rows(0).Item("nrdomu"), "") & " " & Common.ADONET.CorrectNull(dt.Rows(0).Item("nrmieszkania"), "")
                    Return (ID)
                Else
                    Return ("")
                End If
            End Get
        End Property
        ''' <summary>
        ''' Same join as UrzadSkarbowy but returns only the office's PIT code, or "" when no office
        ''' is linked.
        ''' </summary>
        Public ReadOnly Property UrzadSkarbowyKOD() As String
            Get
                Dim Query As String
                Dim dt As DataTable
                Dim ID As String
                Query = "SELECT calritixcommon.dbo.vurzedyskarbowe.* "
                Query &= "FROM pracownicy INNER JOIN calritixcommon.dbo.vurzedyskarbowe ON pracownicy.us_ID=calritixcommon.dbo.vurzedyskarbowe.id"
                Query &= " WHERE pracownicy.id=" & Me.ID
                dt = Common.ADONET.GetQuery(GetConnectionString, Query, False, "ADO.NET")
                If Common.ADONET.IsRecord(dt) Then
                    ID = Common.ADONET.CorrectNull(dt.Rows(0).Item("kodurzedupit"), "")
                    Return (ID)
                Else
                    Return ("")
                End If
            End Get
        End Property
        ''' <summary>
        ''' Returns Nothing for IDs below 1 without querying; otherwise the first pracownicy row
        ''' with that id, or Nothing when none exists.
        ''' </summary>
        Private Function Pracownik(ByVal PracID As Long) As DataRow
            Dim Ret As DataRow = Nothing
            Dim Query, conString As String
            Dim dt As DataTable
            If PracID < 1 Then
                Return (Ret)
            End If
            conString = Me.GetConnectionString
            Query = "SELECT * FROM pracownicy WHERE id=" & PracID
            dt = Common.ADONET.GetQuery(conString, Query, False, "ADO.NET")
            If dt.Rows.Count > 0 Then Ret = dt.Rows(0)
            Return (Ret)
        End Function
        ''' <summary>
        ''' Rebuilt from the Zmienne settings on every call, so a change to those settings takes
        ''' effect at the next query.
        ''' </summary>
        Private ReadOnly Property GetConnectionString() As String
            Get
                Return (Common.ADONET.BuildConnection(Zmienne.DBServerName, Zmienne.DatabaseName, Zmienne.Authorization, Zmienne.Login, Zmienne.Password))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Seniority split into years, months and days for total, in-company, outside-company and
    ''' industry periods, plus school time.
    ''' </summary>
    Public Structure structStaz
        Dim Lat, Miesiecy, Dni As Integer
        Dim FirmaLat, FirmaMiesiecy, FirmaDni As Integer
        Dim NieFirmaLat, NieFirmaMiesiecy, NieFirmaDni As Integer
        Dim BranzowyLat, BranzowyMiesiecy, BranzowyDni As Integer
        Dim BranzowyRazemLat, BranzowyRazemMiesiecy, BranzowyRazemDni As Integer
        Dim SzkolaOkres As Integer
        ''' <summary>
        ''' Comma-joined years, months, days, e.g. "3,6,10".
        ''' </summary>
        ReadOnly Property Staz() As String
            Get
                Return (Lat & "," & Miesiecy & "," & Dni)
            End Get
        End Property
        ReadOnly Property FirmaStaz() As String
            Get
                Return (FirmaLat & "," & FirmaMiesiecy & "," & FirmaDni)
            End Get
        End Property
    End Structure
End Class
