' Base window for the application's forms, giving them shared command handling and a painted
' header band. CommandClick first checks OperationAllowed for FormName, then moves
' CurrentCommandMode between View, Add and Edit, reporting a refusal through its ByRef Cancel.
' GetAllowCommand, CurrentID and Execute have fixed defaults (True, 0, no action) for subclasses
' to override. OnPaint draws the header from ClientSize, ZakladkaWIdth and ImageIndex, and
' OnResize invalidates the form so this drawing is redone at every new size.
Option Explicit On

Imports Lanlerix.Controls.Stale
Imports Lanlerix.Controls.Common
Imports Lanlerix.Logic
Imports Lanlerix.Controls

Namespace Controls
Public Class BaseForm
    Inherits System.Windows.Forms.Form
    Implements Lanlerix.Controls.Common.iCommand
    Implements Lanlerix.Controls.Common.iExecute
    Implements Lanlerix.Controls.Common.iAllow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Const StopkaHeight As Integer = 4
    Protected Const ClientTop As Integer = 30
    ''' <summary>
    ''' Width kept free on the right of the header band. It is not a constant, so a subclass can
    ''' change it before painting.
    ''' </summary>
    Protected ZakladkaWIdth As Integer = 300
    ''' <summary>
    ''' -1 means no header icon. Any other value is cast to frmMain.enImagesList and looked up
    ''' through fMain.
    ''' </summary>
    Public ImageIndex As Integer = -1
    Private _ListMustRefresh As Boolean = False
    Public Overridable ReadOnly Property CurrentID() As Long
        Get
            Return 0
        End Get
    End Property
    Public Property ListMustRefresh() As Boolean
        Get
            Return _ListMustRefresh
        End Get
        Set(ByVal Value As Boolean)
            _ListMustRefresh = Value
        End Set
    End Property

    Public Property FormName() As String
        Get
            Return _FormName
        End Get
        Set(ByVal Value As String)
            _FormName = Value
        End Set
    End Property
    Private _FormName As String

#Region " Na potrzeby interfejsu "
    Public Overridable ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean Implements Lanlerix.Controls.Common.iAllow.GetAllowCommand
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' New forms start in View mode.
    ''' </summary>
    Private _CurrentCommandMode As CommandMode = CommandMode.View

    Public Overridable Property CurrentCommandMode() As Lanlerix.Controls.Stale.CommandMode Implements Lanlerix.Controls.Common.iCommand.CurrentCommandMode
        Get
            Return _CurrentCommandMode
        End Get
        Set(ByVal Value As Lanlerix.Controls.Stale.CommandMode)
            _CurrentCommandMode = Value
        End Set
    End Property

    Public Overridable Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean) Implements Lanlerix.Controls.Common.iCommand.CommandClick
        ' When the form name is not allowed, Cancel tells the caller to drop the command, and the
        ' mode is left as it was.
        If Not OperationAllowed(FormName, False) Then
            Cancel = True
            Exit Sub
        End If
        ' Commands other than these four leave the mode unchanged.
        Select Case Command
            Case CommandType.Add   'Dodawanie nowego rekordu
                CurrentCommandMode = CommandMode.Add
            Case CommandType.Edit   'Edycja
                CurrentCommandMode = CommandMode.Edit
            Case CommandType.Cancel   'Rezygnacja z wprowdzanych zmian
                ' Validation is cancelled on this form before the mode returns to View.
                Lanlerix.Controls.Common.Validate.CancelValidation(Me)
                CurrentCommandMode = CommandMode.View
            Case CommandType.OK   'Akceptacja zmian
                CurrentCommandMode = CommandMode.View
        End Select

    End Sub

    Public Overridable Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String) Implements Lanlerix.Controls.Common.iExecute.Execute

    End Sub

#End Region

#Region " Rysowanie formatki "
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Const ListTop As Integer = 3
        Const ListLeft As Integer = 3
        ' With a client width of 800, the band is 800 - 300 - 6 = 494 pixels wide and spans x 3 to
        ' 497 and y 3 to 28.
        Dim ColorRect As New Rectangle(ListLeft, ListTop, Me.ClientSize.Width - ZakladkaWIdth - 6, 25)
        Dim Gradient2 As New System.Drawing.Drawing2D.LinearGradientBrush(ColorRect, Color.CornflowerBlue, Color.White, Drawing2D.LinearGradientMode.Horizontal)
        Dim GradientPattern As New System.Drawing.Drawing2D.Blend
        ' Each factor is the share of White at the matching position. The band starts White, is
        ' mostly CornflowerBlue by 10%, and fades back to nearly White from 60% on.
        Dim GradientPositions() As Single = {0.0F, 0.04F, 0.1F, 0.2F, 0.3F, 0.6F, 1.0F}
        Dim GradientFactors() As Single = {1.0F, 0.7F, 0.2F, 0.25F, 0.3F, 0.95F, 1.0F}

        GradientPattern.Factors = GradientFactors
        GradientPattern.Positions = GradientPositions
        Gradient2.Blend = GradientPattern
        e.Graphics.FillRectangle(Gradient2, ColorRect)
        Gradient2.Dispose()

        ' The blue rules at the band's top and bottom run to ClientSize.Width - 6, past the band
        ' and into the reserved area.
        e.Graphics.DrawLine(Pens.Blue, ColorRect.Left, ColorRect.Top, Me.ClientSize.Width - 6, ColorRect.Top)
        e.Graphics.DrawLine(Pens.Blue, ColorRect.Left, ColorRect.Bottom, Me.ClientSize.Width - 6, ColorRect.Bottom)
        ' The icon is skipped in design mode and when no icon is set.
        If Not Me.DesignMode And ImageIndex <> -1 Then
            Dim bmp As Image = fMain(CType(ImageIndex, frmMain.enImagesList))
            e.Graphics.DrawImage(bmp, 12, 8)
        End If
        ' Two footer lines sit at the bottom edge, light blue above blue.
        e.Graphics.DrawLine(Pens.LightBlue, ColorRect.Left, Me.ClientSize.Height - 3, Me.ClientSize.Width - 6, Me.ClientSize.Height - 3)
        e.Graphics.DrawLine(Pens.Blue, ColorRect.Left, Me.ClientSize.Height - 2, Me.ClientSize.Width - 6, Me.ClientSize.Height - 2)
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Painting depends on the client size, so the whole form is redrawn after every resize.
        Invalidate()
    End Sub

#End Region
End Class

End Namespace
