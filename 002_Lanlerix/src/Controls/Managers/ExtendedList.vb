' Wraps a ComboBox or ListBox bound to a DataTable whose rows carry "id" and "name" columns, and
' reads IDs, texts and the selection through the DataRowView items. FillFromDT binds the table and
' raises IsFilling for the duration. The other members then read or set the selection through
' TypedCtrl, which picks a control type by runtime class name and is used late-bound.
Imports System.Data.OleDb
Imports System.Data
Imports System.Windows.Forms
Namespace Controls.Managers
    Public Class ExtendedList

#Region "Members"
        Private WithEvents _Control As ListControl
        ''' <summary>
        ''' True only while FillFromDT assigns the data source, so selection events raised by
        ''' binding can be told apart from user changes.
        ''' </summary>
        Private _IsFilling As Boolean
#End Region

#Region "Constructors - Destructor"
        Public Sub New(ByVal ConnectedControl As ListControl)
            _Control = ConnectedControl
        End Sub

        Public Sub Dispose()
            _Control = Nothing
        End Sub
#End Region

#Region "Properties"

        Public ReadOnly Property IsFilling() As Boolean
            Get
                Return _IsFilling
            End Get
        End Property

        ''' <summary>
        ''' Default indexed property, so wrapper(i) returns the "id" of item i.
        ''' </summary>
        Default Public ReadOnly Property ID(ByVal index As Integer) As Long
            Get
                Return CType(TypedCtrl.items(index), DataRowView)("id")
            End Get
        End Property

        Public Property CurrentID() As String
            Get
                ' With no selection the getter returns -1, which comes back as the string "-1"
                ' because the property is typed String.
                If Not TypedCtrl.SelectedIndex = -1 Then Return CType(TypedCtrl.items(TypedCtrl.SelectedIndex), DataRowView)("id")
                Return -1
            End Get
            Set(ByVal Value As String)
                Dim i As Integer
                For i = 0 To TypedCtrl.Items.Count - 1
                    ' Matching uses column 0 rather than "id" by name, so the id must be the
                    ' table's first column. The first match wins, and no match clears the
                    ' selection to -1.
                    Dim L As Long = CType(TypedCtrl.items(i), DataRowView)(0)
                    If L = Value Then
                        _Control.SelectedIndex = i
                        Exit Property
                    End If
                Next
                _Control.SelectedIndex = -1
            End Set
        End Property

        Public ReadOnly Property Text(ByVal Index As Integer) As String
            Get
                Return CType(TypedCtrl.items(Index), DataRowView)("name")
            End Get
        End Property

        Public ReadOnly Property CurrentText() As String
            Get
                If Not TypedCtrl.SelectedIndex = -1 Then Return CType(TypedCtrl.items(TypedCtrl.SelectedIndex), DataRowView)("name")
                Return ""
            End Get
        End Property
        Public Property CurrentIndex() As Integer
            Get
                Return TypedCtrl.SelectedIndex
            End Get
            Set(ByVal Value As Integer)
                ' Any out-of-range or failing assignment is swallowed, leaving the selection
                ' unchanged.
                Try
                    TypedCtrl.SelectedIndex = Value
                Catch : End Try
            End Set
        End Property
#End Region

#Region "Methods"
        Public Sub FillFromDT(ByVal dt As DataTable)
            _IsFilling = True

            ' A Nothing table only clears the displayed text, and the previous DataSource stays
            ' bound.
            If dt Is Nothing Then
                _Control.Text = ""
            Else
                With _Control
                    .SuspendLayout()
                    .DataSource = dt
                    .DisplayMember = "name"
                    .ValueMember = "id"
                    .ResumeLayout()
                End With
            End If

            _IsFilling = False
        End Sub

        Public ReadOnly Property GetValuesColection() As Collection
            Get
                With CObj(_Control)
                    GetValuesColection = New Collection
                    Dim i As Integer
                    For i = 0 To .Items.Count - 1
                        ' Collects column 0 of every item in list order.
                        GetValuesColection.Add(.Items(i).item(0))
                    Next
                End With
            End Get
        End Property

        Public ReadOnly Property GetValuesColectionSpecial() As Collection
            Get
                With CObj(_Control)
                    GetValuesColectionSpecial = New Collection
                    Dim i As Integer
                    For i = 0 To .Items.Count - 1
                        Dim r As DataRowView = CType(.Items(i), DataRowView)
                        ' Only three-column tables whose third column is "TJ" get the prefix, e.g.
                        ' id 5 becomes "TJ5"; other rows add the raw value.
                        If r.DataView.Table.Columns.Count = 3 AndAlso r(2) = "TJ" Then
                            GetValuesColectionSpecial.Add("TJ" & .Items(i).item(0))
                        Else
                            GetValuesColectionSpecial.Add(.Items(i).item(0))
                        End If
                    Next
                End With
            End Get
        End Property

#End Region

#Region "Private_Helpers"
        Private ReadOnly Property TypedCtrl()
            Get
                ' Dispatches on the class name rather than the type, so a class named DSComboBox
                ' is treated as a ComboBox, and any other name yields Nothing.
                Select Case _Control.GetType().Name.ToUpper()
                    Case "COMBOBOX"
                        Return CType(_Control, ComboBox)
                    Case "LISTBOX"
                        Return CType(_Control, ListBox)
                    Case "DSCOMBOBOX"
                        Return CType(_Control, ComboBox)
                    Case Else
                        Return Nothing
                End Select
            End Get
        End Property
#End Region

    End Class

End Namespace
