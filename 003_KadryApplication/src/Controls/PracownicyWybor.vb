' Lets a user pick an employee in two steps: a group combo drawn as an indented tree, then a
' person combo filled from the chosen group. Both lists come as data tables from the Kadry logic
' and are loaded and read through short-lived ExtendedList wrappers that map between combo rows
' and IDs. Each group refill also refills the person list. Each committed user choice or
' successful type-ahead match ends in Wybierz, which raises SelectedChanged with the current
' person ID unless the control is disabled. Hosts drive it through Execute, starting with INIT,
' and through the index and ID properties, which select without raising the event.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls.Managers
Imports GardaLin
Imports Lanlerix.Controls.Common


Namespace Controls
Public Class PracownicyWybor
#Region "Deklaracje"
    Inherits System.Windows.Forms.UserControl
    Implements iExecute
    ''' <summary>
    ''' Carries the selected person's ID. Wybierz raises it only while the control is enabled, but
    ''' the INIT branch of Execute raises it directly, so it fires even when the control is
    ''' disabled.
    ''' </summary>
    Public Event SelectedChanged(ByVal ID As Long)

    ''' <summary>
    ''' Horizontal indent in pixels for each tree level of the group list. It is used both for
    ''' shifting text and for placing the guide lines.
    ''' </summary>
    Private Const Odstep As Integer = 15

#End Region

#Region "Metody Publiczne"
    ''' <summary>
    ''' Empties the person list without refilling it. Selecting group 0 programmatically does not
    ''' raise SelectionChangeCommitted, so no event follows. The Try swallows the out-of-range error
    ''' raised when the group list is empty.
    ''' </summary>
    Public Sub Clear()
        With Me.cmbPracownicy
            .DataSource = Nothing
            .Items.Clear()
        End With
        Try
            CmbDzialy.SelectedIndex = 0
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Jak nie macie jakiejś metody na liście Execute, to tu wylądujcie
    ''' </summary>
    Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String) _
Implements Lanlerix.Controls.Common.iExecute.Execute

        ' Names are matched case-insensitively. An unknown name does nothing.
        Select Case ProcedureName.ToUpper
            Case "INIT"
                Init()
                ' After the lists load, hosts are told the initial person, whatever ID
                ' ExtendedList reports as current.
                With New ExtendedList(Me.cmbPracownicy)
                    RaiseEvent SelectedChanged(CLng(.CurrentID))
                    .Dispose()
                End With
            Case "REFRESH.LIST"
                ' With no parameter, both lists are only refilled. A parameter of 0 selects the
                ' first person and raises the event. Any other value is parsed as a person ID and
                ' selected silently.
                If Parameters.Length = 0 Then
                    RefreshList()
                Else
                    RefreshList(CLng(Parameters(0)))
                End If
            Case "REFRESH.GROUP"
                ' The group is restored by its visible text because the refill resets the
                ' selection. The second person fill is needed because the one inside
                ' DzialyFillList ran before the old group was put back.
                Dim Old As String = Me.CmbDzialy.Text
                DzialyFillList()
                Me.CmbDzialy.Text = Old
                PracownicyFillList()
        End Select
    End Sub
#End Region

#Region "Metody Publiczne - stare"
    Public ReadOnly Property CurrentPracName() As String
        Get
            Return CStr(cmbPracownicy.Text)
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the selection by ID through ExtendedList. Setting it neither raises
    ''' SelectedChanged nor clears the type-ahead buffer.
    ''' </summary>
    Public Property CurrentID() As Long
        Get
            Dim ID As Long
            With New ExtendedList(Me.cmbPracownicy)
                ID = CLng(.CurrentID)
                .Dispose()
            End With
            Return ID
        End Get
        Set(ByVal Value As Long)
            With New ExtendedList(Me.cmbPracownicy)
                .CurrentID = CStr(Value)
                .Dispose()
            End With
        End Set
    End Property
    Public ReadOnly Property CurrentGroupID() As Long
        Get
            Dim ID As Long
            With New ExtendedList(CmbDzialy)
                ID = CLng(.CurrentID)
                .Dispose()
            End With
            Return ID
        End Get
    End Property
    Public Property GroupIndex() As Integer
        Get
            Return Me.CmbDzialy.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            Try

                CmbDzialy.SelectedIndex = Value
                ' A zero or positive index refills the person list,
                ' and an out-of-range index is ignored.
                If Value >= 0 Then PracownicyFillList()
            Catch
            End Try
        End Set
    End Property
    Public Property PersonIndex() As Integer
        Get
            Return Me.cmbPracownicy.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            ' An index outside the list is swallowed and the previous selection stays. No event is
            ' raised.
            Try

                cmbPracownicy.SelectedIndex = Value
            Catch
            End Try
        End Set
    End Property
#End Region

#Region "private"
    Private Sub Init()
        With cmbPracownicy
            .DropDownStyle = ComboBoxStyle.DropDownList
        End With
        RefreshList()
    End Sub
    ''' <summary>
    ''' -1 means no selection is requested. The group and person lists are refilled before that
    ''' check, so every call reloads both.
    ''' </summary>
    Private Sub RefreshList(Optional ByVal ID As Long = -1)
        DzialyFillList()
        If ID = -1 Then Exit Sub
        With New ExtendedList(cmbPracownicy)
            ' 0 selects the first row rather than looking up ID 0. The Try keeps an empty list
            ' from throwing, and in that case Wybierz is skipped.
            If ID = 0 Then
                Try
                    .CurrentIndex = 0
                    Wybierz()
                Catch
                End Try
            Else
                .CurrentID = CStr(ID)
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate keep the owner-drawn list from repainting for every added row.
    ''' </summary>
    Private Sub DzialyFillList()
        Dim KadryLogic As New Kadry
        Me.CmbDzialy.BeginUpdate()
        With New ExtendedList(CmbDzialy)
            .FillFromDT(KadryLogic.GrupyPracownikowTreeList(False))
            .Dispose()
        End With
        Me.CmbDzialy.EndUpdate()
        PracownicyFillList()
    End Sub
    Private Sub PracownicyFillList()
        ' Any refill invalidates the typed prefix, because the rows it matched against are gone.
        buffor = ""
        Dim DzialyID As Long
        With New ExtendedList(Me.CmbDzialy)
            DzialyID = CLng(.CurrentID)
            .Dispose()
        End With
        PracownicyFillList(DzialyID)
    End Sub

    Private Sub PracownicyFillList(ByVal DzialyID As Long)
        buffor = ""
        Dim KadryLogic As New Kadry
        With New ExtendedList(Me.cmbPracownicy)
            .FillFromDT(KadryLogic.PracownicyNameFromGrup(DzialyID))
            .Dispose()
        End With
        ' If the group has no people and no group is selected, the first group is picked. That
        ' assignment is programmatic, so it does not trigger another fill.
        If Me.cmbPracownicy.Items.Count = 0 And Me.CmbDzialy.SelectedIndex = -1 Then
            Me.CmbDzialy.SelectedIndex = 0
        End If
    End Sub
    Private Sub CmbDzialy_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDzialy.SelectionChangeCommitted
        Dim DzialyID As Long
        With New ExtendedList(Me.CmbDzialy)
            DzialyID = CLng(.CurrentID)
            ' The group ID -11 opens the cPracWybor chooser first. Its list is loaded only if
            ' Choose returns True; otherwise the selection falls back to the first group.
            If DzialyID = -11 Then
                Dim PW As New cPracWybor
                If PW.Choose Then
                    PracownicyFillList(DzialyID)
                Else
                    Me.CmbDzialy.SelectedIndex = 0
                End If
            Else
                PracownicyFillList(DzialyID)
            End If
            .Dispose()
        End With
        ' Runs whichever branch was taken, so changing the group always reports the person now on
        ' top.
        Wybierz()
    End Sub
    Private Sub ComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPracownicy.SelectionChangeCommitted
        Wybierz()
    End Sub

    Private Sub Wybierz()
        ' A disabled control stays silent, so disabling it suppresses all user-driven
        ' notifications.
        If Not Me.Enabled Then Return

        Dim PracID As Long
        With New ExtendedList(Me.cmbPracownicy)
            PracID = CLng(.CurrentID)
            .Dispose()
        End With
        RaiseEvent SelectedChanged(PracID)
    End Sub
    ''' <summary>
    ''' The order of these adds fixes each image's position in ImageList1, which DrawItem looks up
    ''' by the row's image value.
    ''' </summary>
    Private Sub MyNew()
        Dim ki As New KadryImages
        With ImageList1.Images
            .Add(ki.ListImage.Images(23))
            .Add(ki.ListImage.Images(22))
            .Add(ki.ListImage.Images(27))
            .Add(ki.ListImage.Images(28))
            .Add(ki.ListImage.Images(29))
            .Add(ki.ListImage.Images(30))
            .Add(ki.ListImage.Images(31))
            .Add(ki.ListImage.Images(21))
        End With
    End Sub
#End Region

#Region "Private Function"
    Private Sub DrawLinePionowa(ByVal e As DrawItemEventArgs, ByVal Poziom As Integer, ByVal Krotsza As Boolean)
        ' Draws the vertical guide for one level at X + 6 + (level − 1) × 15. For example, level 2
        ' sits at X + 21, and the guide runs 17 pixels down, or 5 when Krotsza is set.
        e.Graphics.DrawLine(Pens.LightGray, e.Bounds.X + 6 + (Poziom - 1) * Odstep, e.Bounds.Y, e.Bounds.X + 6 + (Poziom - 1) * Odstep, e.Bounds.Y + IIf(Krotsza, 5, 17))
    End Sub

    Private Sub CmbDzialy_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim Tekst As String = CStr(CmbDzialy.Items(e.Index))
        Dim Rozmiar As SizeF = e.Graphics.MeasureString(Tekst, Me.Font)
        ' Adds 6 pixels of padding to the text height. The combo's own ItemHeight acts as the
        ' minimum.
        Rozmiar.Height = Rozmiar.Height + 6
        If CmbDzialy.ItemHeight > Rozmiar.Height Then
            e.ItemHeight = CmbDzialy.ItemHeight
        Else
            e.ItemHeight = CInt(Rozmiar.Height)
        End If
    End Sub
#End Region

#Region "Procedury obsługujące kontrolki"
    ''' <summary>
    ''' Holds the upper-case prefix typed so far for type-ahead search in the person list.
    ''' </summary>
    Private buffor As String = ""


    Private Sub cmbPracownicy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPracownicy.KeyPress
        ' This and KeyUp swallow the keys so that the combo's built-in letter search does not
        ' override the prefix search in KeyDown.
        e.Handled = True
    End Sub

    Private Sub cmbPracownicy_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPracownicy.KeyUp
        e.Handled = True
    End Sub


    Private Sub cmbPracownicy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPracownicy.KeyDown
        Dim buffer As String
        Dim row As DataRowView
        Select Case e.KeyValue
            Case Keys.Enter 'Enter
                buffor = ""
            ' Keys.PageUp To Keys.Down covers key codes 33 to 40. Those keys keep the default
            ' navigation and leave the prefix untouched.
            Case Keys.PageUp To Keys.Down 'strzałki, PgUp, PgDn, Home, End
                Exit Sub
            Case Keys.Delete, Keys.Back 'Del i Backspace
                buffor = ""
            Case Else
                ' Chr(KeyValue) matches the typed letter only because letter key codes equal the
                ' upper-case ASCII codes.
                buffor &= Chr(e.KeyValue)
                buffor = buffor.ToUpper

                Dim long_ As Integer = buffor.Length
                Dim trafiono As Boolean = False


                For i As Integer = 0 To Me.cmbPracownicy.Items.Count - 1
                    row = CType(cmbPracownicy.Items(i), DataRowView)
                    buffer = row(1).ToString
                    ' Only the first long_ characters of the display column (column 1) are
                    ' compared. For example, after typing K then O, the first row whose name
                    ' starts with "KO" is selected.
                    If buffer.Length >= long_ Then buffer = buffer.Substring(0, long_).ToUpper
                    If buffor = buffer Then
                        cmbPracownicy.SelectedIndex = i
                        trafiono = True
                        Exit For
                    End If
                Next

                If Not trafiono Then
                    Beep()
                    ' On a miss, the last character is dropped, so the buffer stays at the longest
                    ' prefix that still matched.
                    If buffor.Length > 0 Then
                        buffor = buffor.Substring(0, buffor.Length - 1)
                    End If
                End If
                e.Handled = True
                If trafiono Then
                    Wybierz()
                End If
        End Select
    End Sub

#End Region


    Private Sub CmbDzialy_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles CmbDzialy.DrawItem
        If Me.DesignMode Then Exit Sub

        Dim Brush As Brush
        Dim Name As String
        Dim IDUnit As Integer
        Dim PoziomNext As Integer
        Dim Poziom As Integer
        Dim Image As Image = Nothing

        Dim Selected As Boolean
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            Selected = True
        Else
            Selected = False
        End If

        Dim X As Integer
        Dim BrushTree As Brush
        Dim IsComboBox As Boolean

        ' ComboBoxEdit marks the closed box's own face. There the text is drawn without indent or
        ' guide lines.
        If (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit Then
            IsComboBox = True
        Else
            IsComboBox = False
        End If

        ' A selected row gets a light blue fill with a dark blue frame. The frame is inset one
        ' pixel, three narrower and one shorter so it stays inside the bounds. Text on a selected
        ' row is white; on other rows it is black.
        If Selected Then
            Brush = New SolidBrush(Color.LightBlue)
            BrushTree = Brushes.White

            Dim r As Rectangle = e.Bounds
            r.X += 1
            r.Width -= 3
            r.Height -= 1

            e.Graphics.FillRectangle(Brush, r)
            e.Graphics.DrawRectangle(Pens.DarkBlue, r)
        Else
            Brush = New SolidBrush(Color.White)
            BrushTree = Brushes.Black
            e.Graphics.FillRectangle(Brush, e.Bounds)
        End If
        Brush.Dispose()

        If e.Index = -1 Then
            Name = ""
        Else
            With CType(CmbDzialy.Items(e.Index), DataRowView)
                IDUnit = CInt(.Item("id"))
                Name = CStr(.Item("name"))
                ' A row with a null level is drawn at level 0 and without an icon.
                If IsDBNull(.Item("poziom")) Then
                    Poziom = 0
                Else
                    Poziom = CInt(.Item("poziom"))
                    Image = ImageList1.Images.Item(.Item("image"))
                End If
                Select Case IDUnit
                    Case -2, -1 : PoziomNext = 0
                    Case Else : PoziomNext = 0
                End Select
            End With
        End If
        With e.Bounds
            X = .X
            If Not IsComboBox Then
                ' The text starts Poziom × 15 pixels right of the bounds. For example, level 2
                ' gives X + 30 for the icon and X + 48 for the text.
                X += Poziom * (Odstep)
            End If

            If Not Image Is Nothing Then
                e.Graphics.DrawImage(Image, X, .Y + 1)
            End If

            e.Graphics.DrawString(Name, Font, BrushTree, X + 18, .Y + 2)

            If Not IsComboBox AndAlso Poziom <> 0 Then
                ' The horizontal connector at mid-row runs from the level's vertical guide to the
                ' icon. For level 2 that is from X + 21 to X + 30.
                e.Graphics.DrawLine(Pens.LightGray, _
                            .X + 6 + (Poziom - 1) * (Odstep), _
                            e.Bounds.Y + 8, _
                            e.Bounds.X + (Poziom * Odstep), _
                            e.Bounds.Y + 8)

                ' One full-height vertical guide is drawn for each ancestor level up to the row's
                ' own level, which forms the tree's left rails.
                For y As Integer = 1 To Poziom
                    DrawLinePionowa(e, y, False)
                Next
                If PoziomNext < Poziom Then
                    DrawLinePionowa(e, Poziom, True)
                Else
                    DrawLinePionowa(e, Poziom, False)
                End If
            End If

            e.DrawFocusRectangle()
        End With
    End Sub

    Private _Server As String
    Private _Database As String

#Region "Construction"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MyNew()
    End Sub
#End Region
End Class
End Namespace
