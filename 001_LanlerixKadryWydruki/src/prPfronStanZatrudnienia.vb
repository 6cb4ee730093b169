' Prints a PFRON employment report with one row per day, with headcount and FTE columns each split
' into total, able-bodied, disabled and three disability degrees. The constructor fixes the
' portrait layout, fonts and report variant. Init reads the miesiac and rok parameters listed by
' RequiredParameters, builds thirteen columns and loads the month's rows for that variant.
' PrintSummary then adds an average row and printed notes describing which people the chosen
' variant counts.
Imports Lanlerix.Kadry.Logic
Imports System.Drawing

Friend Class prPfronStanZatrudnienia
    Inherits prReportBaseSum

    Protected LogicKadry As New Logic.Kadry
    ''' <summary>
    ''' Set in the constructor. Init passes it to the data query, and PrintSummary picks the
    ''' explanatory notes by it, so both variants share one layout.
    ''' </summary>
    Public repTyp As enrepTyp

    Public Sub New(ByVal Rodzaj As enrepTyp)
        Me.OrientationPortrait = True
        Me.DocumentName = "Średnie zatrudnienie"
        Me(enSections.Title) = 85
        Me.ReportHeaderFont = New Font("Times New Roman CE", 9, FontStyle.Bold)
        Me.ReportFont = New Font("Times New Roman CE", 9, FontStyle.Regular)
        repTyp = Rodzaj
    End Sub

    Public Enum enrepTyp
        StanZatrudnienia = 1
        BiezacyStanZatrudnienia = 2
    End Enum

#Region " Initialize report "
    Public Overrides Sub Init()
        MyBase.Init()

        Me.ReportHeaders1 = New String() {"Dzień", "Osoby", "Etaty"}
        ' These top header boundaries match the column boundaries built below: 380 = 50 + 6×55 and
        ' 710 = 50 + 12×55. So "Osoby" spans columns 1–6 and "Etaty" spans columns 7–12.
        Me.ReportHeadersWidth = New Integer() {0, 50, 380, 710}
        Me.ReportHeaders2 = New String() {"Nr", "Razem", "Pełnospr.", "Niepełnospr.", "N. K.1", "N. K.2", "N. K.3", _
                    "Razem", "Pełnospr.", "Niepełnospr.", "N. K.1", "N. K.2", "N. K.3"}

        ' Thirteen columns (indices 0–12) need thirteen alignments, formats and sum flags but
        ' fourteen width entries, because ReportColsWidth holds column boundaries rather than
        ' widths.
        Me.ReportAlignment = New ContentAlignment(12) {}
        Me.ReportColsWidth = New Integer(13) {}
        Me.ReportFmt = New enFmt(12) {}
        Me.SumMark = New Boolean(12) {}

        Me.ReportAlignment(0) = ContentAlignment.MiddleCenter
        Me.ReportColsWidth(0) = 0
        Me.ReportColsWidth(1) = 50
        Me.ReportFmt(0) = enFmt.enNumber
        Me.SumMark(0) = False
        ' Each data column is 55 wide starting at 50, so column 1 runs 50–105 and column 12 ends
        ' at 710. Every data column is summed and uses the three-decimal format.
        For i As Integer = 1 To 12
            Me.ReportAlignment(i) = ContentAlignment.MiddleRight
            Me.ReportColsWidth(i + 1) = Me.ReportColsWidth(i) + 55
            Me.ReportFmt(i) = enFmt.enDecimal3
            Me.SumMark(i) = True
        Next

        ' CInt needs numeric miesiac and rok values; both feed the title and the query.
        Dim miesiac As Integer = CInt(Me.Parameters("miesiac", ""))
        Dim rok As Integer = CInt((Me.Parameters("rok", "")))

        Select Case Me.repTyp
            Case enrepTyp.StanZatrudnienia
                Me.ReportTitles = New String() {"PFRON - stan zatrudnienia", _
                        "w miesiącu: " & miesiac & " rok: " & rok}

                ' Both variants call the same query with repTyp and differ here only in the title,
                ' so any difference in the people counted comes from how the query uses repTyp.
                ReportData = LogicKadry.PFRONSrednieZatrudnienieNaMiesiacGetTB(miesiac, rok, Me.repTyp)

            Case enrepTyp.BiezacyStanZatrudnienia
                Me.ReportTitles = New String() {"PFRON - bieżący stan zatrudnienia", _
                       "w miesiącu: " & miesiac & " rok: " & rok}

                ReportData = LogicKadry.PFRONSrednieZatrudnienieNaMiesiacGetTB(miesiac, rok, Me.repTyp)
        End Select

    End Sub

#End Region

#Region " Print summary "

    Protected Overrides Sub PrintSummary(ByVal g As Graphics)

        ' Two boundaries, 0 and the last header boundary (710), give one cell spanning the whole
        ' table width for the "Srednia" label band.
        Dim Clw As Integer() = New Integer(1) {0, Me.ReportHeadersWidth(Me.ReportHeadersWidth.Length - 1)}

        FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, Clw, 0, Me.Reportww, False, True)
        Dim txt() As String = New String() {"Srednia"}
        Dim aaa() As ContentAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft}

        DrawTableRowText(g, Me.ReportDrawBrushes, Me.ReportHeaderFont, txt, Clw, aaa, 0, Me.Reportww)
        DrawTableRow(g, Pens.Black, Me.ReportColsWidth, Me.Reportww, Me.Reportww, True, True)

        'dodajemy wiersz podsumowania
        Dim rowCnt As Integer = ReportData.Rows.Count
        Dim colCnt As Integer = Sum.Length
        Dim SmpTxt As String() = New String(colCnt - 1) {}
        For i As Integer = 0 To colCnt - 1
            If Me.SumMark(i) Then
                ' Each average is the column sum divided by the number of data rows. For example,
                ' 620 over 31 daily rows prints 20 in three-decimal format. The unsummed Nr column
                ' stays blank.
                SmpTxt(i) = Me.fmtString(CStr(Sum(i) / rowCnt), Me.ReportFmt(i))
            Else
                SmpTxt(i) = ""
            End If
        Next

        DrawTableRowText(g, Brushes.Black, Me.ReportFont, SmpTxt, Me.ReportColsWidth, Me.ReportAlignment, Me.Reportww, Me.Reportww)

        ' The notes start 25 units below Reportww. Every note line is given the same yy, so their
        ' vertical spacing depends on DrawString.
        Dim yy As Integer = Me.Reportww + 25

        Select Case repTyp
            Case enrepTyp.StanZatrudnienia

                ' These notes say the report serves the DEK, INF and WND declarations and define
                ' N.K.1–3 as light, moderate and significant disability. They also list the
                ' absences that exclude able-bodied and disabled people from the counts.
                Me.DrawString(g, "Raport przeznaczony dla deklaracji PRFON - DEK; INF; WND", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "Kolumny N.K.1; N.K.2; N.K. 3 oznaczają stopnie niepełnosprawności ", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "N.K.1 oznacza stopień Lekki/ N.K.2  oznacza  stopień Umiarkowany /  N.K.3 oznacza stopień Znaczny", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "Na raporcie uwzględnione zostały osoby: ", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "Pełnosprawne (wg kodu tytułu ubezpieczenia ZUS), które w polu ‘Typ pracownika’ mają zaznaczone 'Pracownik', z uwzględnieniem daty przyjęcie i zwolnienia oraz ", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "   wymiaru etatu, pod warunkiem, że osoby te nie mają wpisanych nieobecnościami: Urlop wychowawczy, Służba wojskowa, Okres rehabilitacyjny,", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "   Urlop bezpłatny – obligatoryjny, urlopy rodzicielskie.", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "Niepełnosprawne (wg kodu tytułu ubezpieczenia ZUS), które w polu ‘Typ pracownika’ mają zaznaczone 'Pracownik' albo 'Uczeń', z uwzględnieniem dat przyjęcie", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "    i zwolnienia oraz wymiaru etatu, pod warunkiem, że osoby te nie maja wpisanych nieobecnościami: Urlop bezpłatny, Urlop bezpłatny – obligatoryjny.", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)

            Case enrepTyp.BiezacyStanZatrudnienia

                ' The current-state notes target WND fields 39 and 40. They also count owners and
                ' partners and name a different set of excluding leave types.
                Me.DrawString(g, "Raport przeznaczony dla deklaracji PFRON – WND (pola 39 i 40)", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "Kolumny N.K.1; N.K.2; N.K. 3 oznaczają stopnie niepełnosprawności ", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "N.K.1 oznacza stopień Lekki/ N.K.2  oznacza  stopień Umiarkowany /  N.K.3 oznacza stopień Znaczny", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "Na raporcie uwzględnione zostały osoby: ", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "Pełnosprawne oraz Niepełnosprawne, które w polu ‘Typ pracownika’ mają zaznaczone 'Pracownik', 'Właściciel' oraz 'Wspólnik' z uwzględnieniem daty przyjęcie", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "i zwolnienia Pracowników oraz wymiaru etatu dla każdego z wymienionych ‘Typów pracownika’, pod warunkiem, że osoby te nie mają wpisanych", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
                Me.DrawString(g, "nieobecnościami: Urlop wychowawczy, Urlop macierzyński, Urlop macierzyński dodatkowy, Urlop rodzicielski, Urlop ojcowski.", Me.Fonts(enStandardFont.Tekst6), 0, yy, HorizontalAlignment.Left)
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Names the parameters that Init converts with CInt, so both must be supplied before Init
    ''' runs.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"miesiac", "rok"}
    End Function

End Class
