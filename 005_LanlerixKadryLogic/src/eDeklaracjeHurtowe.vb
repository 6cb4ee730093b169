' Writes one declaration set as a windows-1250 text file with a [FIRMA] header, a
' [ZESTAWDEKLARACJI] block and a [DEKLARACJA] block of numbered P### = value lines. The public
' CreateFile builds the file name and copies the caller's hashtable into _params. It then opens
' the shared Writer, dispatches on the lower-case document type to a Fill routine and closes the
' writer in a Finally. Each Fill routine writes the set header, runs Correct* helpers that rewrite
' entries of _params, and then passes comma-wrapped lists of field numbers to
' Fill_PozycjeSzczegolowe, which picks a formatter per field. The corrections must run before that
' call because field values are read from _params under the key "P" plus the number.
Imports System.IO
Imports System.Text

Public Class eDeklaracjeHurtowe
    Inherits BaseLogic

    ''' <summary>
    ''' Upper-case names written into the file; CreateFile switches on lower-case keys and hands
    ''' these to the Fill routines, whose tests compare against them.
    ''' </summary>
    Private Const pit4r As String = "PIT-4R"
    Private Const pit40 As String = "PIT-40"
    Private Const pit11 As String = "PIT-11"
    Private Const pit8ar As String = "PIT-8AR"

    ''' <summary>
    ''' Opened by the private CreateFile and used by every write routine; it is valid only between
    ''' that call and CloseFile.
    ''' </summary>
    Private Writer As TextWriter
    ''' <summary>
    ''' Joined straight onto the file name with no separator added, so it must end with one to point
    ''' inside a folder.
    ''' </summary>
    Private Path As String

    ''' <summary>
    ''' Working copy of the caller's parameters; the Correct* helpers remove and re-add entries
    ''' here, so the caller's table keeps its original entries.
    ''' </summary>
    Private _params As Hashtable


    Public Sub New(ByVal PathName As String)
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
        Path = PathName
    End Sub

    ''' <summary>
    ''' Append True adds to an existing file instead of overwriting it. Any failure to open is shown
    ''' in a message box and reported as False rather than thrown.
    ''' </summary>
    Private Function CreateFile(ByVal FileName As String, ByVal Append As Boolean) As Boolean
        Dim PL As String = ""
        PL = Path + FileName
        Try
            Writer = New StreamWriter(PL, Append, System.Text.Encoding.GetEncoding("windows-1250"))
        Catch : MsgBox("Brak dostepu: " + FileName, MsgBoxStyle.Exclamation) : Return False
        End Try
        Return True
    End Function
    Private Sub CloseFile()
        Writer.Flush()
        Writer.Close()
    End Sub

    ''' <summary>
    ''' Example: DocType "pit11" with Version "22" gives
    ''' Dpit11_V22_R&lt;year&gt;_N&lt;nip&gt;_ID&lt;set id&gt;.dek. Returns the full path, or an
    ''' empty string if the file could not be opened. An unrecognised DocType still yields a file,
    ''' holding only the header or nothing when appending.
    ''' </summary>
    Public Function CreateFile(ByVal Append As Boolean, ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer, ByVal Mies As Integer, ByVal Params As Hashtable) As String
        _params = CType(Params.Clone, Hashtable)
        Dim Filename As String = "D" + DocType
        Filename += "_V" + Version
        Filename += "_R" & ROk
        Filename &= "_N" & _params("nip")
        Filename &= "_ID" & _params("wyroznik.zestawu")
        Filename += ".dek"
        ' Returning here bypasses the Try, so CloseFile is not called on a writer that failed to
        ' open.
        If Not CreateFile(Filename, Append) Then Return ""
        Try
            ' The header goes only into a new file, so repeated calls with Append True stack
            ' further declaration sets under one [FIRMA] section.
            If Not Append Then FillNaglowek()
            Select Case DocType
                Case "pit4r" : FillPit4(pit4r, Version, ROk, Mies)
                Case "pit40" : FillPit40(pit40, Version, ROk, Mies)
                Case "pit11" : FillPit11(pit11, Version, ROk, Mies)
                Case "pit8ar" : FillPit8ar(pit8ar, Version, ROk, Mies)
            End Select
        Finally
            ' Runs even when a Fill routine throws, so the file is flushed and released while the
            ' exception still propagates.
            CloseFile()
        End Try
        Return Path + Filename
    End Function

    Private Sub FillNaglowek()
        Writer.WriteLine("[FIRMA]")

        ' Uses the short name, falls back to the full name when the short one is blank, then
        ' passes it through ZamienPL.
        Dim F As New Firma(False)
        Dim FL As String = F.NazwaSkrocona.Trim
        If FL = "" Then FL = F.Nazwa.Trim
        FL = ZamienPL(FL)
        Writer.WriteLine(FL)
    End Sub

    ''' <summary>
    ''' First maps each Polish diacritic to the plain letter at the same position, so both strings
    ''' must keep equal length and order. Then it turns each listed punctuation mark, the double
    ''' quote and the space into an underscore. Example: "Zakład Ślusarski" becomes
    ''' "Zaklad_Slusarski".
    ''' </summary>
    Private Function ZamienPL(ByVal n As String) As String
        Dim j As Integer
        Dim x, y As String

        x = "ĘÓĄŚŁŹŻĆŃęóąśłźżćń"
        y = "EOASLZZCNeoaslzzcn"

        For j = 0 To x.Length - 1
            n = n.Replace(x.Substring(j, 1), y.Substring(j, 1))
        Next

        x = ",.;'[]{}\\/?><)(-=+*&^%$#@!"" "
        For j = 0 To x.Length - 1
            n = n.Replace(x.Substring(j, 1), "_")
        Next

        ZamienPL = n
    End Function

    Private Sub FillPit4(ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer, ByVal Mies As Integer)
        WriteZestawDeklaracji(DocType, Version, ROk, Mies)

        Dim przeliczajamiee As String = ","
        Dim j As Integer

        ' Every field from 1 to 171 is in the as-is list. Fields 5 and 8 still become sub-fields
        ' because the sub-field list is checked before the as-is list.
        For j = 1 To 171 : przeliczajamiee += j & "," : Next

        Fill_PozycjeSzczegolowe(DocType, 1, 171, przeliczajamiee, "", ",5,8,", "")
    End Sub
    Private Sub FillPit40(ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer, ByVal Mies As Integer)
        WriteZestawDeklaracji(DocType, Version, ROk, Mies)

        ''suma 0 - nie wysyla

        Dim przeliczajamiee As String = ","
        Dim j As Integer

        ' Version "21" moves the identifier, country and cost fields up and uses P29-P34 instead
        ' of P25-P30 as the zero-sum block.
        Select Case Version
            Case CType(21, String)
                For j = 1 To 28 : przeliczajamiee += j & "," : Next
                CorrectNIP(10)
                CorrectZagranicznyNIP(12)
                CorrectKraj(17)
                CorrectFieldKoszty(28)
                ' Runs after CorrectFieldKoszty and also deletes the field just below its range,
                ' so when P29-P34 are all zero the corrected P28 is removed again.
                CorrectZerowaSuma(29, 34)
                ' Fields 1-28 are written as-is and the listed fields are rounded to whole
                ' numbers. Field 16 is a date, because the date check precedes the as-is check,
                ' and 5 and 8 become sub-fields. Every other field gets two decimals.
                Fill_PozycjeSzczegolowe(DocType, 1, 86, przeliczajamiee & "28,", ",32,40,43,47,50,56,60,65,66,75,76,79,84,85,86,", ",5,8,", ",16,")
            Case Else
                For j = 1 To 24 : przeliczajamiee += j & "," : Next
                CorrectNIP(10)
                CorrectKraj(13)
                CorrectFieldKoszty(24)
                CorrectZerowaSuma(25, 30)
                Fill_PozycjeSzczegolowe(DocType, 1, 82, przeliczajamiee & "24,", ",28,36,39,43,46,52,56,61,62,71,72,73,80,81,82,", ",5,8,", ",10,")
        End Select
    End Sub
    Private Sub FillPit11(ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer, ByVal Mies As Integer)
        WriteZestawDeklaracji(DocType, Version, ROk, Mies)

        ''suma 0 - nie wysyla

        Dim przeliczajamiee As String = ","
        Dim j As Integer

        Select Case Version
            Case CType(22, String)
                For j = 1 To 28 : przeliczajamiee += j & "," : Next
                CorrectNIP(11)
                CorrectZagranicznyNIP(13)
                CorrectKraj(18)
                CorrectFieldKoszty(28)
                CorrectZerowaSuma(29, 35)
                ' Besides 1-28, fields 38 and 85 are written as-is. Field 9 joins 5 and 8 as a
                ' sub-field so that Fill_Podpola's person block for field 9 is reached.
                Fill_PozycjeSzczegolowe(DocType, 1, 85, przeliczajamiee & "38,85,", ",28,33,42,45,48,52,56,59,65,69,76,78,", ",5,8,9,", ",17,")
            Case Else
                For j = 1 To 24 : przeliczajamiee += j & "," : Next
                CorrectNIP(10)
                CorrectKraj(14)
                CorrectFieldKoszty(24)
                CorrectZerowaSuma(25, 31)
                Fill_PozycjeSzczegolowe(DocType, 1, 81, przeliczajamiee & "34,81,", ",29,38,41,44,48,52,55,61,65,72,74,", ",5,8,9,", ",13,")
        End Select
    End Sub
    Private Sub FillPit8ar(ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer, ByVal Mies As Integer)
        WriteZestawDeklaracji(DocType, Version, ROk, Mies)

        Dim przeliczajamiee As String = ","
        Dim tekst As String = ","
        Dim j As Integer

        ' Alternating blocks: the przeliczajamiee ranges are written as-is, while the tekst ranges
        ' go in the whole-number slot, so numeric values there are rounded and other text passes
        ' through unchanged. Version "5" spans 212 fields, other versions 200.
        Select Case Version
            Case CType(5, String)
                For j = 1 To 8 : przeliczajamiee += j & "," : Next
                For j = 9 To 80 : tekst += j & "," : Next

                For j = 81 To 104 : przeliczajamiee += j & "," : Next
                For j = 105 To 176 : tekst += j & "," : Next

                For j = 177 To 188 : przeliczajamiee += j & "," : Next
                For j = 189 To 200 : tekst += j & "," : Next

                For j = 201 To 212 : przeliczajamiee += j & "," : Next

                Fill_PozycjeSzczegolowe(DocType, 1, 212, przeliczajamiee, tekst, ",5,8,", "")
            Case Else
                For j = 1 To 8 : przeliczajamiee += j & "," : Next
                For j = 9 To 68 : tekst += j & "," : Next

                For j = 69 To 92 : przeliczajamiee += j & "," : Next
                For j = 93 To 164 : tekst += j & "," : Next

                For j = 165 To 176 : przeliczajamiee += j & "," : Next
                For j = 177 To 188 : tekst += j & "," : Next

                For j = 189 To 200 : przeliczajamiee += j & "," : Next
                Fill_PozycjeSzczegolowe(DocType, 1, 200, przeliczajamiee, tekst, ",5,8,", "")
        End Select
    End Sub

    ''' <summary>
    ''' Example for PIT-11 version 22: NAZWAZESTAWU=PIT-11 (22), ZAOKRES=&lt;year&gt;,
    ''' IDENTYFIKATOR=&lt;P11&gt; &lt;P12&gt; &lt;P10&gt;, an OPIS with the year and P11 P12, then
    ''' [DEKLARACJA] with D=PIT-11 (22).
    ''' </summary>
    Private Sub WriteZestawDeklaracji(ByVal DocType As String, ByVal Version As String, ByVal ROk As Integer, ByVal Mies As Integer)
        Writer.WriteLine("[ZESTAWDEKLARACJI]")
        Dim Document As String = DocType + " (" + Version + ")"

        Writer.WriteLine("NAZWAZESTAWU=" + Document)
        Select Case DocType
            ' All four declaration types take only the year; the month-year form is used for any
            ' other name.
            Case pit8ar, pit11, pit40, pit4r : Writer.WriteLine("ZAOKRES=" & ROk)
            Case Else : Writer.WriteLine("ZAOKRES=" & Mies & "-" & ROk)
        End Select

        Dim FIR As String = _params("P11") & " " & _params("P12")
        Select Case DocType
            Case pit11
                Writer.WriteLine("IDENTYFIKATOR=" + FIR + " " & _params("P10"))
                Writer.WriteLine("OPIS=" & DocType & " za " & ROk & " dla " & FIR)
            Case pit40
                Writer.WriteLine("IDENTYFIKATOR=" + FIR + " " & _params("P9"))
                Writer.WriteLine("OPIS=" & DocType & " za " & ROk & " dla " & FIR)
            Case pit8ar
                Writer.WriteLine("IDENTYFIKATOR=")
                Writer.WriteLine("OPIS=" & DocType & " za " & ROk)
            Case pit4r
                Writer.WriteLine("IDENTYFIKATOR=")
                Writer.WriteLine("OPIS=" & DocType & " za " & ROk)
        End Select

        Writer.WriteLine("[DEKLARACJA]")
        Writer.WriteLine(("D=" & Document))
    End Sub
    ''' <summary>
    ''' Writes lettered sub-lines such as P008a= instead of one value. For PIT-40, PIT-4R and
    ''' PIT-8AR, field 8 holds either the person block (surname, first name, birth date) or the firm
    ''' block (full name with CRLFs removed, REGON), depending on osobafizyczna = 1. For PIT-11 the
    ''' firm block goes under 8 and the person block under 9, each only when P8 or P9 is non-blank,
    ''' and otherwise nothing is written. Field 5 gets a single line from uskod.
    ''' </summary>
    Private Sub Fill_Podpola(ByVal DocType As String, ByVal Numer As Integer)

        If (DocType = pit40 Or DocType = pit4r Or DocType = pit8ar) And Numer = 8 Then
            If _params("osobafizyczna") = 1 Then
                Writer.WriteLine(Pole(Numer) + "a=" & _params("nazwisko"))
                Writer.WriteLine(Pole(Numer) + "b=" & _params("imiepierwsze"))
                Writer.WriteLine(Pole(Numer) + "c=" + fDate(_params("dataurodzenia")))
            Else
                Writer.WriteLine(Pole(Numer) + "a=" + _params("pelnanazwa").ToString.Trim.Replace(vbCrLf, ""))
                Writer.WriteLine(Pole(Numer) + "b=" & _params("regon"))
            End If
        ElseIf DocType = pit11 And Numer = 8 And _params("P8").ToString.Trim <> "" Then
            Writer.WriteLine(Pole(Numer) + "a=" + _params("pelnanazwa").ToString.Trim.Replace(vbCrLf, ""))
            Writer.WriteLine(Pole(Numer) + "b=" & _params("regon"))
        ElseIf DocType = pit11 And Numer = 9 And _params("P9").ToString.Trim <> "" Then
            Writer.WriteLine(Pole(Numer) + "a=" & _params("nazwisko"))
            Writer.WriteLine(Pole(Numer) + "b=" & _params("imiepierwsze"))
            Writer.WriteLine(Pole(Numer) + "c=" + fDate(_params("dataurodzenia")))
        ElseIf (DocType = pit40 Or DocType = pit4r Or DocType = pit11 Or DocType = pit8ar) And Numer = 5 Then
            Writer.WriteLine(Pole(Numer) + "=" & _params("uskod"))
        End If
    End Sub

    ''' <summary>
    ''' Lists are comma-wrapped strings such as ",5,8,", and searching for comma-number-comma keeps
    ''' 1 from matching 11 or 21. The checks run in the order whole-number, date, sub-field, as-is,
    ''' so a number in several lists takes the first match. Numbers in no list get two decimals via
    ''' fDEC.
    ''' </summary>
    Private Sub Fill_PozycjeSzczegolowe(ByVal DocType As String, ByVal FromNumber As Integer, ByVal ToNumber As Integer, Optional ByVal FormatingAsIs As String = "", Optional ByVal FormatingAsInt As String = "", Optional ByVal Podpola As String = "", Optional ByVal FormatingAsDate As String = "")
        Dim j As Integer
        For j = FromNumber To ToNumber
            If FormatingAsInt.IndexOf("," & j & ",") <> -1 Then
                Writer.WriteLine(Pole(j) + "=" + fInt(_params("P" & j)))
            ElseIf FormatingAsDate.IndexOf("," & j & ",") <> -1 Then
                Writer.WriteLine(Pole(j) + "=" + fDate(_params("P" & j)))
            ElseIf Podpola.IndexOf("," & j & ",") <> -1 Then
                Fill_Podpola(DocType, j)
            ElseIf FormatingAsIs.IndexOf("," & j & ",") <> -1 Then
                Writer.WriteLine(Pole(j) + "=" & _params("P" & j))
            Else
                Writer.WriteLine(Pole(j) + "=" + fDEC(_params("P" & j)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Blank or 5 becomes "1". OrElse means the numeric comparison only sees non-blank values.
    ''' </summary>
    Private Sub CorrectFieldKoszty(ByVal NumerPola As Integer)
        Dim Name As String = "P" & NumerPola
        If _params(Name).ToString.Trim = "" OrElse _params(Name) = 5 Then
            _params.Remove(Name)
            _params.Add(Name, "1")
        End If
    End Sub

    ''' <summary>
    ''' If Val finds any field in the range above zero, nothing changes, and Val treats non-numeric
    ''' text as 0. Otherwise the range is deleted together with the field one below it. Example:
    ''' (25, 30) with all zeros removes P24-P30.
    ''' </summary>
    Private Sub CorrectZerowaSuma(ByVal NumerPolaOD As Integer, ByVal NumerPolaDO As Integer)
        Dim j As Integer, Nazwa As String
        For j = NumerPolaOD To NumerPolaDO
            Nazwa = "P" & j
            If Val(_params(Nazwa)) > 0 Then Exit Sub
        Next
        For j = NumerPolaOD - 1 To NumerPolaDO
            Nazwa = "P" & j
            _params.Remove(Nazwa)
        Next
    End Sub

    Private Sub CorrectKraj(ByVal NumerPola As Integer)
        Dim Name As String = "P" & NumerPola
        ' Hashtable.Add throws on an existing key, hence the Remove first; Remove on a missing key
        ' does nothing.
        _params.Remove(Name)
        _params.Add(Name, _params("KrajKOD"))
    End Sub

    ''' <summary>
    ''' Only a value made up solely of dashes and spaces is replaced. Any other value is kept
    ''' unchanged.
    ''' </summary>
    Private Sub CorrectNIP(ByVal NumerPola As Integer)
        Dim Name As String = "P" & NumerPola
        If _params(Name).ToString.Replace("-", "").Trim = "" Then
            _params.Remove(Name)
            _params.Add(Name, "9999999999")
        End If
    End Sub
    ''' <summary>
    ''' Overwrites the field unconditionally. If identyfikator.zagraniczny is absent, the Hashtable
    ''' indexer yields Nothing and that is stored instead.
    ''' </summary>
    Private Sub CorrectZagranicznyNIP(ByVal NumerPola As Integer)
        Dim Name As String = "P" & NumerPola
        _params.Remove(Name)
        _params.Add(Name, _params("identyfikator.zagraniczny"))
    End Sub

    ''' <summary>
    ''' Zero-pads to three digits: 5 gives P005, 42 gives P042 and 171 gives P171.
    ''' </summary>
    Private Function Pole(ByVal index As Integer) As String
        Pole = "P" + StrDup(3 - index.ToString.Trim.Length, "0") & index
    End Function

    ''' <summary>
    ''' The hashtable value is converted implicitly to Date on the way in.
    ''' </summary>
    Private Function fDate(ByVal data As Date) As String
        Return Format(data, "yyyy-MM-dd")
    End Function
    Private Function fNIP(ByVal nip As String) As String
        Return nip.Replace("-", "").Trim
    End Function
    ''' <summary>
    ''' Format follows the current culture, so a comma decimal separator is turned into a dot. The
    ''' pattern has no grouping, so no other comma can appear. Example under a comma culture: 1234.5
    ''' gives "1234,50", then "1234.50". Non-numeric text is returned unchanged.
    ''' </summary>
    Private Function fDEC(ByVal liczba As String) As String
        If IsNumeric(liczba) Then
            Return Format(CType(liczba, Decimal), "########0.00").Replace(",", ".")
        Else
            Return liczba
        End If
    End Function
    ''' <summary>
    ''' Same as fDEC with no decimals, so the value is rounded: 12.6 gives "13".
    ''' </summary>
    Private Function fInt(ByVal liczba As String) As String
        If IsNumeric(liczba) Then
            Return Format(CType(liczba, Decimal), "########0").Replace(",", ".")
        Else
            Return liczba
        End If
    End Function
End Class
