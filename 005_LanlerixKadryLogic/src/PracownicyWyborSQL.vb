' Builds a SELECT over pracownicy from filters added one by one, each wrapped in parentheses and
' ANDed into Sql. GetSQL turns the filters into a DISTINCT id subquery, wraps it with the
' requested columns and appends the order. The finished statement stays in Sql, so call Clear or
' Reset before building another.
Imports System.Windows.Forms
Imports Lanlerix.Common

Public Class PracownicyWyborSQL
    Private Sql As String
    Public OrderedBy As enOrderBy = enOrderBy.None

    Enum enOrderBy
        None
        Name
    End Enum

    Public Sub Reset()
        Clear()
    End Sub

    Sub Clear()
        Sql = ""
    End Sub

    Sub FromDzial(ByVal DzialID As Long)
        ' An ID of zero or below adds no condition, so every grupa_id passes.
        If DzialID > 0 Then
            KryteriaPracAdd("grupa_id=" & CStr(DzialID))
        End If
    End Sub
    Sub FromGroup(ByVal GroupID As Long)
        Dim kad As New Kadry
        KryteriaPracAdd(kad.GetSqlPracownicyIDFromGroupDet(GroupID))
    End Sub

    Sub ZatrudnieniWRoku(ByVal ROk As Integer)
        Dim Sql As String = "(DATAPRZYJECIA IS NULL OR Year(DATAPRZYJECIA) <= " & CStr(ROk) & ") and "
        Sql &= "(DATAZWOLNIENIA IS NULL OR Year(DATAZWOLNIENIA) >= " & CStr(ROk) & ")"
        KryteriaPracAdd(Sql)
    End Sub

    Sub ZatrudnieniWPazdzierniku(ByVal ROk As Integer)
        ' Rows with a null date pass; the others must be hired by 1 October and not released
        ' before 31 October of ROk.
        Dim Sql As String = "(DATAPRZYJECIA IS NULL OR DATAPRZYJECIA <= " & Formating.ToDBDate(DateSerial(ROk, 10, 1), True) & ") and "
        Sql &= "(DATAZWOLNIENIA IS NULL OR DATAZWOLNIENIA >= " & Formating.ToDBDate(DateSerial(ROk, 10, 31), True) & ")"
        KryteriaPracAdd(Sql)
    End Sub

    Private Sub KryteriaPracAdd(ByVal sqlPart As String)
        sqlPart = "(" & sqlPart & ")"
        If Sql <> "" Then Sql &= " AND "
        Sql &= sqlPart
    End Sub


    Private Sub AddOrder()
        Select Case OrderedBy
            Case enOrderBy.None
            Case enOrderBy.Name : Sql &= " ORDER BY nazwisko,imie1"
        End Select
    End Sub


    Function GetSQL(Optional ByVal SelectPart As String = "id") As String
        ' Example: with only FromDzial(3) and Name order, the result is SELECT id FROM pracownicy
        ' WHERE id IN (SELECT DISTINCT id FROM pracownicy WHERE (grupa_id=3)) ORDER BY
        ' nazwisko,imie1.
        Sql = "SELECT DISTINCT id FROM pracownicy" & If(Sql <> "", " WHERE " & Sql, "")

        Sql = "SELECT " & SelectPart & " FROM pracownicy WHERE id IN (" & Sql & ")"
        AddOrder()
        Return Sql

    End Function


End Class
