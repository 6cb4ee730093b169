Imports Lanlerix.Common
Imports System.Globalization
Namespace Controls
    ''' <summary>
    ''' Shared helpers that reduce a type name to a coarse category and then format, filter, display
    ''' and check values by it. dsComboBox uses them for DbStringValue and Validate.
    ''' </summary>
    Public Class ControlHelp
        ''' <summary>
        ''' Coarse value categories that every helper below switches on. dsString is 0, so it is
        ''' also the enum's default value.
        ''' </summary>
        Enum enTypeCollapse
            dsString = 0
            dsNumberInteger
            dsNumber
            dsBoolean
            dsDate
            dsNumberPrecision
        End Enum
        '###############################################################################################
        ' funkcja konwertuje typ .net do prostrzego typu
        Public Shared Function TypeNameCollapse(ByVal NativeType As String) As enTypeCollapse
            ' Matching ignores case and accepts both .NET names (Int32, Double, DateTime, as
            ' Type.Name returns them) and VB keywords (Integer, Long, Date). An unknown name shows
            ' a message box, then the function ends without Return, so callers get the default,
            ' dsString, and treat the value as text.
            Select Case NativeType.ToUpper
                Case "STRING" : Return enTypeCollapse.dsString
                Case "INTEGER", "INT32", "INT16", "INT64", "LONG", "BYTE"
                    Return enTypeCollapse.dsNumberInteger
                Case "DECIMAL" : Return enTypeCollapse.dsNumber
                Case "DOUBLE", "SINGLE" : Return enTypeCollapse.dsNumberPrecision
                Case "BOOLEAN" : Return enTypeCollapse.dsBoolean
                Case "DATE", "DATETIME" : Return enTypeCollapse.dsDate
                Case Else
                    MsgBox("Nie obsluzyles: " & NativeType & " in typenamecollapse - popraw")
            End Select
        End Function
        ''' <summary>
        ''' Turns a value into the literal text placed in SQL, chosen by the collapsed type name.
        ''' </summary>
        Public Shared Function GetFormatToDB(ByVal TypeName As String, ByVal Value As Object) As String
            Dim IsTrue As Boolean = True
            ' DBNull and Nothing both become the unquoted SQL literal null, whatever the type.
            If IsDBNull(Value) OrElse Value Is Nothing Then Return "null"
            Select Case TypeNameCollapse(TypeName)
                Case enTypeCollapse.dsNumberInteger, enTypeCollapse.dsNumber, enTypeCollapse.dsNumberPrecision
                    ' Commas become dots, so a value typed with a Polish decimal comma reaches the
                    ' database with a dot: "12,5" becomes "12.5". The invariant parse only checks
                    ' the text; the normalized text itself is returned, not the parsed Double.
                    ' Grouped input such as "1 234" fails, because NumberStyles.Float allows no
                    ' inner spaces, and raises FormatException with the type's message.
                    Dim NumText As String = Value.ToString.Trim.Replace(",", ".")
                    Dim Parsed As Double
                    If Not Double.TryParse(NumText, NumberStyles.Float, CultureInfo.InvariantCulture, Parsed) _
                      OrElse Double.IsNaN(Parsed) OrElse Double.IsInfinity(Parsed) Then
                        Throw New FormatException(GetErrorMessageForType(TypeName))
                    End If
                    Return NumText
                Case enTypeCollapse.dsBoolean
                    ' CBool accepts Boolean, numbers and strings like "True". The Integer results
                    ' are converted to the String return type, giving "0" or "1". IsTrue only
                    ' serves as the True case label.
                    Dim vValue As Boolean = CBool(Value)
                    Select Case vValue
                        Case False : Return 0
                        Case IsTrue : Return 1
                    End Select
                Case enTypeCollapse.dsDate
                    ' Dates go out as a quoted month/day/year literal without leading zeros, and
                    ' the time part is dropped. A year before 1900 is replaced by 2000, so month
                    ' 2, day 3, year 1850 gives '2/3/2000'.
                    Dim d As DateTime = CDate(Value)

                    Dim Year As Integer = d.Year : If Year < 1900 Then Year = 2000
                    Return "'" & d.Month & "/" & d.Day & "/" & Year & "'"

                Case enTypeCollapse.dsString
                    ' Apostrophes are removed rather than doubled before quoting, so O'Neil is
                    ' stored as 'ONeil'.
                    Value = Value.ToString.Replace("'", "")
                    Return "'" & Value & "'"
            End Select
            Return ""
        End Function

        '###############################################################################################
        Public Shared Function GetErrorMessageForType(ByVal TypeName As String) As String
            ' Every message here ends with "!", which the ErrorMessage setter of dsComboBox reads
            ' as an error rather than a warning. dsString, and any unknown name, falls to the Else
            ' text.
            Select Case TypeNameCollapse(TypeName)
                Case enTypeCollapse.dsBoolean : Return "To nie jest wartość typu logicznego!"
                Case enTypeCollapse.dsDate : Return "To nie jest data!"
                Case enTypeCollapse.dsNumber, enTypeCollapse.dsNumberPrecision : Return "To nie jest liczba!"
                Case enTypeCollapse.dsNumberInteger : Return "To nie jest liczba całkowita!"
                Case Else
                    Return "GetErrorMessageForType:ERROR"
            End Select
        End Function

        '###############################################################################################
        Public Shared Function KeyCharIsAllow(ByVal CtrlTypeName As String, ByVal KeyChar As Char) As Boolean

            ' Tells whether a typed character fits the type. Decimals take digits, comma and dot;
            ' integers take digits only; dates take digits, dash and slash; booleans take T or N
            ' in either case (Tak/Nie). Characters outside these lists, control characters such as
            ' backspace included, give False. Strings and unknown types accept everything.
            Dim valid As String
            Select Case TypeNameCollapse(CtrlTypeName)
                Case enTypeCollapse.dsNumber, enTypeCollapse.dsNumberPrecision
                    valid = "0123456789,."
                    If valid.IndexOf(KeyChar) = -1 Then Return False
                Case enTypeCollapse.dsNumberInteger
                    valid = "0123456789"
                    If valid.IndexOf(KeyChar) = -1 Then Return False
                Case enTypeCollapse.dsDate
                    valid = "0123456789-/"
                    If valid.IndexOf(KeyChar) = -1 Then Return False
                Case enTypeCollapse.dsBoolean
                    valid = "TNtn"
                    If valid.IndexOf(KeyChar) = -1 Then Return False
                    Return True
                Case Else : Return True
            End Select
            Return True
        End Function

        '###############################################################################################
        Public Shared Function TextUnformat(ByVal TypeName As String, ByVal Text As String) As String
            Select Case TypeNameCollapse(TypeName)
                Case enTypeCollapse.dsNumberInteger, enTypeCollapse.dsNumber, enTypeCollapse.dsNumberPrecision
                    ' Strips the group spaces that TextFormat inserts, so "1 234,50" becomes
                    ' "1234,50" and can be converted again.
                    Return Text.Replace(" ", "")
                Case Else
                    Return Text
            End Select
        End Function

        '###############################################################################################
        Public Shared Function TextFormat(ByVal TypeName As String, ByVal Text As String) As String
            ' Blank or whitespace-only text gives an empty string before any conversion is tried.
            If Text.Trim.Length = 0 Then Return ""
            Try
                Select Case TypeNameCollapse(TypeName)
                    Case enTypeCollapse.dsNumber
                        ' The spaces in the pattern are literal group separators, and the decimal
                        ' point takes the current culture's separator. Trim removes the spaces
                        ' left in front when the number has fewer digits than the pattern.
                        ' Conversion uses the current culture, so under a comma culture "1234,5"
                        ' shows as "1 234,50".
                        Return Format(Convert.ToDecimal(Text.Replace(" ", "")), "### ### ### ##0.00").Trim()
                    Case enTypeCollapse.dsNumberInteger
                        ' Trailing ",0000" and ",00" are cut, so a whole number shown with
                        ' decimals, such as "15,00", still converts to Int64 as 15. Any other
                        ' fraction makes the conversion throw, and the result is empty.
                        Text = Text.Replace(",0000", "")
                        Text = Text.Replace(",00", "")
                        Return Format(Convert.ToInt64(Text.Replace(" ", "")), "### ### ### ##0").Trim()
                    ' Keeps at least two and at most six decimal places, grouped the same way as
                    ' dsNumber.
                    Case enTypeCollapse.dsNumberPrecision : Return Format(Convert.ToDecimal(Text.Replace(" ", "")), "### ### ### ##0.00####").Trim()
                    Case enTypeCollapse.dsDate : Return ToMyDate(Convert.ToDateTime(Text.Trim()))
                    Case enTypeCollapse.dsBoolean
                        Return ToMyBoolean(Text)
                    Case Else
                        Return Text.Trim
                End Select
            Catch ex As System.Exception
                ' Any conversion failure, for any type, gives an empty string rather than an
                ' exception, so callers cannot tell bad input from blank input.
                Return ""
            End Try
        End Function
        '###############################################################################################
    ''' <summary>
    ''' Konwerttuje tekst typu 'Tak : Nie' na wartości boolean
    ''' </summary>
    ''' <param name="Text">Tekst do konwersji</param>
    ''' <returns>0 lub 1</returns>
    ''' <remarks></remarks>
    Public Shared Function ToBoolean(ByVal Text As String) As Boolean
            ' Only the first character counts, ignoring case: "Tak", "t" and "True" give True, and
            ' everything else gives False. The text is not trimmed before the check, so a leading
            ' space gives False.
            If Text.Trim.Length = 0 Then Return False
            If Text.Substring(0, 1).ToUpper = "T" Then
                Return True
            Else
                Return False
            End If
        End Function

        '###############################################################################################
        ' pobiera format daty systemu np. dd-MM-yyyy  // dd_MM_yy
        Public Shared Function systemDateFormat() As String
            ' Static keeps the pattern for the life of the process, so a later change of the
            ' current culture is not picked up. The empty string marks "not computed yet".
            Static SystemShortDateFormat As String = ""
            If SystemShortDateFormat = "" Then  ' pobierz
                Dim DateInfo As DateTimeFormatInfo
                DateInfo = DateTimeFormatInfo.CurrentInfo
                ' The program splits dates on "-" (dd-MM-yyyy); Mono's pl-PL writes dd.MM.yyyy.
                SystemShortDateFormat = DateInfo.ShortDatePattern.Replace(DateInfo.DateSeparator, "-")
            End If
            Return SystemShortDateFormat
        End Function
        '###############################################################################################
        Public Shared Function ToMyDate(ByVal Value As Date) As String
            ' Formats with the cached dash-separated pattern, so under a dd.MM.yyyy culture the
            ' output reads dd-MM-yyyy.
            Return Format(Value, systemDateFormat)
        End Function
        '###############################################################################################
        Private Shared Function ToMyBoolean(ByVal Text As String) As String
            ' IIf returns Object, which is converted to String on return.
            Return IIf(ToBoolean(Text), "Tak", "Nie")
        End Function
        '###############################################################################################
        Private Shared Function ToMyBoolean(ByVal Value As Boolean) As String
            Return IIf(Value, "Tak", "Nie")
        End Function

    End Class
    '###############################################################################################################
    ''' <summary>
    ''' Kontrolka ComboBox z modyfikacją o Tryb pracy dataManager
    ''' </summary>
    ''' <remarks></remarks>
    Public Class dsComboBox
        Inherits ComboBox
        Implements idsControl

        ''' <summary>
        ''' Width in pixels of the arrow strip at the right edge. PaintFlatDropDown covers it, and
        ''' PaintOther places the marker box just left of it.
        ''' </summary>
        Const MyDROPDOWNWIDTH As Integer = 18

        ' stałe do zabawy przy malowaniu kontrolki
        Public Class LibWrapper
            Public Const WM_ERASEBKGND As Integer = 20, WM_PAINT As Integer = 15, WM_NC_PAINT As Integer = 133, WM_PRINTCLIENT As Integer = 792

            ''' <summary>
            ''' ANSI SendMessage, used to deliver WM_ERASEBKGND and WM_PRINTCLIENT with a device
            ''' context handle as wParam.
            ''' </summary>
            Declare Function SendMessage Lib "user32" _
               Alias "SendMessageA" ( _
               ByVal hwnd As IntPtr, _
               ByVal wMsg As Integer, _
               ByVal wParam As IntPtr, _
               ByVal lParam As Integer) As Integer

            ''' <summary>
            ''' Gives a device context for the whole window, non-client border included. Each one
            ''' taken must be returned with ReleaseDC.
            ''' </summary>
            Declare Function GetWindowDC Lib "user32" _
               (ByVal hwnd As IntPtr) As IntPtr

            Declare Function ReleaseDC Lib "user32" _
               (ByVal hwnd As IntPtr, _
               ByVal hDC As IntPtr) As Integer
        End Class

        ''' <summary>
        ''' Struktura  używana do listy
        ''' </summary>
        Structure WindowListBoxItem
            ''' <summary>
            ''' The key kept for the database, while text is what the list shows. ToString returns
            ''' text because ComboBox displays items through ToString. A default instance has value
            ''' Nothing, which GetItemForValue and the Value setter use to mean "not found".
            ''' </summary>
            Dim value As String
            Dim text As String
            Public Sub New(ByVal newValue As String, ByVal newText As String)
                value = newValue
                text = newText
            End Sub
            ''' <summary>
            ''' The one-argument form uses the text as its own value, as SetData with a single array
            ''' does.
            ''' </summary>
            Public Sub New(ByVal newText As String)
                value = newText
                text = newText
            End Sub
            Public Overrides Function ToString() As String
                Return text
            End Function
        End Structure

        '' główna procedura malująca kontrolkę
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            ' user32 has no GetWindowDC off Windows; WM_PAINT below draws the border there.
            If m.Msg = LibWrapper.WM_NC_PAINT AndAlso Environment.OSVersion.Platform = PlatformID.Unix Then MyBase.WndProc(m) : Return
            ' WM_NCPAINT is handled here without calling the base, so the standard 3D border is
            ' not drawn and the flat border replaces it.
            Select Case m.Msg
                Case LibWrapper.WM_NC_PAINT
                    Dim pdc As IntPtr, g As Graphics
                    ' The window DC only serves as wParam for the erase; the drawing goes through
                    ' a client Graphics. A result of 1 marks the message as handled, and the DC is
                    ' released before the Graphics is disposed.
                    pdc = LibWrapper.GetWindowDC(Me.Handle)
                    g = Me.CreateGraphics
                    LibWrapper.SendMessage(Me.Handle, LibWrapper.WM_ERASEBKGND, pdc, 0)
                    SendPrintClientMsg()
                    PaintFlatControlBorder(g)
                    m.Result = New IntPtr(1)
                    LibWrapper.ReleaseDC(m.HWnd, pdc)
                    g.Dispose()
                Case LibWrapper.WM_PAINT
                    ' The base paints first so the arrow cover, border and markers land on top;
                    ' drawn earlier, they would be painted over.
                    MyBase.WndProc(m)
                    Dim g As Graphics = CreateGraphics()

                    PaintFlatDropDown(g)
                    PaintFlatControlBorder(g)
                    PaintOther(g)
                    g.Dispose()
                Case Else
                    MyBase.WndProc(m)
            End Select
        End Sub

        ''' <summary>
        ''' Metoda malująca strzałkę DOWN
        ''' </summary>
        ''' <param name="g"></param>
        ''' <remarks></remarks>
        Sub PaintFlatDropDown(ByVal g As Graphics)
            ' Out of edit mode the arrow strip is painted white, hiding it so the control looks
            ' like a plain field.
            Dim rect As New Rectangle(Width - MyDROPDOWNWIDTH, 0, MyDROPDOWNWIDTH, Height)
            If Not Me.EditMode Then g.FillRectangle(New SolidBrush(Color.White), rect)
        End Sub

        ''' <summary>
        ''' Malowanie ramki kontrolki.
        ''' </summary>
        Sub PaintFlatControlBorder(ByVal g As Graphics)
            Dim rect As New Rectangle(0, 0, Width, Height)
            Dim cBorder As Color
            ' Colour priority: gray when disabled, then red for a failed validation (only while
            ' editable), then blue when focused, otherwise cornflower blue.
            If Not Me.Enabled Then
                cBorder = Color.Gray
            ElseIf Not Me.IsValid And EditMode Then
                cBorder = Color.Red
            ElseIf Me.Focused Then : cBorder = Color.Blue
            Else : cBorder = Color.CornflowerBlue
            End If
            ' When editable, a full rectangle outline is drawn. When read-only, the whole
            ' rectangle is filled white and only a bottom line in the border colour is drawn,
            ' giving an underline look.
            If Me.EditMode Then
                ControlPaint.DrawBorder(g, rect, cBorder, ButtonBorderStyle.Solid)
            Else
                g.FillRectangle(New SolidBrush(Color.White), rect)
                g.DrawLine(New Pen(cBorder), rect.Left, rect.Bottom - 1, rect.Right, rect.Bottom - 1)
            End If
        End Sub


        Sub SendPrintClientMsg()
            'Sends a WM_PRINTCLIENT message to a control.

            Dim sngl As Graphics = Me.CreateGraphics()
            ' GetHdc locks the Graphics, so the HDC must be released with ReleaseHdc before the
            ' Graphics is disposed. WM_PRINTCLIENT asks the control to render its client area into
            ' that DC.
            Dim Dch As IntPtr = sngl.GetHdc()
            LibWrapper.SendMessage(Me.Handle, LibWrapper.WM_PRINTCLIENT, Dch, 0)
            sngl.ReleaseHdc(Dch)
            sngl.Dispose()
        End Sub

        ' A list-only drop-down with no item selected is empty: under Mono it keeps the text of an item
        ' shown out of edit mode (Simple) after it is cleared, and gives that text back in DropDownList.
        Private ReadOnly Property BrakWybranejPozycji() As Boolean
            Get
                ' PaintOther and Validate use this so that a required DropDownList showing
                ' leftover text but with no selection still counts as empty.
                Return DropDownStyle = ComboBoxStyle.DropDownList AndAlso SelectedIndex = -1
            End Get
        End Property

        ''' <summary>
        ''' Width of the marker box that holds the required star and the error icon.
        ''' </summary>
        Dim _CmdWidth As Integer = 16
        Private Sub PaintOther(ByVal G As Graphics)
            ' The box sits just left of the arrow strip, with a 2-pixel margin at top and bottom.
            ' For Width 120 and Height 22 it is x 85, y 2, 15 by 18. It is saved in _ErrorRect so
            ' OnMouseMove can hit-test the same area.
            Dim rBtn As Rectangle = New Rectangle(Width - 1 - MyDROPDOWNWIDTH - _CmdWidth, 2, _CmdWidth - 1, Height - 4)
            _ErrorRect = rBtn
            If Required Then
                If Text = "" OrElse BrakWybranejPozycji Then DrawRequired(G, rBtn)
            End If
            ' Drawn after the star into the same box, so an error or warning icon covers the
            ' required star.
            If ErrorMessage <> "" Then DrawError(G, rBtn)
        End Sub

        Private Sub DrawRequired(ByVal G As Graphics, ByVal r As Rectangle)
            G.DrawString("*", Font, Brushes.Red, CSng(r.Left + 5), CSng(r.Top))
        End Sub


        Private Sub DrawError(ByVal G As Graphics, ByVal r As Rectangle)
            Dim Solid1 As SolidBrush, Solid2 As SolidBrush
            ' Warnings (messages not ending in "!") get a gold circle with a white mark; errors
            ' get a red circle with a black one.
            If _Warning = True Then
                Solid1 = New SolidBrush(Color.Gold)
                Solid2 = New SolidBrush(Color.White)
            Else
                Solid1 = New SolidBrush(Color.Red)
                Solid2 = New SolidBrush(Color.Black)
            End If
            G.FillEllipse(Solid1, r)
            G.DrawString("!", New Font(Font, FontStyle.Bold), Solid2, CSng(r.Left + 4), 4)
        End Sub

        '###############################################################################################
        Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
            MyBase.OnGotFocus(e)
            ' Repaint so the border switches to the focused colour.
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
            MyBase.OnLostFocus(e)
            ' Validation runs on leaving only when the text changed since the last validation or
            ' selection commit. OnTextChanged clears the flag, and Validate and
            ' OnSelectionChangeCommitted set it. Invalidate then repaints the border and markers
            ' with the result.
            If Not _IsValidated Then Validate()
            Invalidate()
        End Sub
        '###############################################################################################
        ' pozwala śledzić jakie klawisze jest wciskane
        Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
            ' Tab and Enter without Shift raise OnProcessCmdKeyMy before normal handling;
            ' Shift+Tab does not. Left and Right always reach the base.
            Select Case keyData
                Case Keys.Tab, Keys.Enter
                    If (ModifierKeys And Keys.Shift) <> Keys.Shift Then
                        RaiseEvent OnProcessCmdKeyMy(Me, keyData)
                    End If
                    Return MyBase.ProcessCmdKey(msg, keyData)
                Case Keys.Left, Keys.Right
                    Return MyBase.ProcessCmdKey(msg, keyData)
                Case Else
                    If (ModifierKeys And Keys.Control) = Keys.Control Then Return MyBase.ProcessCmdKey(msg, keyData)
                    If (ModifierKeys And Keys.Shift) = Keys.Shift Then Return MyBase.ProcessCmdKey(msg, keyData)
                    ' Other plain keys never reach the base here. Out of edit mode, True marks
                    ' them as consumed, so the read-only control ignores them. In edit mode, False
                    ' lets them go on to normal key handling. Keys held with Ctrl or Shift are
                    ' passed to the base.
                    Return Not EditMode
            End Select
        End Function

        ''' <summary>
        ''' Obsługuje ENTER jako Tab
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter Then
                ' Enter moves focus forward to the next tab stop, including nested controls,
                ' wrapping to the first. Handled keeps the key from going further.
                Me.FindForm.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            End If
        End Sub

        ' Out of edit mode no character is taken: the Escape that ends the edit arrives after the switch to
        ' Simple, and Mono's inner text box clears the selection on any character it gets.
        Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
            If Not EditMode Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
        ' #############################################################################################

        Private _IsValidated As Boolean = False
        ''' <summary>
        ''' Validity flag read by IsValid and by the red border. It is protected so derived controls
        ''' can set it directly.
        ''' </summary>
        Protected prot_IsValid As Boolean = True

        Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
            ' Any text change discards the earlier validation result before TextChanged handlers
            ' run. prot_IsValid is reset here because clearing ErrorMessage alone leaves it false.
            _IsValidated = False : ErrorMessage = "" : prot_IsValid = True
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As System.EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            ' Picking an item from the list counts as validated and valid, so leaving the control
            ' afterwards skips Validate. The reset happens after the base raises the event.
            _IsValidated = True : ErrorMessage = "" : prot_IsValid = True
        End Sub


        ''' <summary>
        ''' Główą właściwość możenia tekstu.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <System.ComponentModel.Browsable(False), System.ComponentModel.DefaultValue("")> _
        Public ReadOnly Property DbStringValue() As String Implements idsControl.DbStringValue
            Get
                ' Formats Value by the .NET name of Type. For example, Type Decimal with value
                ' "12,5" gives 12.5, a Boolean True gives 1, and no selection gives null.
                Return ControlHelp.GetFormatToDB(Me.Type.Name, Me.Value)
            End Get
        End Property


        <System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Category("DataManager"), _
        System.ComponentModel.Description("Wartość domyślna.")> _
        Public Overridable Property DefaultValue() As String Implements idsControl.DefaultValue
            Get
                Return _DefaultValue
            End Get
            Set(ByVal Value As String)
                _DefaultValue = Value
            End Set

        End Property
        Private _DefaultValue As String = ""

        <System.ComponentModel.DefaultValue(""), _
        System.ComponentModel.Category("DataManager"), _
        System.ComponentModel.Description("Nazwa pola tabeli.")> _
        Public Property DbFieldName() As String Implements idsControl.DbFieldName
            Get
                Return _DbFieldName
            End Get
            Set(ByVal Value As String)
                _DbFieldName = Value
            End Set

        End Property
        Private _DbFieldName As String = ""


        Private _EditMode As Boolean = True
        Private InternalDropDownStyle As ComboBoxStyle
        <System.ComponentModel.Category("Extended"), _
         System.ComponentModel.DefaultValue(True)> _
        Public Property EditMode() As Boolean Implements idsControl.EditMode
            Get
                Return _EditMode
            End Get
            Set(ByVal Value As Boolean)
                ' The style changes only at run time and only on a real change; setting the same
                ' value again just repaints.
                If Not DesignMode AndAlso Value <> _EditMode Then
                    If Value Then
                        ' Restores the style saved when edit mode was left.
                        Me.DropDownStyle = Me.InternalDropDownStyle
                    Else
                        ' An open list is closed first (Mono leaves it on screen, holding the pointer, when
                        ' the style changes), keeping the selection that closing it would change.
                        Dim i As Integer = Me.SelectedIndex
                        Me.DroppedDown = False
                        Me.SelectedIndex = i
                        ' The real style is saved before the control is shown as Simple; the Value
                        ' getter and setter read it back from InternalDropDownStyle.
                        Me.InternalDropDownStyle = Me.DropDownStyle
                        Me.DropDownStyle = ComboBoxStyle.Simple
                    End If
                End If
                _EditMode = Value
                Invalidate()
            End Set
        End Property
        <System.ComponentModel.Browsable(False)> _
        Public Overridable ReadOnly Property IsValid() As Boolean Implements idsControl.IsValid
            Get
                ' Stays True until Validate fails or a non-empty ErrorMessage is set. A text
                ' change, a selection commit and the start of Validate set it back to True.
                Return prot_IsValid
            End Get
        End Property
        <System.ComponentModel.Category("Validating"), _
         System.ComponentModel.DefaultValue(False)> _
        Public Property Required() As Boolean Implements idsControl.Required
            Get
                Return _Required
            End Get
            Set(ByVal Value As Boolean)
                _Required = Value
            End Set
        End Property
        Private _Required As Boolean = False

        Property ErrorMessage() As String Implements idsControl.ErrorMessage
            Get
                Return __ErrorMessage
            End Get
            Set(ByVal Value As String)
                __ErrorMessage = Value
                ' A non-empty message ending in "!" is an error; any other non-empty message is a
                ' warning. Both make the control invalid. Setting an empty message does not
                ' restore validity, so callers reset prot_IsValid themselves, as OnTextChanged and
                ' Validate do.
                If Not Value Is Nothing AndAlso Value.Length > 0 Then
                    If Value.Substring(Value.Length - 1, 1) = "!" Then
                        _Warning = False
                    Else
                        _Warning = True
                    End If
                    prot_IsValid = False
                End If
                Invalidate()
            End Set
        End Property


        Private __ErrorMessage As String = ""
        Private _Warning As Boolean = False


        <System.ComponentModel.Browsable(False), System.ComponentModel.DefaultValue("")> _
        Public Overridable Property Value() As Object Implements idsControl.Value
            Get
                ' Out of edit mode the combo shows as Simple and its own style waits in InternalDropDownStyle;
                ' a combo never taken out of edit mode still has its own style.
                Select Case If(Me.DropDownStyle = ComboBoxStyle.Simple, Me.InternalDropDownStyle, Me.DropDownStyle)
                    ' Item lists return the selected item's value. With no selection, converting
                    ' Nothing gives an empty item whose value is Nothing. Items that are not
                    ' WindowListBoxItem, such as the Tak/Nie strings the Type setter adds, make
                    ' the cast fail, and the shown text is returned instead.
                    Case ComboBoxStyle.DropDownList, ComboBoxStyle.Simple
                        Dim wb As WindowListBoxItem
                        Try
                            wb = Me.SelectedItem
                            Return wb.value
                        Catch
                            Return Me.Text
                        End Try
                    Case ComboBoxStyle.DropDown
                        Return Me.Text
                    Case Else
                        Return ""
                End Select
            End Get
            Set(ByVal Value As Object)
                ' Nothing is treated as an empty value.
                If Value Is Nothing Then Value = ""
                Select Case If(Me.DropDownStyle = ComboBoxStyle.Simple, Me.InternalDropDownStyle, Me.DropDownStyle)
                    Case ComboBoxStyle.DropDownList
                        ' An empty value clears both selection and text. Otherwise the matching
                        ' item is selected, and a value with no match also leaves the control
                        ' empty rather than keeping the old choice. A control whose own style is
                        ' Simple takes no value here.
                        If Value.ToString = "" Then
                            Me.SelectedIndex = -1
                            Me.Text = ""
                        Else
                            Dim wb As WindowListBoxItem
                            wb = GetItemForValue(Value.ToString)
                            If Not wb.value Is Nothing Then
                                Me.SelectedItem = wb
                            Else
                                Me.SelectedIndex = -1
                                Me.Text = ""
                            End If
                        End If

                    Case ComboBoxStyle.DropDown : Me.Text = Value
                End Select
                ' Loading a value resets Modified, whatever the style.
                Me.Modified = False
            End Set
        End Property
        Private Function GetItemForValue(ByVal Value As String) As WindowListBoxItem
            Dim f As WindowListBoxItem, m As WindowListBoxItem, FullVal As String
            ' Values are compared both as given and with dots turned into commas, so "12.5" from
            ' the database finds an item whose value is "12,5". The first match wins; with no
            ' match, the default item with a Nothing value is returned.
            FullVal = Value.Replace(".", ",")
            For Each f In Me.Items
                If f.value = Value Or f.value = FullVal Then
                    m = f
                    Exit For
                End If
            Next
            Return m
        End Function

        ''' <summary>
        '''  Sprawdzenie poprwanności danych, To może być wykorzystane przez dataManager
        ''' </summary>
        ''' <remarks></remarks>
        Public Overridable Sub Validate() Implements idsControl.Validate

            ' Each run starts from a clean state. ErrorMessage is cleared after prot_IsValid is
            ' set, and a failure below sets both again.
            _IsValidated = True : prot_IsValid = True : ErrorMessage = ""

            If _Required Then
                ' A required control counts as empty when the text is blank or a DropDownList has
                ' no selection. The check stops there with the required message.
                If Text.Trim().Length = 0 OrElse BrakWybranejPozycji Then ErrorMessage = "To pole jest wymagane!" : prot_IsValid = False : Exit Sub
            End If
            If Text.Trim.Length > 0 Then
                Try
                    ' Value gives the text or the item's value as it is; it must convert to the control's type.
                    Dim test = Convert.ChangeType(ControlHelp.TextUnformat(Me.Type.Name, CStr(Value)), Me.Type)
                Catch
                    ' For example, Type Int32 with value "1 234" passes because TextUnformat
                    ' removes the space, while "12a" fails and gets the integer message.
                    ' Conversion uses the current culture, and empty text is never type-checked.
                    ErrorMessage = ControlHelp.GetErrorMessageForType(Me.Type.Name)
                    prot_IsValid = False
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Wskazuje jakiego typu wartości moje kontrolować (tekst, liczba, data)
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <System.ComponentModel.Category("Validating"), System.ComponentModel.DefaultValue("System.String")> _
        Public Property Type() As System.Type Implements idsControl.Type
            Get
                Return _Type
            End Get
            Set(ByVal Value As System.Type)
                _Type = Value
                ' Choosing Boolean replaces the list with the strings Tak and Nie, in that order,
                ' so index 0 means true and index 1 false, as dsComboBoxBool expects.
                If Type Is GetType(Boolean) Then Me.Items.Clear() : Items.Add("Tak") : Items.Add("Nie")

            End Set
        End Property
        Private _Type As System.Type = GetType(String)
        ''' <summary>
        ''' Czyta czy text został zmodyfikowany po ostanim ustawieniu
        ''' </summary>
        ''' <value>Boolean</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Modified() As Boolean
            Get
                Return _Modified
            End Get
            Set(ByVal Value As Boolean)
                _Modified = Value
            End Set
        End Property

        Private _Modified As Boolean = False
        '##########################################################
        ' Procedura  do wypełnienia listy rozwijalnej
        Public Sub SetData(ByVal NewItems As String())
            ' The same array serves as both values and texts, so each item's value equals its
            ' text.
            SetData(NewItems, NewItems)
        End Sub
        Public Sub SetData(ByVal NewItems As String(), ByVal NewValues As String())
            Dim i As Integer
            ' Items are appended without clearing. NewValues must have at least as many entries as
            ' NewItems.
            For i = 0 To NewItems.Length - 1
                Me.Items.Add(New WindowListBoxItem(NewValues(i), NewItems(i)))
            Next
        End Sub
        Public Sub SetData(ByVal dt As DataTable, Optional ByVal Clear As Boolean = False)
            If dt Is Nothing Then Exit Sub
            If Clear Then Items.Clear()
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                ' Column 0 supplies the value and column 1 the shown text, with "Brak nazwy"
                ' passed to CorrectNull for a null name. Existing items are kept unless Clear is
                ' True, and a Nothing table changes nothing.
                Me.Items.Add(New WindowListBoxItem(CStr(dt.Rows(i).Item(0)), CStr(ADONET.CorrectNull(dt.Rows(i).Item(1), "Brak nazwy"))))
            Next
        End Sub
        '###############################################################################################################
        Dim _ErrorRect As Rectangle
        Dim _Tooltip As ToolTip
        '------------------------------------------------------------------------------
        Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' Only the horizontal position is tested against the marker box saved by PaintOther.
            ' An error message takes precedence over the required hint. Anywhere else, the tooltip
            ' is emptied and the default cursor restored.
            If Me.ErrorMessage <> "" And (e.X > Me._ErrorRect.Left And e.X < Me._ErrorRect.Right) Then

                ' One ToolTip is created the first time it is needed and then reused.
                If (_Tooltip Is Nothing) Then _Tooltip = New ToolTip()
                _Tooltip.SetToolTip(Me, Me.ErrorMessage)
                Me.Cursor = Cursors.Help
            ElseIf Me.Text = "" AndAlso Me.Required = True _
              AndAlso (e.X > Me._ErrorRect.Left AndAlso e.X < Me._ErrorRect.Right) Then
                If (_Tooltip Is Nothing) Then _Tooltip = New ToolTip()
                _Tooltip.SetToolTip(Me, "Wymagane jest wypełnienie tego pola")
                Me.Cursor = Cursors.Help
            Else
                If (Not _Tooltip Is Nothing) Then _Tooltip.SetToolTip(Me, "")
                Me.Cursor = Cursors.Default
            End If

        End Sub

        ''' <summary>
        ''' Raised from ProcessCmdKey for Tab or Enter pressed without Shift, before the base
        ''' handles the key.
        ''' </summary>
        Public Event OnProcessCmdKeyMy(ByVal Sender As Object, ByVal keyData As Keys)

    End Class

    '####################################################################################################
    '# Klasa do pracy z Combo Bool
    Public Class dsComboBoxBool
        Inherits dsComboBox
        ''' <summary>
        ''' The list style plus Type Boolean give the two items Tak (index 0) and Nie (index 1),
        ''' which Value maps to True and False.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            MyBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            MyBase.Type = GetType(System.Boolean)
        End Sub

        <System.ComponentModel.Browsable(False), System.ComponentModel.DefaultValue("")> _
        Public Overrides Property Value() As Object
            Get
                ' Index 0 (Tak) gives True; Nie and no selection both give False.
                Return IIf(Me.SelectedIndex = 0, True, False)
            End Get
            Set(ByVal Value As Object)
                Try
                    ' Any value CBool cannot convert becomes False, so "abc" selects Nie. Numbers
                    ' follow CBool, so 1 selects Tak and 0 selects Nie. The base Value setter and
                    ' its item lookup are not used.
                    Dim testvalu As Boolean = CBool(Value)
                    Value = CBool(Value)
                Catch
                    Value = False
                End Try
                If Value = True Then
                    MyBase.SelectedIndex = 0
                ElseIf Value = False Then
                    MyBase.SelectedIndex = 1
                ElseIf Value = 1 Then
                    MyBase.SelectedIndex = 0
                End If
                ' Resets Modified, as the base setter does.
                MyBase.Modified = False
            End Set
        End Property
    End Class

End Namespace
