' Prints either an employee's in-company employment history or their industry history, depending
' on Type. Type must be set before Init, because Init chooses the data query from it and
' PrintTitle chooses the heading from it. PrintTitle draws an employee frame block and reads
' ReportData, so Init has to have run first. Those rows also set the "current data from" date.
Imports System.Drawing

Public Class prKadryPrzebiegZatrudnienia
    Inherits prReportBase

    Protected LogicKadry As Kadry.Logic.Kadry = New Kadry.Logic.Kadry

    Enum enType
        PrzebiegZatrudnienia
        Branzowy
    End Enum
    ''' <summary>
    ''' Only these two enum values exist, and each has a branch in both Select Case blocks, so
    ''' NazwaWydruku and ReportData are always assigned.
    ''' </summary>
    Public Type As enType = enType.PrzebiegZatrudnienia

    Public Sub New()
        DocumentName = "historia zatrudnienia"
        ' The title section is 200 tall to hold the heading and the six-row employee frame, and
        ' the closing rule is drawn at 190.
        Me(enSections.Title) = 200
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Okres", "Zatrudnienie"}
        ReportHeaders2 = New String() {"Od", "Do", "Lat", "Mies.", "Dni", "Stanowisko", "Etat"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
                           ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, _
                           ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft, _
                           ContentAlignment.MiddleLeft}
        ReportHeadersWidth = New Integer() {0, 450, 680}
        ' Date columns are 150 wide, the years/months/days counts are 50 each, then position
        ' 450–600 and FTE 600–680. The first five fall under the "Okres" header (0–450).
        ReportColsWidth = New Integer() {0, 150, 300, 350, 400, 450, 600, 680}
        ReportFmt = New enFmt() {enFmt.enDate, enFmt.enDate, _
                                             enFmt.enNumber, enFmt.enNumber, enFmt.enNumber, enFmt.enString, _
                                             enFmt.enString}

        ' With this set to False, the report proceeds even when the history is empty, which is the
        ' case PrintTitle handles with the hire date.
        Me.StopProcessIffNoData = False

        Select Case Type
            Case enType.PrzebiegZatrudnienia
                ReportData = LogicKadry.HistoriaZatrudnieniaReport(Parameters("pracid"))
            Case enType.Branzowy
                ReportData = LogicKadry.HistoriaBranzowaReport(Parameters("pracid"))
        End Select
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)

        Dim p As Logic.Kadry.cPracownik
        Dim PracID As Int64
        Dim Rok As Integer = Parameters("rok")
        Dim NazwaWydruku() As String
        Select Case Type
            Case enType.PrzebiegZatrudnienia
                NazwaWydruku = New String() {"Przebieg zatrudnienia w firmie"}
            Case enType.Branzowy
                NazwaWydruku = New String() {"Historia branżowa"}
        End Select
        
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, NazwaWydruku, 10)
        g.DrawLine(Pens.DarkBlue, 0, 50, PageWidth, 50)

        PracID = Parameters("pracid")
        p = New Logic.Kadry.cPracownik(PracID)

        ' The frame starts at 60, just below the rule drawn at 50.
        Dim ww As Integer = 60
        Dim swO() As Integer = (New Integer() {0, 150, 300, 450, 600})
        RamkiGrupujace(g, "", "Pracownik", ww, enRamkiIloscWierszy.Wiersze6, swO(4))
        RamkaPodwojna(g, "Imiona", p.Imiona, swO(0), swO(1), swO(2), ww)
        RamkaPodwojna(g, "Nazwisko", p.Nazwisko, swO(2), swO(3), swO(4), ww)
        RamkaAddWysokosc(ww)
        RamkaPodwojna(g, "Stanowisko", p.Stanowisko, swO(0), swO(1), swO(4), ww)
        RamkaAddWysokosc(ww)
        RamkaPodwojna(g, "Wymiar etatu", p.WymiarEtatuString, swO(0), swO(1), swO(2), ww)
        RamkaPodwojna(g, "Data zatrudnienia", p.DataZatrudnienia, swO(2), swO(3), swO(4), ww)

        RamkaAddWysokosc(ww)
        RamkaPodwojna(g, "Adres:", p.Adres, swO(0), swO(1), swO(4), ww)
        RamkaAddWysokosc(ww)
        ' The date current data applies from is the hire date when there is no history. Otherwise
        ' it is the day after DATA_DO of the last row in the order returned, e.g. a DATA_DO of
        ' 2020-12-31 gives 2021-01-01. CDate throws if that field is DBNull.
        Dim dataOd As DateTime
        If ReportData.Rows.Count = 0 Then
            dataOd = p.DataZatrudnienia
        Else
            dataOd = CDate(ReportData.Rows(ReportData.Rows.Count - 1).Item("DATA_DO")).AddDays(1)
        End If
        RamkaPodwojna(g, "Aktualne dane od:", dataOd, swO(0), swO(1), swO(4), ww)


        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title) - 10, PageWidth, Me(enSections.Title) - 10)

    End Sub


End Class
