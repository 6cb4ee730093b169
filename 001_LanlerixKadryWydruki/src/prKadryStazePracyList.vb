' Prints employee tenure lists: either full years of service or jubilee tenure, chosen by the
' public Type field, which must be set before Init runs. Init sets up an eight-column layout,
' reads the report date from the "data" parameter, fetches the matching table from Logic.Kadry and
' passes it through StazeAddDataPrzekroczenia before assigning ReportData.
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Kadry.Wydruki.Print.enFmt

Public Class prKadryStazePracyList
    Inherits prReportBase

    Protected LogicKadry As New Logic.Kadry

    Public Enum enType
        Pelne
        Jubileuszowe
    End Enum

    ''' <summary>
    ''' Defaults to Pelne, so a caller that never sets Type gets the full-years list.
    ''' </summary>
    Public Type As enType = enType.Pelne

    Sub New()
        DocumentName = "Staże"
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        Dim Data As Date
        Dim TablePelnyStaz As DataTable
        Dim TableJubileuszowe As DataTable

        ReportHeaders1 = {"Pracownik", "Staż w firmie", "Staż", "Data"}

        ReportHeaders2 = {"Nazwisko i imię", _
                          "Lat", "Mies.", "Dni", _
                          "Lat", "Mies.", "Dni", _
                          "Przekroczenia"}

        ReportAlignment = {Drawing.ContentAlignment.MiddleLeft, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.MiddleRight, _
                           Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.MiddleCenter}

        ' Column edges: the name runs from 0 to 260, then two groups of three 50-unit columns
        ' (years, months, days), 260 to 410 for tenure in the company and 410 to 560 for total
        ' tenure, and the date column from 560 to 680; the header edges cover the same four
        ' groups.
        ReportHeadersWidth = {0, 260, 410, 560, 680}
        ReportColsWidth = {0, 260, 310, 360, 410, 460, 510, 560, 680}

        ReportFmt = {enString, _
                    enNumber, enNumber, enNumber, _
                    enNumber, enNumber, enNumber, _
                    enDate}

        Data = Parameters("data", "")

        Select Case Type
            Case enType.Pelne
                ReportTitles = {"Staż pracy", "pełne lata pracy"}

                TablePelnyStaz = LogicKadry.StazePracyPelneList(Data, 1)
                ' Both branches run the fetched table through StazeAddDataPrzekroczenia with the
                ' same date, which fills the last, date-formatted column.
                ReportData = LogicKadry.StazeAddDataPrzekroczenia(TablePelnyStaz, Data)
            Case enType.Jubileuszowe
                ReportTitles = {"Staż pracy", "staże jubileuszowe"}
                TableJubileuszowe = LogicKadry.StazeJubileuszoweList(Data, 1)
                ReportData = LogicKadry.StazeAddDataPrzekroczenia(TableJubileuszowe, Data)
        End Select
    End Sub

End Class
