' Prints a portrait report listing one employee's pay components and their values for a single
' period. The constructor fixes the fonts, margins, paper size and section heights. Init reads the
' parameters and loads the rows. PageInit sets the columns and titles, looking up the employee's
' name.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Kadry

Public Class prKartaSkladnikow
    Inherits prReportBase

    ''' <summary>
    ''' Only _okresID and _pracID select the data; _rok and _mies appear only in the title.
    ''' </summary>
    Dim _rok, _mies, _okresID As Integer
    Dim _pracID As Long

    Sub New()
        MyBase.New()
        _print.DefaultPageSettings.Landscape = False
        Me.DocumentName = "Karta składników"
        Me.ReportHeaderFont = New Font("Times New Roman CE", 6, FontStyle.Bold)
        Me.ReportFont = New Font("Times New Roman CE", 6, FontStyle.Regular)
        Me.StandardFont = New Font("VERDANA", 8, FontStyle.Regular)
        Me.Reportww = 14

        Me.ReportMargin.Vertical = 157
        Me.ReportMargin.Horizontal = 160

        _print.DefaultPageSettings.PaperSize = New Drawing.Printing.PaperSize("A4", 827, 1010)

        Me.Section(Print.enSections.Title) = 80

        ' The start-page section is two detail rows high: 14 * 2 = 28.
        Me.Section(Print.enSections.StartPage) = Me.Reportww * 2
        Me.Section(Print.enSections.Detail) = Me.Reportww

    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ' Each value must be numeric, since converting the empty default with CInt or CLng throws.
        _rok = CInt(Me.Parameters("rok", ""))
        _mies = CInt(Me.Parameters("miesiac", ""))
        _okresID = CInt(Me.Parameters("okresid", ""))
        _pracID = CLng(Me.Parameters("pracid", ""))

        Dim pl As New Place
        Me.ReportData = pl.SkladnikiAnalizaRaport(_okresID, _pracID)

    End Sub

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        Dim _pr As cPracownik : Dim t() As String
        Me.ReportHeaders1 = New String() {"Składniki płacy"}
        Me.ReportHeaders2 = New String() {"Składnik", "Wartość"}
        Me.ReportAlignment = New Drawing.ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight}
        Me.ReportHeadersWidth = New Integer() {0, 420}

        Me.ReportColsWidth = New Integer() {0, 320, 420}
        Me.ReportFmt = New Print.enFmt() {Print.enFmt.enString, Print.enFmt.enDecimal}


        _pr = New cPracownik(_pracID)

        ' The period name comes straight from the parameters and is not loaded from the data.
        Me.ReportTitles = New String() {"KARTA SKŁADNIKÓW PŁACY", "Dla: " + _pr.Name + ", Okres: " + _mies.ToString + "/" + _rok.ToString + ", " + Parameters("okres.nazwa", "")}

    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"pracid", "okresid"}
    End Function


End Class
