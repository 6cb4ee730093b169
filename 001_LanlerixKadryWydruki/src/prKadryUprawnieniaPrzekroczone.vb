' Lists employees whose professional rights validity ends relative to the "data" parameter,
' calling the logic layer with a fixed 1 as the second argument. Init configures the two-level
' headers, the columns and the formats, then fills ReportData.
Imports System.Drawing

Public Class prKadryUprawnieniaPrzekroczone
    Inherits prReportBase

    Protected LogicKadry As Kadry.Logic.Kadry = New Kadry.Logic.Kadry

    Public Sub New()
        DocumentName = "Uprawnienia zawodowe"
    End Sub


    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Uprawnienia"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Numer", "Data Ważności"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter}
        ReportHeadersWidth = New Integer() {0, 300, 680}

        ' The name takes 0–300, and "Uprawnienia" spans Numer 300–530 and Data Ważności 530–680.
        ReportColsWidth = New Integer() {0, 300, 530, 680}
        ReportFmt = New enFmt() {enFmt.enString, enFmt.enString, enFmt.enDate}
        ReportTitles = New String() {"Uprawnienia zawodowe", "kończące się terminy ważności"}

        ReportData = LogicKadry.UprawnieniaPrzekroczonaDataWaznosci(Parameters("data"), 1)
    End Sub

End Class
