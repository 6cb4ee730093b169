' Reads civil-contract bill totals from the UmowyZleceniaRachunki table for one employee or a
' group, and maps them onto payroll component types. UZObliczoneOkresGet sums the bills of one
' period and UZObliczoneGet sums those of the periods settled in a month range. Each builds one
' WHERE clause and appends it to a main aggregate query and to extra queries for the flat-rate tax
' types (and, per period, for the payment forms). It then hands the first row of each result to
' UZRachunekGetShort to fill a structUmowaZlecenieWynagrodzenie. UzObliczoneGetWartosc then reads
' single values out of that structure, and UZObliczoneNumeryGet returns the contract and bill
' numbers as joined strings.
Imports KadryLogic.Klass

Partial Public Class Place
    Inherits BaseLogic


#Region "Umowy zlecenia-rachunki"

    ''' <summary>
    ''' Picks one value for a payroll component out of already summed contract figures, so the
    ''' contract data can be treated like a payslip. Several component types share one field, and
    ''' Podstopodatk returns Brutto, not PodstawaOpodatkowania. Dochod is derived: with Brutto 1000
    ''' and Koszty 200 it returns 800.
    ''' </summary>
    Function UzObliczoneGetWartosc(ByVal Skladnik As Place.enSkladnikiTraktujJako, ByVal Val As Place.structUmowaZlecenieWynagrodzenie) As Decimal
        Select Case Skladnik
            Case enSkladnikiTraktujJako.UZPotracenieDobrowolne
                Return Val.Potracenia
            Case enSkladnikiTraktujJako.UZDoWyplatyPrzelew
                Return Val.DoWyplatyPrzelew
            Case enSkladnikiTraktujJako.UZDoWyplatyGotowka
                Return Val.DoWyplatyGotowka
            Case enSkladnikiTraktujJako.UZBruttoZVat
                Return Val.BruttoZVat
            Case enSkladnikiTraktujJako.UZVat
                Return Val.Vat
            Case enSkladnikiTraktujJako.Podstopodatk
                Return Val.Brutto
            Case enSkladnikiTraktujJako.Brutto
                Return Val.Brutto
            Case enSkladnikiTraktujJako.Netto
                Return Val.Netto
            Case enSkladnikiTraktujJako.DoWyplatyRazem, enSkladnikiTraktujJako.DoWyplaty
                Return Val.DoWyplaty
            Case enSkladnikiTraktujJako.Dochod
                Return Val.Brutto - Val.Koszty
            Case enSkladnikiTraktujJako.KosztyUzyskania, enSkladnikiTraktujJako.KosztyUZK
                Return Val.Koszty
            Case enSkladnikiTraktujJako.PodstawaNaliczeniaPodatku, enSkladnikiTraktujJako.PodstawaUZK
                Return Val.PodstawaOpodatkowania
            ' These types (the last one is the contract tax of PIT-4) return the tax alone, without the deductible health
            ' contribution.
            Case enSkladnikiTraktujJako.ZaliczkaNaPodatek, enSkladnikiTraktujJako.NaliczonyPodatek_Zdrowotne, enSkladnikiTraktujJako.Podatek_przeniesiony_z_US
                Return Val.Podatek
            ' Unlike ZaliczkaNaPodatek, this type adds the deductible health contribution back
            ' onto the tax: Podatek 50 and ZUSSKL_zdrowodlicz 30 give 80.
            Case enSkladnikiTraktujJako.NaliczonyPodatek
                Return Val.Podatek + Val.ZUSSKL_zdrowodlicz
            Case enSkladnikiTraktujJako.ZaliczkaNaPodatekBezZryczaltowanego
                Return Val.PodatekBezZryczaltowanego
            Case enSkladnikiTraktujJako.ZaliczkaNaPodatekZryczaltowany
                Return Val.PodatekZryczaltowany
            Case enSkladnikiTraktujJako.ZaliczkaNaPodatekZryczaltowanyNierezydent
                Return Val.PodatekZryczaltowanyNieRezydent
            ' Each ZUS base is all or nothing. It is the whole Brutto when any matching
            ' contribution was charged, otherwise 0. With emer 0 and rent 0 this returns 0 even if
            ' Brutto is 1000.
            Case enSkladnikiTraktujJako.ZusPodstEmerytRent
                If Val.ZUSSKL_emer + Val.ZUSSKL_rent > 0 Then Return Val.Brutto Else Return 0
            Case enSkladnikiTraktujJako.ZusPodstChorobWyp
                If Val.ZUSSKL_chor + Val.ZUSSKL_wyp > 0 Then Return Val.Brutto Else Return 0
            Case enSkladnikiTraktujJako.ZusPodstWyp
                If Val.ZUSSKL_wyp > 0 Then Return Val.Brutto Else Return 0
            Case enSkladnikiTraktujJako.ZusPodstChorob
                If Val.ZUSSKL_chor > 0 Then Return Val.Brutto Else Return 0
            Case enSkladnikiTraktujJako.ZusPodstFPiFGSP
                If Val.ZUSSKL_fp + Val.ZUSSKL_fgsp > 0 Then Return Val.Brutto Else Return 0
            ' The health base is gross less the summed social contributions: Brutto 1000 and
            ' ZusSklUbezp 137.10 give 862.90. It is 0 when no health contribution was calculated.
            Case enSkladnikiTraktujJako.ZusPodstZdrow
                If Val.ZUSSKL_zdrownalicz > 0 Then Return Val.Brutto - Val.ZusSklUbezp Else Return 0

            ' Both pension variants read the same field, while the disability variants are split:
            ' UB reads ZUSSKL_rent and PL reads ZUSSKL_rent2.
            Case enSkladnikiTraktujJako.ZusSklEmerytPL, enSkladnikiTraktujJako.ZusSklEmerytUB
                Return Val.ZUSSKL_emer
            Case enSkladnikiTraktujJako.ZusSklRentUB
                Return Val.ZUSSKL_rent
            Case enSkladnikiTraktujJako.ZusSklRentPL
                Return Val.ZUSSKL_rent2
            Case enSkladnikiTraktujJako.ZusSklChorobUB
                Return Val.ZUSSKL_chor
            Case enSkladnikiTraktujJako.ZusSklWypPL
                Return Val.ZUSSKL_wyp
            Case enSkladnikiTraktujJako.ZusSklFP
                Return Val.ZUSSKL_fp
            Case enSkladnikiTraktujJako.ZusSklFGSP
                Return Val.ZUSSKL_fgsp
            Case enSkladnikiTraktujJako.ZusSklSumaUB
                Return Val.ZusSklUbezp

            Case enSkladnikiTraktujJako.ZusSklZdrow
                Return Val.Zuszdrowotne
            Case enSkladnikiTraktujJako.ZusSklZdrowNaliczona
                Return Val.ZUSSKL_zdrownalicz
            Case enSkladnikiTraktujJako.ZusSklZdrowOdliczana
                Return Val.ZUSSKL_zdrowodlicz

            ' These components have no counterpart in the summed contract figures, so each one is
            ' fixed at 0.
            Case enSkladnikiTraktujJako.UlgaPodatkowa
                Return 0

            Case enSkladnikiTraktujJako.ZusSklEmerytPFRON
                Return 0
            Case enSkladnikiTraktujJako.ZusSklEmerytBP
                Return 0
            Case enSkladnikiTraktujJako.ZusSklRentPFRON
                Return 0
            Case enSkladnikiTraktujJako.ZusSklRentBP
                Return 0
            Case enSkladnikiTraktujJako.ZusSklChorobPL
                Return 0
            Case enSkladnikiTraktujJako.ZusSklChorobPFRON
                Return 0
            Case enSkladnikiTraktujJako.ZusSklWypUB
                Return 0
            Case enSkladnikiTraktujJako.ZusSklWypPFRON
                Return 0
            Case enSkladnikiTraktujJako.PrzychodAutorski, enSkladnikiTraktujJako.KosztyAutorskie, enSkladnikiTraktujJako.SklRentyPl_Z, enSkladnikiTraktujJako.SklChorob_UB_Z
                Return 0

            ' An unmapped component shows a modal message box, which blocks until it is dismissed,
            ' and then yields 0 so the calculation still finishes.
            Case Else
                MsgBox("UWAGA BLAD: POWIADOMIC AUTORA - nie uwzgledniono przy konwersji z umow zlecen do plac: " & Skladnik)
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' Sums the bills of a single period. The main query gives the amounts and contributions. Two
    ''' queries give the tax of podatek_zryczaltowany_typ 1 and 2, and two give the payout for
    ''' formaplatnosci 0 and 1. The order of the five rows passed at the end must match the
    ''' parameters of UZRachunekGetShort.
    ''' </summary>
    Function UZObliczoneOkresGet(ByVal PracID As Long, OkresID As Long, Optional Typ As Place.enUmowaZleceiaTyp = enUmowaZleceiaTyp.Wszystkie) As structUmowaZlecenieWynagrodzenie
        Dim SQL As String = "SELECT SUM(KWOTA_bruttozvat) as KWOTA_bruttozvat,SUM(KWOTA_vat) as KWOTA_vat,SUM(KWOTA_brutto) as KWOTA_brutto,SUM(KWOTA_koszty) as KWOTA_koszty,SUM(KWOTA_podstopodatkowania) as KWOTA_podstopodatkowania,SUM(KWOTA_podatek) as KWOTA_podatek,SUM(KWOTA_netto) as KWOTA_netto,SUM(KWOTA_potracen) as KWOTA_potracen,SUM(KWOTA_zussklubezp) as KWOTA_zussklubezp"
        SQL = SQL + ",sum(KWOTA_zuszdrowotne) as KWOTA_zuszdrowotne,sum(ZUSSKL_zdrowodlicz) as ZUSSKL_zdrowodlicz,sum(ZUSSKL_zdrownalicz) as ZUSSKL_zdrownalicz,sum(ZUSSKL_emer) as ZUSSKL_emer,sum(ZUSSKL_rent) as ZUSSKL_rent,sum(ZUSSKL_rent2) as ZUSSKL_rent2,sum(ZUSSKL_chor) as ZUSSKL_chor,sum(ZUSSKL_wyp) as ZUSSKL_wyp,sum(ZUSSKL_fp) as ZUSSKL_fp,sum(ZUSSKL_fgsp) as ZUSSKL_fgsp"
        SQL = SQL & " FROM UmowyZleceniaRachunki WHERE "

        Dim SQL_Z As String = "SELECT SUM(KWOTA_podatek) as KWOTA_podatek FROM UmowyZleceniaRachunki WHERE podatek_zryczaltowany_typ=1 and "
        Dim SQL_Z2 As String = "SELECT SUM(KWOTA_podatek) as KWOTA_podatek FROM UmowyZleceniaRachunki WHERE podatek_zryczaltowany_typ=2 and "
        ' The payout is netto plus VAT less deductions: netto 800, VAT 0 and deductions 50 give
        ' 750.
        Dim SQL_Z3 As String = "SELECT SUM(kwota_netto)+SUM(kwota_vat)-SUM(KWOTA_potracen) as KWOTA_wyplata FROM UmowyZleceniaRachunki WHERE formaplatnosci=0 and "
        Dim SQL_Z4 As String = "SELECT SUM(kwota_netto)+SUM(kwota_vat)-SUM(KWOTA_potracen) as KWOTA_wyplata FROM UmowyZleceniaRachunki WHERE formaplatnosci=1 and "

        ' The WHERE clause is built once and appended to all five queries, so every total covers
        ' the same set of bills.
        Dim WHERE As String = "okres_id=" & OkresID

        ' A negative PracID selects a group. The employee ids returned by
        ' Kadry.GetSqlPracownicyIDFromGroup are placed in an IN list instead of a single prac_id
        ' match.
        If PracID < 0 Then
            Dim k As New Kadry
            WHERE = WHERE & " and prac_id IN (" & k.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
        Else
            WHERE = WHERE & " and prac_id=" & PracID
        End If

        ' The contract type filter is added only when a specific type is asked for. The enum is
        ' concatenated as its numeric value.
        If Typ <> enUmowaZleceiaTyp.Wszystkie Then
            WHERE = WHERE & " AND rodzaj=" & Typ
        End If

        SQL = SQL & WHERE
        SQL_Z = SQL_Z & WHERE
        SQL_Z2 = SQL_Z2 & WHERE
        SQL_Z3 = SQL_Z3 & WHERE
        SQL_Z4 = SQL_Z4 & WHERE

        Dim d As DataTable
        Dim d_z As DataTable
        Dim d_z2 As DataTable
        Dim d_z3 As DataTable
        Dim d_z4 As DataTable
        ' Each query aggregates without GROUP BY, so under SQL rules it returns exactly one row
        ' even when no bill matches. Its sums are then NULL, which makes Rows(0) always present.
        d = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        d_z = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL_Z, False, "ADO.NET")
        d_z2 = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL_Z2, False, "ADO.NET")
        d_z3 = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL_Z3, False, "ADO.NET")
        d_z4 = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL_Z4, False, "ADO.NET")
        Return UZRachunekGetShort(d.Rows(0), d_z.Rows(0), d_z2.Rows(0), d_z3.Rows(0), d_z4.Rows(0))

    End Function

    ''' <summary>
    ''' Returns through the ByRef parameters every bill number and its contract number for the
    ''' period, each list joined with ";". The table names are prefixed because both joined tables
    ''' have a NUMER column.
    ''' </summary>
    Sub UZObliczoneNumeryGet(ByRef NrUmowy As String, ByRef NrRachunku As String, ByVal PracID As Long, OkresID As Long, Optional Typ As Place.enUmowaZleceiaTyp = enUmowaZleceiaTyp.Wszystkie)
        Dim SQL As String = "SELECT UmowyZleceniaRachunki.NUMER as nrrachunku,UmowyZlecenia.NUMER as numerumowy"
        SQL = SQL & " FROM UmowyZleceniaRachunki INNER JOIN UmowyZlecenia ON UmowyZleceniaRachunki.umowa_id=UmowyZlecenia.id WHERE "

        Dim WHERE As String = "okres_id=" & OkresID

        If PracID < 0 Then
            Dim k As New Kadry
            WHERE = WHERE & " and UmowyZleceniaRachunki.prac_id IN (" & k.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
        Else
            WHERE = WHERE & " and UmowyZleceniaRachunki.prac_id=" & PracID
        End If

        If Typ <> enUmowaZleceiaTyp.Wszystkie Then
            WHERE = WHERE & " AND UmowyZlecenia.rodzaj=" & Typ
        End If

        SQL = SQL & WHERE

        NrRachunku = ""
        ' Both outputs are reset first, so with no matching bills the caller gets empty strings,
        ' not its old values.
        NrUmowy = ""
        Dim d As DataTable
        d = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        Dim r As DataRow
        For Each r In d.Rows
            ' The separator is added before each value after the first, so two bills R1 and R2
            ' give "R1;R2" with no trailing ";". The query has no ORDER BY, so the order is
            ' whatever the database returns.
            If NrRachunku.Length > 0 Then NrRachunku = NrRachunku & ";"
            If NrUmowy.Length > 0 Then NrUmowy = NrUmowy & ";"
            NrRachunku = NrRachunku & r(0)
            NrUmowy = NrUmowy & r(1)
        Next

    End Sub

    ''' <summary>
    ''' Limits the sum to bills with a health contribution above 0. The caller's ANDWHERE is
    ''' appended after this filter, so it must begin with " and ".
    ''' </summary>
    Function UZObliczoneGet_tylkopodlegzdrow(ByVal PracID As Long, Rok As Integer, OdMies As Integer, Optional DoMIes As Integer = 0, Optional Typ As Place.enUmowaZleceiaTyp = enUmowaZleceiaTyp.Wszystkie, Optional Wedlug As Place.enSkladnikiWedlugTypu = enSkladnikiWedlugTypu.Standard, Optional ANDWHERE As String = "") As structUmowaZlecenieWynagrodzenie
        Return UZObliczoneGet(PracID, Rok, OdMies, DoMIes, Typ, Wedlug, " and KWOTA_zuszdrowotne>0" & ANDWHERE)
    End Function

    ''' <summary>
    ''' Limits the sum to bills with social insurance contributions above 0. It passes the caller's
    ''' ANDWHERE on in the same way.
    ''' </summary>
    Function UZObliczoneGet_tylkopodlegzus(ByVal PracID As Long, Rok As Integer, OdMies As Integer, Optional DoMIes As Integer = 0, Optional Typ As Place.enUmowaZleceiaTyp = enUmowaZleceiaTyp.Wszystkie, Optional Wedlug As Place.enSkladnikiWedlugTypu = enSkladnikiWedlugTypu.Standard, Optional ANDWHERE As String = "") As structUmowaZlecenieWynagrodzenie
        Return UZObliczoneGet(PracID, Rok, OdMies, DoMIes, Typ, Wedlug, " and KWOTA_zussklubezp>0" & ANDWHERE)
    End Function


    ''' <summary>
    ''' Sums the bills of all periods returned by OkresyRozliczWMiesiacuGetSql for the year, month
    ''' range and grouping mode. That SQL is placed directly after IN, so it must be a parenthesised
    ''' list. This variant joins UmowyZlecenia and also counts the bills.
    ''' </summary>
    Function UZObliczoneGet(ByVal PracID As Long, Rok As Integer, OdMies As Integer, Optional DoMIes As Integer = 0, Optional Typ As Place.enUmowaZleceiaTyp = enUmowaZleceiaTyp.Wszystkie, Optional Wedlug As Place.enSkladnikiWedlugTypu = enSkladnikiWedlugTypu.Standard, Optional ANDWHERE As String = "") As structUmowaZlecenieWynagrodzenie
        Dim SQL As String = "SELECT SUM(KWOTA_bruttozvat) as KWOTA_bruttozvat,SUM(KWOTA_vat) as KWOTA_vat,SUM(KWOTA_brutto) as KWOTA_brutto,SUM(KWOTA_koszty) as KWOTA_koszty,SUM(KWOTA_podstopodatkowania) as KWOTA_podstopodatkowania,SUM(KWOTA_podatek) as KWOTA_podatek,SUM(KWOTA_netto) as KWOTA_netto,SUM(KWOTA_potracen) as KWOTA_potracen,SUM(KWOTA_zussklubezp) as KWOTA_zussklubezp"
        SQL = SQL + ",sum(KWOTA_zuszdrowotne) as KWOTA_zuszdrowotne,sum(ZUSSKL_zdrowodlicz) as ZUSSKL_zdrowodlicz,sum(ZUSSKL_zdrownalicz) as ZUSSKL_zdrownalicz,sum(ZUSSKL_emer) as ZUSSKL_emer,sum(ZUSSKL_rent) as ZUSSKL_rent,sum(ZUSSKL_rent2) as ZUSSKL_rent2,sum(ZUSSKL_chor) as ZUSSKL_chor,sum(ZUSSKL_wyp) as ZUSSKL_wyp,sum(ZUSSKL_fp) as ZUSSKL_fp,sum(ZUSSKL_fgsp) as ZUSSKL_fgsp"
        ' COUNT of a column counts only rows where it is not NULL, so ILE_WYSTAPIEN is the number
        ' of matching bills with a KWOTA_bruttozvat value.
        SQL = SQL + ",COUNT(KWOTA_bruttozvat) AS ILE_WYSTAPIEN"
        SQL = SQL & " FROM UmowyZleceniaRachunki INNER JOIN UmowyZlecenia ON UmowyZleceniaRachunki.umowa_ID=UmowyZlecenia.id"
        SQL = SQL & " WHERE "

        Dim SQL_Z As String = "SELECT SUM(KWOTA_podatek) as KWOTA_podatek FROM UmowyZleceniaRachunki INNER JOIN UmowyZlecenia ON UmowyZleceniaRachunki.umowa_ID=UmowyZlecenia.id WHERE podatek_zryczaltowany_typ=1 and "
        Dim SQL_Z2 As String = "SELECT SUM(KWOTA_podatek) as KWOTA_podatek FROM UmowyZleceniaRachunki INNER JOIN UmowyZlecenia ON UmowyZleceniaRachunki.umowa_ID=UmowyZlecenia.id WHERE podatek_zryczaltowany_typ=2 and "

        Dim WHERE As String = "okres_id IN " & OkresyRozliczWMiesiacuGetSql(Rok, OdMies, DoMIes, Wedlug, False)

        If PracID < 0 Then
            Dim k As New Kadry
            WHERE = WHERE & " and UmowyZleceniaRachunki.prac_id IN (" & k.GetSqlPracownicyIDFromGroup(PracID, "id", False, False) & ")"
        Else
            WHERE = WHERE & " and UmowyZleceniaRachunki.prac_id=" & PracID
        End If

        If Typ <> enUmowaZleceiaTyp.Wszystkie Then
            WHERE = WHERE & " AND UmowyZleceniaRachunki.rodzaj=" & Typ
        End If

        ' ANDWHERE is appended unchanged to the end of the clause. It must therefore start with
        ' its own " and ", and it applies to all three queries.
        WHERE = WHERE & ANDWHERE
        SQL = SQL & WHERE
        SQL_Z = SQL_Z & WHERE
        SQL_Z2 = SQL_Z2 & WHERE

        Dim d As DataTable
        Dim d_z As DataTable
        Dim d_z2 As DataTable
        d = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL, False, "ADO.NET")
        d_z = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL_Z, False, "ADO.NET")
        d_z2 = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SQL_Z2, False, "ADO.NET")
        ' No payout queries per payment form are run here, so Nothing is passed in place of those
        ' two rows.
        Return UZRachunekGetShort(d.Rows(0), d_z.Rows(0), d_z2.Rows(0), Nothing, Nothing)

    End Function
#End Region

End Class
