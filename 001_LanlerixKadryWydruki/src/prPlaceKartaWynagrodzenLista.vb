' Prints a landscape yearly summary of pay cards for a group of employees, one row per employee,
' with ten amount columns that the summing base class totals. Init reads groupid and rok, builds
' the captions and titles, and loads rows from Place.KartaWynagrodzenLista. PageInit lays out
' twelve columns under two grouped captions, and PrintTitle draws the company block and the titles
' between two rules.
Imports Lanlerix.Kadry.Logic

Public Class prPlaceKartaWynagrodzenLista
    Inherits prReportBaseSum
    Dim PlaceLogic As New Place
    Dim _PracGroupID As Long
    Dim _rok As Integer

    Sub New()
        priv_Print.DefaultPageSettings.Landscape = True
        DocumentName = "Karty wynagrodzeń - lista"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 9, FontStyle.Regular)
        Reportww = 18
        Me(enSections.Title) = 180
        ' There are two header rows: the grouped captions and the captions for each column.
        Me(enSections.StartPage) = Me.Reportww * 2
        Me(enSections.Detail) = Me.Reportww
        Me(enSections.Summary) = Me.Reportww

    End Sub
    Public Overrides Sub Init()
        MyBase.Init()
        ReportHeaders1 = New String() {"Pracownik", "Kwoty"}
        ReportHeaders2 = New String() {"LP", "Imię i nazwisko", "Przychód", "Koszty uzysk.", "Składki ZUS", "Dochód", "Podst.nalicz.pod.", "Nalicz.podatek", "Ulga podatkowa", "Skł. zdrowotne", "Skł.zdrow.odlicz.", "Zal. na Podatek"}
        _PracGroupID = Parameters("groupid", "")
        _rok = Parameters("rok", "")
        ReportTitles = New String() {"PODSUMOWANIE KART WYNAGRODZEŃ PRACOWNIKÓW ZA " & _rok, "Dla: " & Parameters("groupidname", "")}

        ReportData = PlaceLogic.KartaWynagrodzenLista(_PracGroupID, _rok)
        ' LP and the name are left out of the totals, and the other ten amount columns are summed.
        SumMark = New Boolean() {False, False, True, True, True, True, True, True, True, True, True, True}
    End Sub
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        Dim _ColsWidth(12) As Integer
        Dim _Format(11) As Print.enFmt
        Dim _Alignement(11) As System.Drawing.ContentAlignment

        _ColsWidth(0) = 0
        _ColsWidth(1) = 40
        _Format(0) = Print.enFmt.enNumber
        _Alignement(0) = ContentAlignment.MiddleRight

        _ColsWidth(2) = 290
        _Format(1) = Print.enFmt.enString
        _Alignement(1) = ContentAlignment.MiddleLeft

        Dim Repww As Integer
        ' From 290 the edges trace as 372, 442, 524, 606, 688, 770, 840, 915 and 990. Koszty
        ' uzysk. and Ulga podatkowa are 70 wide, Skł. zdrowotne and Skł.zdrow.odlicz. are 75, and
        ' the rest are 82. Zal. na Podatek runs to the page width.
        For cyk As Integer = 3 To 11
            Select Case cyk
                Case 4, 9
                    Repww = 70
                Case 10, 11, 12
                    Repww = 75
                Case Else
                    Repww = 82
            End Select
            _ColsWidth(cyk) = _ColsWidth(cyk - 1) + Repww
            _Format(cyk - 1) = Print.enFmt.enDecimal
            _Alignement(cyk - 1) = ContentAlignment.MiddleRight
        Next

        _ColsWidth(12) = PageWidth
        _Format(11) = Print.enFmt.enDecimal
        _Alignement(11) = ContentAlignment.MiddleRight

        Me.ReportColsWidth = _ColsWidth
        Me.ReportFmt = _Format
        Me.ReportAlignment = _Alignement
        ' Pracownik spans LP and the name, from 0 to 290, and Kwoty spans every amount column up
        ' to the page edge.
        Me.ReportHeadersWidth = New Integer() {0, _ColsWidth(2), _ColsWidth(12)}
    End Sub
    ''' <summary>
    ''' The vertical position grows by 10 between the company block, a rule, the titles and a
    ''' closing rule.
    ''' </summary>
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim XX As Integer = 0
        Me.KadryFirma(g, XX, 0, "DANE FIRMY")
        XX += 10
        g.DrawLine(Pens.DarkBlue, 0, XX, PageWidth, XX)
        XX += 10
        Me.Title(g, Me.ReportTitles, XX)
        XX += 10
        g.DrawLine(Pens.DarkBlue, 0, XX, PageWidth, XX)
    End Sub
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok"}
    End Function
End Class
