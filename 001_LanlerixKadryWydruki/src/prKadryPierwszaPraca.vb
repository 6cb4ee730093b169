' Builds a summed table report of first-job counts by school type for one year. After the base
' initialisation, Init sets two header rows, the per-column layout and formats, then loads the
' rows from the Kadry logic for the rok parameter.
Imports Lanlerix.Kadry.Logic
Imports System.Drawing

Public Class prKadryPierwszaPraca
    Inherits prReportBaseSum


    Protected LogicKadry As New Lanlerix.Kadry.Logic.Kadry

    Public Sub New()
        Me.DocumentName = "Pierwsza praca"
    End Sub


    Public Overrides Sub Init()
        MyBase.Init()

        Me.ReportHeaders1 = New String() {"Szkoła", "Ilość"}
        Me.ReportHeaders2 = New String() {"Typ", "Mężczyzn", "Kobiet", "Razem"}
        Me.ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ' The header boundaries 0, 230 and 680 make "Szkoła" cover the first column and "Ilość"
        ' span the three count columns bounded by 230, 380, 530 and 680. SumMark totals only those
        ' three columns.
        Me.ReportHeadersWidth = New Integer() {0, 230, 680}
        Me.ReportColsWidth = New Integer() {0, 230, 380, 530, 680}
        Me.ReportFmt = New enFmt() {enFmt.enString, enFmt.enNumber, enFmt.enNumber, enFmt.enNumber}
        Me.SumMark = New Boolean() {False, True, True, True}
        Me.ReportTitles = New String() {"Pierwsza praca - wykształcenie", "W roku: " & Me.Parameters("rok", "")}
        ' CInt needs rok to be numeric, and the same value also appears in the second title line.
        ReportData = Me.LogicKadry.PierwszaPracaList(CInt(Me.Parameters("rok", "")))

    End Sub

End Class
