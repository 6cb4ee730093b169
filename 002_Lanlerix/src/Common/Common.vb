' Converts values between the display text of data-entry controls (Polish culture, space-grouped
' numbers, "zł", Tak/Nie, day-month-year dates), edit text stripped of formatting, and literal
' text spliced into SQL statements. Type codes are mapped to validation modes by
' GetValidationCode, and that mode drives both GetFormatToShow and GetFormatToDB. GetUnFormat is
' the shared step that reverses display formatting before text is parsed. GetFormatToShow switches
' the current thread to pl-PL, and later implicit string and number conversions on that thread
' follow that culture. Smaller classes add random names, a threshold lookup in a two-column table,
' and tab-separated clipboard export.
Option Strict Off
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Namespace Common
    ''' <summary>
    ''' All members are Shared and keep no state, apart from the thread culture that GetFormatToShow
    ''' sets.
    ''' </summary>
    Public Class Formating

        Private Const DateFormatMy As String = "dd-MM-yyyy"

        ''' <summary>
        ''' Rounds to the step given by Ile by scaling, adding 0.5 and truncating. It works on the
        ''' magnitude, so halves round away from zero: -2.345 with step 0.01 becomes 234.5 + 0.5 =
        ''' 235, which truncates to 235 and returns -2.35. Only the seven listed steps set a scale.
        ''' </summary>
        Public Shared Function Zaokr(ByVal Kwota As Decimal, Optional ByVal Ile As Decimal = 0.01D) As Decimal
            Dim Negative As Boolean = False
            If Kwota < 0 Then
                Negative = True
                Kwota = Math.Abs(Kwota)
            End If
            Dim Mn As Decimal
            Select Case Ile
                Case 1D
                    Mn = 1
                Case 0.1D
                    Mn = 10
                Case 0.01D
                    Mn = 100
                Case 0.001D
                    Mn = 1000
                Case 0.0001D
                    Mn = 10000
                Case 0.00001D
                    Mn = 100000
                Case 0.000001D
                    Mn = 1000000
            End Select
            ' ToInt64 truncates toward zero, so adding 0.5 first turns truncation into rounding.
            ' The scaled amount must fit in Int64.
            Kwota = Decimal.ToInt64(CDec(Kwota * Mn + 0.5))
            If Negative Then
                Return -(Kwota / Mn)
            End If
            Zaokr = Kwota / Mn
        End Function


        ''' <summary>
        ''' Strips display formatting first, so "1 234,50 zł" or "25 %" can be parsed, and empty
        ''' text yields 0. The assignment relies on Option Strict Off implicit conversion under the
        ''' current culture.
        ''' </summary>
        Public Shared Function ToDecimal(ByVal Value As String) As Decimal
            Value = GetUnFormat(Value)
            If Value = "" Then Return 0
            Dim ValueD As Decimal
            Try
                ValueD = Value
            Catch
                If Value.IndexOf(".") <> -1 Then
                    Value = Value.Replace(".", ",")
                Else
                    Value = Value.Replace(".", ",")
                End If
                ValueD = Value
            End Try
            Return ValueD

        End Function

        ''' <summary>
        ''' The decimal becomes text through implicit conversion under the current culture, so a
        ''' comma separator is swapped for the dot SQL expects: 1234,5 in pl-PL gives "1234.5".
        ''' </summary>
        Public Shared Function ToDBNumeric(ByVal Val As Decimal) As String
            Return GetUnFormat(Val).Replace(",", ".")
        End Function

        ''' <summary>
        ''' Accepts dd-MM-yyyy or the compact digit forms RozwinDate expands, reading the parts as
        ''' day, month and year. Any failure, including text RozwinDate cannot expand, returns the
        ''' default Date (year 1), which ToDBDate(DateTime) turns into "null".
        ''' </summary>
        Public Shared Function ToDate(ByVal Val As String) As Date
            If Val.IndexOf("-") = -1 Then
                Val = RozwinDate(Val)
            End If
            Dim dt() As String = Val.Split("-")
            Dim Dat As Date
            Try
                Dat = DateSerial(dt(2), dt(1), dt(0))
            Catch
            End Try
            Return Dat
        End Function

        ''' <summary>
        ''' Inserts dashes into compact digit strings: eight characters ddMMyyyy become dd-MM-yyyy,
        ''' and six characters ddMMyy become dd-MM-20yy. Any other length gives an empty string.
        ''' </summary>
        Public Shared Function RozwinDate(ByVal Val As String) As String
            Select Case Val.Length
                Case 8
                    Return Val.Substring(0, 2) & "-" & Val.Substring(2, 2) & "-" & Val.Substring(4, 4)
                Case 6
                    Return Val.Substring(0, 2) & "-" & Val.Substring(2, 2) & "-" & "20" & Val.Substring(4, 2)
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Accepts days from 1 to the month's real length, months 1 to 12 and years 1900 to 2050,
        ''' so day 29 of month 2 passes only in leap years. Text with no dash that RozwinDate cannot
        ''' expand leaves through Exit Function, which returns False. Non-numeric parts make CDbl
        ''' throw rather than return False.
        ''' </summary>
        Public Shared Function IsMyDate(ByVal Val As String) As Boolean

            If Val.IndexOf("-") = -1 Then
                Val = RozwinDate(Val)
            End If

            If Val = "" Then Exit Function
            Dim dt() As String = Val.Split("-")

            If CDbl(dt(0)) < 1 Then Return False
            If CDbl(dt(1)) < 1 Then Return False
            If CDbl(dt(2)) < 1900 Then Return False
            If CDbl(dt(1)) > 12 Then Return False
            If CDbl(dt(2)) > 2050 Then Return False
            If CDbl(dt(0)) > System.DateTime.DaysInMonth(CInt(dt(2)), CInt(dt(1))) Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Empty text or "0" gives the SQL keyword null. Other text is parsed by ToDate and
        ''' rendered by the DateTime overload, and any exception yields an empty string.
        ''' </summary>
        Public Shared Function ToDBDate(ByVal Val As String) As String
            If Val = "" Or Val = "0" Then
                Return "null"
            End If
            Try
                Return ToDBDate(Formating.ToDate(Val))
            Catch
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Builds a month/day/year literal for SQL, wrapped in single quotes by default and without
        ''' zero padding, so day 5 of month 3 gives '3/5/yyyy'. The unset Date value (year 1) maps
        ''' to null.
        ''' </summary>
        Public Shared Function ToDBDate(ByVal Val As DateTime, Optional ByVal AddSep As Boolean = True) As String
            If IsNothing(Val) Then Return "null"
            If Val.Year = 1 Then Return "null"
            Dim Wsr As String
            Wsr = Val.Month & "/" & Val.Day & "/" & Val.Year
            If AddSep = True Then Wsr = "'" & Wsr & "'"
            Return Wsr
        End Function

        ''' <summary>
        ''' Normalises a date read back from the database (year-first, slashed or carrying a time)
        ''' through GetFormatToShow, then splits it as day-month-year. This depends on the show
        ''' format producing dash-separated day, month and year in that order.
        ''' </summary>
        Public Shared Function ToDBDateFromDBString(ByVal Val As String) As String
            If Val = "" Or Val = "0" Then
                Return "null"
            End If
            Val = GetFormatToShow(GetType(Date), Val)
            Dim WsDat() As String = Val.Split("-")
            Return ToDBDate(DateSerial(WsDat(2), WsDat(1), WsDat(0)), True)
        End Function

        ''' <summary>
        ''' Booleans are written as the SQL literals 1 and 0.
        ''' </summary>
        Public Shared Function ToDbBoolean(ByVal Val As Boolean) As String
            Return IIf(Val, "1", "0")
        End Function

        ''' <summary>
        ''' Removes dashes and spaces and keeps at most the first 11 characters. Shorter input is
        ''' returned as it is, with no digit check.
        ''' </summary>
        Public Shared Function NormalizePesel(ByVal Value As String) As String
            Dim Wsr As String = Value
            Wsr = Wsr.Replace("-", "").Trim().Replace(" ", "")
            If Wsr.Length > 11 Then
                Wsr = Wsr.Substring(0, 11)
            End If
            Return Wsr
        End Function

        ''' <summary>
        ''' Wraps the value in the delimiter without escaping it. GetFormatToDB doubles single
        ''' quotes before calling this.
        ''' </summary>
        Public Shared Function AddOgraniczniki(ByVal Value As String, Optional ByVal Ogranicznik As String = "'") As String
            Return Ogranicznik & Value & Ogranicznik
        End Function

        Public Shared Function GetFormatToShow(ByVal Type As Type, ByVal Value As String) As String
            Return GetFormatToShow(Type.GetTypeCode(Type), Value)
        End Function

        ''' <summary>
        ''' The pattern groups thousands with spaces, and under pl-PL its dot prints as a comma, so
        ''' 1234.5 shows as "1 234,50". Trim removes spaces that the pattern's literal separators
        ''' can leave before small values.
        ''' </summary>
        Public Shared Function FormatToDecimal(ByVal Value As Decimal) As String
            Return Value.ToString("### ### ##0.00").Trim
        End Function

        Public Shared Function FormatToDecimalOneDigit(ByVal Value As Decimal) As String
            Return Value.ToString("### ### ##0.0").Trim
        End Function

        Public Shared Function FormatToCurrency(ByVal Value As Decimal) As String
            Return Value.ToString("### ### ##0.00").Trim & " zł"
        End Function

        ' pobieranie formatu, np 2, 34 zl, 11 itd
        Public Shared Function GetFormatToShow(ByVal TypeC As System.TypeCode, ByVal Value As String) As String
            ' Empty input returns before the thread culture is touched.
            If Value = "" Then Return ""
            ' Sets the culture for the whole current thread, not only this call. Later implicit
            ' number and date conversions on the thread, such as those in ToDecimal and
            ' ToDBNumeric, then use a comma as the decimal separator.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
            ' Dates are written and split as dd-MM-yyyy, the Polish desktop setting the program was made for.
            Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd-MM-yyyy"
            Dim dt As New Globalization.DateTimeFormatInfo

            ' GetValidationCode passes values above 1000 through as modes. Callers can therefore
            ' request vmCurrency, vmPercent, vmKodPocztowy or vmNip, which no TypeCode maps to.
            Dim TypVal As Lanlerix.Controls.Common.Validate.iValidate.enValidateMode = GetValidationCode(TypeC)
            Dim vt As String = ""
            Dim wsr() As String
            Dim dt_Char() As Char
            Dim dt_Str() As String
            Dim Ile As Decimal
            Select Case TypVal
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmText
                    vt = Value.ToString
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumberInteger
                    ' Groups thousands with spaces, so 1234567 shows as "1 234 567".
                    vt = Format(CType(Value, Integer), "### ### ##0")
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumber
                    Ile = Value
                    vt = Ile.ToString("### ### ##0.00")
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmCurrency
                    vt = FormatToCurrency(CType(Value, Decimal))
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmBoolean
                    If Value = "" Then
                        vt = "Nie"
                    Else
                        ' Non-empty text must convert to Boolean; true shows as Tak and false as
                        ' Nie.
                        vt = IIf(CType(Value, Boolean), "Tak", "Nie")
                    End If
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmDate
                    If Value = "0" Or Value = "" Then
                        vt = ""
                    Else

                        Value = Value.Trim
                        If Value.LastIndexOf(" ") > 0 Then 'usuniecie ewentualnej godziny
                            Value = Value.Substring(0, Value.LastIndexOf(" "))
                        End If
                        ' Slashes become dashes, so both slashed and dashed database text follow
                        ' the same path below.
                        Value = Value.Replace("/", "-")
                        If Value.IndexOf("-") = 4 Then
                            'rok na pierwszym miejscu, czyli 2001-12-30
                            wsr = Value.Split("-")
                            ' Reverses the parts, so yyyy-MM-dd becomes dd-MM-yyyy.
                            Value = wsr(2) & "-" & wsr(1) & "-" & wsr(0)
                        End If
                        If Value.IndexOf("-") = -1 Then
                            'sam rok, lub nr dnia
                            Value = RozwinDate(Value)
                        End If
                        Try
                            ' Parsing uses the pl-PL culture set above, and text that still isn't
                            ' a date shows as empty instead of raising.
                            vt = Format(CType(Value, DateTime), Lanlerix.Controls.ControlHelp.systemDateFormat)
                        Catch
                            vt = ""
                        End Try
                    End If
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmPercent
                    ' Percentages are kept as fractions: 0,25 under pl-PL is shown as "25 %", and
                    ' GetUnFormat reverses this.
                    vt = CType(Value, Double) * 100 & " %"
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmKodPocztowy
                    ' Five characters are split 2-3, so "12345" shows as "12-345"; other lengths
                    ' are shown unchanged.
                    If Value.Length = 5 Then
                        vt = Value.Substring(0, 2) & "-" & Value.Substring(2, 3)
                    Else
                        vt = Value
                    End If
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNip
                    ' Ten characters are grouped 3-2-2-3, so "1234567890" shows as
                    ' "123-45-67-890".
                    If Value.Length = 10 Then
                        vt = Value.Substring(0, 3) & "-" & Value.Substring(3, 2) & "-" & Value.Substring(5, 2) & "-" & Value.Substring(7, 3)
                    Else
                        vt = Value
                    End If
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmPesel
                    vt = Value
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNone
                    vt = Value
            End Select
            Return vt.Trim

        End Function


        ''' <summary>
        ''' TypeC is an Integer, so both TypeCode and enValidateMode values fit, and values above
        ''' 1000 are returned as modes directly. Codes not listed, such as UInt32, Object or DBNull,
        ''' match no case and return the enum's zero value.
        ''' </summary>
        Private Shared Function GetValidationCode(ByVal TypeC As Integer) As Lanlerix.Controls.Common.Validate.iValidate.enValidateMode
            If TypeC > 1000 Then
                Return TypeC
            End If
            Select Case TypeC
                Case TypeCode.Char, TypeCode.String
                    Return Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmText
                Case TypeCode.SByte, TypeCode.Byte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.Int64, TypeCode.UInt64
                    Return Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumberInteger
                Case TypeCode.Double, TypeCode.Single
                    Return Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumber
                Case TypeCode.Decimal
                    Return Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumber
                Case TypeCode.DateTime
                    Return Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmDate
                Case TypeCode.Boolean
                    Return Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmBoolean
            End Select
        End Function


        ''' <summary>
        ''' The type code is not used. Nothing becomes "" because GetUnFormat would fail on it, and
        ''' any other value simply loses its display formatting.
        ''' </summary>
        Public Shared Function GetFormatToEdit(ByVal TypeCode As TypeCode, ByVal Value As String) As String
            If Value Is Nothing Then Return ""
            Return GetUnFormat(Value)

        End Function


        ''' <summary>
        ''' Produces literal text for SQL. Text is quoted with single quotes doubled ("a'b" gives
        ''' "'a''b'"). Numbers go through ToDBNumeric for a dot separator, booleans become 1 or 0,
        ''' and dates become a quoted month/day/year or null.
        ''' </summary>
        Public Shared Function GetFormatToDB(ByVal TypeC As TypeCode, ByVal Value As String) As String
            Dim DateOnly As Boolean = True
            Select Case GetValidationCode(TypeC)
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmText
                    Return AddOgraniczniki(Replace(Value, "'", "''"))
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumberInteger
                    ' The string-to-decimal conversion uses the current culture, so under pl-PL
                    ' "12,5" is read as 12.5 and written as "12.5".
                    Return ToDBNumeric(CType(Value.ToString(), Decimal))
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumber, Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmCurrency
                    Return ToDBNumeric(CType(Value.ToString(), Decimal))
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmBoolean
                    Dim dt As Boolean = CType(Value, Boolean)
                    If dt = False Then
                        Return CStr(0)
                    ElseIf dt = DateOnly Then
                        Return CStr(1)
                    Else
                        'nie do zrobienia
                    End If
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmDate
                    Return ToDBDate(Value.ToString())
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmPercent
                    ' Under pl-PL "25 %" unformats to 0,25 and is stored as "0.25".
                    Return ToDBNumeric(CType(GetUnFormat(Value), Decimal))
                Case Else
                    Return Value.ToString
            End Select
            Return ""
        End Function


        'pozbawianie formatowania, np % = 0.2 zl = 23.0 ( przekazanie czystego typu dla pol w bazie używanych do obliczen )
        Public Shared Function GetUnFormat(ByVal FormatedValue As String) As String
            ' A percent sign marks a displayed percentage: "25 %" is divided by 100, and the
            ' result turns back into text under the current culture (0,25 in pl-PL). The zł suffix
            ' and every space, including thousand separators, are then removed. Input must not be
            ' Nothing.
            If FormatedValue.IndexOf("%") <> -1 Then
                FormatedValue = FormatedValue.Replace("%", "")
                FormatedValue = CDbl(FormatedValue.Trim) / 100
            End If

            FormatedValue = FormatedValue.Replace("zł", "")
            FormatedValue = FormatedValue.Replace(" ", "")
            FormatedValue = FormatedValue.Trim
            Return FormatedValue
        End Function

        ''' <summary>
        ''' Converts edit text back to a typed value. Numeric types all go through ToDecimal and
        ''' then Convert, which rounds halves to even for integer targets (2,5 gives 2). Boolean
        ''' accepts only Tak or Nie in any letter case and returns Int32 1 or 0. Other boolean text
        ''' returns Nothing, and so do unlisted type codes after a message box.
        ''' </summary>
        Public Shared Function StringToDataType(ByVal TypeC As System.TypeCode, ByVal Value As String) As Object
            Select Case TypeC
                Case TypeCode.String
                    Return Value
                Case TypeCode.Boolean
                    Select Case Value.ToLower
                        Case "tak"
                            Return CType(1, Int32)
                        Case "nie"
                            Return CType(0, Int32)
                    End Select
                Case TypeCode.Byte
                    Return Convert.ToByte(ToDecimal((Value)))
                Case TypeCode.Char
                    Return CType(Value, Char)
                Case TypeCode.DateTime
                    Return ToDate(Value)
                Case TypeCode.Double
                    Return Convert.ToDouble(ToDecimal(Value))
                Case TypeCode.Decimal
                    Return ToDecimal(Value)
                Case TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32
                    Return Convert.ToInt32(ToDecimal(Value))
                Case TypeCode.Int64, TypeCode.UInt64
                    Return Convert.ToInt64(ToDecimal(Value))
                Case TypeCode.Object
                    Return Value
                Case TypeCode.Single
                    Return Convert.ToSingle(ToDecimal(Value))
                Case Else
                    MsgBox("ERROR - PROPERTY TEXT SET - nieznany typ", MsgBoxStyle.Critical)
            End Select
            Return Nothing
        End Function

        ''' <summary>
        ''' Text aligns left, numbers right, and booleans and dates centre. Codes not listed, such
        ''' as UInt32 or Object, fall out of the Select and return the default HorizontalAlignment,
        ''' which is Left.
        ''' </summary>
        Public Shared Function GetAlignForType(ByVal TypeC As System.TypeCode) As HorizontalAlignment
            Select Case TypeC
                Case TypeCode.String, TypeCode.Char
                    Return HorizontalAlignment.Left
                Case TypeCode.SByte, TypeCode.Byte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt64, TypeCode.Int64
                    Return HorizontalAlignment.Right
                Case TypeCode.Single, TypeCode.Decimal, TypeCode.Double
                    Return HorizontalAlignment.Right
                Case TypeCode.Boolean
                    Return HorizontalAlignment.Center
                Case TypeCode.DateTime
                    Return HorizontalAlignment.Center
            End Select

        End Function

        ''' <summary>
        ''' Defaults are given in display form: booleans default to "Tak", dates to today converted
        ''' to text under the current culture, and any unlisted code to "".
        ''' </summary>
        Public Shared Function DefaulValueForType(ByVal TypeC As System.TypeCode) As String
            Select Case TypeC
                Case TypeCode.String, TypeCode.Char
                    Return ""
                Case TypeCode.SByte, TypeCode.Byte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt64, TypeCode.Int64
                    Return "0"
                Case TypeCode.Single, TypeCode.Decimal, TypeCode.Double
                    Return "0"
                Case TypeCode.Boolean
                    Return "Tak"
                Case TypeCode.DateTime
                    Return Today().Date
            End Select
            Return ""
        End Function

    End Class

    Public Class IO
        ''' <summary>
        ''' Draws each of Length characters uniformly from a 35-character set of digits and
        ''' lower-case letters, which has no y. A Length of zero or less gives an empty string. A
        ''' new Random is created on each call.
        ''' </summary>
        Public Shared Function GetRandomName(Optional ByVal Length As Integer = 15) As String
            Dim Sourcer As String = "0123456789abcdefghijklmnopqrstuvwzx"
            Dim rnd As New Random
            Dim nr As Integer = 0
            Dim wsr As String = ""
            For nr = 0 To Length - 1
                wsr &= Sourcer.Substring(rnd.Next(0, Sourcer.Length), 1)
            Next
            Return wsr
        End Function
    End Class

    Public Class Matematics

        ''' <summary>
        ''' TB holds rows of (threshold, value) in ascending threshold order. The method returns the
        ''' value of the row whose threshold is at or below Wartosc and whose next threshold is
        ''' above it or 0, where 0 marks an open end. With rows (0,10), (100,20), (0,0) and Wartosc
        ''' 150: row 0 fails since 150 ≥ 100, and row 1 matches since the next threshold is 0, so
        ''' Prog becomes 1 and 20 is returned. Without a match Prog and the result are -1.
        ''' </summary>
        Public Function FindProg(ByVal TB(,) As Decimal, ByVal Wartosc As Decimal, Optional ByRef Prog As Integer = 0) As Decimal
            Dim k As Integer = 0


            ' Length/2 is the row count of a two-column table. The loop stops one row early
            ' because each row is compared with the next, so the last row is never returned by
            ' itself.
            For k = 0 To (TB.Length / 2) - 2
                If Wartosc >= TB(k, 0) And ((Wartosc < TB(k + 1, 0)) Or TB(k + 1, 0) = 0) Then
                    Prog = k
                    Return TB(k, 1)
                End If
            Next

            Prog = -1
            Return -1
        End Function

    End Class

    Public Class MyClipboard

        ''' <summary>
        ''' Builds tab-separated text with a header line of column names and one line per row, then
        ''' puts it on the clipboard. Each inner loop covers every column but the last and leaves nr
        ''' at the last index. The following line uses that index to end the line with a newline
        ''' instead of a tab.
        ''' </summary>
        Public Sub ToClipboard(ByVal dt As DataTable)
            Dim nr As Integer = 0
            Dim dtr As DataRow
            Dim wsr As String = ""
            'wstawiam nazwy pol
            For nr = 0 To dt.Columns.Count - 2
                wsr &= dt.Columns(nr).ColumnName & vbTab
            Next
            wsr &= dt.Columns(nr).ColumnName & vbNewLine

            For Each dtr In dt.Rows
                For nr = 0 To dt.Columns.Count - 2
                    wsr &= dtr(nr) & vbTab
                Next
                wsr &= dtr(nr) & vbNewLine
            Next
            Clipboard.SetDataObject(wsr)
        End Sub

        ''' <summary>
        ''' Writes one line per element: the index from 0, a tab, then the element's ToString text.
        ''' A Nothing element throws.
        ''' </summary>
        Public Sub ToClipboard(ByVal _array() As Object)
            Dim i As Integer = 0
            Dim _wsr As String = ""
            For i = 0 To _array.Length - 1
                _wsr &= i & vbTab & _array(i).ToString & vbNewLine
            Next
            Clipboard.SetDataObject(_wsr)
        End Sub

        ''' <summary>
        ''' Uses the same layout as the DataTable overload. The header comes from the ListView
        ''' column texts with [&lt;] and [&gt;] removed, and each item contributes its sub-item
        ''' texts in column order.
        ''' </summary>
        Public Sub ToClipboard(ByVal LV As ListView)
            Dim nr As Integer = 0
            Dim item As ListViewItem
            Dim wsr As String = ""
            Dim _wsr As String
            For nr = 0 To LV.Columns.Count - 2
                _wsr = LV.Columns(nr).Text
                _wsr = _wsr.Replace("[<]", "").Replace("[>]", "")
                wsr &= _wsr & vbTab
            Next
            wsr &= LV.Columns(nr).Text.Replace("[<]", "").Replace("[>]", "") & vbNewLine

            For Each item In LV.Items
                For nr = 0 To LV.Columns.Count - 2
                    wsr &= item.SubItems(nr).Text & vbTab
                Next
                wsr &= item.SubItems(nr).Text & vbNewLine
            Next
            Clipboard.SetDataObject(wsr)
        End Sub

    End Class

End Namespace
