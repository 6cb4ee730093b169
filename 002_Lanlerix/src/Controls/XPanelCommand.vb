' Draws a list of clickable commands with icons below the panel caption and turns mouse clicks
' into a CommandClick event. OnMouseMove hit-tests the pointer through
' CommandCollection.GetHitIndex and stores the hovered entry in SelectedIndex, which OnPaint uses
' to underline and shadow that entry. OnMouseUp and the CurrentIndex setter both go through
' ProcessClick, which records the current command and then raises the event. CommandCollection
' keeps Command objects in a one-based VB Collection and exposes them zero-based. Separator
' visibility is recomputed on each paint through SeparatorsHeight, so hit-testing uses the
' visibility set by the last paint.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace Controls

Public Class XPanelCommand

#Region " -- new -- "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' MyNew creates the command collection and both fonts; CurrentExecuteName, CurrentIndex
        ' and OnPaint all dereference Commands, so it must run before any of them.
        MyNew()
    End Sub

    Public Sub MyNew()
        Commands = New CommandCollection

        cmdFont = New Font("Verdana", 7, FontStyle.Regular)
        ' Hover variant of the command font: same face and size with an underline, used for the
        ' entry under the pointer.
        CmdFontH = New Font(cmdFont, FontStyle.Underline)
    End Sub

#End Region

#Region " Sytuacje wyjątkowe "

    ''' <summary>
    ''' Raised by ProcessClick with the command's ExecuteText; a handler sets Cancel to True to make
    ''' the control beep, and the current-command properties keep their new values either way.
    ''' </summary>
    Public Event CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean)

#End Region

#Region " CurrentExecuteName property "

    Private _CurrentExecuteName As String
    Public ReadOnly Property CurrentExecuteName() As String
        Get
            ' Before any click this falls back to the first entry's ExecuteText, so a caller sees
            ' a default command; if that entry is a separator the result is empty.
            If _CurrentExecuteName = "" And Commands.Count > 0 Then
                Return Commands.Item(0).ExecuteText
            Else
                Return _CurrentExecuteName
            End If
        End Get 
    End Property

#End Region

#Region " CurrentName property "

    Private _CurrentName As String
    Public ReadOnly Property CurrentName() As String
        Get
            ' Stays empty until a command with a non-empty ExecuteText has been processed.
            Return _CurrentName
        End Get 
    End Property

#End Region

#Region " CurrentIndex property "

    Private _CurrentIndex As Integer
    Public Property CurrentIndex() As Integer
        Get
            Return _CurrentIndex
        End Get 
        Set(ByVal Value As Integer)
            ' Clamps into 0..Count-1, e.g. 10 with three commands becomes 2; with no commands the
            ' value ends at -1, which ProcessClick ignores.
            If Value < 0 Then Value = 0
            If Value > Commands.Count - 1 Then Value = Commands.Count - 1

            ' Setting the index acts like a click: it raises CommandClick, and the stored index
            ' changes only when that entry is enabled and has an ExecuteText.
            ProcessClick(Value)
        End Set
    End Property

#End Region

#Region " Commands property "

    Public Commands As CommandCollection

#End Region

#Region " CommandFont property "

    Dim cmdFont As Font
    Dim CmdFontH As Font

    ''' <summary>
    ''' The setter also rebuilds the underlined hover font from the new value, so both fonts keep
    ''' the same face and size.
    ''' </summary>
    <Category("Appearance"), _
    DefaultValue(GetType(String), "Verdana; 7pt; style=Regular"), _
    Description("Określa czcionkę dla komend.")> _
    Public Property CommandFont() As Font
        Get
            Return cmdFont
        End Get
        Set(ByVal Value As Font)
            cmdFont = Value
            CmdFontH = New Font(cmdFont, FontStyle.Underline)
        End Set
    End Property

#End Region

#Region " Paint, movement, selection "

    ''' <summary>
    ''' Layout in pixels: icons sit at x=4 and are 16 square, text starts at x=26, and the first
    ''' command sits 4 below the caption; OnMouseMove uses the same CommandTop offset for
    ''' hit-testing.
    ''' </summary>
    Const ImageLeft As Integer = 4
    Const ImageSize As Integer = 16
    Const CommandTop As Integer = 4
    Const TextLeft As Integer = 26

    ''' <summary>
    ''' Zero-based index of the entry under the pointer, -1 when none; written by the mouse handlers
    ''' and read by OnPaint and OnMouseUp.
    ''' </summary>
    Private SelectedIndex As Integer = -1

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        ' A collapsed panel shows only its caption, so no commands are drawn.
        If IsExpanded = False Then Exit Sub

        ' Command area height: an 8-pixel margin plus visible commands plus visible separators,
        ' e.g. three 22-pixel commands and one 8-pixel separator give 8+66+8=82. Reading
        ' SeparatorsHeight also refreshes which separators are visible.
        Dim AllCmdsHeight As Integer = 8 + Commands.VisibleHeight + Commands.SeparatorsHeight
        Dim ExpandedHeight As Integer = CaptionHeight + AllCmdsHeight
        ' The panel is resized to fit its commands only in the Standby state; in any other group
        ' state its height is left alone.
        If Me.m_GroupState = XPanel.GroupState.Standby And Me.Height <> ExpandedHeight Then
            Me.Height = ExpandedHeight
        End If

        ' Translucent strip behind the icon column, 22 pixels wide, covering the whole command
        ' area.
        e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(20, 0, 0, 255)), 1, CaptionHeight, 22, AllCmdsHeight)

        Dim MoveDown As Integer = CaptionHeight + CommandTop
        Dim AntyAlias As Integer

        Dim sb As Brush = IIf(Enabled, Brushes.Black, Brushes.Gray)

        For index As Integer = 0 To Commands.Count - 1
            If Commands.Item(index).Visible = True Then
                If Commands.Item(index).IsSeparator = False Then
                    ' An entry whose ImageIndex lies outside the image list gets no icon but still
                    ' gets its text.
                    If Commands.Item(index).ImageIndex >= 0 And Commands.Item(index).ImageIndex < ImageList.Images.Count Then
                        Dim BmpRead As Image = ImageList.Images.Item(Commands.Item(index).ImageIndex)

                        ' Either the whole control or the single command being disabled greys out
                        ' the icon.
                        If Not Enabled Or Not Commands.Item(index).Enabled Then
                            ControlPaint.DrawImageDisabled(e.Graphics, BmpRead, ImageLeft, MoveDown, Color.Gray)
                        Else
                            If SelectedIndex = index Then
                                AntyAlias = 1
                                ' The hovered icon is drawn one pixel up and left of its normal
                                ' spot, by the same amount passed as the shadow width.
                                e.Graphics.DrawImage(imgFX.DropShadow(BmpRead, AntyAlias, 0.15), ImageLeft - AntyAlias, MoveDown - AntyAlias)
                            Else
                                e.Graphics.DrawImage(imgFX.Translucent(BmpRead, 0.7), ImageLeft, MoveDown)
                            End If
                        End If
                    End If

                    ' A disabled command is grey even when hovered; otherwise the hover font
                    ' underlines the hovered entry.
                    If Commands.Item(index).Enabled = False Then
                        e.Graphics.DrawString(Commands.Item(index).Text, cmdFont, Brushes.Gray, TextLeft, MoveDown + 2)
                    ElseIf SelectedIndex = index Then
                        e.Graphics.DrawString(Commands.Item(index).Text, CmdFontH, sb, TextLeft, MoveDown + 2)
                    Else
                        e.Graphics.DrawString(Commands.Item(index).Text, cmdFont, sb, TextLeft, MoveDown + 2)
                    End If
                Else
                    'separator 
                    If Commands.Item(index).Text <> "" Then
                        ' A separator with text becomes a captioned band: a gradient from x=23 to
                        ' 10 pixels short of the right edge, with bold text from x=4; a separator
                        ' without text is only vertical space.
                        Dim dx As Integer = 23
                        Dim rc As New Rectangle(dx, MoveDown, Width - dx - 10, 20)
                        Dim lgb As New LinearGradientBrush(rc, Color.FromArgb(20, 0, 0, 255), Color.White, LinearGradientMode.Horizontal)
                        e.Graphics.FillRectangle(lgb, rc)
                        e.Graphics.DrawString(Commands.Item(index).Text, New Font(cmdFont, FontStyle.Bold), sb, 4, MoveDown + 2)
                    End If
                End If

                ' Only visible entries advance the drawing position, matching GetHitIndex; drawing
                ' stops once it passes the bottom of the control.
                MoveDown += Commands.Item(index).Height
                If MoveDown > Height Then Exit Sub
            End If
        Next
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        ' Below the caption the pointer shows a hand and the hover index follows it; subtracting
        ' CaptionHeight and CommandTop makes the position relative to the first command.
        If e.Y > CaptionHeight Then
            Me.Cursor = System.Windows.Forms.Cursors.Hand

            Dim NewSelectedIndex As Integer = Commands.GetHitIndex(e.Y - CaptionHeight - CommandTop)
            ' Repaints only when the hovered entry actually changes.
            If NewSelectedIndex <> SelectedIndex Then
                SelectedIndex = NewSelectedIndex
                Invalidate()
            End If
        Else
            ' The pointer is over the caption, so nothing is hovered.
            SelectedIndex = -1
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)

        ' Clears the hover so no command stays underlined once the pointer has gone.
        SelectedIndex = -1
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The second press of a double click is no new command: after "Nowe dane" the same place
        ' holds "Zachowaj zmiany", which would save the empty record at once.
        If SelectedIndex = -1 OrElse e.Clicks > 1 Then Exit Sub
        ' The command run is the one hovered at the last mouse move; no new hit test is done at
        ' the release point.
        ProcessClick(SelectedIndex)
    End Sub

    Private Sub ProcessClick(ByVal Index As Integer)
        ' -1 means no entry was under the pointer.
        If Index = -1 Then Exit Sub
        If Commands.Item(Index).Enabled = False Then Exit Sub

        Dim bCancel As Boolean = False
        Dim sExecuteText As String = ""

        ' Any failure reading the entry leaves the text empty, so no event is raised.
        Try
            sExecuteText = Commands.Item(Index).ExecuteText
        Catch
        End Try

        ' Separators have an empty ExecuteText, so clicking one changes nothing and raises
        ' nothing.
        If sExecuteText <> "" Then
            ' State is stored before the event so handlers can read CurrentName,
            ' CurrentExecuteName and CurrentIndex for the command being run.
            _CurrentExecuteName = sExecuteText
            _CurrentName = Commands.Item(Index).Text
            _CurrentIndex = Index

            RaiseEvent CommandClick(sExecuteText, bCancel)

            ' Cancelling only sounds a beep; the stored current command is not restored.
            If bCancel = True Then Beep()
        End If
    End Sub

#End Region

#Region " -- Commands -- "

    ''' <summary>
    ''' Wraps a one-based VB Collection and exposes zero-based indices to the panel.
    ''' </summary>
    Public Class CommandCollection

        Const Caption As String = "Command collection"
        Dim _commands As New Collection

        Public Sub Add(ByVal Cmd As Command)
            _commands.Add(Cmd)
        End Sub
        Public Sub Add(ByVal Text As String, _
                       ByVal ExecuteText As String, _
                       Optional ByVal ImageIndex As Integer = 0, _
                       Optional ByVal Visible As Boolean = True, _
                       Optional ByVal Enabled As Boolean = True)
            ' Keyed by ExecuteText so Item(String) can find it; a duplicate ExecuteText makes
            ' Collection.Add throw ArgumentException. Each such command is 22 pixels high.
            _commands.Add(New Command(Text, ExecuteText, ImageIndex, Visible, 22, Enabled), ExecuteText)
        End Sub

        ''' <summary>
        ''' Separators are added without a key, so several may share the same text.
        ''' </summary>
        Public Sub Add(ByVal SeparatorText As String, Optional ByVal SeparatorHeight As Integer = 8)
            _commands.Add(New Command(SeparatorText, SeparatorHeight))
        End Sub
        Public Sub Add()
            _commands.Add(New Command("", 8))
        End Sub


        Public Sub Clear()
            _commands = Nothing
            _commands = New Collection
        End Sub

        Default ReadOnly Property Item(ByVal index As Integer) As Command
            Get
                Try
                    ' Converts the zero-based index to the Collection's one-based index; an
                    ' out-of-range index falls back to the first entry, and with no entries that
                    ' fallback throws to the caller.
                    index += 1
                    Return CType(_commands.Item(index), Command)
                Catch
                    Return CType(_commands.Item(1), Command)
                End Try
            End Get
        End Property

        Default ReadOnly Property Item(ByVal Key As String) As Command
            Get
                Try
                    Return CType(_commands.Item(Key), Command)
                Catch
                    ' On a missing key the user gets a message box and the property returns
                    ' Nothing, so callers must check the result.
                    MsgBox("Brak klucza: " & Key & " w kolekcji.", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, Caption)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Returns the zero-based index of the entry whose visible band contains Y; separators can
        ''' be returned. Below the last entry, or with no entries, it returns -1.
        ''' </summary>
        Friend Function GetHitIndex(ByVal Y As Integer) As Integer
            Dim H As Integer = 0

            Dim ind As Integer
            For ind = 1 To _commands.Count
                Dim cmd As Command = CType(_commands.Item(ind), Command)

                If cmd.Visible = True Then H += cmd.Height
                ' Example: heights 22, 8 (separator), 22 and Y=25: after the first entry H=22 is
                ' not above 25, after the separator H=30 is, so 1 is returned.
                If H > Y Then Return ind - 1
            Next
            Return -1
        End Function


        Public ReadOnly Property Count() As Integer
            Get
                Return _commands.Count
            End Get
        End Property

        Public ReadOnly Property VisibleHeight() As Integer
            Get
                Dim H As Integer = 0

                Dim ind As Integer
                For ind = 1 To _commands.Count
                    Dim cmd As Command = CType(_commands.Item(ind), Command)
                    ' Counts visible non-separator commands only; SeparatorsHeight supplies the
                    ' separators.
                    If cmd.Visible = True And cmd.IsSeparator = False Then H += cmd.Height
                Next

                Return H
            End Get
        End Property

        Friend ReadOnly Property SeparatorsHeight() As Integer
            Get
                ' Reading this property changes state: it first recomputes Visible on every
                ' separator.
                SeparatorsVisibleSet()

                Dim H As Integer = 0

                Dim ind As Integer
                For ind = 1 To _commands.Count
                    Dim cmd As Command = CType(_commands.Item(ind), Command)
                    If cmd.IsSeparator = True And cmd.Visible = True Then H += cmd.Height
                Next

                Return H
            End Get
        End Property

        Private Sub SeparatorsVisibleSet()
            ' usuwa sąsiadujące separatory, nie pokazuje separatora na początku i na końcu
            ' usuwa także separatory jeżeli poprzedzające go i następujące po nim komendy są niewidoczne

            Dim FirstInvisible As Boolean = True
            ' FirstInvisible is True while no visible command has appeared since the start or the
            ' last separator, and a separator met in that state is hidden; FirstSeparatorIndex
            ' holds the last shown separator not yet followed by a visible command and is hidden
            ' after the loop. Example: separator, A, separator, separator, hidden B: the first is
            ' hidden, the second shown and then hidden at the end, the third hidden.
            Dim FirstSeparatorIndex As Integer = -1

            Dim ind As Integer
            For ind = 1 To _commands.Count
                Dim cmd As Command = CType(_commands.Item(ind), Command)

                If cmd.IsSeparator = True Then
                    If Not FirstInvisible Then
                        cmd.Visible = True
                        FirstSeparatorIndex = ind
                    Else
                        ' Any Visible value a caller set on a separator is overwritten here.
                        cmd.Visible = False
                    End If
                    FirstInvisible = True
                Else
                    If cmd.Visible = True Then
                        FirstInvisible = False
                        FirstSeparatorIndex = -1
                    End If
                End If
            Next

            If FirstSeparatorIndex <> -1 Then
                CType(_commands.Item(FirstSeparatorIndex), Command).Visible = False
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Fields are public and entries are changed in place, e.g. by SeparatorsVisibleSet.
    ''' </summary>
    Public Class Command
        Public Text As String = "Command text"
        Public ExecuteText As String = "Command"
        Public ImageIndex As Integer = 0
        Public Visible As Boolean = True
        Public IsSeparator As Boolean = False
        Public Height As Integer
        ''' <summary>
        ''' Defaults to False, and the separator constructor leaves it so; ProcessClick treats a
        ''' disabled entry as not clickable.
        ''' </summary>
        Public Enabled As Boolean = False

        ''' <summary>
        ''' Copies every field of another command into a new, independent one.
        ''' </summary>
        Public Sub New(ByVal cmd As Command)
            Enabled = cmd.Enabled
            ExecuteText = cmd.ExecuteText
            Height = cmd.Height
            ImageIndex = cmd.ImageIndex
            IsSeparator = cmd.IsSeparator
            Text = cmd.Text
            Visible = cmd.Visible
        End Sub

        Public Sub New(ByVal Text As String, _
                       ByVal ExecuteText As String, _
                       Optional ByVal ImageIndex As Integer = 0, _
                       Optional ByVal Visible As Boolean = True, _
                       Optional ByVal Height As Integer = 22, _
                       Optional ByVal Enabled As Boolean = True)
            Me.Text = Text
            Me.ExecuteText = ExecuteText
            Me.ImageIndex = ImageIndex
            Me.Visible = Visible
            Me.Height = Height
            Me.Enabled = Enabled
        End Sub

        ''' <summary>
        ''' Separators get an empty ExecuteText and ImageIndex -1, so they are neither clickable nor
        ''' drawn with an icon.
        ''' </summary>
        Public Sub New(ByVal SeparatorText As String, ByVal SeparatorHeight As Integer)
            IsSeparator = True
            Text = SeparatorText
            ExecuteText = ""
            ImageIndex = -1
            Visible = True
            Height = SeparatorHeight
        End Sub
    End Class

#End Region

End Class

End Namespace
