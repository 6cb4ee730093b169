' Prints a one-page PIT-2 employee declaration. The five-line title sits between two rules. Below
' it, in order, come the worker block for the "pracid" parameter, the payer block, two fixed
' statement sections and a signature line. Y is the vertical position carried from one section to
' the next.
Imports Lanlerix.Kadry.Logic

Public Class prKadryPIT2
    Inherits prHFBase

    Protected LogicKadry As New Logic.Kadry


    Sub New()
        ' A title band of 150 leaves room for the five title lines. The lower rule lands at 150 -
        ' 10 = 140.
        Me(Print.enSections.Title) = 150
        DocumentName = "PIT 2"
        CalculatePagesMode = Print.enCalculatePagesMode.Fixed
        MaxPage = 1
    End Sub


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        Dim d As Date = Parameters("data", "")

        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, New String() {"OŚWIADCZENIE PRACOWNIKA (PIT 2)", "dla celów stosowania podwyższonych kosztów uzyskania przychodów", "ze stosunku służbowego lub umowy o pracę", "(art.32 ust.5 ustawy z 26 lipca 1991 r. o podatku dochodowym od osób fizycznych", "Dz.U. z 1993 r. nr 90, poz.416 z późn.zm.)"}, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(Print.enSections.Title) - 10, PageWidth, Me(Print.enSections.Title) - 10)
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        ' The worker id is read from the "pracid" parameter and used only by KadryPracownik to
        ' draw section 1.
        Dim PracID As Long = Parameters("pracid", "")

        ' Y is a local, so layout starts at 0 and the first section sits 20 below the top.
        Dim Y As Integer

        Y += 20
        KadryPracownik(g, PracID, Y, 1, "DANE OSOBY")


        Y += 5
        KadryFirma(g, Y, 2, "Niniejszym określam płatnika")


        Y += 5
        ' Only R(0) and R(4) are used, so every statement row spans the full width of 0–680.
        Dim R() As Integer = New Integer() {0, 200, 350, 550, 680}
        ' The row count is one more than the three statement rows drawn below, following the same
        ' pattern as the STWIERDZAM section (3 for 2 rows).
        RamkiGrupujace(g, 3, "OŚWIADCZAM", Y, Print.enRamkiIloscWierszy.Wiersze4, R(4))
        RamkaPojedyncza(g, "Proszę o odliczenie podwyższonych kosztów uzyskania przychodów, gdyż:", R(0), R(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)
        RamkaPojedyncza(g, "- zamieszkuję poza miejscowością, w której znajduje się zakład pracy;", R(0), R(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)
        RamkaPojedyncza(g, "- nie otrzymuję dodatku za rozłąkę;", R(0), R(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)


        Y += 5
        RamkiGrupujace(g, 4, "STWIERDZAM", Y, Print.enRamkiIloscWierszy.Wiersze3, R(4))
        RamkaPojedyncza(g, "Stwierdzam, że powyższe dane podałem(am) zgodnie ze stanem faktycznym.", R(0), R(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)
        RamkaPojedyncza(g, "Odpowiedzialność karna skarbowa za podanie danych niezgodnych z prawdą jest mi znana.", R(0), R(4), Y, Print.enWypelnienie.Brak)
        RamkaAddWysokosc(Y)


        ' Leaves an 80-unit gap for the stamp and signature before the label line.
        Y += 80
        Podpisy(g, "pieczątka i podpis pracownika", Y, 0, 50)


    End Sub


End Class
