' Prints a certificate that an employee (Typ 1) or an employee's family member (Typ 2) is covered
' by health insurance. Typ decides the required parameters, the heading lines and which frames
' PrintDetail draws. For Typ 2, the family member row is read through LogicKadry using the
' rodzina.id parameter. PrintDetail then adds the insurance frame and ends with a
' stamp-and-signature line. The insurance start date comes from the employee record for Typ 1 and
' from the family row for Typ 2.
Imports Lanlerix.Common.ADONET

Public Class prKadryZaswiadczenieUbezpZdrowotne
    Inherits prHFBase

    Protected LogicKadry As New Logic.Kadry

    Public Sub New()
        DocumentName = "Zaświadczenie o objęciu ubezp. zdrowotnym"
        Section(Print.enSections.Title) = 140
    End Sub

    Private _Typ As Integer
    ''' <summary>
    ''' Any value other than 1 or 2 falls through every Select Case here. It prints only the bare
    ''' heading, the first insurance line and the signature, while still requiring both parameters.
    ''' </summary>
    Public Property Typ() As Integer
        Get
            Return _Typ
        End Get
        Set(ByVal Value As Integer)
            _Typ = Value
        End Set
    End Property


    ''' <summary>
    ''' Typ 1 needs only the employee id. Every other Typ also asks for rodzina.id, because Typ 2
    ''' loads the family member row from it.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()

        If Typ = 1 Then
            Return {"pracid"}
        Else
            Return {"pracid", "rodzina.id"}
        End If
    End Function


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        Dim yy As Integer = 0
        FirmaPieczec(g, yy)
        yy += 5


        g.DrawLine(Pens.DarkBlue, 0, yy, PageWidth, yy)
        yy += 5

        Dim s As String() = New String() {"ZAŚWIADCZENIE"}
        Select Case Typ
            Case 1
                s = New String() {"ZAŚWIADCZENIE", "o objęciu ubezpieczeniem zdrowotnym pracownika"}
            Case 2
                s = New String() {"ZAŚWIADCZENIE", "o objęciu ubezpieczeniem zdrowotnym członka rodziny pracownika"}
        End Select

        Title(g, s, yy)

        ' The closing rule sits at a fixed height, 10 units above the end of the Title section
        ' (140 - 10 = 130), so it does not move with the number of heading lines.
        g.DrawLine(Pens.DarkBlue, 0, Section(Print.enSections.Title) - 10, PageWidth, Section(Print.enSections.Title) - 10)
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim pracid As Long = Parameters("pracid", "")

        ' Column edges for the insurance frame. Only ColsWidth(0) and ColsWidth(4) = 680 are used,
        ' so each insurance line spans the whole table.
        Dim ColsWidth As Integer() = New Integer() {0, 150, 300, 450, 680}
        Dim yy As Integer = 0
        yy += 10

        Select Case Typ
            Case 1
                KadryPracownikDO(g, pracid, yy, 1, "ZAŚWIADCZA SIĘ, ŻE", True)
            Case 2
                KadryPracownikDO(g, pracid, yy, 1, "ZAŚWIADCZA SIĘ, ŻE CZŁONEK RODZINY PRACOWNIKA", True)
        End Select

        yy += 5
        ' rodzina stays Nothing for Typ 1. It is read again only in the Typ 2 branch of the
        ' insurance start date below.
        Dim rodzina As DataRow = Nothing
        Dim ColsWidth2 As Integer()
        Select Case Typ
            Case 2
                ' The family frame uses its own edges, with a narrower label column (0 to 120) and
                ' values running up to 330.
                ColsWidth2 = New Integer() {0, 120, 330, 450, 680}
                rodzina = LogicKadry.RodzinaCzlonek(Parameters("rodzina.id", ""))
                ' The group number counts the frames before it: the employee block was drawn as 1,
                ' so the family block is 2.
                RamkiGrupujace(g, 2, "DANE CZŁONKA RODZINY", yy, Print.enRamkiIloscWierszy.Wiersze6, ColsWidth2(4))

                RamkaPodwojna(g, "Imiona", rodzina("imie1"), ColsWidth2(0), ColsWidth2(1), ColsWidth2(2), yy, Windows.Forms.HorizontalAlignment.Left)
                RamkaPodwojna(g, "Nazwisko", rodzina("Nazwisko"), ColsWidth2(2), ColsWidth2(3), ColsWidth2(4), yy, Windows.Forms.HorizontalAlignment.Left)
                RamkaAddWysokosc(yy)

                RamkaPodwojna(g, "Data urodzenia", CorrectNull(rodzina("dataurodz"), ""), ColsWidth2(0), ColsWidth2(1), ColsWidth2(4), yy, Windows.Forms.HorizontalAlignment.Left)
                RamkaAddWysokosc(yy)

                RamkaPodwojna(g, "PESEL", CorrectNull(rodzina("pesel"), ""), ColsWidth2(0), ColsWidth2(1), ColsWidth2(2), yy, Windows.Forms.HorizontalAlignment.Left)
                RamkaPodwojna(g, "NIP", CorrectNull(rodzina("nip"), ""), ColsWidth2(2), ColsWidth2(3), ColsWidth2(4), yy, Windows.Forms.HorizontalAlignment.Left)
                RamkaAddWysokosc(yy)

                ' Kind and number are joined with ": ", so a member with neither value prints just
                ' the separator.
                RamkaPodwojna(g, "Dokument", _
                              CorrectNull(rodzina("DokumentRodzaj"), "") & ": " & _
                              CorrectNull(rodzina("DokNumer"), ""), _
                              ColsWidth2(0), ColsWidth2(1), ColsWidth2(4), yy, Windows.Forms.HorizontalAlignment.Left)
                RamkaAddWysokosc(yy)

                ' This longer label spans to ColsWidth2(2) = 330 before the value cell starts.
                RamkaPodwojna(g, "Stopień pokrewieństwa:", _
                              CorrectNull(rodzina("PokrewienstwoStr"), ""), _
                              ColsWidth2(0), ColsWidth2(2), ColsWidth2(4), yy, Windows.Forms.HorizontalAlignment.Left)
                RamkaAddWysokosc(yy)
        End Select

        yy += 5
        Select Case Typ
            Case 1
                ' The group number is 2 after the employee block alone, or 3 when the family block
                ' was drawn in between.
                RamkiGrupujace(g, 2, "UBEZPIECZENIE", yy, Print.enRamkiIloscWierszy.Wiersze3, ColsWidth(4))
            Case 2
                RamkiGrupujace(g, 3, "UBEZPIECZENIE", yy, Print.enRamkiIloscWierszy.Wiersze3, ColsWidth(4))
        End Select

        Dim pr As New Logic.Kadry.cPracownik(pracid)
        ' Both types share this first line. The KasaCH_KOD code always comes from the employee
        ' record, even when certifying a family member.
        RamkaPojedyncza(g, _
            "Został zgłoszony do ubezpieczenia zdrowotnego w Narodowym Funduszu Zdrowia - " & pr.Field("KasaCH_KOD", ""), _
            ColsWidth(0), ColsWidth(4), yy, Print.enWypelnienie.Brak)

        RamkaAddWysokosc(yy)

        Select Case Typ
            Case 1
                RamkaPojedyncza(g, _
                    "i podlega temu ubezpieczeniu od dnia: " & pr.Field("UbezpZdrow_DATAOBOW", "") & _
                    " do nadal.", _
                    ColsWidth(0), ColsWidth(4), yy, Print.enWypelnienie.Brak)
            Case 2
                RamkaPojedyncza(g, _
                    "i podlega temu ubezpieczeniu od dnia: " & CorrectNull(rodzina("UPR_Datauzysk"), "") & _
                    " do nadal.", _
                    ColsWidth(0), ColsWidth(4), yy, Print.enWypelnienie.Brak)
        End Select

        RamkaAddWysokosc(yy)


        ' A gap of 80 leaves room for the stamp above the signature label.
        yy += 80
        Podpisy(g, "pieczątka i podpis", yy, 0, 50)

    End Sub


End Class
