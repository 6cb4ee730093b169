' Extends the WinForms TextBox into a data-entry field that stays read-only until EditMode is
' switched on. It checks its text against a target Type, a Required flag, an optional regular
' expression and an optional hour-and-minutes format. After each WM_PAINT it paints its own
' border, a command button and required or error markers over the native control. On focus
' changes, ControlHelp, keyed by Type.Name, swaps the text between its unformatted editing form
' and its formatted display form, while OnTextChanged resets validation and, when AutoComplete is
' on, completes the text from AutoCompleteItems. The mouse handlers hit-test against rectangles
' recorded during the last paint, so button and tooltip behaviour depends on the glyphs having
' been drawn.
Option Explicit On 
Option Strict On

Imports System.ComponentModel


Namespace Controls

    Public Class dsTextBox : Inherits TextBox : Implements  idsControl

        ''' <summary>
        ''' Chooses the glyph drawn in the command button: None hides the button and turns off its
        ''' mouse handling, Down draws a chevron, and Point draws three dots.
        ''' </summary>
        Public Enum enCommandMode As Byte
            None = 0
            Down = 1
            Point = 2
        End Enum

        ''' <summary>
        ''' CommandDown and CommandUp are raised only when CommandMode is not None and the mouse X
        ''' lies strictly inside the horizontal span of _CmdRect.
        ''' </summary>
        Public Event CommandDown(ByVal Sender As Object, ByVal mevent As MouseEventArgs)
        Public Event CommandUp(ByVal Sender As Object, ByVal mevent As MouseEventArgs)
        ''' <summary>
        ''' Raised from ProcessCmdKey for Tab or Enter pressed without Shift, before the base key
        ''' processing runs.
        ''' </summary>
        Public Event OnProcessCmdKeyMy(ByVal Sender As Object, ByVal keyData As Keys)

        Private _CmdIsLight As Boolean
        Private _CmdIsVisible As Boolean = True
        ''' <summary>
        ''' Width in pixels of each marker slot at the right edge; drawing a command button shifts
        ''' the next slot left by this amount.
        ''' </summary>
        Private _CmdWidth As Integer = 16
        Private _CmdIsDown As Boolean = False
        ''' <summary>
        ''' _CmdRect and _ErrorRect are written only while painting and read by the mouse handlers,
        ''' so they keep the position of the last drawn glyph and stay empty until one has been
        ''' drawn.
        ''' </summary>
        Private _CmdRect As Rectangle
        Private _ErrorRect As Rectangle
        Private _Tooltip As ToolTip
        Private _AutoComplete As Boolean = False
        Private _EditMode As Boolean = False
        Private _CommandMode As enCommandMode = enCommandMode.None
        Private _Required As Boolean = False
        Private _RegularExpressions As String = ""
        Private _Type As Type = GetType(String)
        ''' <summary>
        ''' Cleared on every text change so that OnLostFocus knows it must run Validate again.
        ''' </summary>
        Private _IsValidated As Boolean = False
        ''' <summary>
        ''' Exposed through IsValid; the ErrorMessage setter and Validate both write it, and derived
        ''' classes may too.
        ''' </summary>
        Protected prot_IsValid As Boolean = True
        Private __ErrorMessage As String = ""
        ''' <summary>
        ''' Picks the gold marker (True) or the red one (False); it is derived in the ErrorMessage
        ''' setter from the message's last character.
        ''' </summary>
        Private _Warning As Boolean = False
        ''' <summary>
        ''' When True, Validate also checks the text as a whole part and a minutes part separated by
        ''' a comma.
        ''' </summary>
        Public SystemGodzinowy As Boolean = False
        ''' <summary>
        ''' Captured in OnKeyDown because OnKeyPress gets only the character, and it needs to tell
        ''' Shift+Enter apart from Enter.
        ''' </summary>
        Private _ShiftIsPressed As Boolean = False

        ''' <summary>
        ''' The field starts read-only with a white background, so typing needs EditMode set to
        ''' True.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            MyBase.BorderStyle = BorderStyle.FixedSingle
            MyBase.ReadOnly = True
            MyBase.BackColor = Color.White
        End Sub

        <DefaultValue(False)> _
        <Category("Extended")> Public Property AutoComplete() As Boolean
            Get
                Return _AutoComplete
            End Get
            Set(ByVal Value As Boolean)
                _AutoComplete = Value
            End Set
        End Property
        ''' <summary>
        ''' Keeps ReadOnly the inverse of EditMode. Leaving edit mode resets the background and
        ''' drops the selection. SetAlignment must run after _EditMode is updated because it
        ''' branches on it.
        ''' </summary>
        <DefaultValue(False)> _
        <Category("Extended")> Public Property EditMode() As Boolean Implements idsControl.EditMode
            Get
                Return _EditMode
            End Get
            Set(ByVal Value As Boolean)
                _EditMode = Value
                MyBase.ReadOnly = Not Value
                If Value = False Then
                    MyBase.BackColor = Color.White
                    MyBase.SelectionLength = 0
                End If
                SetAlignment()
                Invalidate()
            End Set
        End Property
        ''' <summary>
        ''' The setter does not repaint, so a new button mode appears on the next paint.
        ''' </summary>
        <DefaultValue("0")> _
        <Category("Extended")> Public Property CommandMode() As enCommandMode
            Get
                Return _CommandMode
            End Get
            Set(ByVal Value As enCommandMode)
                _CommandMode = Value
            End Set
        End Property
        <Category("Validating")> _
        <DefaultValue(False)> _
        Public Property Required() As Boolean Implements idsControl.Required
            Get
                Return _Required
            End Get
            Set(ByVal Value As Boolean)
                _Required = Value
            End Set
        End Property
        <DefaultValue("")> _
        <Category("Validating")> _
        Public Property RegularExpressions() As String
            Get
                Return _RegularExpressions
            End Get
            Set(ByVal Value As String)
                _RegularExpressions = Value
            End Set
        End Property

        ''' <summary>
        ''' Type drives character filtering, formatting and conversion through ControlHelp, always
        ''' by Type.Name.
        ''' </summary>
        <Category("Validating")> _
        <DefaultValue("System.String")> _
        Public Property Type() As Type Implements idsControl.Type
            Get
                Return (_Type)
            End Get
            Set(ByVal Value As Type)
                ' Choosing Boolean also turns on AutoComplete with the two choice words, so typing
                ' a first letter completes the word. This writes the fields directly and bypasses
                ' the AutoCompleteItems setter. Other types leave AutoComplete and its items as
                ' they were.
                _Type = Value
                If Type Is GetType(Boolean) Then
                    Dim items As String() = New String(1) {}
                    items(0) = "Tak"
                    items(1) = "Nie"
                    _AutoComplete = True
                    _AutoCompleteItems = items
                End If
            End Set
        End Property


        <Browsable(False)> _
        Public Overridable ReadOnly Property IsValid() As Boolean Implements idsControl.IsValid
            Get
                Return prot_IsValid
            End Get
        End Property

        Dim _ActiveBorderColor As Color = Color.Blue

        <DefaultValue("Blue")> _
        <Category("Appearance")> _
        Public Property BorderColorActive() As Color
            Get
                Return _ActiveBorderColor
            End Get
            Set(ByVal Value As Color)
                _ActiveBorderColor = Value
            End Set
        End Property

        Dim _InactiveBorderColor As Color = Color.CornflowerBlue

        <Category("Appearance")> _
        <DefaultValue("CornflowerBlue")> _
        Public Property BorderColorInactive() As Color
            Get
                Return _InactiveBorderColor
            End Get
            Set(ByVal Value As Color)
                _InactiveBorderColor = Value
            End Set
        End Property

        Dim _ErrorBorderColor As Color = Color.Red

        ''' <summary>
        ''' A non-empty message marks the field invalid. A message ending in '!' is an error with a
        ''' red marker, and any other is a warning with a gold one. An empty message only repaints
        ''' and leaves prot_IsValid alone, which is why Validate and OnTextChanged reset that flag
        ''' themselves.
        ''' </summary>
        Public Property ErrorMessage() As String Implements idsControl.ErrorMessage
            Get
                Return __ErrorMessage
            End Get
            Set(ByVal Value As String)
                __ErrorMessage = Value
                If Value.Length > 0 Then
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

        ''' <summary>
        ''' Outside edit mode, leaving the control clears the button hover flag and repaints.
        ''' </summary>
        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            If EditMode = False Then
                _CmdIsLight = False
                Invalidate()
            End If
        End Sub
        ''' <summary>
        ''' Tooltip and cursor depend only on horizontal position. Inside _ErrorRect an error
        ''' message takes priority over the hint for an empty required field. Elsewhere the tooltip
        ''' is blanked and the cursor goes back to an I-beam. The ToolTip is created the first time
        ''' it is needed and then reused.
        ''' </summary>
        Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(e)
            If ErrorMessage <> "" And e.X > _ErrorRect.Left And e.X < _ErrorRect.Right Then
                If _Tooltip Is Nothing Then
                    _Tooltip = New ToolTip
                End If
                _Tooltip.SetToolTip(Me, ErrorMessage)
                Cursor = Cursors.Help
            ElseIf Text = "" AndAlso Required AndAlso e.X > _ErrorRect.Left AndAlso e.X < _ErrorRect.Right Then
                If _Tooltip Is Nothing Then
                    _Tooltip = New ToolTip
                End If
                _Tooltip.SetToolTip(Me, "Wymagane jest wypełnienie tego pola")
                Cursor = Cursors.Help
            Else
                If _Tooltip IsNot Nothing Then
                    _Tooltip.SetToolTip(Me, "")
                End If
                Cursor = Cursors.IBeam
            End If
            ' doInvalidate starts True, so with any command mode set every mouse move repaints,
            ' whatever the hover transitions below decide.
            Dim doInvalidate As Boolean
            doInvalidate = True
            If _CommandMode <> dsTextBox.enCommandMode.None Then
                'Button
                If e.X > _CmdRect.Left And e.X < _CmdRect.Right Then
                    If _CmdIsLight = False Then
                        doInvalidate = True
                    End If
                    _CmdIsLight = True
                    ' Over the button the default arrow cursor replaces the I-beam or help cursor
                    ' chosen above.
                    Cursor = Cursors.Default
                Else
                    If _CmdIsLight = True Then
                        doInvalidate = True
                    End If
                    _CmdIsLight = False
                End If
                If doInvalidate Then
                    Invalidate()
                End If
            End If
        End Sub
        ''' <summary>
        ''' The base OnMouseUp is not called here, so the control's own MouseUp event is not raised.
        ''' A release over the button clears the pressed look and raises CommandUp.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal mevent As System.Windows.Forms.MouseEventArgs)
            If _CommandMode = dsTextBox.enCommandMode.None Then
                Exit Sub
            End If
            If mevent.X > _CmdRect.Left And mevent.X < _CmdRect.Right Then
                _CmdIsDown = False
                Invalidate()
                RaiseEvent CommandUp(Me, mevent)
            End If
        End Sub

        ''' <summary>
        ''' Like OnMouseUp, this skips the base call. A press over the button sets _CmdIsDown, which
        ''' DrawCommand reads to fill the button CornflowerBlue, and then raises CommandDown.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal mevent As System.Windows.Forms.MouseEventArgs)
            If _CommandMode = dsTextBox.enCommandMode.None Then
                Exit Sub
            End If
            If mevent.X > _CmdRect.Left And mevent.X < _CmdRect.Right Then
                _CmdIsDown = True
                Invalidate()
                RaiseEvent CommandDown(Me, mevent)
            End If
        End Sub


        ''' <summary>
        ''' Enter without Shift and Tab both move focus to the next control on the form. Enter is
        ''' marked handled, Tab is not. With AutoComplete on, Delete and Backspace go through custom
        ''' removers that take over only when text is selected. Each sets Modified because its Text
        ''' assignment is made in code.
        ''' </summary>
        Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
            '% get flag for key down event in class variable so key press handler can access it
            MyBase.OnKeyDown(e)
            _ShiftIsPressed = e.Shift
            If e.KeyCode = Keys.Enter And e.Shift = False And e.Handled = False Then
                '% Press Enter moves focus to next control
                Me.FindForm.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            ElseIf e.KeyCode = Keys.Tab And e.Handled = False Then
                Me.FindForm.SelectNextControl(Me, True, True, True, True)
            ElseIf e.KeyCode = Keys.Delete And _AutoComplete Then
                e.Handled = AutoCompleteProcessDelete()
                Me.Modified = True
            ElseIf e.KeyCode = Keys.Back And _AutoComplete Then
                e.Handled = AutoCompleteProcessBackspace()
                Me.Modified = True
            End If
        End Sub

        ''' <summary>
        ''' Control characters go to the base handler first, then Enter without Shift and Tab are
        ''' swallowed so they insert nothing. Printable characters are filtered by
        ''' ControlHelp.KeyCharIsAllow for Type.Name. A refused character sets a message with no
        ''' trailing '!', so it shows as a gold warning.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
            If Char.IsControl(e.KeyChar) Then
                MyBase.OnKeyPress(e)
                ' And binds tighter than Or, so this reads as (Cr and not Shift) or Tab.
                If CStr(e.KeyChar) = ControlChars.Cr And Not _ShiftIsPressed Or CStr(e.KeyChar) = ControlChars.Tab Then
                    e.Handled = True
                End If
            Else
                e.Handled = Not ControlHelp.KeyCharIsAllow(Type.Name, e.KeyChar)
                If e.Handled = True Then
                    ErrorMessage = "Ten typ pola zabrania wprowadzania tego znaku"
                Else
                    Me.Modified = True
                End If
                MyBase.OnKeyPress(e)
            End If
        End Sub

        ''' <summary>
        ''' Validates only if the text changed since the last Validate. Then, only when valid, it
        ''' swaps in the formatted display text. That assignment can fire OnTextChanged, which
        ''' clears _IsValidated and the error state; this does no harm here because the text was
        ''' just found valid.
        ''' </summary>
        Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
            MyBase.OnLostFocus(e)
            _CmdIsLight = False
            If _IsValidated = False Then Validate()
            If prot_IsValid Then Me.Text = ControlHelp.TextFormat(Type.Name, Me.Text)

            Invalidate()
        End Sub

        ''' <summary>
        ''' Strips the display formatting so the user edits the raw form. If that changes the text,
        ''' OnTextChanged also resets the validation state.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
            MyBase.OnGotFocus(e)
            Me.Text = ControlHelp.TextUnformat(Type.Name, Me.Text)

            Invalidate()
        End Sub

        ''' <summary>
        ''' Any edit drops the previous verdict, and the field counts as valid until Validate runs
        ''' again. MarkMatch runs after the base handler, so TextChanged subscribers see the typed
        ''' text before it is completed. MarkMatch then assigns Text itself, which re-enters this
        ''' method once; the second pass finds the same item, leaves the text unchanged and so
        ''' stops.
        ''' </summary>
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            _IsValidated = False
            ErrorMessage = ""
            prot_IsValid = True
            ' Only a visible command button needs this repaint here; the ErrorMessage assignment
            ' above already repaints.
            If _CommandMode <> dsTextBox.enCommandMode.None Then
                Invalidate()
            End If
            MyBase.OnTextChanged(e)
            If AutoComplete = True Then
                MarkMatch()
            End If
        End Sub


        Private Const WM_PAINT As Integer = &HF

        ''' <summary>
        ''' The native control paints first, then the custom border and glyphs are drawn on top
        ''' through a Graphics created for the control and disposed at once.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT Then
                Dim G As Graphics = Me.CreateGraphics
                Draw(G)
                G.Dispose()
            End If
        End Sub


        ''' <summary>
        ''' Border colour priority: gray when disabled, then red when invalid in edit mode, then the
        ''' active or inactive colour by focus. Outside edit mode the full rectangle is painted
        ''' white and only a bottom line in the border colour stays visible.
        ''' </summary>
        Private Sub Draw(ByVal G As Graphics)
            Dim r As Rectangle, BorderColor As Color
            r = Me.ClientRectangle
            If Me.Enabled = False Then
                BorderColor = Color.Gray
            ElseIf IsValid = False And EditMode Then
                BorderColor = _ErrorBorderColor
            Else
                If Me.Focused Then
                    BorderColor = _ActiveBorderColor
                Else
                    BorderColor = _InactiveBorderColor
                End If
            End If

            If EditMode Then
                Using borderPen As New Pen(BorderColor)
                    G.DrawRectangle(borderPen, 0, 0, r.Width - 1, r.Height - 1)
                End Using
                ' First marker slot, 16 pixels tall at y=2 against the right edge. For example, a
                ' client width of 120 with _CmdWidth 16 gives x=103 and width 15; after the offset
                ' below, the next slot starts at 87.
                Dim rCmdRect As New Rectangle(r.Width - 1 - _CmdWidth, 2, _CmdWidth - 1, 16)
                If CommandMode <> dsTextBox.enCommandMode.None Then
                    DrawCommand(G, rCmdRect)
                    rCmdRect.Offset(-_CmdWidth, 0)
                End If
                ' The required star and the error mark share one slot, and each records it in
                ' _ErrorRect for the tooltip hit-test.
                If Required AndAlso Me.Text = "" Then
                    DrawRequired(G, rCmdRect)
                End If
                If ErrorMessage <> "" Then
                    DrawError(G, rCmdRect)
                End If

            Else
                G.DrawRectangle(System.Drawing.Pens.White, 0, 0, r.Width - 1, r.Height - 1)
                Using borderPen As New Pen(BorderColor)
                    G.DrawLine(borderPen, 0, r.Height - 1, r.Right, r.Height - 1)
                End Using
            End If

        End Sub

        ''' <summary>
        ''' Records r as the button's hit area and fills it. It marks the four corners with small
        ''' light squares and draws the edges one pixel in, giving rounded corners, then draws the
        ''' mode's glyph near the horizontal centre.
        ''' </summary>
        Private Sub DrawCommand(ByVal G As Graphics, ByVal r As Rectangle)
            Dim BackColor As Color
            Dim BorderColor As Color
            Dim RoundColor As Color
            Dim m As Pen

            _CmdRect = r
            BorderColor = Color.FromArgb(255, 200, 196, 242)
            If _CmdIsDown Then
                BackColor = Color.CornflowerBlue
            Else
                BackColor = Color.FromArgb(179, 138, 196, 242)
            End If
            RoundColor = Color.FromArgb(80, 0, 0, 80)
            Using backBrush As New SolidBrush(BackColor)
                G.FillRectangle(backBrush, r)
            End Using
            m = New Pen(BorderColor)
            G.DrawRectangle(m, r.Left, r.Top, 1, 1)
            G.DrawRectangle(m, r.Left, r.Bottom - 2, 1, 1)
            G.DrawRectangle(m, r.Right - 2, r.Top, 1, 1)
            G.DrawRectangle(m, r.Right - 2, r.Bottom - 2, 1, 1)
            m.Dispose()
            m = New Pen(RoundColor)

            G.DrawLine(m, r.Left, r.Top + 1, r.Left, r.Bottom - 2)
            G.DrawLine(m, r.Right - 1, r.Top + 1, r.Right - 1, r.Bottom - 2)
            G.DrawLine(m, r.Left + 1, r.Top, r.Right - 2, r.Top)
            G.DrawLine(m, r.Left + 1, r.Bottom - 1, r.Right - 2, r.Bottom - 1)
            m.Dispose()

            Select Case CommandMode
                Case dsTextBox.enCommandMode.Down
                    ' The centre is rounded by CInt with banker's rounding, so x=103 and width 15
                    ' give 110.5, which becomes 110. Y is taken from the height alone, not offset
                    ' by r.Top: a height of 16 gives 12 for Down and CInt(12.8)=13 for Point.
                    DrawDown(G, CInt(r.Left + (r.Width / 2)), CInt(r.Height / 2 + 4))
                Case dsTextBox.enCommandMode.Point
                    Draw3POINT(G, CInt(r.Left + (r.Width / 2)), CInt(r.Height * 0.8))
            End Select
        End Sub

        ''' <summary>
        ''' Draws a red star 5 pixels into the slot and claims the slot for the required-field
        ''' tooltip.
        ''' </summary>
        Private Sub DrawRequired(ByVal G As Graphics, ByVal r As Rectangle)
            _ErrorRect = r
            G.DrawString("*", Me.Font, Brushes.Red, r.Left + 5, r.Top)
        End Sub
        ''' <summary>
        ''' Warnings get a gold circle with a white '!', errors a red circle with a black '!'. The
        ''' mark is drawn at a fixed y of 4 rather than relative to r.Top.
        ''' </summary>
        Private Sub DrawError(ByVal G As Graphics, ByVal r As Rectangle)
            Dim b As SolidBrush
            Dim c As SolidBrush
            _ErrorRect = r
            If _Warning Then
                b = New SolidBrush(Color.Gold)
                c = New SolidBrush(Color.White)
            Else
                b = New SolidBrush(Color.Red)
                c = New SolidBrush(Color.Black)
            End If
            G.FillEllipse(b, r)
            Using boldFont As New Font(Me.Font, FontStyle.Bold)
                G.DrawString("!", boldFont, c, r.Left + 4, 4)
            End Using
            b.Dispose()
            c.Dispose()
        End Sub


        ''' <summary>
        ''' Draws three stacked V strokes meeting at (X,Y), (X,Y-1) and (X,Y-2), with half-widths 4,
        ''' 3 and 3, which gives a thick downward chevron.
        ''' </summary>
        Private Sub DrawDown(ByVal G As Graphics, ByVal X As Integer, ByVal Y As Integer)
            Dim p As Pen
            Dim delta As Integer
            p = New Pen(Color.DarkBlue)
            delta = 4

            G.DrawLine(p, X - delta, Y - delta, X, Y)
            G.DrawLine(p, X, Y, X + delta, Y - delta)
            Y -= 1
            delta -= 1
            G.DrawLine(p, X - delta, Y - delta, X, Y)
            G.DrawLine(p, X, Y, X + delta, Y - delta)
            Y -= 1
            G.DrawLine(p, X - delta, Y - delta, X, Y)
            G.DrawLine(p, X, Y, X + delta, Y - delta)
            p.Dispose()
        End Sub
        ''' <summary>
        ''' Fills three 2x2 squares on row Y at X, X-3 and X+3.
        ''' </summary>
        Private Sub Draw3POINT(ByVal G As Graphics, ByVal X As Integer, ByVal Y As Integer)
            Dim b As SolidBrush

            Dim r As Rectangle
            Dim PointSize As Integer

            PointSize = 2

            b = New SolidBrush(Color.DarkBlue)
            r = New Rectangle(X, Y, 3, 3)

            G.FillRectangle(b, X, Y, PointSize, PointSize)
            X -= 3
            G.FillRectangle(b, X, Y, PointSize, PointSize)
            X += 6
            G.FillRectangle(b, X, Y, PointSize, PointSize)
            b.Dispose()

        End Sub

        ''' <summary>
        ''' Unformats the text and converts it to Type with Convert.ChangeType; Boolean-like types
        ''' first pass through ControlHelp.ToBoolean and back to a string. Empty text returns 0 for
        ''' every numeric type code. Any conversion failure yields Nothing instead of an exception,
        ''' and Validate treats that as a type error; for example, empty text with a DateTime Type
        ''' gives Nothing.
        ''' </summary>
        <DefaultValue("")> <Browsable(False)> _
        Public Overridable Property Value() As Object Implements idsControl.Value
            Get
                Dim s As String

                s = ControlHelp.TextUnformat(Type.Name, Me.Text)
                If ControlHelp.TypeNameCollapse(Type.Name) = ControlHelp.enTypeCollapse.dsBoolean Then
                    s = CStr(ControlHelp.ToBoolean(s))
                End If
                If s = "" Then
                    Select Case System.Type.GetTypeCode(Type)
                        Case TypeCode.Byte, TypeCode.Decimal, TypeCode.Double, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.SByte, TypeCode.Single, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64
                            ' This is a boxed Integer whatever the numeric Type, so an empty
                            ' Decimal field returns Integer 0, not Decimal 0.
                            Return 0
                    End Select
                End If

                Try
                    ' Assigning to the property name inside Get sets the return value; it does not
                    ' call the setter.
                    Value = Convert.ChangeType(s, Type)
                Catch
                    Value = Nothing
                End Try
            End Get

            Set(ByVal Value As Object)
                ' Writing Value formats the text for display and clears Modified, so loaded data
                ' does not count as a user edit, although OnTextChanged still fires.
                If Value Is Nothing Then
                    Me.Text = ""
                Else
                    Me.Text = ControlHelp.TextFormat(Type.Name, Value.ToString)
                End If
                Me.Modified = False
            End Set
        End Property

        ''' <summary>
        ''' Resets the state, then checks in order: a required field with blank text, otherwise type
        ''' conversion, the regular expression and the hour format. Later failures overwrite
        ''' ErrorMessage, so the last failing check is the one shown. Each non-empty message also
        ''' sets prot_IsValid to False through the setter, and these messages end in '!', so they
        ''' show as red errors.
        ''' </summary>
        Public Overridable Sub Validate() Implements idsControl.Validate
            _IsValidated = True
            prot_IsValid = True
            ErrorMessage = ""

            If Required AndAlso Me.Text.Trim.Length = 0 Then
                ErrorMessage = "To pole jest wymagane!"
                prot_IsValid = False
            ElseIf Me.Text.Trim.Length > 0 Then
                Try
                    ' Reading Value does the conversion; both Nothing and an exception mean the
                    ' text does not fit Type.
                    Dim dummy As Object = Value
                    If dummy Is Nothing Then
                        ErrorMessage = ControlHelp.GetErrorMessageForType(Type.Name)
                        prot_IsValid = False
                    End If
                Catch
                    ErrorMessage = ControlHelp.GetErrorMessageForType(Type.Name)
                    prot_IsValid = False
                End Try
                If RegularExpressions <> "" Then
                    ' The pattern is unanchored, so a match anywhere in Text passes unless the
                    ' pattern uses ^ and $. The Regex constructor throws on an invalid pattern.
                    Dim re As New System.Text.RegularExpressions.Regex(RegularExpressions)
                    Dim m As System.Text.RegularExpressions.Match = re.Match(Text)
                    If Not m.Success Then
                        ErrorMessage = "To nie jest prawidłowy format!"
                    End If
                End If

                If SystemGodzinowy Then
                    Dim s As String = Me.Text.Trim
                    Dim Kwota, Minuty As Decimal
                    Dim i As Integer
                    Kwota = 0
                    Minuty = 0
                    ' The text is split at the first comma into a whole part and minutes. For
                    ' example, '7,05' passes, '7,5' fails because the minutes part has fewer than
                    ' two characters, '7,75' fails because 75 is over 59, and 'abc' fails in CDec
                    ' with the format message.
                    i = s.IndexOf(",")
                    Try
                        If i = -1 Then
                            Kwota = CDec(s)
                        Else
                            Kwota = CDec(s.Substring(0, i))
                            Minuty = CDec(s.Substring(i + 1))
                            If s.Substring(i + 1).Length < 2 Then
                                ErrorMessage = "Nieprawidłowa ilość minut!"
                            Else
                                If Minuty > 59 Then
                                    ErrorMessage = "Nieprawidłowa ilość minut!"
                                End If
                            End If
                        End If
                    Catch
                        ErrorMessage = "To nie jest prawidłowy format!"
                    End Try
                End If

            End If
        End Sub

        ''' <summary>
        ''' Validates before the base raises Validating, so handlers can already read IsValid and
        ''' ErrorMessage; this method itself does not set e.Cancel.
        ''' </summary>
        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            Validate()
            MyBase.OnValidating(e)
        End Sub

        Dim _AutoCompleteItems As String()

        ''' <summary>
        ''' Setting Nothing turns AutoComplete off, but setting a list does not turn it on.
        ''' </summary>
        <Category("Extended")> _
        Public Property AutoCompleteItems() As String()
            Get
                Return _AutoCompleteItems
            End Get
            Set(ByVal Value As String())
                _AutoCompleteItems = Value
                If _AutoCompleteItems Is Nothing Then
                    AutoComplete = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' Replaces Text with the first matching item and selects the completed tail, so further
        ''' typing overwrites it. For example, with items starting with 'Tak', typing 't' gives
        ''' Leading 1 and Selected 2, and 'ak' is selected. The Delete and Backspace removers
        ''' suppress this, otherwise removing the tail would complete it again at once.
        ''' </summary>
        Private Function MarkMatch() As Boolean
            Dim match As String
            Dim Leading As Integer
            Dim Selected As Integer

            If _NoAutoComplete Then
                Return False
            End If

            match = FirstMatch(Text)
            If match.Length <> 0 Then
                Leading = Text.Length
                Selected = match.Length - Leading
                Text = match

                MyBase.SelectionStart = Leading
                MyBase.SelectionLength = Selected

                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Case-insensitive prefix search in list order that returns the item in its stored casing.
        ''' It returns an empty string for empty input, a missing list or no match, and MarkMatch
        ''' treats that as nothing to complete.
        ''' </summary>
        Private Function FirstMatch(ByVal str As String) As String
            Dim r As String, x As Integer


            r = ""
            x = 0

            If str.Length <> 0 AndAlso _AutoCompleteItems IsNot Nothing Then
                For x = 0 To _AutoCompleteItems.Length - 1
                    If _AutoCompleteItems(x).ToLower.StartsWith(str.ToLower) Then
                        '% map result to proper case for return value
                        r = _AutoCompleteItems(x)
                        Exit For
                    End If
                Next
            End If
            Return r
        End Function

        ''' <summary>
        ''' Set only while the Delete and Backspace removers assign Text, so the re-entered
        ''' OnTextChanged skips completion.
        ''' </summary>
        Private _NoAutoComplete As Boolean = False

        ''' <summary>
        ''' With a selection, this rebuilds Text without it and puts the caret at the old selection
        ''' start. It returns True so OnKeyDown marks the key handled. Without a selection it
        ''' returns False and the base control deletes normally. For example, 'Tak' with 'ak'
        ''' selected (start 1, length 2) becomes 'T' with the caret at 1.
        ''' </summary>
        Private Function AutoCompleteProcessDelete() As Boolean
            '% called from key down handler, shift key wont be pressed at this time
            '% If text was selected by a shift we do not want to let base control do it again
            If MyBase.SelectionLength > 0 Then
                _NoAutoComplete = True

                Dim NewText As String
                NewText = Text.Substring(0, MyBase.SelectionStart)
                If Text.Length > MyBase.SelectionStart + MyBase.SelectionLength Then
                    NewText += Text.Substring(MyBase.SelectionStart + MyBase.SelectionLength)
                End If

                Dim StartPos As Integer
                ' The start is saved before Text is replaced so the caret can be restored there
                ' afterwards.
                StartPos = MyBase.SelectionStart

                Text = NewText
                MyBase.SelectionLength = 0
                MyBase.SelectionStart = StartPos

                _NoAutoComplete = False
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Works like the Delete remover; the SelectionStart &gt; 0 guard only skips taking an
        ''' empty prefix.
        ''' </summary>
        Private Function AutoCompleteProcessBackspace() As Boolean
            '% called from key down handler, shift key wont be pressed at this time
            '% If text was selected by a shift we do not want to let base control do it again
            If MyBase.SelectionLength > 0 Then
                _NoAutoComplete = True

                Dim NewText As String
                NewText = ""
                If MyBase.SelectionStart > 0 Then
                    NewText = Text.Substring(0, MyBase.SelectionStart)
                End If
                If Text.Length > MyBase.SelectionStart + MyBase.SelectionLength Then
                    NewText += Text.Substring(MyBase.SelectionStart + MyBase.SelectionLength)
                End If

                Dim StartPos As Integer
                StartPos = MyBase.SelectionStart

                Text = NewText
                MyBase.SelectionLength = 0
                MyBase.SelectionStart = StartPos

                _NoAutoComplete = False

                Return True
            End If

            Return False
        End Function

        ''' <summary>
        ''' Passes the converted Value, not the raw text, to ControlHelp.GetFormatToDB, so an empty
        ''' numeric field supplies the boxed 0 and unconvertible text supplies Nothing.
        ''' </summary>
        <DefaultValue("")> <Browsable(False)> _
        Public ReadOnly Property DbStringValue() As String Implements idsControl.DbStringValue
            Get
                Return ControlHelp.GetFormatToDB(Type.Name, Value)
            End Get
        End Property

        Dim _DefaultValue As String = ""

        <Description("Wartość domyślna.")> _
        <DefaultValue("")> <Category("DataManager")> _
        Public Overridable Property DefaultValue() As String Implements idsControl.DefaultValue
            Get
                Return _DefaultValue
            End Get
            Set(ByVal Value As String)
                _DefaultValue = Value
            End Set
        End Property


        Dim _DbFieldName As String = ""

        <DefaultValue("")> <Category("DataManager")> _
        <Description("Nazwa pola tabeli.")> _
        Public Property DbFieldName() As String Implements idsControl.DbFieldName
            Get
                Return _DbFieldName
            End Get
            Set(ByVal Value As String)
                _DbFieldName = Value
            End Set
        End Property

        ''' <summary>
        ''' Holds the alignment saved on entering edit mode; Center also acts as nothing saved,
        ''' because SetAlignment never restores Center.
        ''' </summary>
        Dim _Align As HorizontalAlignment = HorizontalAlignment.Center

        ''' <summary>
        ''' Entering edit mode saves TextAlign and forces Left, and leaving restores the saved value
        ''' unless it is Center. For example, a Right-aligned field edits left-aligned and returns
        ''' to Right, while a Center-aligned one stays Left after editing.
        ''' </summary>
        Private Sub SetAlignment()
            If _EditMode Then
                _Align = TextAlign
                TextAlign = HorizontalAlignment.Left
            Else
                If _Align <> HorizontalAlignment.Center And TextAlign <> _Align Then
                    TextAlign = _Align
                End If
            End If
        End Sub
        ''' <summary>
        ''' Only notifies, then returns the base result, so the keys still reach OnKeyDown and
        ''' OnKeyPress. keyData carries modifier flags, so combinations such as Ctrl+Tab do not
        ''' match.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
                                        ByVal keyData As System.Windows.Forms.Keys) As Boolean
            If (keyData = Keys.Tab Or keyData = Keys.Enter) AndAlso (Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then
                RaiseEvent OnProcessCmdKeyMy(Me, keyData)
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

    End Class

End Namespace
