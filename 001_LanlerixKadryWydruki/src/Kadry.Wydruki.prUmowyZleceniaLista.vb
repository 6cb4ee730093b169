' Prints payroll reports for commission contracts and per-period pay component cards by filling in
' a shared report base with data, layout and titles. Constructors fix orientation, fonts and
' section heights as multiples of the line height Reportww. Init reads the Parameters collection
' and loads ReportData through Logic.Place, and PageInit sets headers, column edges, formats and
' alignment. In the contract pay list each record fills two stacked text lines per column, and
' PrintDetail adds each row into Sum, which PrintSummary prints later, so the totals are complete
' only after every detail row has been printed. Subclasses call MyBase.Init and MyBase.PageInit
' first, so their own settings and titles replace the shared defaults.
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Drawing.Drawing2D
Imports dsKadry = Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class prUmowyZleceniaLista
    Inherits prReportBaseSum

    Public Sub New()
        ' Landscape because the eleven columns reach 1050 units across.
        priv_Print.DefaultPageSettings.Landscape = True
        DocumentName = "Lista umów zleceń"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 9, FontStyle.Regular)

        ' Each section height is counted in text lines of Reportww units. Start page and detail
        ' hold two stacked lines plus 2 spare units (18 * 2 + 2 = 38), and the summary holds
        ' exactly two lines (36).
        Reportww = 18
        Me.Item(enSections.StartPage) = Reportww * 2 + 2
        Me.Item(enSections.Detail) = Reportww * 2 + 2
        Me.Item(enSections.Summary) = Reportww * 2
    End Sub
    Overrides Sub Init()

        Dim groupid As Integer
        Dim Okresid As Long
        Dim typ As Integer
        Dim pl As New Logic.Place
        Dim okres As Logic.Place.structOkres

        groupid = Parameters("groupid", "")
        Okresid = CLng(Parameters("okresid", ""))
        okres = pl.OkresGetStruct(Okresid)
        typ = Parameters("uzl.typ", "")

        ' Builds the second title line. Typ 0 adds only the period name, typ 1 to 5 adds the
        ' period name and the contract kind looked up in Kadrydictionary.xml, and typ 6 or above
        ' keeps only month/year.
        Dim okresstr As String = "w " & okres.Miesiac & "/" & okres.Rok
        If typ < 6 Then
            okresstr &= ", okres: " & okres.Nazwa
        End If
        Dim dict As Common.Xml.Dictionary
        If typ > 0 And typ < 6 Then
            dict = New Common.Xml.Dictionary("Kadrydictionary.xml")
            okresstr &= ", rodzaj: " & dict.GetName("umowazlecenie.typ", typ)
        End If

        ' Has 22 flags (indices 0 to 21). Flags are set exactly on 4 to 20, the Sum slots that
        ' PrintDetail fills.
        SumMark = New Boolean(21) {0, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 0}
        Me.ReportTitles = New String() {"LISTA WYNAGRODZEŃ Z UMÓW", okresstr}
        ' Loaded once per report; PrintDetail reads one row of this table per detail section,
        ' indexed by CurrentDetail.
        ReportData = pl.SkladnikiAnalizaDetUmowyZlecenia(okres, groupid, typ, False)

    End Sub
    Protected Overrides Sub PageInit(ByVal g As Graphics)
        Me.ReportHeaders1 = New String() {"Pracownik", "Nr.umowy", "Kwoty", "Składki ZUS", "Kwoty", "Podpis"}
        Me.ReportHeaders2 = New String() {"Nazwisko i imię", "Nr. rach.", "Brutto z VAT", "VAT", "Brutto", "Koszty", "Emeryt.", "Rent.", "Chorob.", "Wypadk.", "Zdrow.", "FP", "FGSP", "Podatek", "Do wypłaty", "Zleceniob."}
        ' These 12 edges bound 11 columns, and column k lies between edges k and k+1. For example,
        ' column 2 (gross with VAT over VAT) spans 230 to 320.
        Me.ReportColsWidth = New Integer() {0, 150, 230, 320, 410, 500, 590, 680, 770, 860, 950, 1050}

        Me.ReportFmt = New enFmt() {enFmt.enString, enFmt.enString, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces, enFmt.enDecimalNoSpaces}
        Me.ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight}

    End Sub
    Overrides Function RequiredParameters() As String()
        ' Names of the parameters this report declares as required.
        Return New String() {"rok", "miesiac"}
    End Function
    Protected Overrides Sub PrintStartPage(ByVal g As System.Drawing.Graphics)
        ' Fills the header band as two lines, the second call starting one line height (Reportww)
        ' lower.
        Call FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, Me.ReportColsWidth, 0, Reportww, False, True)
        Call FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, Me.ReportColsWidth, Reportww, Reportww, True, True)

        ' c1 holds the upper line and c2 the lower line of each of the 11 columns, so every column
        ' shows a pair of labels.
        Dim c1(10), c2(10) As String

        c1(0) = "Nazwisko" : c2(0) = "Imię"
        c1(1) = "Nr.Umowy" : c2(1) = "NrRach."
        c1(2) = "Brutto z vat" : c2(2) = "Vat"
        c1(3) = "Brutto" : c2(3) = "Koszty"
        c1(4) = "Skl.zus ubezp." : c2(4) = "Zdrowotne"
        c1(5) = "Zdrow.odliczane" : c2(5) = "Podatek"
        c1(6) = "Emerytalne ubezp." : c2(6) = "Emerytalne platnik"
        c1(7) = "Rentowe ubezp." : c2(7) = "Rentowe platnik"
        c1(8) = "Chorobowe" : c2(8) = "Wypadkowe"
        c1(9) = "FP" : c2(9) = "FGSP"
        c1(10) = "Do wypłaty" : c2(10) = "Podpis"

        Call DrawTableRowText(g, Me.ReportDrawBrushes, Me.ReportHeaderFont, c1, Me.ReportColsWidth, Me.ReportAlignment, 0, Reportww)
        Call DrawTableRowText(g, Me.ReportDrawBrushes, Me.ReportHeaderFont, c2, Me.ReportColsWidth, Me.ReportAlignment, Reportww, Reportww)

    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)

        ' The grid is drawn before the bounds check, so a detail slot past the last row still
        ' prints as an empty two-line frame.
        Call DrawTableRow(g, Pens.Black, Me.ReportColsWidth, 0, Reportww, False, True)
        Call DrawTableRow(g, Pens.Black, Me.ReportColsWidth, Reportww, Reportww, True, True)


        ' Stops once CurrentDetail passes the last row index; an empty table never reaches the
        ' field reads below.
        If CurrentDetail > ReportData.Rows.Count - 1 Then Exit Sub

        Dim r As DataRow = ReportData.Rows.Item(CurrentDetail)
        Dim cols As Integer = r.Table.Columns.Count

        ' Per-record pairs follow the header layout, for example column 0 is surname over first
        ' name and column 3 is gross over costs.
        Dim c1(10), c2(10) As String

        c1(0) = fmtString(r.Item("nazwisko").ToString, Print.enFmt.enString)
        c2(0) = fmtString(r.Item("imie1").ToString, Print.enFmt.enString)
        c1(1) = fmtString(r.Item("nrumowy").ToString, Print.enFmt.enString)
        c2(1) = fmtString(r.Item("nrrachunku").ToString, Print.enFmt.enString)
        c1(2) = fmtString(r.Item("KWOTA_bruttozvat").ToString, Print.enFmt.enDecimal)
        c2(2) = fmtString(r.Item("KWOTA_vat").ToString, Print.enFmt.enDecimal)
        c1(3) = fmtString(r.Item("KWOTA_brutto").ToString, Print.enFmt.enDecimal)
        c2(3) = fmtString(r.Item("KWOTA_koszty").ToString, Print.enFmt.enDecimal)
        c1(4) = fmtString(r.Item("KWOTA_zussklubezp").ToString, Print.enFmt.enDecimal)
        c2(4) = fmtString(r.Item("KWOTA_zuszdrowotne").ToString, Print.enFmt.enDecimal)
        c1(5) = fmtString(r.Item("ZUSSKL_zdrowodlicz").ToString, Print.enFmt.enDecimal)
        c2(5) = fmtString(r.Item("KWOTA_podatek").ToString, Print.enFmt.enDecimal)
        c1(6) = fmtString(r.Item("ZUSSKL_emer").ToString, Print.enFmt.enDecimal)
        c2(6) = fmtString(r.Item("ZUSSKL_emer").ToString, Print.enFmt.enDecimal)
        c1(7) = fmtString(r.Item("ZUSSKL_rent").ToString, Print.enFmt.enDecimal)
        c2(7) = fmtString(r.Item("ZUSSKL_rent2").ToString, Print.enFmt.enDecimal)
        c1(8) = fmtString(r.Item("ZUSSKL_chor").ToString, Print.enFmt.enDecimal)
        c2(8) = fmtString(r.Item("ZUSSKL_wyp").ToString, Print.enFmt.enDecimal)
        c1(9) = fmtString(r.Item("ZUSSKL_fp").ToString, Print.enFmt.enDecimal)
        c2(9) = fmtString(r.Item("ZUSSKL_fgsp").ToString, Print.enFmt.enDecimal)
        c1(10) = fmtString(r.Item("KWOTA_netto").ToString, Print.enFmt.enDecimal)
        c2(10) = ""

        Call DrawTableRowText(g, Brushes.Black, Me.ReportFont, c1, Me.ReportColsWidth, Me.ReportAlignment, 0, Reportww)
        Call DrawTableRowText(g, Brushes.Black, Me.ReportFont, c2, Me.ReportColsWidth, Me.ReportAlignment, Reportww, Reportww)

        ' The Sum index is 2 * column + line (0 for upper, 1 for lower). So c1(2) goes to Sum(4),
        ' c2(2) goes to Sum(5), and c1(10) goes to Sum(20); c2(10) is the signature cell and has
        ' no total.
        Sum(4) += r.Item("KWOTA_bruttozvat")
        Sum(5) += r.Item("KWOTA_vat")
        Sum(6) += r.Item("KWOTA_brutto")
        Sum(7) += r.Item("KWOTA_koszty")
        Sum(8) += r.Item("KWOTA_zussklubezp")
        Sum(9) += r.Item("KWOTA_zuszdrowotne")
        Sum(10) += r.Item("ZUSSKL_zdrowodlicz")
        Sum(11) += r.Item("KWOTA_podatek")
        Sum(12) += r.Item("ZUSSKL_emer")
        Sum(13) += r.Item("ZUSSKL_emer")
        Sum(14) += r.Item("ZUSSKL_rent")
        Sum(15) += r.Item("ZUSSKL_rent2")
        Sum(16) += r.Item("ZUSSKL_chor")
        Sum(17) += r.Item("ZUSSKL_wyp")
        Sum(18) += r.Item("ZUSSKL_fp")
        Sum(19) += r.Item("ZUSSKL_fgsp")
        Sum(20) += r.Item("KWOTA_netto")

    End Sub

    ''' <summary>
    ''' Reverses the detail mapping: column k prints Sum(2k) above Sum(2k+1). For example, column 5
    ''' shows Sum(10) over Sum(11).
    ''' </summary>
    Protected Overrides Sub PrintSummary(ByVal g As Graphics)

        Call FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, Me.ReportColsWidth, 0, Reportww, False, True)
        Call FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, Me.ReportColsWidth, Reportww, Reportww, True, True)

        Dim c1(10), c2(10) As String

        ' The first two columns are text in the details, so the summary shows a label there and no
        ' totals.
        c1(0) = "Podsumowanie" : c2(0) = ""
        c1(1) = "" : c2(1) = ""
        c1(2) = fmtString(Sum(4), Print.enFmt.enDecimal) : c2(2) = fmtString(Sum(5), Print.enFmt.enDecimal)
        c1(3) = fmtString(Sum(6), Print.enFmt.enDecimal) : c2(3) = fmtString(Sum(7), Print.enFmt.enDecimal)
        c1(4) = fmtString(Sum(8), Print.enFmt.enDecimal) : c2(4) = fmtString(Sum(9), Print.enFmt.enDecimal)
        c1(5) = fmtString(Sum(10), Print.enFmt.enDecimal) : c2(5) = fmtString(Sum(11), Print.enFmt.enDecimal)
        c1(6) = fmtString(Sum(12), Print.enFmt.enDecimal) : c2(6) = fmtString(Sum(13), Print.enFmt.enDecimal)
        c1(7) = fmtString(Sum(14), Print.enFmt.enDecimal) : c2(7) = fmtString(Sum(15), Print.enFmt.enDecimal)
        c1(8) = fmtString(Sum(16), Print.enFmt.enDecimal) : c2(8) = fmtString(Sum(17), Print.enFmt.enDecimal)
        c1(9) = fmtString(Sum(18), Print.enFmt.enDecimal) : c2(9) = fmtString(Sum(19), Print.enFmt.enDecimal)
        c1(10) = fmtString(Sum(20), Print.enFmt.enDecimal) : c2(10) = ""

        Call DrawTableRowText(g, Brushes.Black, Me.ReportFont, c1, Me.ReportColsWidth, Me.ReportAlignment, 0, Reportww)
        Call DrawTableRowText(g, Brushes.Black, Me.ReportFont, c2, Me.ReportColsWidth, Me.ReportAlignment, Reportww, Reportww)

    End Sub

End Class

''' <summary>
''' Shared layout for the yearly lists of civil contracts. Subclasses add titles and data after
''' calling this Init.
''' </summary>
Friend Class prUmowyZleceniaList
    Inherits prReportBase

    Sub New()
        DocumentName = "Lista umów cywilnych"
        OrientationPortrait = False
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        Me.ReportHeaders1 = New String() {"Pracownik", "Umowa"}
        Me.ReportHeaders2 = New String() {"Nazwisko i imię", "Typ", "Data od", "Data do", "Dni"}
        Me.ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight}
        ' Header edges make the first header cover 0 to 300 over the name column and the second
        ' cover 300 to 1000 over the four contract columns.
        Me.ReportHeadersWidth = New Integer() {0, 300, 1000}
        ' Five columns: name 0 to 300, type 300 to 750, dates 750 to 850 and 850 to 950, and days
        ' 950 to 1000.
        Me.ReportColsWidth = New Integer() {0, 300, 750, 850, 950, 1000}
        Me.ReportFmt = New enFmt() {enFmt.enString, enFmt.enString, enFmt.enDate, enFmt.enDate, enFmt.enNumber}

    End Sub

End Class

Friend Class prUmowyZleceniaListDzial
    Inherits prUmowyZleceniaList

    ''' <summary>
    ''' Set by the caller before Init. It both labels the title and is passed on to
    ''' UmowyZleceniaReport.
    ''' </summary>
    Public Typ As Logic.Place.enUmowaZleceiaTyp

    Public Overrides Sub Init()
        MyBase.Init()
        Dim rok As Integer = Parameters("rok", "")
        Dim typs As String = ""

        ' Nothing for an enum is its zero value. A zero Typ therefore adds no type label to the
        ' title and is passed on as zero.
        If Not Typ = Nothing Then
            Dim dict As New Common.Xml.Dictionary("Kadrydictionary.xml")
            typs = ", Typ: " & dict.GetName("umowazlecenie.typ", Typ)
        End If
        Me.ReportTitles = New String() {"Lista umów cywilnych", "Rok: " & rok & ", Dla: " & Parameters("groupidname", "") & typs}
        Dim bd As New Logic.Place
        ' The second argument is False here with a group id, while the per-employee list passes
        ' True with an employee id.
        Me.ReportData = bd.UmowyZleceniaReport(rok, False, CLng(Parameters("groupid", "")), Typ)
    End Sub

End Class

Friend Class prUmowyZleceniaListPrac
    Inherits prUmowyZleceniaList


    Public Overrides Sub Init()
        MyBase.Init()
        Dim rok As Integer = Parameters("rok", "")
        Me.ReportTitles = New String() {"Lista umów cywilnych", "Rok: " & rok & ", Dla: " & Parameters("prac.name", "")}
        Dim bd As New Logic.Place
        ' The employee list passes Nothing for the contract type, and the title names the employee
        ' from prac.name.
        Me.ReportData = bd.UmowyZleceniaReport(rok, True, CLng(Parameters("pracid", "")), Nothing)
    End Sub

End Class

''' <summary>
''' Shared page and column setup for pay component cards. Each card is one table of component name
''' and value, and the subclasses supply the data and the second title line.
''' </summary>
Public Class prKartaSkladnikowBase
    Inherits prReportBase

    ''' <summary>
    ''' prot_pracID holds an employee id in prKartaSkladnikowDet but a group id in
    ''' prKartaSkladnikowSUM.
    ''' </summary>
    Protected prot_rok, prot_mies, prot_okresID As Integer, prot_pracID As Long

    Public Sub New()
        priv_Print.DefaultPageSettings.Landscape = False
        DocumentName = "Karta składników"
        ReportHeaderFont = New Font("Times New Roman CE", 6, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 6, FontStyle.Regular)
        StandardFont = New Font("VERDANA", 8, FontStyle.Regular)

        ' A 14-unit line height. The title section is a fixed 80 units, the column header takes
        ' two lines and each component row takes one.
        Reportww = 14
        Me.Item(enSections.Title) = 80
        Me.Item(enSections.StartPage) = Reportww * 2
        Me.Item(enSections.Detail) = Reportww
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ' Period fields are kept for the title that the subclasses build in PageInit.
        prot_rok = Parameters("rok", "")
        prot_mies = Parameters("miesiac", "")
        prot_okresID = Parameters("okresid", "")
    End Sub

    Protected Overrides Sub PageInit(ByVal g As Graphics)
        Me.ReportHeaders1 = New String() {"Składniki płacy"}
        Me.ReportHeaders2 = New String() {"Składnik", "Wartość"}
        Me.ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight}
        ' One header spans both columns (0 to 420). Below it the component name takes 0 to 320 and
        ' the value takes 320 to 420.
        Me.ReportHeadersWidth = New Integer() {0, 420}
        Me.ReportColsWidth = New Integer() {0, 320, 420}
        Me.ReportFmt = New enFmt() {enFmt.enString, enFmt.enDecimal}
    End Sub

    Overrides Function RequiredParameters() As String()
        ' Names of the parameters this card declares as required.
        Return New String() {"pracid", "okresid"}
    End Function

End Class

Public Class prKartaSkladnikowDet
    Inherits prKartaSkladnikowBase

    Public Sub New()
        MyBase.New()
    End Sub

    Overrides Sub Init()
        MyBase.Init()
        ' Must be set before PageInit runs, because PageInit loads the employee by this id for the
        ' title.
        prot_pracID = Parameters("pracid", "")
        Dim bd As New Logic.Place

        Me.ReportData = bd.SkladnikiAnalizaRaport(prot_okresID, prot_pracID)


    End Sub
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)

        MyBase.PageInit(g)

        ' Built on every PageInit call, so the employee is loaded again each time and the title is
        ' rebuilt from it.
        Dim prac As New Logic.Kadry.cPracownik(prot_pracID)

        Me.ReportTitles = New String() {"KARTA SKŁADNIKÓW PŁACY", "Dla: " & prac.Name & ", Okres: " & prot_mies & "/" & prot_rok & ", " & Parameters("okres.nazwa", "")}

    End Sub

End Class

Public Class prKartaSkladnikowSUM
    Inherits prKartaSkladnikowBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ' The group id is stored in the employee-id field and passed on as the second argument of
        ' the summed analysis.
        prot_pracID = Parameters("groupid", "")
        Dim bd As New Logic.Place
        Me.ReportData = bd.SkladnikiAnalizaRaportSUM(prot_okresID, prot_pracID)


    End Sub

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)

        MyBase.PageInit(g)
        ' Names the group through groupidname instead of loading an employee, with the same period
        ' text as the per-employee card.
        Me.ReportTitles = New String() {"KARTA SKŁADNIKÓW PŁACY", "Dla: " & Parameters("groupidname", "") & ", Okres: " & prot_mies & "/" & prot_rok & ", " & Parameters("okres.nazwa", "")}
    End Sub

End Class
