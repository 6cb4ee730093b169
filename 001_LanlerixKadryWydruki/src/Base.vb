' Turns a print name plus a Hashtable of parameters into either a report object or a filled-in
' document template. Drukuj checks for an "RTF:" or "XLS:" prefix first. Prefixed names go through
' PrintRtfFile or PrintXLSFile to FillData. FillData replaces each <DB>…</DB> tag with company,
' employee or date data, writes the result to a temporary file and opens it in its associated
' program. Any other name goes to GetClassForPrint, which returns a configured Print subclass.
' Drukuj then checks that the object's required parameters are present and calls CallPrint once,
' or once per employee id, rewriting the shared "pracid" entry of the caller's Hashtable each
' time.
Imports Lanlerix.Kadry.Logic

Public Class Base

    ''' <summary>
    ''' Shortcut that always requests a preview rather than letting the caller choose the output
    ''' type.
    ''' </summary>
    Public Sub Podglad(ByVal Nazwa As String, ByVal Parameters As System.Collections.Hashtable)
        Drukuj(Nazwa, Parameters, Print.enPrintType.Preview)
    End Sub

    ''' <summary>
    ''' StringStart records the stage reached, so the single Catch below can say where a failure
    ''' happened. prClass starts as a plain Print rather than Nothing, so an error before the lookup
    ''' still has an object whose ErrorMessageTrack can be appended to the message.
    ''' </summary>
    Public Sub Drukuj(ByVal PrintName As String, ByVal Parameters As System.Collections.Hashtable, Optional ByVal PrintType As Print.enPrintType = Print.enPrintType.Preview)
        Dim StringStart As String = ""
        Dim prClass As New Print
        Try
            StringStart = "Init"

            ' The first four characters choose the path. For example, "RTF:umowa.rtf" fills the
            ' template "umowa.rtf" and bypasses the class lookup, the parameter check, employee
            ' looping and PrintType. A name shorter than four characters makes Substring throw,
            ' and the Catch reports it with stage "Init".
            Dim RTF As String = PrintName.Substring(0, 4)
            Select Case RTF
                Case "RTF:"
                    PrintRtfFile(PrintName.Substring(4), Parameters)
                    Exit Sub
                Case "XLS:"
                    PrintXLSFile(PrintName.Substring(4), Parameters)
                    Exit Sub
            End Select

            '---- Klasa ----
            StringStart = "GetClass:1"
            ' Nothing means the name matched no Case in GetClassForPrint. The user sees a generic
            ' message, or a specific one for the two declaration names below, and nothing is
            ' printed.
            prClass = GetClassForPrint(PrintName)
            StringStart = "GetClass:2"
            If prClass Is Nothing Then
                Dim Info As String = "Brak definicji wydruku: " & PrintName
                Select Case PrintName
                    Case "deklaracja.pit8c"
                        Info = "Z uwagi na chwilowy brak dostępności wydruku deklaracji PIT8C bezpośrednio z programu KadryPro zaleca się skorzystanie z wydruku tej deklaracji z formularza PDF po zaimportowaniu do niego danych wyeksportowanych do e-Deklaracji."
                    Case "deklaracja.ift1r"
                        Info = "Wydruku tej deklaracji można dokonać z formularza PDF po zaimportowaniu do niego danych wyeksportowanych do e-Deklaracji."
                End Select
                MsgBox(Info, MsgBoxStyle.Critical)
                Exit Sub
            End If

            '---- Kryteria ----
            StringStart = "Criteria"
            ' Every non-empty entry returned by the report object must exist as a key in
            ' Parameters. The first missing key stops the whole print with an explanatory message,
            ' so no partial output is produced.
            Dim rP() As String = prClass.RequiredParameters()
            Dim i As Integer

            For i = 0 To rP.Length - 1
                If rP(i) <> "" Then
                    If Not Parameters.ContainsKey(rP(i)) Then
                        Dim Text As String = "Brak wybranego (zaznaczonego) elementu lub wydruk" & vbCrLf
                        Text += "nie może zostać wygenerowany z tego miejsca z powodu braku danych." & vbCrLf & vbCrLf
                        Text += "Brak wymaganych parametrów: " & rP(i)
                        MsgBox(Text, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Brak danych")
                        Exit Sub
                    End If
                End If
            Next

            '---- Pracownicy ----
            StringStart = "Printing"
            ' Indexing a Hashtable with an absent key yields Nothing, which converts to 0 here. A
            ' value that matches none of the three cases below prints nothing and shows no
            ' message.
            Dim Criteria As Integer = Parameters("pracownicy.criteria")
            Select Case Criteria
                Case prCommon.enWhichPracownicy.Wszyscy
                    ' One call with the caller's parameters unchanged and Grupowy False; the
                    ' report itself decides which employees it covers.
                    CallPrint(prClass, Parameters, PrintType, False)
                Case prCommon.enWhichPracownicy.JednostkaGlowna
                    Dim Kadry As New Logic.Kadry()
                    ' Column 0 of each returned row is taken as an employee id. An empty table
                    ' prints nothing and gives no message.
                    Dim t As DataTable = Kadry.PracownicyIDFromGroup(Parameters("groupid"), True)

                    For Each r As DataRow In t.Rows
                        ' Hashtable.Add throws on an existing key, so the old id is removed first;
                        ' Remove on an absent key does nothing. The caller's Hashtable is
                        ' modified, and after the loop "pracid" holds the last row's id.
                        Parameters.Remove("pracid")
                        Parameters.Add("pracid", r(0))
                        ' The same report object is reused for every employee. CallPrint catches
                        ' its own errors, so a failure for one employee shows a message and the
                        ' loop continues with the next.
                        CallPrint(prClass, Parameters, PrintType, True)
                    Next
                Case prCommon.enWhichPracownicy.Wybrani
                    Dim Kadry As New Logic.Kadry()
                    ' Same per-employee loop as above, but the group argument is -1 instead of the
                    ' "groupid" parameter.
                    Dim t As DataTable = Kadry.PracownicyIDFromGroup(-1, True)
                    For Each r As DataRow In t.Rows
                        Parameters.Remove("pracid")
                        Parameters.Add("pracid", r(0))
                        CallPrint(prClass, Parameters, PrintType, True)
                    Next
            End Select
        Catch ex As Exception
            ' Only exceptions not already handled inside CallPrint reach here. Examples are a
            ' short print name, a failed lookup of employee ids, or errors in the prefix/template
            ' path.
            Dim S As String = "Błąd druku: " & ex.Message & " in " & StringStart
            If prClass IsNot Nothing Then S += vbCrLf & "(" & prClass.ErrorMessageTrack & ")"

            MsgBox(S, MsgBoxStyle.Critical, "Drukuj")
        End Try

    End Sub

    Public Sub AskForParameters(ByVal PrintName As String)

    End Sub

    ''' <summary>
    ''' Maps an exact print name to a new report object, setting a type or variant property where
    ''' one class serves several names. Each call creates a fresh instance, so no state is shared
    ''' between separate Drukuj calls. Unknown names return Nothing, which Drukuj reports to the
    ''' user.
    ''' </summary>
    Private Function GetClassForPrint(ByVal PrintName As String) As Print
        Select Case PrintName
            Case "cit.st"
                Return New prRaportCITST()
            Case "zus.iwa"
                Return New prZusIWA()
            Case "pfron.stan.zatrudnienia"
                Return New prPfronStanZatrudnienia(prPfronStanZatrudnienia.enrepTyp.StanZatrudnienia)
            Case "pfron.biezacy.stan.zatrudnienia"
                Return New prPfronStanZatrudnienia(prPfronStanZatrudnienia.enrepTyp.BiezacyStanZatrudnienia)
            Case "wydrukidef"
                Return New prDefReport
            Case "pracownicy.szczegolnewarunki.zloszenie"
                Return New prPracaWSzczegolnychWarunkachZgloszenie
            Case "umowy.o.prace.rozwiazania.bliskie"
                Return New prKadryUmowyOpraceRozwiazaniaZblizajace
            Case "pracownicy.szczegolnewarunki.rok"
                Return New prPracaWSzczegolnychWarunkachLista()
            Case "pracownicy.szczegolnewarunki.stanowiska.rok"
                Dim R As New prPracaWSzczegolnychWarunkachStanowiska()
                R.Rodzaj = prPracaWSzczegolnychWarunkachStanowiska.enROdzaj.NaRok
                Return R
            Case "pracownicy.szczegolnewarunki.stanowiska.dzien"
                Dim R As New prPracaWSzczegolnychWarunkachStanowiska()
                R.Rodzaj = prPracaWSzczegolnychWarunkachStanowiska.enROdzaj.NaDzien
                Return R
            Case "rmua"
                Dim R As New prRMUA
                R.Typ = prRMUA.enTyp.rmuaMiesieczne
                Return R
            Case "rmua.r"
                Dim R As New prRMUA
                R.Typ = prRMUA.enTyp.rmuaRoczne
                Return R
            Case "imua"
                Dim R As New prIMUA
                R.Typ = prIMUA.enTyp.rmuaMiesieczne
                Return R
            Case "irua"
                Dim R As New prIMUA
                R.Typ = prIMUA.enTyp.rmuaRoczne
                Return R
            Case "karta.zus.sum"
                Return New prKartaKosztowZUS
            Case "plan.urlopow.detale"
                Return New prPlanUrlopowDetale
            Case "plan.urlopow"
                Return New prPlanUrlopow()
            Case "karta.kosztow.sum"
                Return New prKartaKosztow
            Case "dnizasilkowe.karta"
                Return New prDniZasilkowePrac
            Case "przebieg.zatrudnienia"
                Dim R As New prKadryPrzebiegZatrudnienia()
                R.Type = prKadryPrzebiegZatrudnienia.enType.PrzebiegZatrudnienia
                Return R
            Case "przebieg.zatrudnienia.1"
                Dim R As New prKadryPrzebiegZatrudnienia()
                R.Type = prKadryPrzebiegZatrudnienia.enType.Branzowy
                Return R
            Case "legitymacje.przekroczone"
                Return New prKadryLegitymacjePrzekroczone()
            Case "uprawnienia.przekroczone"
                Return New prKadryUprawnieniaPrzekroczone()
            Case "pracownicy.adresy"
                Return New prKadryAdresy()
            Case "gus.pierwsza.praca"
                Return New prKadryPierwszaPraca()
            Case "pracownicy.karta.uprawnien"
                Return New prKadryKartaUprawnien()
            Case "staz.pracy"
                Return New prCzasPracyKartaStazuPracy()
            Case "staz.pracy.pelny"
                Dim R As New prKadryStazePracyList
                R.Type = prKadryStazePracyList.enType.Pelne
                Return R
            Case "staz.pracy.jubileuszowy"
                Dim R As New prKadryStazePracyList
                R.Type = prKadryStazePracyList.enType.Jubileuszowe
                Return R
            Case "umowa.zlecenie.lista.prac"
                Return New prUmowyZleceniaListPrac
            Case "umowa.zlecenie.lista.dzial"
                Return New prUmowyZleceniaListDzial
            Case "umowa.zlecenie.lista.dzial.1"
                Dim R As New prUmowyZleceniaListDzial
                R.Typ = Place.enUmowaZleceiaTyp.Odebrana
                Return R
            Case "umowa.zlecenie.lista.dzial.2"
                Dim R As New prUmowyZleceniaListDzial
                R.Typ = Place.enUmowaZleceiaTyp.Wykonywana
                Return R
            Case "umowa.zlecenie.lista.dzial.3"
                Dim R As New prUmowyZleceniaListDzial
                R.Typ = Place.enUmowaZleceiaTyp.Przyjelo
                Return R
            Case "umowa.zlecenie.lista.dzial.4"
                Dim R As New prUmowyZleceniaListDzial
                R.Typ = Place.enUmowaZleceiaTyp.Wykonuje
                Return R
            Case "umowa.zlecenie.lista.dzial.5"
                Dim R As New prUmowyZleceniaListDzial
                R.Typ = Place.enUmowaZleceiaTyp.Przyjmuje
                Return R
            Case "umowy.o.prace.brak"
                Return New prKadryUmowyOpraceBrak()
            Case "nieobecnosci.urlopy.bezplatne"
                Dim R As New prKartotekaNieobecnosci
                R.RodzajNieobecnosci = CzasPracy.enNieobecnosciTypy.Niobecnosc_Bezplatny
                Return R
            Case "nieobecnosci.urlopy.wychowawcze"
                Dim R As New prKartotekaNieobecnosci
                R.RodzajNieobecnosci = CzasPracy.enNieobecnosciTypy.UrlopWychowawczy
                Return R
            Case "dnizasilkowe.lista"
                Return New prDniZasilkowe
            Case "md.braki"
                Return New prMenagerDokumentowBrak
            Case "md.numeracja"
                Return New prMenagerDokumentowNumeracja
            Case "md.przekroczone"
                Return New prMenagerDokumentowWaznoscBrak
            Case "md.zblizajace"
                Return New prMenagerDokumentowWaznoscBlisko

            Case "test"
                Return New testprint()
            Case "czaspracy.kartoteka"
                Return New prCzasPracyKartoteka
            Case "karta.urlopowa"
                Return New prCzasPracyKartaUrlopowa
            Case "wniosek.o.urlop"
                Return New prCzasPracyWniosekOUrlop
            Case "badania.waznosci"
                Return New prKadryBadaniaWaznosc()
            Case "badania.waznosci.brak"
                Return New prKadryBadaniaWaznoscBrak()
            Case "badania.waznosci.brak.1"
                Return New prKadryBadaniaWaznoscBrak1()
            Case "badania.niewykonane"
                Return New prKadryBadaniaNieWykonane()
            Case "badania.wykonane"
                Return New prKadryBadaniaWykonane()
            Case "szkolenia.waznosci"
                Return New prKadrySzkoleniaWaznosc()
            Case "szkolenia.waznosci.brak"
                Return New prKadrySzkoleniaWaznoscBrak()
            Case "szkolenia.waznosci.brak.1"
                Return New prKadrySzkoleniaWaznoscBrak1()
            Case "szkolenia.niewykonane"
                Return New prKadrySzkoleniaNieWykonane()
            Case "szkolenia.wykonane"
                Return New prKadrySzkoleniaWykonane()
            Case "szkolenia.pracownika"
                Return New prKadrySzkoleniaPracownikow
            Case "szkolenia.pracownika.karta"
                Return New prKadrySzkoleniaPracownikowKartaSzkolenia
            Case "badania.pracownika"
                Return New prKadryBadaniaPracownikow
            Case "badania.pracownika.karta"
                Return New prKadryBadaniaPracownikowKartaSzkolenia
            Case "szkolenia.waznosci.brak"
                Return New prKadrySzkoleniaWaznoscBrak()
            Case "wyposazenie.osoby"
                Return New prKadryWyposazeniePrac
            Case "wyposazenie.przekroczone"
                Return New prKadryWyposazenieWgPracPrzekroczone()
            Case "wyposazenie.wgosob"
                Return New prKadryWyposazenieWgPrac()
            Case "wyposazenie.wgwyposazenia"
                Return New prKadryWyposazenieWgWyposazenia()
            Case "pracownicy.kwestionariusz"
                Return New prKadryKwestionariuszOsobowy
            Case "pracownicy.kwestionariusz.pusty"
                Return New prKadryKwestionariuszOsobowyPusty
            Case "stan.zatrudnienia"
                Return New prKadryStanZatrudnienia()
            Case "oswiadczenie.koszty.uzyskania"
                Return New prKadryPIT2()
            Case "wypadki"
                Return New prKadryWypadki
            Case "umowy.o.prace.przeterminowane"
                Return New prKadryUmowyOpracePrzeterminowane()
            Case "umowy.cywilne.przeterminowane"
                Return New prKadryUmowyCywilnePrzeterminowane
            Case "raporty"
                Return New prReports()
            Case "zaswiadczenie.o.zarobkach.1", "zaswiadczenie.o.zarobkach.2", "zaswiadczenie.o.zarobkach.3", "zaswiadczenie.o.zarobkach.4", _
                "zaswiadczenie.o.zarobkach.5", "zaswiadczenie.o.zarobkach.6", "zaswiadczenie.o.zarobkach.7", "zaswiadczenie.o.zarobkach.8", _
                "zaswiadczenie.o.zarobkach.9"

                Dim R As New prKadryZaswiadczeniaZarobki()
                ' The variant number is the last character of the name. For example,
                ' "zaswiadczenie.o.zarobkach.7" gives "7", and Val turns that into 7. Variant 10
                ' needs its own Case below, because its last character would give 0.
                R.Typ = Val(PrintName.Substring(PrintName.Length - 1, 1))
                Return R
            Case "zaswiadczenie.o.zarobkach.10"
                Dim R As New prKadryZaswiadczeniaZarobki()
                R.Typ = 10
                Return R
            Case "umowa.o.prace"
                Return New prKadryUmowaoPrace()
            Case "umowa.o.prace.aneks"
                Dim R As New prKadryUmowaoPraceAneks
                R.Typ = prKadryUmowaoPraceAneks.enTyp.Aneks
                Return R
            Case "umowa.o.prace.aneks.2"
                Dim R As New prKadryUmowaoPraceAneks
                R.Typ = prKadryUmowaoPraceAneks.enTyp.PorozumienieZmieniajace
                Return R
            Case "umowa.o.prace.wypowiedzenie"
                Return New prKadryUmowaoPraceWypowiedzenie()
            Case "umowa.o.prace.rozwiazanie"
                Return New prKadryUmowaoPraceRozwiazanie()
            Case "swiadectwo.pracy.1"
                Dim R As New prKadrySwiadectwoPracy()
                R.Typ = 1
                Return R
            Case "swiadectwo.pracy.2"
                Dim R As New prKadrySwiadectwoPracy()
                R.Typ = 2
                Return R
            Case "swiadectwo.pracy.3"
                Dim R As New prKadrySwiadectwoPracy()
                R.Typ = 3
                Return R
            Case "deklaracja.pit2"
                Return New prDeklarcjaPIT2()
            Case "deklaracja.pit11"
                Return New prDeklarcjaPIT11()
            Case "deklaracja.pit4"
                Return New prDeklarcjaPIT4()
            Case "deklaracja.pit4r"
                Return New prDeklarcjaPIT4R()
            Case "deklaracja.pit8ar"
                Return New prDeklarcjaPIT8AR()
            Case "deklaracja.pit40"
                Return New prDeklarcjaPIT40()
            Case "badania.skierowanie"
                Return New prBadaniaSkierowanie()
            Case "badania.skierowanie.new"
                Return New prBadaniaSkierowanieNew()
            Case "lista.obecnosci.czysta"
                Return New prCzasPracyListaObecnosciCzysta()
            Case "lista.obecnosci.czysta2"
                Return New prCzasPracyListaObecnosciCzysta2Podpisy()
            Case "lista.obecnosci.bezgodzin"
                Return New prCzasPracyListaObecnosciCzystaBezGodzin()
            Case "lista.obecnosci.godzinypodpis"
                Return New prCzasPracyListaObecnosciGodzinyPodpis()
            Case "lista.obecnosci.czysta.poj"
                Return New prCzasPracyListaObecnosciCzystaPoj
            Case "lista.obecnosci.czysta.poj2"
                Return New prCzasPracyListaObecnosciCzystaPoj2
            Case "lista.obecnosci.czysta.poj.not"
                Return New prCzasPracyListaObecnosciCzystaPojNot
            Case "lista.obecnosci"
                Return New prCzasPracyListaObecnosci()

            Case "listaplac"
                ' The five pay-list names share one class and differ only in the constructor
                ' argument, 0 to 4.
                Return New prPlaceListaPlac(0)
            Case "listaplac.odcinki"
                Return New prPlaceListaPlac(1)
            Case "listaplac.odcinki2"
                Return New prPlaceListaPlac(2)
            Case "listaplac.podsumowania"
                Return New prPlaceListaPlac(3)
            Case "listaplac.kwitki"
                Return New prPlaceListaPlac(4)
            Case "karta.wynagrodzen"
                Return New prPlaceKartaWynagrdzen()
            Case "karta.wynagrodzen.def"
                Return New prPlaceKartaWynagrodzenDEF()
            Case "karta.wynagrodzen.place"
                Dim R As New prPlaceKartaWynagrdzen()
                R.UwzglednijPlace = True
                R.UwzglednijUmowy = False
                R.UwzglednijUmowyPodatekZryczaltowany = prPlaceKartaWynagrdzen.enPodatekZryczaltowany.Nie
                Return R
            Case "karta.wynagrodzen.umowy"
                Dim R As New prPlaceKartaWynagrdzen()
                R.UwzglednijPlace = False
                R.UwzglednijUmowy = True
                R.UwzglednijUmowyPodatekZryczaltowany = prPlaceKartaWynagrdzen.enPodatekZryczaltowany.Nie
                Return R
            Case "karta.wynagrodzen.umowy.podatekzryczaltowany"
                Dim R As New prPlaceKartaWynagrdzen()
                R.UwzglednijPlace = False
                R.UwzglednijUmowy = True
                R.UwzglednijUmowyPodatekZryczaltowany = prPlaceKartaWynagrdzen.enPodatekZryczaltowany.Tak
                Return R
            Case "karta.wynagrodzen.umowy.nierezydent"
                Dim R As New prPlaceKartaWynagrdzen()
                R.UwzglednijPlace = False
                R.UwzglednijUmowy = True
                R.UwzglednijUmowyPodatekZryczaltowany = prPlaceKartaWynagrdzen.enPodatekZryczaltowany.Nierezydent
                Return R
            Case "karta.wynagrodzen.lista"
                Return New prPlaceKartaWynagrodzenLista
            Case "lista.skladnikow"
                Return New prListaSkladnikow
            Case "podatki.lista"
                Return New prDoplatyZwrotyPodatku
            Case "zaswiadczenie.o.zatrudnieniu"
                Return New prZaswiadczenieoZatrudnieniu
            Case "ewidencja.czasu.pracy.detale"
                Dim R As New prEwidencjaCzasuPracy
                R.Typ = prEwidencjaCzasuPracy.enTyp.Detale
                Return R
            Case "ewidencja.czasu.pracy.podsumowania"
                Dim R As New prEwidencjaCzasuPracy
                R.Typ = prEwidencjaCzasuPracy.enTyp.Podsumowania
                Return R
            Case "ewidencja.czasu.pracy.nieobecnosci"
                Dim R As New prEwidencjaCzasuPracy
                R.Typ = prEwidencjaCzasuPracy.enTyp.Nieobecnosci
                Return R
            Case "ewidencja.czasu.pracy.lista.rok"
                Dim R As New prEwidencjaCzasuPracyLista
                R.Typ = prEwidencjaCzasuPracyLista.enTyp.Roczna
                Return R
            Case "ewidencja.czasu.pracy.lista.mies"
                Dim R As New prEwidencjaCzasuPracyLista
                R.Typ = prEwidencjaCzasuPracyLista.enTyp.Miesieczna
                Return R
            Case "zestawienie.nfz"
                Return New prNFZ()

            Case "przelew"
                Return New prPrzelew()
            Case "przelew.zbiorowka"
                Return New prPrzelewZbiorowka()

            Case "oswiadczenie.0", "oswiadczenie.1", "oswiadczenie.2", "oswiadczenie.3", "oswiadczenie.4", "oswiadczenie.5"
                Dim o As New prKadryOswiadczenia()
                Dim k As New Logic.Kadry
                Dim i As Integer
                ' The last character is converted implicitly to Integer. For example,
                ' "oswiadczenie.3" gives 3, and the report reads "oswiadczenie3.txt" from the
                ' template folder.
                i = PrintName.Substring(PrintName.Length - 1, 1)
                ' The text template is resolved against DocTemplatePath at lookup time, so the
                ' report only receives a full path.
                o.FileName = k.DocTemplatePath() & "oswiadczenie" & i & ".txt"
                Return o

            Case "zakres.obowiazkow"
                Dim o As New prZakresObowiazkow()
                Dim k As New Logic.Kadry
                o.FileName = k.DocTemplatePath() & "zakresobowiazkow.txt"
                Return o

            Case "pracownicy.swz"
                Dim o As New prPracownicySWZ
                Dim k As New Logic.Kadry
                o.FileName = k.DocTemplatePath() & "swz.txt"
                Return o
            Case "pracownicy.swz1"
                Dim o As New prPracownicySWZ
                Dim k As New Logic.Kadry
                o.FileName = k.DocTemplatePath() & "swz1.txt"
                Return o

            Case "karta.zasilkowa"
                Return New prKartaZasilkowa

            Case "zaliczki.lista.1"
                Dim R As New prZaliczkiLista
                R.Typ = prZaliczkiLista.enTyp.Lista
                Return R
            Case "zaliczki.lista.2"
                Dim R As New prZaliczkiLista
                R.Typ = prZaliczkiLista.enTyp.Pojedynczo
                Return R
            Case "pozyczki.lista"
                Return New prPozyczkiLista()

            Case "umowa.zlecenie"
                Return New prUmowaZlecenieNew()
            Case "umowa.zlecenie.rachunek"
                Return New prUmowaZlecenieRachunek()
            Case "umowyzlecenia.lista"
                Return New prUmowyZleceniaLista()
            Case "srednie.zatrudnienie.1"
                Dim R As New prSrednieZatrudnienie
                R.typ = 1
                Return R
            Case "srednie.zatrudnienie.2"
                Dim R As New prSrednieZatrudnienie
                R.typ = 2
                Return R

            Case "gus.z05"
                Return New prGUS_Z_05
            Case "gus.z06"
                Return New prGUS_Z_06
            Case "gus.z03"
                Return New prGUS_Z_03
            Case "zus.z03"
                Return New prZUS_Z_03
            Case "zus.z03.uz"
                Return New prZUS_Z_03_UZ
            Case "gus.dg1"
                Return New prGUS_DG1

            Case "karta.skladnikow"
                Return New prKartaSkladnikowDet
            Case "karta.skladnikow.sum"
                Return New prKartaSkladnikowSUM

            Case "listyplac.zestawienie"
                Return New prPlaceListyPlacZestawienie

            Case "zaswiadczenie.o.zdrowotnym.1", "zaswiadczenie.o.zdrowotnym.2"
                Dim R As New prKadryZaswiadczenieUbezpZdrowotne()
                ' Same last-digit rule as the earnings certificates:
                ' "zaswiadczenie.o.zdrowotnym.2" gives variant 2.
                R.Typ = Val(PrintName.Substring(PrintName.Length - 1, 1))
                Return R

            Case "urlop.symulacja"
                Return New prCzasPracySymulacjaUrlopu
        End Select

        Return Nothing
    End Function

    ''' <summary>
    ''' Drives one report run in a fixed order: parameters first, then the group flag, then Init,
    ''' then DoPrint. Init can set StopPrinting to cancel the output. Errors are caught and shown
    ''' here with the stage reached, so they never propagate to Drukuj's loop.
    ''' </summary>
    Private Sub CallPrint(ByVal prClass As Print, ByVal Parameters As System.Collections.Hashtable, ByVal PrintType As Print.enPrintType, ByVal Grupowy As Boolean)
        Dim StringStart As String = "ParametersSet"
        Try
            With prClass
                .ParametersSet(Parameters)
                .WydrukGrupowy = Grupowy
                StringStart = "Init"
                .Init()
                StringStart = "Print"

                ' StopPrinting is reset after every run. The object is reused across the
                ' per-employee loop, and without this reset a stop raised for one employee would
                ' suppress printing for all following ones.
                If .StopPrinting = False Then .DoPrint(PrintType)
                .StopPrinting = False
            End With
        Catch ex As Exception
            MsgBox("Błąd druku: " & ex.Message & vbCrLf & "in: " & StringStart, MsgBoxStyle.Critical, "CallPrint")
        End Try
    End Sub

    Private Sub PrintDeklaracja(ByVal Deklaracja As String, ByVal Parameters As System.Collections.Hashtable)
        ' Builds the path "<current directory>deklaracje\<name>_1.gif" and loads that image;
        ' Image.FromFile throws if the file is missing or is not a readable image.
        Dim FileName As String = MyApplication.CurrentDirectory & "deklaracje\" & Deklaracja & "_1.gif"
        Dim I As System.Drawing.Image = System.Drawing.Image.FromFile(FileName)
    End Sub

    ''' <summary>
    ''' The name after the "RTF:" prefix is relative to the document template folder. FillData
    ''' returns Nothing when the template cannot be read, and then nothing is opened. Otherwise
    ''' Process.Start opens the filled temporary copy with the program associated with its
    ''' extension.
    ''' </summary>
    Private Sub PrintRtfFile(ByVal FileName As String, ByVal Parameters As System.Collections.Hashtable)
        Dim Kadry As New Logic.Kadry
        FileName = Kadry.DocTemplatePath & FileName
        FileName = FillData(FileName, Parameters)
        If FileName IsNot Nothing Then Process.Start(FileName)
    End Sub

    ''' <summary>
    ''' Identical flow to PrintRtfFile; the two differ only in which prefix routes to them, since
    ''' the file extension decides the program that opens the result.
    ''' </summary>
    Private Sub PrintXLSFile(ByVal FileName As String, ByVal Parameters As System.Collections.Hashtable)
        Dim Kadry As New Logic.Kadry
        FileName = Kadry.DocTemplatePath & FileName
        FileName = FillData(FileName, Parameters)
        If FileName IsNot Nothing Then Process.Start(FileName)
    End Sub

    ''' <summary>
    ''' Reads a template as windows-1250 text, replaces every &lt;DB&gt;source:field&lt;/DB&gt; tag
    ''' with data, and writes the result to a new file in the temporary folder. It returns that
    ''' file's path, or Nothing only when the template cannot be opened.
    ''' </summary>
    Private Function FillData(ByVal FileName As String, ByVal Parameters As System.Collections.Hashtable) As String
        Dim File As System.IO.TextReader = Nothing
        Dim FileText As String = ""
        Dim Coding As String = "windows-1250"
        Try
            ' The same code page is used again for writing, so Polish characters survive the round
            ' trip unchanged.
            File = New System.IO.StreamReader(FileName, System.Text.Encoding.GetEncoding(Coding))
            FileText = File.ReadToEnd()
        Catch
            ' Any read failure, such as a missing file or a locked file, ends here. The Finally
            ' still closes the reader if it was created.
            MsgBox("Nie można otworzyć pliku wzoru: " & FileName, MsgBoxStyle.Critical)
            Return Nothing
        Finally
            If File IsNot Nothing Then File.Close()
        End Try

        ' The search always restarts from the beginning of the text, because each replacement
        ' changes the text's length and the positions after it.
        Dim Start As Integer = FileText.IndexOf("<DB>")
        Dim Common As New Logic.Common

        Dim Conn As String = DirectCast(Common, BaseLogic).ConnectionString

        Dim FN As Integer


        Dim Replaced As String = ""
        Dim SQL As String = ""
        Dim Result As String = ""
        Dim Tab() As String = Nothing
        Try
            Do While Start <> -1
                ' The closing tag is searched from just after the opening one. If it is missing,
                ' FN is -1 and the Substring call below throws, which ends substitution through
                ' the Catch.
                FN = FileText.IndexOf("</DB>", Start + 1)
                ' Replaced is the whole tag including both delimiters. "</DB>" is 5 characters
                ' long, hence the +5. For "<DB>firmaadres:miasto</DB>" at Start 0, FN is 21 and
                ' the length is 26.
                Replaced = FileText.Substring(Start, FN - Start + 5)
                ' This drops the 4-character "<DB>" and the 5-character "</DB>", 9 in total. The
                ' 26-character tag above yields "firmaadres:miasto", 17 characters.
                SQL = Replaced.Substring(4, Replaced.Length - 9)
                ' Tab(0) picks the data source and Tab(1) the field. A tag without a colon makes
                ' Tab(1) throw wherever it is read, which ends substitution through the Catch.
                Tab = SQL.Split(":"c)
                Result = ""

                Select Case Tab(0)
                    Case "data"
                        Select Case Tab(1)
                            Case "dzis"
                                ' The Date is turned into text using the current culture's format.
                                ' Any sub-key other than "dzis" leaves Result empty, so the tag is
                                ' simply removed.
                                Result = Now.Date
                        End Select
                    Case "pracownik"
                        ' The employee comes from the "pracid" parameter. After a group loop in
                        ' Drukuj that would be the last id processed, but the template path runs
                        ' before any loop.
                        Dim Kadry As New Logic.Kadry.cPracownik(Parameters("pracid"))
                        Result = Kadry.Field(Tab(1), "")
                    Case "firma"
                        Dim Firma As New Firma(False)
                        Result = Firma.Field(Tab(1), "")
                    Case "firmaadres"
                        Dim Firma As New Firma(False)
                        ' Only this source lower-cases its field name, so "Miasto" and "miasto"
                        ' behave the same here. A field not listed leaves Result empty, and the
                        ' tag is removed.
                        Select Case Tab(1).ToLower
                            Case "ulica"
                                Result = Firma.Ulica
                            Case "nrdomu"
                                Result = Firma.NrDomu
                            Case "nrlokalu"
                                Result = Firma.NrLokalu
                            Case "miasto"
                                Result = Firma.Miasto
                            Case "kod"
                                Result = Firma.Kod
                            Case "adres"
                                Result = Firma.Adres
                            Case "adres1"
                                Result = Firma.AdresPart1
                            Case "adres2"
                                Result = Firma.AdresPart2
                        End Select

                    Case Else
                        ' The placeholder text goes into the document, so the unsupported tag
                        ' stays visible in the output.
                        Result = "Kod nie obsługiwany"
                        MsgBox("Kod:" & vbCrLf & " " & Tab(0) & vbCrLf & "nie jest obslugiwany", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Edytor")
                End Select

                ' String.Replace substitutes every copy of the identical tag at once. A repeated
                ' tag is therefore resolved once, and its message, if any, appears only once.
                FileText = FileText.Replace(Replaced, Result)

                'Szukamy dalej
                Start = FileText.IndexOf("<DB>")
            Loop
        Catch
            ' Substitution stops at the failing tag, but execution continues below. The file is
            ' still written and opened, with the remaining tags left as literal text.
            MsgBox("Błąd w definicji pliku: " & FileName & vbCrLf & "w sekcji:" & vbCrLf & SQL, MsgBoxStyle.Critical)
        Finally

        End Try

        'Plik
        Dim Dir As String = System.IO.Path.GetTempPath()

        ' The name is 15 random characters followed by the last four characters of the
        ' template name. For example, "umowa.rtf" keeps ".rtf", so the opening program matches
        ' the template. Nothing here deletes these files from the temporary folder.
        FileName = Dir & Lanlerix.Common.IO.GetRandomName(15) & FileName.Substring(FileName.Length - 4, 4)
        ' Append is False, so the file is created fresh; the random name makes a collision with an
        ' earlier output unlikely.
        Dim FW As New System.IO.StreamWriter(FileName, False, System.Text.Encoding.GetEncoding(Coding))
        FW.Write(FileText)
        FW.Close()
        ' The function returns the temporary path, which the callers pass to Process.Start.
        FillData = FileName

    End Function

End Class
