' Prints a bank transfer order listing the transfers loaded for a year, month, bank and transfer
' type, with one two-line table entry per payee and a running total of amounts. Init runs first:
' it reads the parameters, sets up the column layout and fetches the rows from LogicPlace.
' PrintTitle then draws the company and bank header. PrintDetail is called once per row at
' CurrentDetail and adds that row's amount to Sum(3), which the base class prints as the total.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class prPrzelewZbiorowka
    Inherits Wydruki.prReportBaseSum

    Private Enum enTyp
        ZaWyplaty = 0
        ZaDeklaracje = 1
        ZaUmowyZlecenia = 2
        ZaUmowyZleceniaPodatek = 3
        ZaZaliczki = 4
    End Enum

    Protected LogicPlace As New Logic.Place()

    Private Typ As Logic.Place.enPrzelewyTyp
    Private _rok As Integer
    Private _mies As Integer
    Private _OkresyID As String
    Private _BankID As Long


    Public Sub New()
        MyBase.New()
        ' Each record is printed on two text lines, so the detail section is twice the row height.
        Me.DocumentName = "Zbiorówka o przelewów"
        Me.Item(enSections.Title) = 170
        Me.Item(enSections.Detail) = Me.Reportww * 2
    End Sub

    Public Overrides Sub Init()
        ' Only the type, year and month appear in RequiredParameters; "bank.id" falls back to 0
        ' and "okresyid" to the empty-string default.
        Typ = CType(Me.Parameters("przelew.typ", ""), Logic.Place.enPrzelewyTyp)
        _rok = CType(Me.Parameters("rok", ""), Integer)
        _mies = CType(Me.Parameters("miesiac", ""), Integer)
        _OkresyID = CType(Me.Parameters("okresyid", ""), String)
        _BankID = CType(Me.Parameters("bank.id", 0), Long)

        Me.ReportHeaders1 = New String() {"Pracownik", "Przelew"}
        Me.ReportHeaders2 = New String() {"Nazwisko i imię", "Adres", "Konto", "Kwota"}
        Me.ReportAlignment = New System.Drawing.ContentAlignment() _
                    {System.Drawing.ContentAlignment.MiddleLeft, _
                     System.Drawing.ContentAlignment.MiddleLeft, _
                     System.Drawing.ContentAlignment.MiddleLeft, _
                     System.Drawing.ContentAlignment.MiddleRight}
        ' Header boundaries 0-390-720 make "Pracownik" span the name and address columns and
        ' "Przelew" span the account and amount columns of ReportColsWidth.
        Me.ReportHeadersWidth = New Integer() {0, 390, 720}
        Me.ReportColsWidth = New Integer() {0, 160, 390, 620, 720}
        Me.ReportFmt = New enFmt() _
                    {enFmt.enString, _
                     enFmt.enString, _
                     enFmt.enString, _
                     enFmt.enDecimal}
        ' Only the amount column is summed, matching the single Sum(3) accumulation in
        ' PrintDetail.
        Me.SumMark = New Boolean() {False, False, False, True}
        Me.ReportTitles = New String() {"DYSPOZYCJA PRZELEWU", "z konta: " & Me.Parameters("przelew.rachunek", "")}

        Me.ReportData = LogicPlace.PrzelewyGetListDetail(_rok, _mies, _BankID, Me.Typ, Me._OkresyID)

    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"przelew.typ", "rok", "miesiac"}
    End Function


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)
        Dim y As Integer = 70
        Dim f As New Logic.Firma(False)
        Dim fs As String = f.NazwaSkrocona.Trim
        If fs = "" Then fs = f.Nazwa
        Me.DrawString(g, "Firma: " & fs, Me.Fonts(enStandardFont.Tekst8), 0, y, Windows.Forms.HorizontalAlignment.Left)
        Me.DrawString(g, "NIP: " & f.Nip & ", REGON: " & f.Regon, Me.Fonts(enStandardFont.Tekst8), 0, y, Windows.Forms.HorizontalAlignment.Left)
        y += 10
        Dim bm As New Logic.CalritixCommon
        Dim b As Logic.CalritixCommon.structBank = bm.BankFromID(_BankID)
        Me.DrawString(g, "BANK: " & b.Nazwa, Me.Fonts(enStandardFont.Tekst8), 0, y, Windows.Forms.HorizontalAlignment.Left)
        ' Spaces are stripped so that the substring below counts only account digits.
        Dim r As String = Me.Parameters("przelew.rachunek", "").Replace(" ", "")
        ' For an account string longer than 10 characters, the 8 characters after the first two
        ' are shown, e.g. "12 3456 7890 1234" becomes "1234567890 1234" after stripping and yields
        ' "34567890"; shorter strings are printed whole.
        If r.Length > 10 Then
            r = r.Substring(2, 8)
        End If
        Me.DrawString(g, "Numer banku: " & r, Me.Fonts(enStandardFont.Tekst8), 0, y, Windows.Forms.HorizontalAlignment.Left)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        ' Draws the cell grid for the full two-line height before the text is placed.
        Me.DrawTableRow(g, System.Drawing.Pens.Black, Me.ReportColsWidth, 0, Me.Reportww * 2, False, True)

        Dim Row As System.Data.DataRow = Me.ReportData.Rows(Me.CurrentDetail)
        Dim Cnt As Integer = 5
        Dim Data As String = Row(0).ToString.Trim
        Dim Data1 As String = ""
        Dim Data2 As String = ""
        ' Row(0) is split at its last space, so "AAA BBB CCC" gives "AAA BBB" on the first line
        ' and "CCC" on the second; a value with no space stays whole on line one and line two's
        ' name cell is empty.
        Dim i As Integer = Data.LastIndexOf(" ")
        If i > 0 Then
            Data1 = Data.Substring(0, i).Trim
            Data2 = Data.Substring(i).Trim
        Else
            Data1 = Data
        End If
        ' Cnt - 2 is 3, so S holds the four printed cells.
        Dim S(Cnt - 2) As String

        S(0) = Data1
        S(1) = Me.fmtString(CType(Row(1).ToString, String), Me.ReportFmt(1))
        S(2) = Me.fmtString(CType(Row(3).ToString, String), Me.ReportFmt(2))
        S(3) = Me.fmtString(CType(Row(4).ToString, String), Me.ReportFmt(3))

        ' The first line holds the name head, Row(1) in the address column, the account from
        ' Row(3) and the amount from Row(4).
        Me.DrawTableRowText(g, System.Drawing.Brushes.Black, Me.ReportFont, S, Me.ReportColsWidth, Me.ReportAlignment, 0, Me.Reportww)

        S(0) = Data2
        S(1) = Me.fmtString(CType(Row(2).ToString, String), Me.ReportFmt(1))
        S(2) = ""
        S(3) = ""
        ' The second line starts at vertical offset Reportww and holds only the last name word and
        ' Row(2) in the address column.
        Me.DrawTableRowText(g, System.Drawing.Brushes.Black, Me.ReportFont, S, Me.ReportColsWidth, Me.ReportAlignment, Me.Reportww, Me.Reportww)


        ' The amount is added with 0 passed to CorrectNull as the default for a missing value.
        Me.Sum(3) += CorrectNull(Row(4), 0)
    End Sub
End Class
