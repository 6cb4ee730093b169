' Prints the accident register, one tall block per accident. Init loads all accidents, and the
' overridden PrintDetail draws each row itself: the date in the top-left cell and the wrapped
' description filling the rest of the block.
Imports System.Drawing

Public Class prKadryWypadki
    Inherits prReportBase

    Protected LogicKadry As Kadry.Logic.Kadry = New Kadry.Logic.Kadry

    Public Sub New()
        DocumentName = "Kartoteka wypadków"
        ' Each detail row is 280 tall, so that long descriptions have room to wrap.
        Me(enSections.Detail) = 280
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Data wypadku"}
        ReportHeaders2 = New String() {"Opis zdarzenia"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft}
        ReportHeadersWidth = New Integer() {0, 680}

        ReportColsWidth = New Integer() {0, 680}
        ReportTitles = New String() {"Kartoteka wypadków", "wg. daty"}

        ReportData = LogicKadry.Wypadki()
    End Sub


    Protected Overrides Sub PrintDetail(g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)


        Dim LiniaHeight As Integer = Me(enSections.Detail)
        ' The border drawn here uses the full 280 height and the single 0–680 column.
        DrawTableRow(g, Pens.Black, ReportColsWidth, 0, LiniaHeight, False)

        ' CurrentDetail indexes the row being printed, column 0 is the date and column 1 is the
        ' description.
        Dim dr As DataRow = ReportData.Rows(Me.CurrentDetail)
        DrawString(g, fmtString(dr.Item(0).ToString, enFmt.enDate), ReportFont, 12, Reportww + 0, HorizontalAlignment.Left)

        g.DrawLine(ReportPen, 1, Reportww, 120, Reportww)

        ' The description box starts at Reportww and is 280 − Reportww tall, so it fills the block
        ' below the date line.
        Dim pRec As New Rectangle(2, Reportww, ReportWidth, LiniaHeight - Reportww)
        DrawStringWrap(g, dr.Item(1).ToString, ReportFont, ReportDrawBrushes, pRec, 4, -1)
    End Sub

End Class
