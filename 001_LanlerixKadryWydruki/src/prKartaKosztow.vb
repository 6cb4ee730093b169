' Prints a portrait two-column table of names and values for one period and one group, using the
' shared report engine in prReportBase. The constructor fixes fonts and section heights. Init
' reads the parameters and loads ReportData once. PageInit then lays out the headers, the column
' edges and the title from the values Init stored.
Imports System.Drawing
Imports System.Windows.Forms
Imports Lanlerix
Imports Lanlerix.Kadry
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class prKartaKosztow
	Inherits prReportBase

	''' <summary>
	''' Filled by Init from the parameter set; PageInit reads the month and year for the title, so
	''' Init must run first.
	''' </summary>
	Protected prot_rok As Integer
	Protected prot_mies As Integer
	Protected prot_okresID As Integer
	Protected prot_pracID As Long

	Public Sub New()
		Me.priv_Print.DefaultPageSettings.Landscape = False

		Me.DocumentName = "Karta kosztów"

		Me.ReportHeaderFont = New System.Drawing.Font("Times New Roman CE", 6, FontStyle.Bold)
		Me.ReportFont = New System.Drawing.Font("Times New Roman CE", 6, FontStyle.Regular)
		Me.StandardFont = New System.Drawing.Font("VERDANA", 8, FontStyle.Regular)

		Me.Reportww = 14
		Me(Print.enSections.Title) = 80
		' The start-of-page band holds two header lines, each one row height (14) tall.
		Me(Print.enSections.StartPage) = Me.Reportww * 2
		Me(Print.enSections.Detail) = Me.Reportww

	End Sub

	Public Overrides Sub Init()
		MyBase.Init()

		Me.prot_rok = CType(Me.Parameters("rok", ""), Integer)
		Me.prot_mies = CType(Me.Parameters("miesiac", ""), Integer)
		Me.prot_okresID = CType(Me.Parameters("okresid", ""), Integer)
		Me.prot_pracID = CType(Me.Parameters("groupid", ""), Long)

		Dim place As Logic.Place

		place = New Logic.Place
		Me.ReportData = place.SkladnikiAnalizaDetKontaKosztowSUM(prot_okresID, prot_pracID, False)
	End Sub
	Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
		MyBase.PageInit(g)

		Me.ReportHeaders1 = New String() {"Konta kosztów"}
		Me.ReportHeaders2 = New String() {"Nazwa", "Wartość"}
		Me.ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight}

		Me.ReportHeadersWidth = New Integer() {0, 420}
		' These are column edges, not widths: the name column spans 0 to 320 and the value column
		' spans 320 to 420.
		Me.ReportColsWidth = New Integer() {0, 320, 420}
		Me.ReportFmt = New Print.enFmt() {Print.enFmt.enString, Print.enFmt.enDecimal}

		Me.ReportTitles = New String() {"KARTA KOSZTÓW", "Dla: " & Parameters("groupidname", "") & _
		  ", Okres: " & CType(Me.prot_mies, String) & "/" & CType(Me.prot_rok, String) & _
		  ", " & Me.Parameters("okres.nazwa", "")}
	End Sub

#Region " Returns "
	Public Overrides Function RequiredParameters() As String()
		Return New String() {"pracid", "okresid", "groupid", "rok", "miesiac"}
	End Function
#End Region

End Class
