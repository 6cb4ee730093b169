''' <summary>
''' Demonstrates the Print engine with a 101-row table, printing grouped rows, per-page column
''' totals and a grand total. The constructor sets section heights, margins and column bounds, and
''' builds the data. While printing, IsNewGroups starts group bands and PrintStartPage clears the
''' page sums. PrintDetail adds to those sums and PrintEndPage folds them into SumAll, which
''' PrintSummary draws. Pages are counted in advance from the table's row count.
''' </summary>
Public Class testprint

    Inherits Print

    ''' <summary>
    ''' Column x bounds: six bounds make five cells, and the last bound is replaced by PageWidth in
    ''' the constructor.
    ''' </summary>
    Dim cols() As Integer = {0, 100, 200, 300, 400, 500}
    Dim alignheader() As Drawing.ContentAlignment = {ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}

    Dim alignRow() As Drawing.ContentAlignment = {ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft}
    ''' <summary>
    ''' Two cells spanning the page, used for the blank top row of the page heading.
    ''' </summary>
    Dim cols1() As Integer = {0, 100, 500}

    ''' <summary>
    ''' Height of one table row, used for the group and detail bands and to offset the second
    ''' heading row; the 84-high page bands hold two such rows.
    ''' </summary>
    Const ww As Integer = 42

    Dim Data As DataTable
    Dim fnt1 As New Font("Verdana", 12, FontStyle.Regular), fnt2 As New Font("Verdana", 16, FontStyle.Bold)
    ''' <summary>
    ''' Two running totals, for the kol2 and kol3 columns.
    ''' </summary>
    Dim SumPage(1) As Decimal, SumAll() As Decimal = {0, 0}
    ''' <summary>
    ''' Starts empty so the first row always opens a group, since every group value is a number.
    ''' </summary>
    Dim LastGroup As String = ""

    Sub New()
        DocumentName = "test wydruku"
        Me(enSections.Header) = 25
        Me(enSections.Title) = 50
        Me(enSections.StartPage) = 84
        Me(enSections.StartGroup) = ww
        Me(enSections.Detail) = ww
        Me(enSections.EndGroup) = ww
        Me(enSections.EndPage) = 84
        Me(enSections.Summary) = 100
        Me(enSections.Footer) = 25

        DataGroup = True
        Me.priv_Print.DefaultPageSettings.Landscape = False

        Margins = New Printing.Margins(80, 20, 40, 40)

        ' Stretches the last bound so the final column reaches the right edge of the printable
        ' width.
        Me.cols(cols.Length - 1) = PageWidth
        Me.cols1(cols1.Length - 1) = PageWidth


        CalculatePagesMode = enCalculatePagesMode.Calculate

        Dim t As New DataTable("name")
        t.Columns.Add("kol1", GetType(String))
        t.Columns.Add("kol2", GetType(String))
        t.Columns.Add("kol3", GetType(String))
        t.Columns.Add("kol4", GetType(String))
        t.Columns.Add("kol5", GetType(String))


        For i As Integer = 0 To 100
            Dim r As DataRow
            r = t.NewRow
            r(0) = i
            ' Group values are i\5 for rows 0-49 (0 to 9, five rows each) and i\10 for rows
            ' 50-100. So row 50 gives 5 again after 9 and starts a new group.
            If i < 50 Then
                r(1) = i \ 5
            Else
                r(1) = i \ 10

            End If
            ' The columns are String, so these numbers are stored as text and converted back when
            ' summed or printed.
            r(2) = CInt(i * 10)
            r(3) = CLng(i * 20)
            r(4) = CDec(i * 20)

            t.Rows.Add(r)
        Next i
        Data = t

    End Sub

    Protected Overrides Sub PrintStartPage(ByVal g As System.Drawing.Graphics)
        FillTableRow(g, Brushes.LightBlue, Pens.Black, cols1, 0, ww, False, True)
        FillTableRow(g, Brushes.LightBlue, Pens.Black, Me.cols, ww, ww, True, True)
        DrawTableRowText(g, Brushes.Black, Me.fnt1, {"kol1", "kol2", "kol3", "kol4", "kol5"}, Me.cols, alignheader, ww, ww)

        ' Page totals restart with each page, so PrintEndPage shows only that page's rows.
        Array.Clear(SumPage, 0, SumPage.Length)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        DrawTableRow(g, Pens.Black, Me.cols, 0, ww, False, True)
        ' The first cell is the one-based row number; the next four cells show columns 1 to 4.
        DrawTableRowText(g, Brushes.Black, Me.fnt1, {CurrentDetail + 1, Data.Rows(CurrentDetail).Item(1), Data.Rows(CurrentDetail).Item(2), Data.Rows(CurrentDetail).Item(3), fmtNumber(CDec(Data.Rows(CurrentDetail).Item(4)), 2)}, Me.cols, Me.alignRow, 0, ww)

        ' Adds the group number and i*10 of this row to the page totals.
        SumPage(0) += Data.Rows(CurrentDetail).Item(1)
        SumPage(1) += Data.Rows(CurrentDetail).Item(2)

    End Sub

    Protected Overrides Function PrintEndPage(ByVal g As System.Drawing.Graphics) As Boolean
        FillTableRow(g, Brushes.LightBlue, Pens.Black, Me.cols, 0, 84, False, True)


        ' The first cell is left blank so the two totals fall under kol2 and kol3.
        DrawTableRowText(g, Brushes.Black, Me.fnt1, {"", SumPage(0), SumPage(1)}, Me.cols, Me.alignRow, 0, ww)


        ' The grand totals grow by each page's totals as the page ends.
        Me.SumAll(0) += SumPage(0)
        Me.SumAll(1) += Me.SumPage(1)

    End Function


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        g.FillRectangle(Brushes.LightGreen, New Rectangle(0, 0, PageWidth, 50))
        DrawString3D(g, "Tytuł raportu lub wykresu", Me.fnt2, Brushes.Black, PageWidth \ 2, 10, HorizontalAlignment.Center, 1)


    End Sub


    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        g.FillRectangle(Brushes.LightBlue, New Rectangle(0, 0, PageWidth, 100))

        g.DrawString("Summmary", Me.fnt2, Brushes.Black, 10, 10)
        For i As Integer = 0 To Me.cols.Length - 1
            g.DrawLine(Pens.Black, Me.cols(i), 0, cols(i), 84)
            Select Case i
                ' Bound 1 gets SumAll(0) and bound 2 gets SumAll(1), near the bottom of the
                ' 100-high summary band.
                Case 1, 2
                    g.DrawString(Me.SumAll(i - 1), Me.fnt1, Brushes.Black, Me.cols(i) + 1, 80)
            End Select

        Next i

    End Sub


    Protected Overrides Sub PrintBackground(ByVal g As System.Drawing.Graphics)
        ' The negative x puts the 5-wide strip to the left of x = 0 along the full page height.
        g.FillRectangle(Brushes.DarkBlue, New Rectangle(-15, 0, 5, PageHeight))
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        g.DrawRectangle(Pens.Black, New Rectangle(PageWidth - 200, 0, 200, 20))
        g.DrawString("data" & System.DateTime.Now, Me.fnt1, Brushes.Black, PageWidth - 180, 0)
    End Sub

    Protected Overrides Sub PrintFooter(ByVal g As System.Drawing.Graphics)
        g.DrawRectangle(Pens.Black, New Rectangle(0, 0, 200, 20))
        g.DrawString(CurrentPage & "/" & Me.MaxPage, Me.fnt1, Brushes.Black, 0, 0)
    End Sub

    Protected Overrides Sub CalculatePages(ByVal DetailsCount As Integer)
        ' Ignores the given count and uses the table's 101 rows to compute MaxPage.
        MyBase.CalculatePages(Me.Data.Rows.Count)
    End Sub

    Protected Overrides Function IsNewGroups(ByVal CurrentDetail As Integer) As Boolean
        ' Compares the row's group value with the last one seen. For example, rows 0-4 all hold
        ' "0", so only row 0 returns True.
        If Data.Rows(CurrentDetail).Item(1) <> Me.LastGroup Then
            LastGroup = Data.Rows(CurrentDetail).Item(1)
            Return True
        Else
            Return False
        End If
    End Function
    Protected Overrides Sub PrintStartGroup(ByVal g As System.Drawing.Graphics)
        g.DrawRectangle(Pens.Blue, New Rectangle(0, 0, 400, 20))
        ' Labels the group band with the group value of the row that opened it.
        g.DrawString(Data.Rows(CurrentDetail).Item(1), Me.fnt1, Brushes.Black, 1, 1)
    End Sub
    Protected Overrides Sub PrintEndGroup(ByVal g As System.Drawing.Graphics)
        g.FillRectangle(Brushes.Blue, New Rectangle(0, 0, 400, 20))
    End Sub

End Class
