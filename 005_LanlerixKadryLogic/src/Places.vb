' Builds a lookup table that pairs numeric ids with Polish display labels, covering day and hour
' counts, seniority, tax bases and amounts, social insurance bases and contributions, benefits and
' payment groups. One entry uses the literal id 0, and every other id is taken from an
' enSkladnikiTraktujJako member. All entries are first collected in a scratch table in a
' hand-grouped order and get the same type marker "TJ". The method then copies them, in
' alphabetical order of the label, into a second table with the same schema, and returns only that
' table. No state is shared between calls, so each call returns a fresh, independent table.
Partial Public Class Place
    Inherits BaseLogic


    ''' <summary>
    ''' Returns a new three-column table (id, name, typ) with one row per entry below, sorted by
    ''' name. To add an entry, repeat the NewRow, set id, set name, Rows.Add pattern anywhere before
    ''' the "TJ" loop. Its position among the additions does not affect the result, because the
    ''' final table is re-sorted by label. Changing the returned table cannot affect later calls,
    ''' since each call builds its rows from scratch.
    ''' </summary>
    Public Function TraktujJakoDT() As DataTable
        ' Scratch table that holds the entries in insertion order. The returned table gets the
        ' same TableName "traktujJako", so a caller cannot tell the two apart by name.
        Dim dt As New DataTable("traktujJako")
        ' Column order is load-bearing: the rest of the method writes cells by ordinal, with 0 as
        ' id, 1 as name and 2 as typ. Inserting or reordering a Columns.Add call would shift
        ' values into the wrong columns. For example, a label string landing in the Long id column
        ' would throw on conversion.
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("name", GetType(String))
        ' typ stays DBNull while rows are added and is filled for every row in a single pass after
        ' the last entry.
        dt.Columns.Add("typ", GetType(String))
        ' Counter for the typ-filling pass; it is declared here but first used only after all rows
        ' exist.
        Dim i As Integer

        ' This entry uses the literal id 0 instead of an enum member. Its label, not its place at
        ' the top here, decides where it lands in the sorted result.
        Dim row1 As DataRow = dt.NewRow
        row1(0) = 0
        row1(1) = "Składnik pomocniczy"
        dt.Rows.Add(row1)

        ' From here on, each id comes from an enSkladnikiTraktujJako member and is stored in the
        ' Long id column. The table has no primary key or unique constraint, so Rows.Add accepts
        ' any id, including one already present. Distinct ids depend on the enum members having
        ' distinct values.
        Dim row0 As DataRow = dt.NewRow
        row0(0) = enSkladnikiTraktujJako.DniKalendarzowe
        row0(1) = "Dni kalendarzowe"
        dt.Rows.Add(row0)

        Dim row2 As DataRow = dt.NewRow
        row2(0) = enSkladnikiTraktujJako.DniRobocze
        row2(1) = "Dni robocze"
        dt.Rows.Add(row2)

        Dim row3 As DataRow = dt.NewRow
        row3(0) = enSkladnikiTraktujJako.DniSwiateczne
        row3(1) = "Dni świateczne"
        dt.Rows.Add(row3)

        ' Row variable names such as row105 or rowpa145 carry no meaning and are not stored
        ' anywhere. Only the id and label written into each row reach the output.
        Dim row105 As DataRow = dt.NewRow
        row105(0) = enSkladnikiTraktujJako.DniPRZEPRACOWANE
        row105(1) = "Dni przepracowane"
        dt.Rows.Add(row105)

        ' The hour-count entries follow the day counts only in the scratch table. In the output,
        ' "Godziny kalendarzowe" sorts after every "Dni ..." label because G follows D.
        Dim row4 As DataRow = dt.NewRow
        row4(0) = enSkladnikiTraktujJako.GodzKalendarzowe
        row4(1) = "Godziny kalendarzowe"
        dt.Rows.Add(row4)

        Dim row5 As DataRow = dt.NewRow
        row5(0) = enSkladnikiTraktujJako.GodzRobocze
        row5(1) = "Godziny robocze"
        dt.Rows.Add(row5)

        Dim row6 As DataRow = dt.NewRow
        row6(0) = enSkladnikiTraktujJako.GodzSwiateczne
        row6(1) = "Godziny świąteczne"
        dt.Rows.Add(row6)

        Dim row20 As DataRow = dt.NewRow
        row20(0) = enSkladnikiTraktujJako.GodzPrzepracowane
        row20(1) = "Godziny przepracowane"
        dt.Rows.Add(row20)

        Dim row28 As DataRow = dt.NewRow
        row28(0) = enSkladnikiTraktujJako.Godz1
        row28(1) = "Godziny normatywne"
        dt.Rows.Add(row28)

        ' These overtime labels differ only in the percentage, and the sort compares strings, not
        ' numbers. The order is therefore "(0%)", "(100%)", "(200%)", "(50%)", because '0' < '1' <
        ' '2' < '5' at the first differing character.
        Dim row7 As DataRow = dt.NewRow
        row7(0) = enSkladnikiTraktujJako.Nadgodz1
        row7(1) = "Nadgodziny (0%)"
        dt.Rows.Add(row7)

        Dim row8 As DataRow = dt.NewRow
        row8(0) = enSkladnikiTraktujJako.Nadgodz2
        row8(1) = "Nadgodziny (50%)"
        dt.Rows.Add(row8)

        Dim row9 As DataRow = dt.NewRow
        row9(0) = enSkladnikiTraktujJako.Nadgodz3
        row9(1) = "Nadgodziny (100%)"
        dt.Rows.Add(row9)

        Dim row10 As DataRow = dt.NewRow
        row10(0) = enSkladnikiTraktujJako.Nadgodz4
        row10(1) = "Nadgodziny (200%)"
        dt.Rows.Add(row10)

        ' Only the label text is used for ordering. This entry therefore sorts among the other
        ' "Godziny ..." labels, not next to the overtime rows added just above it.
        Dim row11 As DataRow = dt.NewRow
        row11(0) = enSkladnikiTraktujJako.Nadgodz5
        row11(1) = "Godziny nocne"
        dt.Rows.Add(row11)

        Dim row12 As DataRow = dt.NewRow
        row12(0) = enSkladnikiTraktujJako.GodzinyWyjscPrywatnych
        row12(1) = "Godziny wyjść prywatnych"
        dt.Rows.Add(row12)

        Dim row13 As DataRow = dt.NewRow
        row13(0) = enSkladnikiTraktujJako.GodzinyOdpracowaniaWyjsc
        row13(1) = "Godziny odpracowania wyjść prywatnych"
        dt.Rows.Add(row13)

        ' Seniority comes in years, months and days, each overall and in-company. The view sort
        ' ignores case by default, so within "Staż pracy ogółem" the order is "(Dni)", "(lat)",
        ' "(Miesięcy)". A case-sensitive ordinal comparison would instead put "(Miesięcy)" before
        ' "(lat)".
        Dim row14 As DataRow = dt.NewRow
        row14(0) = enSkladnikiTraktujJako.StazLatO
        row14(1) = "Staż pracy ogółem (lat)"
        dt.Rows.Add(row14)

        Dim row15 As DataRow = dt.NewRow
        row15(0) = enSkladnikiTraktujJako.StazLatF
        row15(1) = "Staż pracy w firmie (lat)"
        dt.Rows.Add(row15)

        Dim row21 As DataRow = dt.NewRow
        row21(0) = enSkladnikiTraktujJako.StazMiesO
        row21(1) = "Staż pracy ogółem (Miesięcy)"
        dt.Rows.Add(row21)

        Dim row22 As DataRow = dt.NewRow
        row22(0) = enSkladnikiTraktujJako.StazMiesF
        row22(1) = "Staż pracy w firmie (Miesięcy)"
        dt.Rows.Add(row22)

        Dim row23 As DataRow = dt.NewRow
        row23(0) = enSkladnikiTraktujJako.StazDniO
        row23(1) = "Staż pracy ogółem (Dni)"
        dt.Rows.Add(row23)

        Dim row24 As DataRow = dt.NewRow
        row24(0) = enSkladnikiTraktujJako.StazDniF
        row24(1) = "Staż pracy w firmie (Dni)"
        dt.Rows.Add(row24)

        Dim row16 As DataRow = dt.NewRow
        row16(0) = enSkladnikiTraktujJako.StazLatEfekt
        row16(1) = "Staż pracy efektywny (lat)"
        dt.Rows.Add(row16)

        Dim row19 As DataRow = dt.NewRow
        row19(0) = enSkladnikiTraktujJako.StazBranzowyLat
        row19(1) = "Staż branżowy (lat)"
        dt.Rows.Add(row19)

        Dim row110 As DataRow = dt.NewRow
        row110(0) = enSkladnikiTraktujJako.StazBranzowyLatRazem
        row110(1) = "Staż branżowy razem (lat)"
        dt.Rows.Add(row110)

        ' These leave, sickness and business-trip day counts regroup with the day counts above
        ' once sorted. For example, "Dni choroby" comes before "Dni delegacji", which comes before
        ' "Dni kalendarzowe".
        Dim row17 As DataRow = dt.NewRow
        row17(0) = enSkladnikiTraktujJako.DniUrlopu
        row17(1) = "Dni urlopu"
        dt.Rows.Add(row17)

        Dim row18 As DataRow = dt.NewRow
        row18(0) = enSkladnikiTraktujJako.DniChoroby
        row18(1) = "Dni choroby"
        dt.Rows.Add(row18)

        Dim row111 As DataRow = dt.NewRow
        row111(0) = enSkladnikiTraktujJako.DniDelegacji
        row111(1) = "Dni delegacji"
        dt.Rows.Add(row111)


        ' Base entries whose labels start with "Podstawa" sort next to each other in the output.
        ' Within them, the order follows the words after the prefix, e.g. "Podstawa brutto" before
        ' "Podstawa do wypłaty" before "Podstawa netto".
        Dim rowp1 As DataRow = dt.NewRow
        rowp1(0) = enSkladnikiTraktujJako.PodstSredniaUrlop
        rowp1(1) = "Podstawa średnia (urlop)"
        dt.Rows.Add(rowp1)

        Dim rowp1a As DataRow = dt.NewRow
        rowp1a(0) = enSkladnikiTraktujJako.PodstSredniaUrlopStale
        rowp1a(1) = "Podstawa średnia (urlop stała)"
        dt.Rows.Add(rowp1a)

        Dim rowp2 As DataRow = dt.NewRow
        rowp2(0) = enSkladnikiTraktujJako.PodstSredniaChoroba
        rowp2(1) = "Podstawa średnia (choroba)"
        dt.Rows.Add(rowp2)

        Dim rowp3 As DataRow = dt.NewRow
        rowp3(0) = enSkladnikiTraktujJako.PodstStazPracy
        rowp3(1) = "Podstawa stażu pracy"
        dt.Rows.Add(rowp3)

        Dim rowp4 As DataRow = dt.NewRow
        rowp4(0) = enSkladnikiTraktujJako.PodstPremia
        rowp4(1) = "Podstawa premii"
        dt.Rows.Add(rowp4)

        Dim p1 As DataRow = dt.NewRow
        p1(0) = enSkladnikiTraktujJako.Podstnetto
        p1(1) = "Podstawa netto"
        dt.Rows.Add(p1)

        Dim p2 As DataRow = dt.NewRow
        p2(0) = enSkladnikiTraktujJako.PodstBrutto
        p2(1) = "Podstawa brutto"
        dt.Rows.Add(p2)

        Dim p3 As DataRow = dt.NewRow
        p3(0) = enSkladnikiTraktujJako.Podstopodatk
        p3(1) = "Podstawa opodatkowania"
        dt.Rows.Add(p3)

        Dim p4 As DataRow = dt.NewRow
        p4(0) = enSkladnikiTraktujJako.PodstDoWyplaty
        p4(1) = "Podstawa do wypłaty"
        dt.Rows.Add(p4)

        ' Although this entry is added among the bases, it sorts after every "Podstawa ..." label,
        ' because 't' follows 'd' at the fourth letter of "Potrącenia".
        Dim p4a As DataRow = dt.NewRow
        p4a(0) = enSkladnikiTraktujJako.PotrDoWyplaty
        p4a(1) = "Potrącenia kwoty do wypłaty"
        dt.Rows.Add(p4a)


        ' There are fifteen numbered helper bases. Because the sort compares strings, numbers 10
        ' to 15 fall between 1 and 2, giving the output order 1, 10, 11, 12, 13, 14, 15, 2, 3, and
        ' so on up to 9.
        Dim pp1 As DataRow = dt.NewRow
        pp1(0) = enSkladnikiTraktujJako.PodstPom1
        pp1(1) = "Podstawa pomocnicza 1"
        dt.Rows.Add(pp1)

        Dim pp2 As DataRow = dt.NewRow
        pp2(0) = enSkladnikiTraktujJako.PodstPom2
        pp2(1) = "Podstawa pomocnicza 2"
        dt.Rows.Add(pp2)

        Dim pp3 As DataRow = dt.NewRow
        pp3(0) = enSkladnikiTraktujJako.PodstPom3
        pp3(1) = "Podstawa pomocnicza 3"
        dt.Rows.Add(pp3)

        Dim pp4 As DataRow = dt.NewRow
        pp4(0) = enSkladnikiTraktujJako.PodstPom4
        pp4(1) = "Podstawa pomocnicza 4"
        dt.Rows.Add(pp4)

        Dim pp5 As DataRow = dt.NewRow
        pp5(0) = enSkladnikiTraktujJako.PodstPom5
        pp5(1) = "Podstawa pomocnicza 5"
        dt.Rows.Add(pp5)

        Dim pp6 As DataRow = dt.NewRow
        pp6(0) = enSkladnikiTraktujJako.PodstPom6
        pp6(1) = "Podstawa pomocnicza 6"
        dt.Rows.Add(pp6)

        Dim pp7 As DataRow = dt.NewRow
        pp7(0) = enSkladnikiTraktujJako.PodstPom7
        pp7(1) = "Podstawa pomocnicza 7"
        dt.Rows.Add(pp7)

        Dim pp8 As DataRow = dt.NewRow
        pp8(0) = enSkladnikiTraktujJako.PodstPom8
        pp8(1) = "Podstawa pomocnicza 8"
        dt.Rows.Add(pp8)

        Dim pp9 As DataRow = dt.NewRow
        pp9(0) = enSkladnikiTraktujJako.PodstPom9
        pp9(1) = "Podstawa pomocnicza 9"
        dt.Rows.Add(pp9)

        Dim pp10 As DataRow = dt.NewRow
        pp10(0) = enSkladnikiTraktujJako.PodstPom10
        pp10(1) = "Podstawa pomocnicza 10"
        dt.Rows.Add(pp10)

        Dim pp11 As DataRow = dt.NewRow
        pp11(0) = enSkladnikiTraktujJako.PodstPom11
        pp11(1) = "Podstawa pomocnicza 11"
        dt.Rows.Add(pp11)

        Dim pp12 As DataRow = dt.NewRow
        pp12(0) = enSkladnikiTraktujJako.PodstPom12
        pp12(1) = "Podstawa pomocnicza 12"
        dt.Rows.Add(pp12)

        Dim pp13 As DataRow = dt.NewRow
        pp13(0) = enSkladnikiTraktujJako.PodstPom13
        pp13(1) = "Podstawa pomocnicza 13"
        dt.Rows.Add(pp13)

        Dim pp14 As DataRow = dt.NewRow
        pp14(0) = enSkladnikiTraktujJako.PodstPom14
        pp14(1) = "Podstawa pomocnicza 14"
        dt.Rows.Add(pp14)

        Dim pp15 As DataRow = dt.NewRow
        pp15(0) = enSkladnikiTraktujJako.PodstPom15
        pp15(1) = "Podstawa pomocnicza 15"
        dt.Rows.Add(pp15)

        ' The variable is named pp16, but the id is Podstawa_13. The label sorts just before
        ' "Podstawa do wypłaty", because the digit '1' precedes 'w'.
        Dim pp16 As DataRow = dt.NewRow
        pp16(0) = enSkladnikiTraktujJako.Podstawa_13
        pp16(1) = "Podstawa do 13-tki"
        dt.Rows.Add(pp16)


        ' These three labels start with "Ś", so their position depends on the table's Locale,
        ' which defaults to the current culture. A culture that treats "Ś" as a letter after "S"
        ' places them after every "S..." label. Others may compare it with plain "S", so the
        ' output order can vary between machines.
        Dim rows1 As DataRow = dt.NewRow
        rows1(0) = enSkladnikiTraktujJako.ZUSsredniMiesPodstSkl
        rows1(1) = "Średnia miesięczna podstawa ZUS"
        dt.Rows.Add(rows1)

        Dim rows2 As DataRow = dt.NewRow
        rows2(0) = enSkladnikiTraktujJako.SrednieDzienWynChoroba
        rows2(1) = "Średnie dzienne wynagrodzenie (choroba)"
        dt.Rows.Add(rows2)

        Dim rows3 As DataRow = dt.NewRow
        rows3(0) = enSkladnikiTraktujJako.SrednieDzienneZasilekRehab
        rows3(1) = "Średnie dzienne zasiłek rahab."
        dt.Rows.Add(rows3)

        ' This label shares the prefix "Przychód" with the last entry of the method. "autorski"
        ' sorts before "do" because a < d, regardless of insertion order.
        Dim rownpa As DataRow = dt.NewRow
        rownpa(0) = enSkladnikiTraktujJako.PrzychodAutorski
        rownpa(1) = "Przychód autorski"
        dt.Rows.Add(rownpa)

        'Dochód

        Dim rownpa1 As DataRow = dt.NewRow
        ' Tax-related entries follow. Like all rows here, they store only an id and a label;
        ' nothing in the table marks which entries are amounts and which are percentages or
        ' switches.
        rownpa1(0) = enSkladnikiTraktujJako.Dochod
        rownpa1(1) = "Dochód"
        dt.Rows.Add(rownpa1)

        Dim rownpa2 As DataRow = dt.NewRow
        rownpa2(0) = enSkladnikiTraktujJako.PodstawaNaliczeniaPodatku
        rownpa2(1) = "Podstawa naliczenia podatku"
        dt.Rows.Add(rownpa2)

        Dim rownpa3 As DataRow = dt.NewRow
        rownpa3(0) = enSkladnikiTraktujJako.NaliczonyPodatek
        rownpa3(1) = "Naliczony podatek"
        dt.Rows.Add(rownpa3)

        ' Because "Naliczony podatek" is a prefix of this label, the shorter label sorts first and
        ' this one follows it directly. No other label starts with "Naliczony".
        Dim rownpa4 As DataRow = dt.NewRow
        rownpa4(0) = enSkladnikiTraktujJako.NaliczonyPodatek_Zdrowotne
        rownpa4(1) = "Naliczony podatek - zdrowotne"
        dt.Rows.Add(rownpa4)
        'Zaliczka na podatek

        Dim rowZPod As DataRow = dt.NewRow
        ' This label and "Zaliczka na wypłatę", added much later, share the prefix "Zaliczka na".
        ' After sorting, this one comes first because p < w.
        rowZPod(0) = enSkladnikiTraktujJako.ZaliczkaNaPodatek
        rowZPod(1) = "Zaliczka na podatek"
        dt.Rows.Add(rowZPod)

        'Obniżenie progu podatkowego

        Dim rowPPod As DataRow = dt.NewRow
        rowPPod(0) = enSkladnikiTraktujJako.ObnizenieProguPodatkowego
        rowPPod(1) = "Obniżenie progu podatkowego"
        dt.Rows.Add(rowPPod)

        'Kwota odliczenia od podatku

        Dim rowKOP As DataRow = dt.NewRow
        ' "Kwota kredytu", added further down, ends up before this entry in the output, since k <
        ' o after the shared "Kwota ".
        rowKOP(0) = enSkladnikiTraktujJako.KwotaOdliczenOdPodatku
        rowKOP(1) = "Kwota odliczenia od podatku"
        dt.Rows.Add(rowKOP)

        'Zwolnienie podatkowe (aktualne)

        Dim rowZPA As DataRow = dt.NewRow
        rowZPA(0) = enSkladnikiTraktujJako.ZwolnieniePodatkoweAkt
        rowZPA(1) = "Zwolnienie podatkowe (aktualne)"
        dt.Rows.Add(rowZPA)

        'Zastosuj próg podatkowy

        Dim rowZSPP As DataRow = dt.NewRow
        ' This entry is stored like every other: an id plus a label, with the same typ. No extra
        ' column distinguishes it from the amount entries around it.
        rowZSPP(0) = enSkladnikiTraktujJako.ZastosujProgPodatkowy
        rowZSPP(1) = "Zastosuj próg podatkowy"
        dt.Rows.Add(rowZSPP)

        'Koszty uzyskania przychodu

        Dim rowKUP As DataRow = dt.NewRow
        rowKUP(0) = enSkladnikiTraktujJako.KosztyUzyskania
        rowKUP(1) = "Koszty uzyskania przychodu"
        dt.Rows.Add(rowKUP)

        'Koszty autorskie
        Dim rowKA As DataRow = dt.NewRow
        ' This entry is added after "Koszty uzyskania przychodu" but sorts before it, because a <
        ' u after the shared "Koszty ".
        rowKA(0) = enSkladnikiTraktujJako.KosztyAutorskie
        rowKA(1) = "Koszty autorskie"
        dt.Rows.Add(rowKA)

        'Ulga podatkowa

        Dim rowUPP As DataRow = dt.NewRow
        rowUPP(0) = enSkladnikiTraktujJako.UlgaPodatkowa
        rowUPP(1) = "Ulga podatkowa"
        dt.Rows.Add(rowUPP)

        ' "Brutto" is added well down the list, yet it becomes the first row of the returned
        ' table. No label starts with "A", and this is the only one starting with "B".
        Dim rowpa5 As DataRow = dt.NewRow
        rowpa5(0) = enSkladnikiTraktujJako.Brutto
        rowpa5(1) = "Brutto"
        dt.Rows.Add(rowpa5)

        Dim rowpa6 As DataRow = dt.NewRow
        rowpa6(0) = enSkladnikiTraktujJako.Netto
        rowpa6(1) = "Netto"
        dt.Rows.Add(rowpa6)

        Dim rowpa7 As DataRow = dt.NewRow
        rowpa7(0) = enSkladnikiTraktujJako.PodatekProcent
        rowpa7(1) = "Procent podatku"
        dt.Rows.Add(rowpa7)

        Dim rowpa8 As DataRow = dt.NewRow
        rowpa8(0) = enSkladnikiTraktujJako.ZaliczkaNaWyplatePotr
        rowpa8(1) = "Zaliczka na wypłatę"
        dt.Rows.Add(rowpa8)

        ' The two "Rata" labels are added next to each other and stay adjacent after sorting, with
        ' "kredytu" before "oszczędzania" since k < o.
        Dim rowpa9 As DataRow = dt.NewRow
        rowpa9(0) = enSkladnikiTraktujJako.Rata
        rowpa9(1) = "Rata kredytu"
        dt.Rows.Add(rowpa9)

        Dim rowpa10 As DataRow = dt.NewRow
        rowpa10(0) = enSkladnikiTraktujJako.RataOszczedzania
        rowpa10(1) = "Rata oszczędzania"
        dt.Rows.Add(rowpa10)

        Dim rowpa11 As DataRow = dt.NewRow
        rowpa11(0) = enSkladnikiTraktujJako.Kredyt
        rowpa11(1) = "Kwota kredytu"
        dt.Rows.Add(rowpa11)

        Dim rowpa145 As DataRow = dt.NewRow
        rowpa145(0) = enSkladnikiTraktujJako.DoplataPodatku
        rowpa145(1) = "Dopłata podatku"
        dt.Rows.Add(rowpa145)

        ' "Zwrot podatku" ends up as the last row of the returned table. Among the labels starting
        ' with "Zw" (Związek, Zwolnienie, Zwrot), "Zwr" compares highest, and no label starts with
        ' a letter after Z.
        Dim rowpa146 As DataRow = dt.NewRow
        rowpa146(0) = enSkladnikiTraktujJako.ZwrotPodatku
        rowpa146(1) = "Zwrot podatku"
        dt.Rows.Add(rowpa146)

        ' This label is added before "Do wypłaty", but the sort reverses the two, because "Do
        ' wypłaty" is a prefix of "Do wypłaty razem" and the shorter string compares lower.
        Dim rowpa155 As DataRow = dt.NewRow
        rowpa155(0) = enSkladnikiTraktujJako.DoWyplatyRazem
        rowpa155(1) = "Do wypłaty razem"
        dt.Rows.Add(rowpa155)

        Dim rowpa12 As DataRow = dt.NewRow
        rowpa12(0) = enSkladnikiTraktujJako.DoWyplaty
        rowpa12(1) = "Do wypłaty"
        dt.Rows.Add(rowpa12)

        Dim rowpa13 As DataRow = dt.NewRow
        ' The view sort ignores case by default, so this all-caps label lands among the R labels
        ' as if lowercase: "Rata ...", "Refundacja z FP", "ROR", "Ryczałt kilometrowy".
        rowpa13(0) = enSkladnikiTraktujJako.ROR
        rowpa13(1) = "ROR"
        dt.Rows.Add(rowpa13)

        Dim rowpa14 As DataRow = dt.NewRow
        rowpa14(0) = enSkladnikiTraktujJako.ZusPodstEmerytRent
        rowpa14(1) = "Podstawa emerytalno-rentowa"
        dt.Rows.Add(rowpa14)

        Dim rowpa15 As DataRow = dt.NewRow
        rowpa15(0) = enSkladnikiTraktujJako.ZusPodstChorobWyp
        rowpa15(1) = "Podstawa chorobowo-wypadkowa"
        dt.Rows.Add(rowpa15)

        ' "Podstawa chorobowa" sorts before "Podstawa chorobowo-wypadkowa", because their first
        ' difference is 'a' against 'o'.
        Dim rowpa16 As DataRow = dt.NewRow
        rowpa16(0) = enSkladnikiTraktujJako.ZusPodstChorob
        rowpa16(1) = "Podstawa chorobowa"
        dt.Rows.Add(rowpa16)

        Dim rowpa17 As DataRow = dt.NewRow
        rowpa17(0) = enSkladnikiTraktujJako.ZusPodstWyp
        rowpa17(1) = "Podstawa wypadkowa"
        dt.Rows.Add(rowpa17)

        Dim rowpa18 As DataRow = dt.NewRow
        rowpa18(0) = enSkladnikiTraktujJako.ZusPodstZdrow
        rowpa18(1) = "Podstawa zdrowotna"
        dt.Rows.Add(rowpa18)

        Dim rowpa19 As DataRow = dt.NewRow
        rowpa19(0) = enSkladnikiTraktujJako.ZusPodstFPiFGSP
        rowpa19(1) = "Podstawa FP i FGSP"
        dt.Rows.Add(rowpa19)

        Dim rowpaA As DataRow = dt.NewRow
        rowpaA(0) = enSkladnikiTraktujJako.ZUSpodstdlawychowawczego
        rowpaA(1) = "Podstawa dla wychowawczego"
        dt.Rows.Add(rowpaA)

        Dim rowpaAA As DataRow = dt.NewRow
        rowpaAA(0) = enSkladnikiTraktujJako.PodstawaEmeryRentUrlopuWychowKod1211
        rowpaAA(1) = "Podstawa emeryt.-rent. dla urlopu wychow. - kod 1211xx"
        dt.Rows.Add(rowpaAA)

        ' Contribution labels differ only in the payer suffix in parentheses. With case ignored,
        ' each kind sorts as "(BP)", "(PFRON)", "(płatnik)", "(ubezp.)" wherever all four exist;
        ' rentowa has all four, while the other kinds have fewer.
        Dim rowpa20 As DataRow = dt.NewRow
        rowpa20(0) = enSkladnikiTraktujJako.ZusSklEmerytUB
        rowpa20(1) = "Składka emerytalna (ubezp.)"
        dt.Rows.Add(rowpa20)

        Dim rowpa21 As DataRow = dt.NewRow
        rowpa21(0) = enSkladnikiTraktujJako.ZusSklRentUB
        rowpa21(1) = "Składka rentowa (ubezp.)"
        dt.Rows.Add(rowpa21)

        Dim rowpa22 As DataRow = dt.NewRow
        rowpa22(0) = enSkladnikiTraktujJako.ZusSklChorobUB
        rowpa22(1) = "Składka chorobowa (ubezp.)"
        dt.Rows.Add(rowpa22)

        Dim rowpa23 As DataRow = dt.NewRow
        rowpa23(0) = enSkladnikiTraktujJako.ZusSklWypUB
        rowpa23(1) = "Składka wypadkowa (ubezp.)"
        dt.Rows.Add(rowpa23)

        Dim rowpa24 As DataRow = dt.NewRow
        rowpa24(0) = enSkladnikiTraktujJako.ZusSklZdrow
        rowpa24(1) = "Składka zdrowotna"
        dt.Rows.Add(rowpa24)

        Dim rowpa242 As DataRow = dt.NewRow
        rowpa242(0) = enSkladnikiTraktujJako.ZusSklZdrowNaliczona
        rowpa242(1) = "Składka zdrowotna naliczona"
        dt.Rows.Add(rowpa242)

        Dim rowpa243 As DataRow = dt.NewRow
        rowpa243(0) = enSkladnikiTraktujJako.ZusSklZdrowOdliczana
        rowpa243(1) = "Składka zdrowotna odliczana"
        dt.Rows.Add(rowpa243)

        Dim rowpa255 As DataRow = dt.NewRow
        rowpa255(0) = enSkladnikiTraktujJako.ZusSklPPE
        rowpa255(1) = "Składka PPE"
        dt.Rows.Add(rowpa255)

        Dim rowpa25 As DataRow = dt.NewRow
        rowpa25(0) = enSkladnikiTraktujJako.ZusSklEmerytPL
        rowpa25(1) = "Składka emerytalna (płatnik)"
        dt.Rows.Add(rowpa25)

        Dim rowpa26 As DataRow = dt.NewRow
        rowpa26(0) = enSkladnikiTraktujJako.ZusSklRentPL
        rowpa26(1) = "Składka rentowa (płatnik)"
        dt.Rows.Add(rowpa26)

        Dim rowpa27 As DataRow = dt.NewRow
        rowpa27(0) = enSkladnikiTraktujJako.ZusSklChorobPL
        rowpa27(1) = "Składka chorobowa (płatnik)"
        dt.Rows.Add(rowpa27)

        Dim rowpa28 As DataRow = dt.NewRow
        rowpa28(0) = enSkladnikiTraktujJako.ZusSklWypPL
        rowpa28(1) = "Składka wypadkowa (płatnik)"
        dt.Rows.Add(rowpa28)

        Dim rowpa29 As DataRow = dt.NewRow
        rowpa29(0) = enSkladnikiTraktujJako.ZusSklEmerytPFRON
        rowpa29(1) = "Składka emerytalna (PFRON)"
        dt.Rows.Add(rowpa29)

        Dim rowpa46 As DataRow = dt.NewRow
        rowpa46(0) = enSkladnikiTraktujJako.ZusSklRentPFRON
        rowpa46(1) = "Składka rentowa (PFRON)"
        dt.Rows.Add(rowpa46)

        Dim rowpa30 As DataRow = dt.NewRow
        rowpa30(0) = enSkladnikiTraktujJako.ZusSklChorobPFRON
        rowpa30(1) = "Składka chorobowa (PFRON)"
        dt.Rows.Add(rowpa30)

        Dim rowpa47 As DataRow = dt.NewRow
        rowpa47(0) = enSkladnikiTraktujJako.ZusSklWypPFRON
        rowpa47(1) = "Składka wypadkowa (PFRON)"
        dt.Rows.Add(rowpa47)

        Dim rowpa31 As DataRow = dt.NewRow
        rowpa31(0) = enSkladnikiTraktujJako.ZusSklEmerytBP
        rowpa31(1) = "Składka emerytalna (BP)"
        dt.Rows.Add(rowpa31)

        Dim rowpa32 As DataRow = dt.NewRow
        rowpa32(0) = enSkladnikiTraktujJako.ZusSklRentBP
        rowpa32(1) = "Składka rentowa (BP)"
        dt.Rows.Add(rowpa32)

        Dim rowpa33 As DataRow = dt.NewRow
        rowpa33(0) = enSkladnikiTraktujJako.ZusSklFP
        rowpa33(1) = "Składka fundusz pracy"
        dt.Rows.Add(rowpa33)

        Dim rowpa34 As DataRow = dt.NewRow
        rowpa34(0) = enSkladnikiTraktujJako.ZusSklFGSP
        rowpa34(1) = "Składka fundusz GSP"
        dt.Rows.Add(rowpa34)

        ' This label text ends with a space, which is part of the stored name. The sort and any
        ' caller comparing names see that space.
        Dim rowpazusSUMA As DataRow = dt.NewRow
        rowpazusSUMA(0) = enSkladnikiTraktujJako.ZusSklSumaUB
        rowpazusSUMA(1) = "Suma składek ubezpieczonego "
        dt.Rows.Add(rowpazusSUMA)

        Dim rowpa45 As DataRow = dt.NewRow
        rowpa45(0) = enSkladnikiTraktujJako.ZusRefundacjaFP
        rowpa45(1) = "Refundacja z FP"
        dt.Rows.Add(rowpa45)

        ' Each sickness-pay variant extends the plain label "Wynagrodzenie chorobowe". The plain
        ' label therefore sorts first among them, with the suffixed variants following it.
        Dim rowpa35 As DataRow = dt.NewRow
        rowpa35(0) = enSkladnikiTraktujJako.WynChorob
        rowpa35(1) = "Wynagrodzenie chorobowe"
        dt.Rows.Add(rowpa35)

        Dim rowpa36 As DataRow = dt.NewRow
        rowpa36(0) = enSkladnikiTraktujJako.WynChorob100
        rowpa36(1) = "Wynagrodzenie chorobowe (100%)"
        dt.Rows.Add(rowpa36)

        Dim rowpa37 As DataRow = dt.NewRow
        rowpa37(0) = enSkladnikiTraktujJako.WynChorobFGSP
        rowpa37(1) = "Wynagrodzenie chorobowe (FGSP)"
        dt.Rows.Add(rowpa37)

        Dim rowpa38 As DataRow = dt.NewRow
        rowpa38(0) = enSkladnikiTraktujJako.WynChorob100FGSP
        rowpa38(1) = "Wynagrodzenie chorobowe (100% FGSP)"
        dt.Rows.Add(rowpa38)

        Dim rowpa39 As DataRow = dt.NewRow
        rowpa39(0) = enSkladnikiTraktujJako.WynChorob70
        rowpa39(1) = "Wynagrodzenie chorobowe (70%)"
        dt.Rows.Add(rowpa39)

        ' After sorting, the holiday-pay labels come out as the plain "Wynagrodzenie za urlop",
        ' then "okol. ..." and then the two "ze skladników" variants. The plain label is first as
        ' a prefix, o < z places "okol." next, and "stałych" precedes "zmiennych".
        Dim rowpa40 As DataRow = dt.NewRow
        rowpa40(0) = enSkladnikiTraktujJako.WynZaUrlop
        rowpa40(1) = "Wynagrodzenie za urlop"
        dt.Rows.Add(rowpa40)

        Dim rowpa401 As DataRow = dt.NewRow
        rowpa401(0) = enSkladnikiTraktujJako.WynUrlopStale
        rowpa401(1) = "Wynagrodzenie za urlop ze skladników stałych"
        dt.Rows.Add(rowpa401)

        Dim rowpa402 As DataRow = dt.NewRow
        rowpa402(0) = enSkladnikiTraktujJako.WynUrlopZmienne
        rowpa402(1) = "Wynagrodzenie za urlop ze skladników zmiennych"
        dt.Rows.Add(rowpa402)

        Dim rowpa403 As DataRow = dt.NewRow
        rowpa403(0) = enSkladnikiTraktujJako.ZaUrlopOkoliczZeSkladnikowZmiennych
        rowpa403(1) = "Wynagrodzenie za urlop okol. ze skladników zmiennych"
        dt.Rows.Add(rowpa403)

        ' The family allowance and its "Dod. rodz." supplements are added as base-and-variant
        ' pairs. Only the label text decides whether each pair stays adjacent once sorted.
        Dim rowpa41 As DataRow = dt.NewRow
        rowpa41(0) = enSkladnikiTraktujJako.ZasRodzinny1d
        rowpa41(1) = "Zasiłek rodzinny"
        dt.Rows.Add(rowpa41)

        Dim rozdat1 As DataRow = dt.NewRow
        rozdat1(0) = enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania
        rozdat1(1) = "Dod. rodz. nauka poza miejscem zamieszk."
        dt.Rows.Add(rozdat1)

        Dim rozdat1a As DataRow = dt.NewRow
        rozdat1a(0) = enSkladnikiTraktujJako.DodatekRodzinnyNaukaPozaMiejscemZamieszkania2
        rozdat1a(1) = "Dod. rodz. nauka poza miejscem zamieszk. podwyższony"
        dt.Rows.Add(rozdat1a)



        Dim rozdat2 As DataRow = dt.NewRow
        rozdat2(0) = enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka
        rozdat2(1) = "Dod. rodz. rehabilitacja dziecka <5 lat"
        dt.Rows.Add(rozdat2)

        Dim rozdat2a As DataRow = dt.NewRow
        rozdat2a(0) = enSkladnikiTraktujJako.DodatekRodzinnyRehabilitacjaDziecka2
        rozdat2a(1) = "Dod. rodz. rehabilitacja dziecka >5 lat"
        dt.Rows.Add(rozdat2a)

        Dim rozdat3 As DataRow = dt.NewRow
        rozdat3(0) = enSkladnikiTraktujJako.DodatekRodzinnyRozpoczecieNauki
        rozdat3(1) = "Dod. rodz. rozpoczęcie nauki"
        dt.Rows.Add(rozdat3)

        Dim rozdat4 As DataRow = dt.NewRow
        rozdat4(0) = enSkladnikiTraktujJako.DodatekRodzinnyUrodzenieDziecka
        rozdat4(1) = "Dod. rodz. urodzenie dziecka"
        dt.Rows.Add(rozdat4)

        Dim rowpa42 As DataRow = dt.NewRow
        rowpa42(0) = enSkladnikiTraktujJako.ZasPielegnacyjny
        rowpa42(1) = "Zasiłek pielęgnacyjny"
        dt.Rows.Add(rowpa42)

        Dim rowpa43 As DataRow = dt.NewRow
        rowpa43(0) = enSkladnikiTraktujJako.ZasWychowawczySamMat
        rowpa43(1) = "Zasiłek wychowawczy samotnych matek"
        dt.Rows.Add(rowpa43)

        Dim rowpa44 As DataRow = dt.NewRow
        rowpa44(0) = enSkladnikiTraktujJako.ZasPogrzebowy
        rowpa44(1) = "Zasiłek pogrzebowy"
        dt.Rows.Add(rowpa44)

        Dim rowpa440 As DataRow = dt.NewRow
        rowpa440(0) = enSkladnikiTraktujJako.ZasPogrzebowy100
        rowpa440(1) = "Zasiłek pogrzebowy (100%)"
        dt.Rows.Add(rowpa440)

        Dim rowpa401a As DataRow = dt.NewRow
        rowpa401a(0) = enSkladnikiTraktujJako.ZasPorodowy
        rowpa401a(1) = "Zasiłek porodowy"
        dt.Rows.Add(rowpa401a)

        Dim rowpa48 As DataRow = dt.NewRow
        rowpa48(0) = enSkladnikiTraktujJako.ZasWychowawczy
        rowpa48(1) = "Zasiłek wychowawczy"
        dt.Rows.Add(rowpa48)

        Dim rowpa49 As DataRow = dt.NewRow
        rowpa49(0) = enSkladnikiTraktujJako.ZasWyrownawczy
        rowpa49(1) = "Zasiłek wyrównawczy"
        dt.Rows.Add(rowpa49)

        Dim rowpa490 As DataRow = dt.NewRow
        rowpa490(0) = enSkladnikiTraktujJako.ZasWyrownawczy100
        rowpa490(1) = "Zasiłek wyrównawczy (100%)"
        dt.Rows.Add(rowpa490)

        ' The four sickness-benefit variants all extend "Zasiłek chorobowy", so they stay together
        ' after sorting, with the plain label first.
        Dim rowpa51 As DataRow = dt.NewRow
        rowpa51(0) = enSkladnikiTraktujJako.ZasilekChorobowy
        rowpa51(1) = "Zasiłek chorobowy"
        dt.Rows.Add(rowpa51)

        Dim rowpa51100 As DataRow = dt.NewRow
        rowpa51100(0) = enSkladnikiTraktujJako.ZasilekChorobowy100
        rowpa51100(1) = "Zasiłek chorobowy (100%)"
        dt.Rows.Add(rowpa51100)

        Dim rowpa51100ub As DataRow = dt.NewRow
        rowpa51100ub(0) = enSkladnikiTraktujJako.ZasilekChorobowy100UbezpChor
        rowpa51100ub(1) = "Zasiłek chorobowy (100% Ubezp. chorobowe)"
        dt.Rows.Add(rowpa51100ub)

        Dim rowpa51r As DataRow = dt.NewRow
        rowpa51r(0) = enSkladnikiTraktujJako.ZasilekChorobowy70
        rowpa51r(1) = "Zasiłek chorobowy (70%)"
        dt.Rows.Add(rowpa51r)

        Dim rowpa50 As DataRow = dt.NewRow
        rowpa50(0) = enSkladnikiTraktujJako.ZasilekOpiekunczy
        rowpa50(1) = "Zasiłek opiekuńczy"
        dt.Rows.Add(rowpa50)

        Dim rowpa52 As DataRow = dt.NewRow
        rowpa52(0) = enSkladnikiTraktujJako.ZasilekMacierzynski
        rowpa52(1) = "Zasiłek macierzyński"
        dt.Rows.Add(rowpa52)

        Dim rowpa52_80 As DataRow = dt.NewRow
        rowpa52_80(0) = enSkladnikiTraktujJako.ZasilekMacierzynski80
        rowpa52_80(1) = "Zasiłek macierzyński 80%"
        dt.Rows.Add(rowpa52_80)

        Dim rowpa53_80 As DataRow = dt.NewRow
        rowpa53_80(0) = enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80
        rowpa53_80(1) = "Zasiłek macierzyński dodatkowy 80%"
        dt.Rows.Add(rowpa53_80)

        Dim rowpa52_macierzynskie_rodzicielski_80 As DataRow = dt.NewRow
        rowpa52_macierzynskie_rodzicielski_80(0) = enSkladnikiTraktujJako.ZasilekRodzicielski80
        rowpa52_macierzynskie_rodzicielski_80(1) = "Zasiłek rodzicielski 80%"
        dt.Rows.Add(rowpa52_macierzynskie_rodzicielski_80)

        ' The 60% parental benefit is added after the 80% one but sorts before it, since '6' <
        ' '8'.
        Dim rowpa53_macierzynskie_rodzicielski_60 As DataRow = dt.NewRow
        rowpa53_macierzynskie_rodzicielski_60(0) = enSkladnikiTraktujJako.ZasilekRodzicielski60
        rowpa53_macierzynskie_rodzicielski_60(1) = "Zasiłek rodzicielski 60%"
        dt.Rows.Add(rowpa53_macierzynskie_rodzicielski_60)

        Dim rowpa53 As DataRow = dt.NewRow
        rowpa53(0) = enSkladnikiTraktujJako.ZasilekRehabilitacyjny
        rowpa53(1) = "Zasiłek rehabilitacyjny"
        dt.Rows.Add(rowpa53)

        Dim rowpa53_90 As DataRow = dt.NewRow
        rowpa53_90(0) = enSkladnikiTraktujJako.ZasilekRehabilitacyjny90
        rowpa53_90(1) = "Zasiłek rehabilitacyjny (90%)"
        dt.Rows.Add(rowpa53_90)

        Dim rowpa53_100 As DataRow = dt.NewRow
        rowpa53_100(0) = enSkladnikiTraktujJako.ZasilekRehabilitacyjny100
        rowpa53_100(1) = "Zasiłek rehabilitacyjny (100%)"
        dt.Rows.Add(rowpa53_100)

        Dim rowpa54 As DataRow = dt.NewRow
        rowpa54(0) = enSkladnikiTraktujJako.Etat
        rowpa54(1) = "Wymiar etatu"
        dt.Rows.Add(rowpa54)

        ' This entry, like every other, is a label with an id. No column marks which entries are
        ' flags and which are amounts.
        Dim rowUwzgRSA220 As DataRow = dt.NewRow
        rowUwzgRSA220(0) = enSkladnikiTraktujJako.UwzglednijwRSA220
        rowUwzgRSA220(1) = "Uwzględnij w RSA 220"
        dt.Rows.Add(rowUwzgRSA220)

        Dim rowpa55 As DataRow = dt.NewRow
        rowpa55(0) = enSkladnikiTraktujJako.EkwiwalentZaUrlop
        rowpa55(1) = "Ekwiwalent za urlop"
        dt.Rows.Add(rowpa55)

        Dim rowpa56 As DataRow = dt.NewRow
        rowpa56(0) = enSkladnikiTraktujJako.WynagrodzenieZasadnicze
        rowpa56(1) = "Wynagrodzenie zasadnicze"
        dt.Rows.Add(rowpa56)

        Dim rowpa57 As DataRow = dt.NewRow
        rowpa57(0) = enSkladnikiTraktujJako.Komornik
        rowpa57(1) = "Komornik"
        dt.Rows.Add(rowpa57)

        ' These grouping entries use short labels that prefix others. "Premia" sorts directly
        ' before "Premia regulaminowa" and "Premia uznaniowa", which are added at the end.
        ' "Nadgodziny" sorts before every "Nadgodziny (...)" label.
        Dim rowpa58 As DataRow = dt.NewRow
        rowpa58(0) = enSkladnikiTraktujJako.GrPremia
        rowpa58(1) = "Premia"
        dt.Rows.Add(rowpa58)

        Dim rowpa59 As DataRow = dt.NewRow
        rowpa59(0) = enSkladnikiTraktujJako.GrDodatek
        rowpa59(1) = "Dodatek"
        dt.Rows.Add(rowpa59)

        Dim rowpa60 As DataRow = dt.NewRow
        rowpa60(0) = enSkladnikiTraktujJako.GrNadgodziny
        rowpa60(1) = "Nadgodziny"
        dt.Rows.Add(rowpa60)

        Dim rowpa61 As DataRow = dt.NewRow
        rowpa61(0) = enSkladnikiTraktujJako.GrPoraNocna
        rowpa61(1) = "Pora nocna"
        dt.Rows.Add(rowpa61)

        Dim rowpa62 As DataRow = dt.NewRow
        rowpa62(0) = enSkladnikiTraktujJako.GrFunduszSocjalny
        rowpa62(1) = "Fundusz socjalny"
        dt.Rows.Add(rowpa62)

        Dim rowpa63 As DataRow = dt.NewRow
        rowpa63(0) = enSkladnikiTraktujJako.GrOdprawa
        rowpa63(1) = "Odprawa"
        dt.Rows.Add(rowpa63)

        Dim rowpa64 As DataRow = dt.NewRow
        rowpa64(0) = enSkladnikiTraktujJako.GrRyczaltkilometrowy
        rowpa64(1) = "Ryczałt kilometrowy"
        dt.Rows.Add(rowpa64)

        ' "Ekwiwalent" is a prefix of "Ekwiwalent za urlop", which was added earlier, so this one
        ' comes first in the output.
        Dim rowpa65 As DataRow = dt.NewRow
        rowpa65(0) = enSkladnikiTraktujJako.GrEkwiwalenty
        rowpa65(1) = "Ekwiwalent"
        dt.Rows.Add(rowpa65)

        Dim rowpa66 As DataRow = dt.NewRow
        rowpa66(0) = enSkladnikiTraktujJako.GrUbezpieczenia
        rowpa66(1) = "Ubezpieczenia"
        dt.Rows.Add(rowpa66)

        Dim rowpa67 As DataRow = dt.NewRow
        rowpa67(0) = enSkladnikiTraktujJako.GrPotraceniaInne
        rowpa67(1) = "Inne potrącenia"
        dt.Rows.Add(rowpa67)

        Dim rowDG As DataRow = dt.NewRow
        rowDG(0) = enSkladnikiTraktujJako.OddelegowanieZaGranice
        rowDG(1) = "Oddelegowanie za granicę"
        dt.Rows.Add(rowDG)

        Dim rowork As DataRow = dt.NewRow
        rowork(0) = enSkladnikiTraktujJako.ZwiazekZawodowy
        rowork(1) = "Związek zawodowy"
        dt.Rows.Add(rowork)

        ' The current-year entry is added after the previous-year one but sorts first, because
        ' "(akt.rok)" begins with 'a' and "(pop.rok)" with 'p'.
        Dim row13poprok As DataRow = dt.NewRow
        row13poprok(0) = enSkladnikiTraktujJako.Wyplata_13_poprok
        row13poprok(1) = "Wypłata 13-tki (pop.rok)"
        dt.Rows.Add(row13poprok)

        Dim row13aktrok As DataRow = dt.NewRow
        row13aktrok(0) = enSkladnikiTraktujJako.Wyplata_13_aktrok
        row13aktrok(1) = "Wypłata 13-tki (akt.rok)"
        dt.Rows.Add(row13aktrok)

        Dim row14pa As DataRow = dt.NewRow
        row14pa(0) = enSkladnikiTraktujJako.PodstawaFEP
        row14pa(1) = "Podstawa FEP"
        dt.Rows.Add(row14pa)

        Dim row14SkladFep As DataRow = dt.NewRow
        row14SkladFep(0) = enSkladnikiTraktujJako.SkladkaFEP
        row14SkladFep(1) = "Składka FEP"
        dt.Rows.Add(row14SkladFep)

        ' "Zasiłki" sorts after every "Zasiłek ..." label, because 'i' follows 'e' at the sixth
        ' letter. This entry therefore closes the benefit block in the output.
        Dim row16ZasilkiWyplacaZUS As DataRow = dt.NewRow
        row16ZasilkiWyplacaZUS(0) = enSkladnikiTraktujJako.ZasilkiWyplacaZUS
        row16ZasilkiWyplacaZUS(1) = "Zasiłki wypłaca ZUS"
        dt.Rows.Add(row16ZasilkiWyplacaZUS)

        Dim row_GrPremiaRegulaminowa As DataRow = dt.NewRow
        row_GrPremiaRegulaminowa(0) = enSkladnikiTraktujJako.GrPremiaRegulaminowa
        row_GrPremiaRegulaminowa(1) = "Premia regulaminowa"
        dt.Rows.Add(row_GrPremiaRegulaminowa)

        Dim row_GrPremiaUznaniowa As DataRow = dt.NewRow
        row_GrPremiaUznaniowa(0) = enSkladnikiTraktujJako.GrPremiaUznaniowa
        row_GrPremiaUznaniowa(1) = "Premia uznaniowa"
        dt.Rows.Add(row_GrPremiaUznaniowa)

        ' This is the last entry added. Any new entry must also go above the "TJ" loop, or its typ
        ' stays DBNull in the returned table.
        Dim rowPrzychodDoPIT8C As DataRow = dt.NewRow
        rowPrzychodDoPIT8C(0) = enSkladnikiTraktujJako.PrzychodDoPit8C
        rowPrzychodDoPIT8C(1) = "Przychód do PIT-8C"
        dt.Rows.Add(rowPrzychodDoPIT8C)

        ' Every row, whatever its id, gets typ "TJ". Filling it in one pass covers any newly added
        ' entry without editing the loop. The pass must run before the copy below, because the
        ' copy reads column 2.
        For i = 0 To dt.Rows.Count - 1
            dt.Rows(i)(2) = "TJ"
        Next

        ' The result table repeats the scratch table's name and columns in the same order. It is
        ' needed because sorting dt's DefaultView changes only the view, while dt.Rows keeps
        ' insertion order. Copying makes the alphabetical order part of the returned table's own
        ' rows.
        Dim dt1 As New DataTable("traktujJako")
        dt1.Columns.Add("id", GetType(Long))
        dt1.Columns.Add("name", GetType(String))
        dt1.Columns.Add("typ", GetType(String))

        ' The sort compares the name column using the table's CaseSensitive setting, which is
        ' false by default, and its Locale, which defaults to the current culture. This is why
        ' "ROR" sorts among the other R labels and why the position of "Ś..." labels can vary.
        dt.DefaultView.Sort = "name"
        Dim dr1 As DataRowView
        ' The loop walks the view in sorted order. Each DataRowView returns the underlying row's
        ' values by column ordinal.
        For Each dr1 In dt.DefaultView
            Dim rowtdt1 As DataRow = dt1.NewRow
            ' Values are copied by ordinal, which relies on both tables adding id, name and typ in
            ' the same order. If the order differed, ids and labels would land in the wrong
            ' columns.
            rowtdt1(0) = dr1(0)
            rowtdt1(1) = dr1(1)
            rowtdt1(2) = dr1(2)

            ' Rows are appended one by one, so dt1.Rows ends up in the view's sorted order. For
            ' example, the row labelled "Brutto" is at index 0 and "Zwrot podatku" is at the last
            ' index.
            dt1.Rows.Add(rowtdt1)
        Next
        ' Only dt1 leaves the method; dt and its sorted view are discarded. dt1 has no sort set on
        ' its own DefaultView, so its order lives only in the row order, and rows a caller adds
        ' later are appended after "Zwrot podatku".
        Return dt1
    End Function

End Class
