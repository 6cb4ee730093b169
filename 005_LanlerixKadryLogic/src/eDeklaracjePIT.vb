' Writes one declaration XML file per CreateXML call, for the six document types named by the
' constants below, from a Hashtable of field values. CreateXML copies the parameters, builds the
' file name and opens the shared Writer. It then writes the root element with a type- and
' version-dependent namespace and hands off to one Fill method. That method writes the header, the
' payer, the taxpayer and the numbered position block, in that order. Before the position block is
' written, the Fill methods drop or rewrite P-keys in the private parameter copy, so those edits
' only take effect if they run first. Writer, _params, _DocType and _Version are instance state
' read by every helper, so an instance must build one file at a time.
Imports System.Xml
Imports System.Text

Public Class eDeklaracjePIT
    Inherits BaseLogic
    ''' <summary>
    ''' Every write method uses this single writer. It is opened by CreateFile and closed by
    ''' CloseFile.
    ''' </summary>
    Private Writer As XmlWriter

    Private Path As String
    ''' <summary>
    ''' _DocType and _Version are set by CreateXML before any writing. Fill_Naglowek,
    ''' Fill_OsobaFizyczna and Fill_adresZamieszkania read them to choose the newer element layout
    ''' for pit11 version 22+ and pit40 version 21+.
    ''' </summary>
    Private _DocType As String
    Private _Version As Integer
    ''' <summary>
    ''' This is a private copy of the caller's parameters. The Correct and UsunPola helpers remove
    ''' and replace keys in it, and the caller's table is left as it was.
    ''' </summary>
    Private _params As Hashtable

    ''' <summary>
    ''' The root element binds this namespace to the prefix etd. Any element written with ns1 as its
    ''' namespace then comes out as etd:Name.
    ''' </summary>
    Private ns1 As String = "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2011/06/21/eD/DefinicjeTypy/"
    ''' <summary>
    ''' CreateXML resets this to the base value and appends a type- and version-specific suffix on
    ''' each call.
    ''' </summary>
    Dim ns As String = "http://crd.gov.pl/wzor/"


    ''' <summary>
    ''' These codes are compared against the DocType argument in every Select Case in the class.
    ''' They also appear in the file name.
    ''' </summary>
    Private Const pit4r As String = "pit4r"
    Private Const pit40 As String = "pit40"
    Private Const pit11 As String = "pit11"
    Private Const pit8ar As String = "pit8ar"
    Private Const pit8c As String = "pit8c"
    Private Const ift1r As String = "ift1r"


    ''' <summary>
    ''' PathName is prepended to the generated file name by plain concatenation, so it must already
    ''' end with a directory separator.
    ''' </summary>
    Public Sub New(ByVal PathName As String)
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
        Path = PathName
    End Sub


    ''' <summary>
    ''' On success this returns True and leaves Writer open. If the file cannot be created, it shows
    ''' a message box, returns False and leaves Writer untouched.
    ''' </summary>
    Private Function CreateFile(ByVal FileName As String) As Boolean
        Dim Settings As XmlWriterSettings = New XmlWriterSettings()
        Settings.Indent = True
        Settings.IndentChars = "    "
        Settings.Encoding = System.Text.Encoding.UTF8
        Settings.CheckCharacters = False
        ' In Fragment mode WriteStartDocument is not allowed, which is why CreateXML writes the
        ' XML declaration with WriteRaw.
        Settings.ConformanceLevel = ConformanceLevel.Fragment
        Try
            Writer = XmlWriter.Create(Path & FileName, Settings)
        Catch
            MsgBox("Brak dostepu: " & FileName, MsgBoxStyle.Exclamation)
            'gdy zadaniowiec kopiuje pliki i otwiera je za pomoca notepada
            Return False
        End Try
        Return True
    End Function
    Private Sub CloseFile()
        Writer.Flush()
        Writer.Close()
    End Sub

    ''' <summary>
    ''' A file is written only if CreateFile succeeds. Whatever happens inside the Fill methods, the
    ''' Finally block closes the file. If an exception propagates, a partly written file is left on
    ''' disk.
    ''' </summary>
    Public Sub CreateXML(ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer, ByVal Mies As Integer, ByVal DataWypelnienia As Date, ByVal Params As Hashtable)
        _DocType = DocType
        ' CInt throws for a non-numeric Version. That happens before any file is created.
        _Version = CInt(Version)
        'kopia parametrow
        _params = CType(Params.Clone, Hashtable)
        ' The file name has the form D<type>_V<version>_R<year>_N<nip>. For pit40, pit11 and pit8c
        ' an employee part is added: _P<pesel> when pracownik.identyfikatorpit is 0, otherwise
        ' _NIPPRAC<podatnik.nip>. This matches the identifier choice in Fill_OsobaFizyczna.
        Dim FN As String = "D" & DocType
        FN &= "_V" & Version
        FN &= "_R" & ROk
        FN &= "_N" & _params("nip")
        Select Case DocType
            Case pit40, pit11, pit8c
                If _params("pracownik.identyfikatorpit") = 0 Then FN &= "_P" & _params("podatnik.pesel") Else FN &= "_NIPPRAC" & _params("podatnik.nip")
        End Select
        FN &= ".xml"
        ' Nothing is written if the file cannot be opened. The caller gets no return value
        ' signalling this.
        If CreateFile(FN) = False Then Exit Sub


        Try
            Writer.WriteRaw("<?xml version=""1.0"" encoding=""UTF-8"" ?>")

            ' ns is reset here because it is a field. Without the reset, the suffixes from earlier
            ' calls would keep piling up. A version not listed below leaves only the base
            ' namespace.
            ns = "http://crd.gov.pl/wzor/"
            Select Case DocType
                Case pit4r
                    Select Case Version
                        Case "5"
                            ns &= "2014/12/08/1883/"
                        Case "4"
                            ns &= "2013/11/21/1378/"
                    End Select
                Case pit40
                    Select Case Version
                        Case "20", "21"
                            ns &= "2014/12/12/1921/"
                        Case "19"
                            ns &= "2013/11/25/1389/"
                    End Select
                Case pit11
                    Select Case Version
                        Case "22"
                            ns &= "2015/02/23/2094/"
                        Case "21"
                            ns &= "2014/12/08/1887/"
                        Case "20"
                            ns &= "2013/10/11/1327/"
                    End Select
                Case pit8ar
                    Select Case Version
                        Case "5"
                            ns &= "2015/01/20/2009/"
                        Case "4"
                            ns &= "2014/12/08/1882/"
                        Case "3"
                            ns &= "2013/10/10/1320/"
                    End Select
                Case pit8c
                    ns &= "2014/12/05/1880/"
                Case ift1r
                    ns &= "2014/12/22/1953/"
            End Select

            ' The root gets ns as its default namespace. Elements later written without a
            ' namespace argument, such as Naglowek, inherit it. Only elements passed ns1 get the
            ' etd prefix.
            Writer.WriteStartElement("Deklaracja", ns)
            Writer.WriteAttributeString("xmlns", "etd", Nothing, ns1)

            Select Case DocType
                Case pit4r
                    FillPIT4(Version, ROk)
                Case pit40
                    FillPIT40(Version, ROk)
                Case pit11
                    FillPIT11(Version, ROk)
                Case pit8c
                    FillPIT8C(Version, ROk)
                Case pit8ar
                    FillPIT8ar(Version, ROk)
                Case ift1r
                    FillIFT1R(Version, ROk)
            End Select
            ' This closes Deklaracja. Every Fill method must leave the writer at the root level,
            ' with all of its own elements closed.
            Writer.WriteEndElement()

        Finally
            CloseFile()
        End Try
    End Sub
    ''' <summary>
    ''' Two comma-delimited lists of position numbers are built here. Nip goes in as the raw-text
    ''' list and Dane as the whole-number list. The ranges are contiguous, so every position from 9
    ''' to the upper bound lands in exactly one list and none is formatted with fDEC.
    ''' </summary>
    Private Sub FillPIT8ar(ByVal Version As String, ByVal ROk As Integer)
        Fill_Naglowek(pit8ar, Version, ROk)
        Dim d As Integer
        ' Both lists start with a comma and every number is followed by one.
        ' Fill_PozycjeSzczegolowe can therefore match ",n," without ",1," hitting ",11,".
        Dim Nip As String = ","
        Dim Dane As String = ","
        Fill_Platnik(pit8ar, True)

        Select Case Version
            Case "5"
                For d = 9 To 80
                    Dane += d.ToString & ","
                Next
                For d = 81 To 104
                    Nip += d.ToString & ","
                Next
                For d = 105 To 176
                    Dane += d.ToString & ","
                Next
                For d = 177 To 188
                    Nip += d.ToString & ","
                Next
                For d = 189 To 200
                    Dane += d.ToString & ","
                Next
                For d = 201 To 212
                    Nip += d.ToString & ","
                Next
                Fill_PozycjeSzczegolowe(9, 212, Nip, Dane)
            ' Every version other than "5" uses the shorter layout, with positions 9 to 200.
            Case Else
                For d = 9 To 68
                    Dane += d.ToString & ","
                Next
                For d = 69 To 92
                    Nip += d.ToString & ","
                Next
                For d = 93 To 164
                    Dane += d.ToString & ","
                Next
                For d = 165 To 176
                    Nip += d.ToString & ","
                Next
                For d = 177 To 188
                    Dane += d.ToString & ","
                Next
                For d = 189 To 200
                    Nip += d.ToString & ","
                Next
                Fill_PozycjeSzczegolowe(9, 200, Nip, Dane)
        End Select
        ' The two notices are written only for versions below 4. Version "4" gets the shorter
        ' layout but no notices.
        If CDbl(Version) < 4 Then
            Writer.WriteElementString("Pouczenie1", _
                                      "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od 189 do 200 lub wpłacenia ich w niepełnej wysokości niniejsza deklaracja stanowi podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966 r. o postępowaniu egzekucyjnym w administracji (Dz.  U. z 2012 r. poz. 1015, z późn. zm.).")      '12.01.2015
            Writer.WriteElementString("Pouczenie2", _
                          "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana " _
                          & "w Kodeksie karnym skarbowym.")
        End If
    End Sub

    ''' <summary>
    ''' Every number in the generated list goes in as the raw-text list, so all positions are
    ''' written exactly as stored. Versions 4 and 5 omit the payer address and add the two notices.
    ''' Other versions include the address, write positions 19 to 179 and end with the statement
    ''' text.
    ''' </summary>
    Private Sub FillPIT4(ByVal Version As String, ByVal ROk As Integer)
        Fill_Naglowek(pit4r, Version, ROk)
        Dim d As Integer
        Dim Nazwa As String = ","

        Select Case Version
            Case "4", "5"
                Fill_Platnik(pit4r, True)
                For d = 9 To 168
                    Nazwa = Nazwa & d.ToString & ","
                Next
                Fill_PozycjeSzczegolowe(9, 168, Nazwa)      'od 16.01.2015
                Writer.WriteElementString("Pouczenie1", _
                              "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od 157 do 168 lub wpłacenia ich w niepełnej wysokości niniejsza deklaracja stanowi podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966 r. o postępowaniu egzekucyjnym w administracji (Dz. U. z 2012 r. poz. 1015, z późn. zm.).")   '13.01.2015
                Writer.WriteElementString("Pouczenie2", _
               "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana " _
               & "w Kodeksie karnym skarbowym.")
            Case Else
                Fill_Platnik(pit4r)
                For d = 19 To 181
                    Nazwa = Nazwa & d.ToString & ","
                Next
                Fill_PozycjeSzczegolowe(19, 179, Nazwa)
                Fill_Oswiadczenie()
        End Select

    End Sub
    ''' <summary>
    ''' The parameter edits must run after Fill_Podatnik2 and before Fill_PozycjeSzczegolowe. For
    ''' version 21, Fill_Podatnik2 reads P11 and P13 for the foreign-identifier section, and
    ''' UsunPola(10, 27) then deletes them. The edits also have to precede the position block so
    ''' that it sees the edited keys.
    ''' </summary>
    Private Sub FillPIT40(ByVal Version As String, ByVal ROk As Integer)
        Fill_Naglowek(pit40, Version, ROk)
        Select Case Version

            Case "21"
                Fill_Platnik(pit40, True)
                Fill_Podatnik2(pit40)
                UsunPola(10, 27)
                ' In version 21, P28 is on the raw-text list, so the "1" set by CorrectFieldKoszty
                ' is written unformatted.
                CorrectFieldKoszty(28)
                ' If P29 to P34 are all non-positive, this also removes P28, including the value
                ' CorrectFieldKoszty has just set.
                CorrectZerowaSuma(29, 34)

                Fill_PozycjeSzczegolowe(9, 77, ",28,64,73,", ",9,32,37,40,43,47,50,56,60,66,75,76,77,", "")    'od 01.2015
                Fill_Pouczenie2()       '06.01.2015
            Case "20"
                Fill_Platnik(pit40, True)
                Fill_Podatnik2(pit40)
                CorrectFieldKoszty(24)
                CorrectZerowaSuma(25, 30)
                Fill_PozycjeSzczegolowe(24, 73, ",24,60,69,", ",28,33,36,39,43,46,52,56,62,71,72,73,", "")    'od 01.2014
                Fill_Pouczenie2()       '06.01.2015
            Case "19"
                Fill_Platnik(pit40, True)
                ' Version 19 uses the older Podmiot2 writer with an explicit poz of P_9A, and it
                ' skips the zero-sum cleanup.
                Fill_Podatnik(True, "P_9A")
                CorrectFieldKoszty(24)
                Fill_PozycjeSzczegolowe(24, 73, ",24,60,69,", ",28,33,36,39,43,46,52,56,62,71,72,73,", "") 'od 01.2014

                Fill_Pouczenie2()       '06.01.2015
            Case Else
                Fill_Platnik(pit40, False)
                Fill_Podatnik(False)
                CorrectFieldKoszty(34)

                Fill_PozycjeSzczegolowe(34, 82, ",34,", ",38,43,46,49,53,57,61,65,71,80,81,82,", "")
                Fill_Oswiadczenie()
        End Select
    End Sub
    ''' <summary>
    ''' This follows the same pattern as FillPIT40. For version 22, Fill_Podatnik2 reads P12 and P14
    ''' for the foreign-identifier section before UsunPola(11, 27) deletes them. Versions 20 and
    ''' older use Fill_Podatnik, which puts poz P_10A on version 20 and P_20A on older ones.
    ''' </summary>
    Private Sub FillPIT11(ByVal Version As String, ByVal ROk As Integer)
        Fill_Naglowek(pit11, Version, ROk)
        Select Case Version

            Case "22"
                Fill_Platnik(pit11, True)
                Fill_Podatnik2(pit11)
                UsunPola(11, 27)
                CorrectFieldKoszty(28)
                CorrectZerowaSuma(29, 35)
                Fill_PozycjeSzczegolowe(10, 76, ",28,76,", ",10,33,38,42,45,48,52,56,59,65,69,", "")    'od 01.2015
                Fill_Pouczenie2()       '06.01.2015
            Case "21"
                Fill_Platnik(pit11, True)
                Fill_Podatnik2(pit11)
                CorrectFieldKoszty(24)
                CorrectZerowaSuma(25, 31)
                Fill_PozycjeSzczegolowe(24, 72, ",24,72,", ",29,34,38,41,44,48,52,55,61,64,65,", "")    'od 01.2014
                Fill_Pouczenie2()       '06.01.2015
            Case "20"
                Fill_Platnik(pit11, True)
                Fill_Podatnik(True)
                CorrectFieldKoszty(24)
                Fill_PozycjeSzczegolowe(24, 72, ",24,72,", ",29,34,38,41,44,48,52,55,61,64,65,", "")
                Fill_Pouczenie2()       '06.01.2015
            Case Else
                Fill_Platnik(pit11, False)
                Fill_Podatnik(False)
                CorrectFieldKoszty(34)
                Fill_PozycjeSzczegolowe(34, 81, ",34,81,", ",39,44,48,51,54,58,62,66,70,74,", "")
                Fill_Oswiadczenie()
                Fill_Pouczenie()
        End Select
    End Sub

    ''' <summary>
    ''' Both the payer and the taxpayer omit the address-less flag handling of other types: the
    ''' payer is always written with role Składający and without an address.
    ''' </summary>
    Private Sub FillPIT8C(ByVal Version As String, ByVal ROk As Integer)
        Fill_Naglowek(pit8c, Version, ROk)
        Fill_Platnik(pit8c, True, True)
        Fill_Podatnik2(pit8c)
        ' Each call checks one amount field and, if it is zero, removes it together with the field
        ' just before it. The pairs are P28/P29, P26/P27 and P24/P25. P24, P26 and P28 are on the
        ' raw-text list below.
        CorrectPustePit8c(29)
        CorrectPustePit8c(27)
        CorrectPustePit8c(25)

        Fill_PozycjeSzczegolowe(24, 49, ",24,26,28,", ",34,", "")   '28.01.2015

    End Sub

    ''' <summary>
    ''' Here the payer includes an address and the taxpayer is written with the foreign-person
    ''' layout. Only positions 70 to 75 are written: 74 as raw text, 75 as a date and the rest as
    ''' decimals.
    ''' </summary>
    Private Sub FillIFT1R(ByVal Version As String, ByVal ROk As Integer)
        Fill_Naglowek(ift1r, Version, ROk)
        Fill_Platnik(ift1r, False, True)
        Fill_Podatnik2(ift1r)
        Fill_PozycjeSzczegolowe(70, 75, ",74,", "", ",75,")

    End Sub
    Private Sub Fill_Pouczenie2()
        Writer.WriteElementString("Pouczenie", _
                                  "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym.")
    End Sub


    ''' <summary>
    ''' Only a value whose Val is above zero keeps the block. Zero, blank, non-numeric and negative
    ''' values all count as empty. When every field in the range is empty, the keys from NumerPolaOD
    ''' - 1 through NumerPolaDo are removed. For example, (25, 30) removes P24 to P30.
    ''' </summary>
    Private Sub CorrectZerowaSuma(ByVal NumerPolaOD As Integer, ByVal NumerPolaDo As Integer)
        Dim i As Integer
        Dim NazwaPola As String
        For i = NumerPolaOD To NumerPolaDo
            NazwaPola = "P" & i
            ' Any positive value ends the check early and leaves every key in place.
            If Val(_params(NazwaPola)) > 0 Then GoTo Wyjscie
        Next
        For i = NumerPolaOD - 1 To NumerPolaDo
            NazwaPola = "P" & i
            _params.Remove(NazwaPola)
        Next
Wyjscie:
    End Sub
    ''' <summary>
    ''' Removing a key that is not in the Hashtable does nothing, so absent fields in the range are
    ''' fine.
    ''' </summary>
    Private Sub UsunPola(ByVal NumerPolaOD As Integer, ByVal NumerPolaDo As Integer)
        Dim i As Integer
        Dim NazwaPola As String
        For i = NumerPolaOD To NumerPolaDo
            NazwaPola = "P" & i
            _params.Remove(NazwaPola)
        Next
    End Sub

    Private Sub CorrectFieldKoszty(ByVal NumerPola As Integer)
        Dim NazwaPola As String = "P" & NumerPola
        ' The blank test runs first, so the key must exist or ToString fails on Nothing. A value of
        ' 5 or blank becomes "1".
        If _params(NazwaPola).ToString.Trim = "" OrElse _params(NazwaPola) = 5 Then
            _params.Remove(NazwaPola)
            _params.Add(NazwaPola, "1")
        End If
    End Sub

    ''' <summary>
    ''' Val makes a blank or non-numeric value count as zero, and so it triggers removal.
    ''' </summary>
    Private Sub CorrectPustePit8c(ByVal NumerPola As Integer)
        Dim NazwaPola As String = "P" & NumerPola
        If Val(_params(NazwaPola)) = 0 Then
            _params.Remove(NazwaPola)
            _params.Remove("P" & NumerPola - 1)
        End If
    End Sub

    ''' <summary>
    ''' This writes the Naglowek block: the form code with its attributes, the variant, CelZlozenia,
    ''' then either the period (ift1r) or the year, and finally KodUrzedu.
    ''' </summary>
    Private Sub Fill_Naglowek(ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer)
        Writer.WriteStartElement("Naglowek")
        Writer.WriteStartElement("KodFormularza")

        Dim KodPodatku As String = "PIT-"
        ' All attributes of KodFormularza must be written before WriteString(KodPodatku) adds its
        ' text content. For example, pit4r version "5" gives kodSystemowy "PIT-4R (5)" and the
        ' text "PIT-4R". For pit8ar the text is "PIT-8AR" but kodSystemowy starts with "PT-8AR".
        Select Case DocType
            Case pit4r
                Writer.WriteAttributeString("kodPodatku", "PIT")
                KodPodatku &= "4R"
                Writer.WriteAttributeString("kodSystemowy", KodPodatku & " (" & Version & ")")
            Case pit40
                Writer.WriteAttributeString("kodPodatku", "PIT")
                KodPodatku &= "40"
                Writer.WriteAttributeString("kodSystemowy", KodPodatku & " (" & Version & ")")
            Case pit11
                Writer.WriteAttributeString("kodPodatku", "PIT")
                KodPodatku &= "11"
                Writer.WriteAttributeString("kodSystemowy", KodPodatku & " (" & Version & ")")
            Case pit8c
                Writer.WriteAttributeString("kodPodatku", "PIT")
                KodPodatku &= "8C"
                Writer.WriteAttributeString("kodSystemowy", KodPodatku & " (" & Version & ")")
            Case pit8ar
                Writer.WriteAttributeString("kodPodatku", "PPR")
                KodPodatku &= "8AR"
                Writer.WriteAttributeString("kodSystemowy", "PT-8AR" & " (" & Version & ")")
            Case ift1r
                Writer.WriteAttributeString("kodPodatku", "PIT")
                KodPodatku = "IFT-1/IFT-1R"
                Writer.WriteAttributeString("kodSystemowy", "IFT-1R" & " (" & Version & ")")
        End Select
        Select Case DocType
            Case pit4r, pit8ar
                Writer.WriteAttributeString("rodzajZobowiazania", "P")
            Case pit40, pit11, pit8c, ift1r
                Writer.WriteAttributeString("rodzajZobowiazania", "Z")
        End Select
        ' The comparison uses the integer _Version set in CreateXML, not the Version string. For
        ' example, pit40 "21" gets "1-1E", while pit40 "20" and every other type get "1-0E".
        If (_DocType = pit11 And _Version >= 22) Or (_DocType = pit40 And _Version >= 21) Then
            Writer.WriteAttributeString("wersjaSchemy", "1-1E")
        Else
            Writer.WriteAttributeString("wersjaSchemy", "1-0E")
        End If
        Writer.WriteString(KodPodatku)
        Writer.WriteEndElement()
        Writer.WriteElementString("WariantFormularza", Version)

        Writer.WriteStartElement("CelZlozenia")
        Select Case DocType
            Case ift1r
                Writer.WriteAttributeString("poz", "P_7")
            Case Else
                Writer.WriteAttributeString("poz", "P_6")
        End Select

        Writer.WriteString(_params("celzlozenia"))
        Writer.WriteEndElement()

        ' ift1r has no Rok element. Instead it has a date range, read from P4 and P5 and formatted
        ' by fDate as yyyy-MM-dd.
        If DocType = ift1r Then
            Writer.WriteStartElement("OkresOd")
            Writer.WriteAttributeString("poz", "P_4")
            Writer.WriteString(fDate(_params("P4")))
            Writer.WriteEndElement()

            Writer.WriteStartElement("OkresDo")
            Writer.WriteAttributeString("poz", "P_5")
            Writer.WriteString(fDate(_params("P5")))
            Writer.WriteEndElement()
        Else
            Writer.WriteElementString("Rok", ROk)

        End If
        ' uskod must be present, because ToString is called on it before trimming.
        Dim KodUrzedu As String = _params("uskod").ToString.Trim
        Writer.WriteElementString("KodUrzedu", KodUrzedu)
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Version2 True leaves out the payer address block. Skladajacy selects the role text, except
    ''' for ift1r, which always gets its own role. When osobafizyczna equals 1, the payer is written
    ''' as a person from unprefixed keys; otherwise it is written as an organisation from nip,
    ''' pelnanazwa and regon.
    ''' </summary>
    Private Sub Fill_Platnik(ByVal DocType As String, _
                             Optional ByVal Version2 As Boolean = False, _
                             Optional ByVal Skladajacy As Boolean = False)
        Writer.WriteStartElement("Podmiot1")

        Select Case DocType
            Case ift1r
                Writer.WriteAttributeString("rola", "Płatnik/Podmiot Wypłacający")
            Case Else
                If Skladajacy Then
                    Writer.WriteAttributeString("rola", "Składający")
                Else
                    Writer.WriteAttributeString("rola", "Płatnik")
                End If
        End Select

        If _params("osobafizyczna") = 1 Then
            Fill_OsobaFizyczna("", True)
        Else
            Fill_OsobaNieFizyczna()
        End If

        If Version2 = False Then Fill_adresZamieszkaniaSiedziby(DocType)

        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' An explicit POZ overrides the Version2 choice between P_10A and P_20A. The person and
    ''' address are read from keys prefixed with "podatnik.".
    ''' </summary>
    Private Sub Fill_Podatnik(Optional ByVal Version2 As Boolean = False,
                              Optional ByVal POZ As String = "")
        Writer.WriteStartElement("Podmiot2")
        If POZ <> "" Then
            Writer.WriteAttributeString("poz", POZ)
        Else
            If Version2 Then
                Writer.WriteAttributeString("poz", "P_10A")
            Else
                Writer.WriteAttributeString("poz", "P_20A")
            End If
        End If
        Writer.WriteAttributeString("rola", "Podatnik")
        Fill_OsobaFizyczna("podatnik.")
        Fill_adresZamieszkania("podatnik.")
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' ift1r uses the foreign-person and foreign-address writers. Every other type uses the
    ''' standard ones with the "podatnik." prefix. No poz attribute is written.
    ''' </summary>
    Private Sub Fill_Podatnik2(ByVal DocType As String)
        Writer.WriteStartElement("Podmiot2")
        Select Case DocType
            Case ift1r
                Writer.WriteAttributeString("rola", "Odbiorca Należności")
                Fill_OsobaFizycznaZagr("podatnik.")
                Fill_adresZamieszkaniaZagr("podatnik.")
            Case Else
                Writer.WriteAttributeString("rola", "Podatnik")
                Fill_OsobaFizyczna("podatnik.")
                Fill_adresZamieszkania(("podatnik."))
        End Select

        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Firma True writes the payer's NIP, names and birth date. Otherwise the identifier depends on
    ''' the unprefixed key pracownik.identifikatorpit. If it is 0, a PESEL is written, or the NIP
    ''' 9999999999 when the PESEL is blank. Any other value writes the person's NIP.
    ''' </summary>
    Private Sub Fill_OsobaFizyczna(Optional ByVal Prefiks As String = "",
                                   Optional ByVal Firma As Boolean = False)
        If Firma Then
            Writer.WriteStartElement("OsobaFizyczna", ns1)
        ElseIf (_DocType = pit11 And _Version >= 22) Or (_DocType = pit40 And _Version >= 21) Then
            Writer.WriteStartElement("OsobaFizyczna")
        Else
            Writer.WriteStartElement("OsobaFizyczna", ns1)
        End If

        If Firma Then
            Writer.WriteElementString("NIP", ns1, fNIP(_params(Prefiks & "nip")))
            Writer.WriteElementString("ImiePierwsze", ns1, CType(_params(Prefiks & "imiepierwsze"), String))
            Writer.WriteElementString("Nazwisko", ns1, CType(_params(Prefiks & "nazwisko"), String))
            Writer.WriteElementString("DataUrodzenia", ns1, fDate(_params(Prefiks & "dataurodzenia")))
        Else

            If _params("pracownik.identyfikatorpit") = 0 Then                                       'pit-11 dla firm
                If _params(Prefiks & "pesel").ToString.Trim = "" Then         'pit-11 testowy NIP-em
                    Writer.WriteElementString("NIP", ns1, "9999999999")
                Else
                    Writer.WriteElementString("PESEL", ns1, CType(_params(Prefiks & "pesel"), String))
                End If
                Writer.WriteElementString("ImiePierwsze", ns1, CType(_params(Prefiks & "imiepierwsze"), String))
                Writer.WriteElementString("Nazwisko", ns1, CType(_params(Prefiks & "nazwisko"), String))
                Writer.WriteElementString("DataUrodzenia", ns1, fDate(_params(Prefiks & "dataurodzenia")))

            Else
                Writer.WriteElementString("NIP", ns1, fNIP(_params(Prefiks & "nip")))  'NIP nie identifikator PIT
                Writer.WriteElementString("ImiePierwsze", ns1, CType(_params(Prefiks & "imiepierwsze"), String))
                Writer.WriteElementString("Nazwisko", ns1, CType(_params(Prefiks & "nazwisko"), String))
                Writer.WriteElementString("DataUrodzenia", ns1, fDate(_params(Prefiks & "dataurodzenia")))
            End If
        End If
        ' This check does not depend on Firma, so the foreign-identifier section is added to the
        ' payer's OsobaFizyczna as well as the taxpayer's.
        If _DocType = pit11 And _Version >= 22 Then
            WriteSekcjaZagraniczny(12)
        ElseIf _DocType = pit40 And _Version >= 21 Then
            WriteSekcjaZagraniczny(11)
        End If

        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' For Start 12 this writes NrId with poz P_12 from P12, RodzajNrId with poz P_13 from
    ''' identyfikator.zagraniczny, and KodKrajuWydania with poz P_14A from P14. In VB, &amp; binds
    ''' more loosely than +, so the sums are computed first.
    ''' </summary>
    Private Sub WriteSekcjaZagraniczny(ByVal Start As Integer)
        Write3ElemPoz("NrId", "P_" & Start, _params("P" & Start))
        Write3ElemPoz("RodzajNrId", "P_" & Start + 1, _params("identyfikator.zagraniczny"))
        Write3ElemPoz("KodKrajuWydania", "P_" & Start + 2 & "A", _params("P" & Start + 2))
    End Sub

    Private Sub Write2ElemPoz(ByVal Nazwa As String, ByVal Wartosc As String)
        If Wartosc <> "" Then
            Writer.WriteElementString(Nazwa, Wartosc)
        End If
    End Sub

    ''' <summary>
    ''' A missing key arrives as Nothing, which VB string comparison treats as equal to "", so empty
    ''' and absent values both produce no element.
    ''' </summary>
    Private Sub Write3ElemPoz(ByVal Nazwa As String, ByVal Pole As String, ByVal Wartosc As String)
        If Wartosc <> "" Then
            Writer.WriteStartElement(Nazwa)
            Writer.WriteAttributeString("poz", Pole)
            Writer.WriteString(Wartosc)
            Writer.WriteEndElement()
        End If
    End Sub

    Private Sub CorrectZagranicznyNIP(ByVal NumerPola As Integer)
        Dim NazwaPola As String = "P" & NumerPola
        _params.Remove(NazwaPola)
    End Sub

    ''' <summary>
    ''' OsobaFizZagr itself is in the root's default namespace, while its children are in ns1. All
    ''' six values are written even when empty.
    ''' </summary>
    Private Sub Fill_OsobaFizycznaZagr(Optional ByVal Prefiks As String = "")
        Writer.WriteStartElement("OsobaFizZagr")
        Writer.WriteElementString("ImiePierwsze", ns1, CType(_params(Prefiks & "imiepierwsze"), String))
        Writer.WriteElementString("Nazwisko", ns1, CType(_params(Prefiks & "nazwisko"), String))
        Writer.WriteElementString("DataUrodzenia", ns1, fDate(_params(Prefiks & "dataurodzenia")))
        Writer.WriteElementString("MiejsceUrodzenia", ns1, CType(_params(Prefiks & "miejsceurodzenia"), String))
        Writer.WriteElementString("ImieOjca", ns1, CType(_params(Prefiks & "imieojca"), String))
        Writer.WriteElementString("ImieMatki", ns1, CType(_params(Prefiks & "imiematki"), String))
        Writer.WriteEndElement()
    End Sub

    Private Sub Fill_OsobaNieFizyczna()
        Writer.WriteStartElement("OsobaNiefizyczna", ns1)
        Writer.WriteElementString("NIP", ns1, fNIP(_params("nip")))
        Writer.WriteElementString("PelnaNazwa", ns1, CType(_params("pelnanazwa"), String))
        Writer.WriteElementString("REGON", ns1, CType(_params("regon"), String))
        Writer.WriteEndElement()
    End Sub
    ''' <summary>
    ''' In VB, And binds tighter than Or, so this condition reads the same as the parenthesised form
    ''' used elsewhere. The newer layouts write AdresZamieszkania directly, without rodzajAdresu and
    ''' without an inner AdresPol/AdresZagr. The older layout wraps its fields in AdresPol when
    ''' KrajKOD trims and upper-cases to PL, and in AdresZagr otherwise.
    ''' </summary>
    Private Sub Fill_adresZamieszkania(Optional ByVal Prefiks As String = "")
        If _DocType = pit11 And _Version >= 22 Or _DocType = pit40 And _Version >= 21 Then
            Writer.WriteStartElement("AdresZamieszkania")

        Else
            Writer.WriteStartElement("AdresZamieszkania", ns1)
            Writer.WriteAttributeString("rodzajAdresu", "RAD")
            ' KrajKOD is read without the prefix and must be present here.
            If _params("KrajKOD").ToString.Trim.ToUpper = "PL" Then
                Writer.WriteStartElement("AdresPol", ns1)
            Else
                Writer.WriteStartElement("AdresZagr", ns1)
            End If
        End If
        If _DocType = pit11 And _Version >= 22 Then

            ' The newer layouts skip empty fields and attach poz numbers, except Poczta, which is
            ' always written. The pit11 numbers run one higher than the pit40 ones, so Ulica is
            ' P_22 for pit11 and P_21 for pit40.
            Write3ElemPoz("KodKraju", "P_18A", _params("KrajKOD"))
            Write2ElemPoz("Wojewodztwo", CStr(_params(Prefiks & "wojewodztwo")))
            Write2ElemPoz("Powiat", CStr(_params(Prefiks & "powiat")))
            Write2ElemPoz("Gmina", CStr(_params(Prefiks & "gmina")))
            Write3ElemPoz("Ulica", "P_22", CStr(_params(Prefiks & "ulica")))
            Write3ElemPoz("NrDomu", "P_23", CStr(_params(Prefiks & "nrdomu")))
            Write3ElemPoz("NrLokalu", "P_24", CStr(_params(Prefiks & "nrlokalu")))
            Write3ElemPoz("Miejscowosc", "P_25", CStr(_params(Prefiks & "miejscowosc")))
            Write3ElemPoz("KodPocztowy", "P_26", CStr(_params(Prefiks & "kodpocztowy")))
            Writer.WriteElementString("Poczta", CStr(_params(Prefiks & "poczta")))

        ElseIf _DocType = pit40 And _Version >= 21 Then

            Write3ElemPoz("KodKraju", "P_17A", _params("KrajKOD"))
            Write2ElemPoz("Wojewodztwo", CStr(_params(Prefiks & "wojewodztwo")))
            Write2ElemPoz("Powiat", CStr(_params(Prefiks & "powiat")))
            Write2ElemPoz("Gmina", CStr(_params(Prefiks & "gmina")))
            Write3ElemPoz("Ulica", "P_21", CStr(_params(Prefiks & "ulica")))
            Write3ElemPoz("NrDomu", "P_22", CStr(_params(Prefiks & "nrdomu")))
            Write3ElemPoz("NrLokalu", "P_23", CStr(_params(Prefiks & "nrlokalu")))
            Write3ElemPoz("Miejscowosc", "P_24", CStr(_params(Prefiks & "miejscowosc")))
            Write3ElemPoz("KodPocztowy", "P_25", CStr(_params(Prefiks & "kodpocztowy")))
            Writer.WriteElementString("Poczta", CStr(_params(Prefiks & "poczta")))
        Else
            Writer.WriteElementString("KodKraju", ns1, _params("KrajKOD"))
            Writer.WriteElementString("Wojewodztwo", ns1, CStr(_params(Prefiks & "wojewodztwo")))
            Writer.WriteElementString("Powiat", ns1, CStr(_params(Prefiks & "powiat")))
            Writer.WriteElementString("Gmina", ns1, CStr(_params(Prefiks & "gmina")))
            Writer.WriteElementString("Ulica", ns1, CStr(_params(Prefiks & "ulica")))
            Writer.WriteElementString("NrDomu", ns1, CStr(_params(Prefiks & "nrdomu")))
            Writer.WriteElementString("NrLokalu", ns1, CStr(_params(Prefiks & "nrlokalu")))
            Writer.WriteElementString("Miejscowosc", ns1, CStr(_params(Prefiks & "miejscowosc")))
            Writer.WriteElementString("KodPocztowy", ns1, CStr(_params(Prefiks & "kodpocztowy")))

            Writer.WriteElementString("Poczta", ns1, CStr(_params(Prefiks & "poczta")))
        End If
        ' Only the older layout opened the inner AdresPol/AdresZagr element, so only it needs this
        ' extra close. The following line closes AdresZamieszkania in both cases.
        If _DocType = pit11 And _Version >= 22 Or _DocType = pit40 And _Version >= 21 Then

        Else
            Writer.WriteEndElement()
        End If
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Unlike the older domestic address, there is no inner AdresPol/AdresZagr element, and the
    ''' country code is read from the unprefixed KrajKOD.
    ''' </summary>
    Private Sub Fill_adresZamieszkaniaZagr(Optional ByVal Prefiks As String = "")

        Writer.WriteStartElement("AdresZamieszkania")
        Writer.WriteAttributeString("rodzajAdresu", "RAD")
        Writer.WriteElementString("KodKraju", ns1, _params("KrajKOD"))
        Writer.WriteElementString("KodPocztowy", ns1, _params(Prefiks & "kodpocztowy"))
        Writer.WriteElementString("Miejscowosc", ns1, _params(Prefiks & "miejscowosc"))
        Writer.WriteElementString("Ulica", ns1, _params(Prefiks & "ulica"))
        Writer.WriteElementString("NrDomu", ns1, _params(Prefiks & "nrdomu"))
        Writer.WriteElementString("NrLokalu", ns1, _params(Prefiks & "nrlokalu"))
        Writer.WriteEndElement()
    End Sub


    ''' <summary>
    ''' ift1r always writes a Polish address with country PL. Other types use KrajKOD when the key
    ''' exists, and otherwise default to AdresPol with PL. Fill_Platnik passes no prefix, so the
    ''' payer's address comes from unprefixed keys.
    ''' </summary>
    Private Sub Fill_adresZamieszkaniaSiedziby(ByVal DocType As String, Optional ByVal Prefiks As String = "")
        Writer.WriteStartElement("AdresZamieszkaniaSiedziby")
        Writer.WriteAttributeString("rodzajAdresu", "RAD")
        Select Case DocType
            Case ift1r
                Writer.WriteStartElement("AdresPol", ns1)
                Writer.WriteElementString("KodKraju", ns1, "PL")
            Case Else
                If _params.ContainsKey("KrajKOD") Then
                    If _params("KrajKOD").ToString.Trim.ToUpper = "PL" Then
                        Writer.WriteStartElement("AdresPol", ns1)
                    Else
                        Writer.WriteStartElement("AdresZagr", ns1)
                    End If

                    Writer.WriteElementString("KodKraju", ns1, _params("KrajKOD"))
                Else
                    Writer.WriteStartElement("AdresPol", ns1)
                    Writer.WriteElementString("KodKraju", ns1, "PL")
                End If
        End Select

        Writer.WriteElementString("Wojewodztwo", ns1, CStr(_params(Prefiks & "wojewodztwo")))
        Writer.WriteElementString("Powiat", ns1, CStr(_params(Prefiks & "powiat")))
        Writer.WriteElementString("Gmina", ns1, CStr(_params(Prefiks & "gmina")))
        Writer.WriteElementString("Ulica", ns1, CStr(_params(Prefiks & "ulica")))
        Writer.WriteElementString("NrDomu", ns1, CStr(_params(Prefiks & "nrdomu")))
        Writer.WriteElementString("NrLokalu", ns1, CStr(_params(Prefiks & "nrlokalu")))
        Writer.WriteElementString("Miejscowosc", ns1, CStr(_params(Prefiks & "miejscowosc")))
        Writer.WriteElementString("KodPocztowy", ns1, CStr(_params(Prefiks & "kodpocztowy")))

        Writer.WriteElementString("Poczta", ns1, CStr(_params(Prefiks & "poczta")))
        ' The first call closes AdresPol/AdresZagr and the second closes
        ' AdresZamieszkaniaSiedziby.
        Writer.WriteEndElement()
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Only P-keys present in _params are written, in ascending order, as P_n elements. The format
    ''' is chosen by checking whether ",n," appears in each list in turn: raw text, then whole
    ''' number, then date. Anything not listed goes through fDEC. For example, in pit40 version 21,
    ''' P9 is on the whole-number list and P28 is on the raw-text list.
    ''' </summary>
    Private Sub Fill_PozycjeSzczegolowe(ByVal FromNumber As Integer, _
                                        ByVal ToNumber As Integer, _
                                        Optional ByVal FormatingException As String = "", _
                                        Optional ByVal FormatingAsInt As String = "", _
                                        Optional ByVal FormatingAsDATE As String = "")
        Writer.WriteStartElement("PozycjeSzczegolowe")
        Dim i As Integer

        For i = FromNumber To ToNumber
            If _params.ContainsKey("P" & i) Then
                If FormatingException.IndexOf("," & i.ToString & ",") <> -1 Then
                    Writer.WriteElementString("P_" & i, _params("P" & i))
                ElseIf FormatingAsInt.IndexOf("," & i.ToString & ",") <> -1 Then
                    Writer.WriteElementString("P_" & i, fInt(_params("P" & i)))
                ElseIf FormatingAsDATE.IndexOf("," & i.ToString & ",") <> -1 Then
                    Writer.WriteElementString("P_" & i, _
                                              fDate(_params("P" & i)))
                Else
                    Writer.WriteElementString("P_" & i, fDEC(_params("P" & i)))
                End If
            End If
        Next
        Writer.WriteEndElement()
    End Sub
    Private Sub Fill_Oswiadczenie()
        Writer.WriteElementString("Oswiadczenie", _
                                  "Oświadczam, że są mi znane przepisy Kodeksu karnego skarbowego o " & _
                                       "odpowiedzialności za uchybienie obowiązkom płatnika.")
    End Sub
    Private Sub Fill_Pouczenie()
        Writer.WriteElementString("Pouczenie", _
                                      "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od " & _
                                      "167 do 178 lub wpłacenia ich w niepełnej wysokości, " & _
                                      "niniejsza deklaracja stanowi podstawę do wystawienia " & _
                                      "tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966 r. " & _
                                      "o postępowaniu egzekucyjnym w administracji (Dz.U. z 2005 r. Nr 229, poz.1954, z późn. zm.).")
    End Sub
    ''' <summary>
    ''' The value is converted to Date on entry, so the stored parameter must be convertible.
    ''' </summary>
    Private Function fDate(ByVal data As Date) As String
        fDate = Format(data, "yyyy-MM-dd")
    End Function
    ''' <summary>
    ''' Dashes and surrounding spaces are removed; for example, "123-456-78-90" becomes
    ''' "1234567890". A blank result becomes 9999999999, the same placeholder used for a missing
    ''' PESEL.
    ''' </summary>
    Private Function fNIP(ByVal nip As String) As String
        nip = nip.Replace("-", "").Trim
        If nip = "" Then nip = "9999999999"
        fNIP = nip
    End Function

    ''' <summary>
    ''' Numeric input is written with two decimals and no group separators. A comma decimal
    ''' separator from the current culture is turned into a dot: "1234,5" becomes "1234.50".
    ''' Non-numeric text is returned unchanged.
    ''' </summary>
    Private Function fDEC(ByVal liczba As String) As String
        If IsNumeric(liczba) Then
            fDEC = Format(CDec(liczba), "########0.00").Replace(",", ".")
        Else
            fDEC = liczba
        End If

    End Function

    ''' <summary>
    ''' Numeric input is rounded to a whole number, so "12,7" becomes "13" when the current culture
    ''' uses a comma as its decimal separator. Non-numeric text passes through as is.
    ''' </summary>
    Private Function fInt(ByVal liczba As String) As String
        If IsNumeric(liczba) Then
            fInt = Format(CDec(liczba), "########0").Replace(",", ".")
        Else
            fInt = liczba
        End If
    End Function
End Class
