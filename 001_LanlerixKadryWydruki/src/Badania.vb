' Builds the printable lists of periodic medical examinations, both company-wide and for a single
' employee. prKadryBadania and prKadryBadaniaPracownikowBase each define a column layout in Init,
' and every subclass calls MyBase.Init first so that layout is in place before it sets titles and
' ReportData. Each subclass reads its own keys from Parameters, passes them to a Logic.Kadry
' query, and hands the resulting table to the base report. The per-employee reports also store the
' employee id in _PracID, which PrintTitle later reads to draw the personal header.
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Kadry.Wydruki.Print.enFmt

Public Class prKadryBadania
    Inherits prReportBase

    Protected LogicKadry As New Logic.Kadry

    Sub New()
        DocumentName = "Badania okresowe"
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = {"Badanie", "Daty"}

        ReportHeaders2 = {"Nazwa", "Pracownik", "Wykonania", "Ważności"}

        ' One alignment entry per data column, in the same order as ReportHeaders2: the name and
        ' employee columns are left-aligned and both date columns are centred.
        ReportAlignment = {Drawing.ContentAlignment.MiddleLeft, _
                           Drawing.ContentAlignment.MiddleLeft, _
                           Drawing.ContentAlignment.MiddleCenter, _
                           Drawing.ContentAlignment.MiddleCenter}

        ' The values line up as column edges: the group header "Badanie" spans 0 to 450, covering
        ' Nazwa (0 to 225) and Pracownik (225 to 450), and "Daty" spans 450 to 680, covering
        ' Wykonania (450 to 550) and Ważności (550 to 680).
        ReportHeadersWidth = {0, 450, 680}
        ReportColsWidth = {0, 225, 450, 550, 680}

        ' One format per column, so the last two columns are rendered as dates; all four arrays
        ' must stay the same length when a column is added.
        ReportFmt = {enString, _
                    enString, _
                    enDate, _
                    enDate}
    End Sub


End Class

Public Class prKadryBadaniaWaznosc
    Inherits prKadryBadania

    Public Overrides Sub Init()
        MyBase.Init()

        ' Both values are converted implicitly from what Parameters returns, with an empty string
        ' passed as the default.
        Dim waz As Date = Parameters("datawaznosci", "")
        Dim dataforward As Integer = Parameters("dataforward", "")

        ReportTitles = {"Badania okresowe", "kończące się terminy ważności"}

        ' OnReport starts as True, so it stays True when the stored text cannot be read as a
        ' Boolean and CBool throws inside the Try.
        Dim OnReport As Boolean = True
        Try
            ' The default CStr(True) gives "True", so a missing key also yields True.
            OnReport = CBool(Parameters("onreport", CStr(True)))
        Catch ex As Exception
        End Try

        ReportData = LogicKadry.BadaniaListWgTerminuWaznosci(waz, dataforward, OnReport)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"datawaznosci"}
    End Function
End Class

Public Class prKadryBadaniaWaznoscBrak
    Inherits prKadryBadania

    Public Overrides Sub Init()
        MyBase.Init()

        Dim _data As Date = Parameters("data", "")
        Dim _groupid As Long = Parameters("groupid", "")
        Dim _groupid_name As String = Parameters("groupidname", "")

        ReportTitles = {"Badania okresowe", "Pracownicy bez ważnych badań, dla: " & _groupid_name}

        ' Passes 0 in the position where prKadryBadaniaWaznoscBrak1 passes the current record id.
        ReportData = LogicKadry.BadaniaListWgTerminuWaznosciBrak(_data, _groupid, 0, True)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"data"}
    End Function
End Class

Public Class prKadryBadaniaWaznoscBrak1
    Inherits prKadryBadania

    Public Overrides Sub Init()
        MyBase.Init()

        Dim _data As Date = Parameters("data", "")
        Dim _groupid As Long = Parameters("groupid", "")
        Dim _groupid_name As String = Parameters("groupidname", "")
        ' Unlike the variant above, this one also takes currentid and forwards it to the same
        ' query, which is why RequiredParameters lists it as well.
        Dim _currentid As Long = Parameters("currentid", "")

        ReportTitles = {"Badania okresowe", "Pracownicy bez ważnego badania, dla: " & _groupid_name}


        ReportData = LogicKadry.BadaniaListWgTerminuWaznosciBrak(_data, _groupid, _currentid, True)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"data", "currentid"}
    End Function
End Class

Public Class prKadryBadaniaNieWykonane
    Inherits prKadryBadania

    Public Overrides Sub Init()
        MyBase.Init()

        ReportTitles = {"Badania okresowe", "nie zrealizowane"}

        ' The only report in this file that reads no parameters, so it declares no
        ' RequiredParameters.
        ReportData = LogicKadry.BadaniaListNieWykonane(True)
    End Sub
End Class

Public Class prKadryBadaniaWykonane
    Inherits prKadryBadania

    Public Overrides Sub Init()
        MyBase.Init()

        Dim _currentid As Long = Parameters("currentid", "")
        Dim _groupid As Long = Parameters("groupid", "")
        Dim _groupid_name As String = Parameters("groupidname", "")

        ReportTitles = {"Badania okresowe", "zrealizowane, dla: " & _groupid_name}

        ReportData = LogicKadry.BadaniaListZrealizowane(_currentid, _groupid)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"currentid"}
    End Function
End Class

'----------------------------------------------------------------------------------------------------------------------
'Wydruki dla pracownika
'----------------------------------------------------------------------------------------------------------------------
Public Class prKadryBadaniaPracownikowBase
    Inherits prReportBase
    Protected LogicKadry As New Logic.Kadry

    Sub New()
        DocumentName = "Badania pracownika"

        ' Assigns 140 to the Title section through the indexed default member of the base report,
        ' leaving room for the three lines PrintTitle draws under the base title.
        Me(enSections.Title) = 140
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = {"Badanie", "Daty"}

        ' The employee column is dropped because the whole report concerns one person, so the
        ' remaining three columns reuse the edges 0, 450, 550 and 680.
        ReportHeaders2 = {"Nazwa", "Wykonania", "Ważności"}

        ReportAlignment = {Drawing.ContentAlignment.MiddleLeft, _
                           Drawing.ContentAlignment.MiddleCenter, _
                           Drawing.ContentAlignment.MiddleCenter}

        ReportHeadersWidth = {0, 450, 680}
        ReportColsWidth = {0, 450, 550, 680}

        ReportFmt = {enString, _
                    enDate, _
                    enDate}
    End Sub

    ''' <summary>
    ''' Set by each subclass's Init from the pracid parameter and read later by PrintTitle, so Init
    ''' has to run before the title is printed.
    ''' </summary>
    Protected _PracID As Long

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        Dim YPos As Integer = 50
        Dim prac As New cPracownik(_PracID)
        ' Age is computed on today's date, not on any report date, by converting the stored birth
        ' date with CDate.
        Dim Wiek As Integer = prCzasPracyKartaStazuPracy.WiekWDniu(CDate(prac.DataUrodzenia), Date.Now.Date)

        DrawString(g, "Nazwisko i imię: " & prac.Name, 0, YPos, HorizontalAlignment.Left)
        DrawString(g, "Data i miejsce urodzenia: " & prac.DataUrodzenia & ", " & prac.Field("MIEJSCEURODZ", "") & ", wiek: " & Wiek, 0, YPos, HorizontalAlignment.Left)
        DrawString(g, "Stanowisko pracy: " & prac.Field("stanowisko", ""), 0, YPos, HorizontalAlignment.Left)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"pracid"}
    End Function
End Class

Public Class prKadryBadaniaPracownikow
    Inherits prKadryBadaniaPracownikowBase

    Public Overrides Sub Init()
        MyBase.Init()

        _PracID = Parameters("pracid", "")

        ReportTitles = {"Badania pracownika"}

        ' Passing 0 as the second argument asks for the employee's examinations without selecting
        ' a single one; the card variant below passes the chosen examination id instead.
        ReportData = LogicKadry.BadaniaPracownika(_PracID, 0)
    End Sub
End Class

Public Class prKadryBadaniaPracownikowKartaSzkolenia
    Inherits prKadryBadaniaPracownikowBase

    Public Overrides Sub Init()
        MyBase.Init()

        _PracID = Parameters("pracid", "")

        Dim BadanieID As Long = Parameters("currentid", "")

        ReportTitles = {"Karta badania"}

        ReportData = LogicKadry.BadaniaPracownika(_PracID, BadanieID)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"pracid", "currentid"}
    End Function
End Class
