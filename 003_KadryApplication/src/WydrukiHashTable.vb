' Builds a Hashtable of report parameters by reading the current selections off fMain when it is
' constructed. These are the footer text, employee, department, month, year, date and period, plus
' the open form's record ID when there is one. Values are read once, so the table reflects the
' selection at creation time and not when the report is printed.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports System.Windows.Forms 


Public Class WydrukiHashTable
    Inherits Hashtable

    Public Sub New()
        MyBase.New(12)
        Init()
    End Sub

    ''' <summary>
    ''' Capacity counts only the caller's entries; 12 is added for the defaults that Init stores, of
    ''' which there are at most eleven.
    ''' </summary>
    Public Sub New(ByVal Capacity As Integer)
        MyBase.New(Capacity + 12)
        Init()
    End Sub

    Public Sub New(ByVal ht As Hashtable)
        ' Init runs first, so any key in ht that Init already added replaces the
        ' default value.
        Me.New(ht.Count + 13)
        Dim e As IDictionaryEnumerator = ht.GetEnumerator

        e.Reset()
        While e.MoveNext
            MyBase.Item(e.Key) = e.Value
        End While
    End Sub

    Private Sub Init()
        Dim tekst As String = "Legalny użytkownik: " & LegalUser & "; "
        If KadryProducentCalritix Then
            tekst &= "Podatnik - "
        End If
        tekst &= " - Kadry, Płace i ZUS - wersja:" & Application.ProductVersion
        MyBase.Add("fotter", tekst)

        MyBase.Add("pracid", fMain.PracownicyWybor1.CurrentID)
        MyBase.Add("prac.name", fMain.PracownicyWybor1.cmbPracownicy.Text)
        MyBase.Add("groupid", fMain.PracownicyWybor1.CurrentGroupID)
        MyBase.Add("groupidname", fMain.PracownicyWybor1.CmbDzialy.Text.Trim)
        MyBase.Add("miesiac", fMain.DateTimePicker1.Value.Month)
        MyBase.Add("rok", fMain.DateTimePicker1.Value.Year)
        MyBase.Add("data", fMain.DateTimePicker1.Value.Date)
        MyBase.Add("okresid", fMain.CurrentOkresID)
        MyBase.Add("okres.nazwa", fMain.lstOkresy.Text)
        ' currentid is present only when a form is open and its CurrentID is above zero, so
        ' readers must allow for the key being missing.
        If Not fMain.CurrentForm Is Nothing Then
            If fMain.CurrentForm.CurrentID > 0 Then
                MyBase.Add("currentid", fMain.CurrentForm.CurrentID)
            End If
        End If
    End Sub
End Class
