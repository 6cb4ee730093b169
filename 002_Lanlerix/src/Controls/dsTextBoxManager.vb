Imports MagicLibrary
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Controls
    ''' <summary>
    ''' Binds a set of idsControl fields to one database record through SQL text templates, and
    ''' CommandClick moves it between view, add, edit and delete states.
    ''' </summary>
    Public Class dsTextBoxManager
        Implements Common.iCommand

        ''' <summary>
        ''' Raised with True after a successful delete or insert and with False after a successful
        ''' update; the value is not read back afterwards.
        ''' </summary>
        Public Event ParentRefresh(ByRef State As Boolean)
        Public Event BeforeOperation(ByVal command As Stale.CommandType)
        ''' <summary>
        ''' For Show, Cancel, Add, Edit and Close the event carries the mode held before this
        ''' command, because it is raised before CurrentCommandMode is reassigned. OK passes Add or
        ''' Edit explicitly, and Delete passes Delete.
        ''' </summary>
        Public Event AfterOperation(ByVal command As Stale.CommandType, ByVal Mode As Stale.CommandMode)
        ''' <summary>
        ''' When True, Show also copies columns of the loaded row into matching entries of
        ''' ParameterCollection.
        ''' </summary>
        Public FillParameters As Boolean = False

        ''' <summary>
        ''' Decides on OK whether the form is saved with Insert or with Update.
        ''' </summary>
        Private _CurrentCommandMode As Stale.CommandMode

        Private _CN As String
        Private _SqlSelect As String
        Private _SqlInsert As String
        Private _SqlUpdate As String
        Private _SqlDelete As String
        Private _TableName As String

        ''' <summary>
        ''' Set only by AddControls; CommandClick does nothing while it is Nothing, and the other
        ''' members loop over it without checking.
        ''' </summary>
        Private _controls As idsControl()
        ''' <summary>
        ''' Never executed; it only holds the parameter collection whose names and values are
        ''' written into the SQL text.
        ''' </summary>
        Private cmd As New SqlCommand
        Private _EditMode As Boolean = False
        ''' <summary>
        ''' Set by Show, and a delete is refused while it is False.
        ''' </summary>
        Private _IsRecord As Boolean = False

        Public Sub Dispose()
            cmd.Dispose()
            _controls = Nothing
        End Sub

        Public Sub CommandClick(ByVal Command As Stale.CommandType, _
                                ByVal OptionalParameter As String, _
                                ByRef Cancel As Boolean) _
                                Implements Common.iCommand.CommandClick

            ' Without registered controls the call returns before BeforeOperation is raised.
            If _controls Is Nothing Then Exit Sub
            RaiseEvent BeforeOperation(Command)

            Select Case Command
                Case Stale.CommandType.Show
                    Show()
                    RaiseEvent AfterOperation(Command, CurrentCommandMode)
                    CurrentCommandMode = Stale.CommandMode.View
                ' Reloading through Show discards unsaved edits before leaving edit mode.
                Case Stale.CommandType.Cancel
                    Show()
                    SetEditMode(False)
                    RaiseEvent AfterOperation(Command, CurrentCommandMode)
                    CurrentCommandMode = Stale.CommandMode.View

                Case Stale.CommandType.Add
                    ' Each control gets its DefaultValue, and element 0 gets focus, so at least
                    ' one control must be registered.
                    Clear()
                    SetEditMode(True)
                    RaiseEvent AfterOperation(Command, CurrentCommandMode)
                    CurrentCommandMode = Stale.CommandMode.Add
                    CType(_controls(0), Control).Select()

                Case Stale.CommandType.Edit
                    ' Only blank controls receive defaults, so values loaded by Show are kept for
                    ' editing.
                    SetDefaultValue()
                    SetEditMode(True)
                    RaiseEvent AfterOperation(Command, CurrentCommandMode)
                    CurrentCommandMode = Stale.CommandMode.Edit
                    CType(_controls(0), Control).Select()

                Case Stale.CommandType.Delete
                    ' Cancelled when no record was loaded, or when the user answers No; the mode
                    ' stays unchanged in that case.
                    Cancel = Not IsRecord()
                    If Cancel = False Then Cancel = IIf(MsgBox("Na pewno usunąć element?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Ostrzeżenie") = MsgBoxResult.Yes, False, True)
                    If Cancel Then Exit Sub
                    CurrentCommandMode = Stale.CommandMode.Delete
                    ' Delete returns False on error, which leaves Cancel True and the mode at
                    ' Delete.
                    Cancel = Not Delete()
                    If Not Cancel Then
                        ' Needs a parameter named @ID; zeroing it makes later Show calls select no
                        ' record.
                        ParameterCollection("@ID").Value = 0
                        RaiseEvent AfterOperation(Command, CurrentCommandMode)
                        RaiseEvent ParentRefresh(True)
                        CurrentCommandMode = Stale.CommandMode.View
                    End If

                Case Stale.CommandType.OK
                    ' A caller can pre-set Cancel to True to leave edit mode without saving or
                    ' reloading.
                    If Cancel Then
                        CurrentCommandMode = Stale.CommandMode.View
                        SetEditMode(False)
                        Exit Sub
                    End If
                    ' Validate returns True when errors exist, so its result feeds Cancel
                    ' directly.
                    Cancel = Validate()
                    If Cancel = True Then
                        MsgBox("Istnieją nie poprawione błedy w fomularzu", MsgBoxStyle.Critical, "Sprawdź błędy")
                    Else
                        ' In any mode other than Add or Edit nothing is saved, but edit mode still
                        ' ends because Cancel stays False.
                        Select Case CurrentCommandMode
                            Case Stale.CommandMode.Add
                                Cancel = Not Insert()
                                If Not Cancel Then
                                    RaiseEvent AfterOperation(Command, Stale.CommandMode.Add)
                                    RaiseEvent ParentRefresh(True)
                                End If
                            Case Stale.CommandMode.Edit
                                Cancel = Not Update()
                                If Not Cancel Then
                                    RaiseEvent AfterOperation(Command, Stale.CommandMode.Edit)
                                    RaiseEvent ParentRefresh(False)
                                End If
                        End Select
                        ' After a failed insert or update the form stays editable in the same
                        ' mode, so OK can be pressed again.
                        If Not Cancel Then

                            CurrentCommandMode = Stale.CommandMode.View

                            SetEditMode(False)
                        End If
                    End If

                Case Stale.CommandType.Close
                    RaiseEvent AfterOperation(Command, CurrentCommandMode)
            End Select
        End Sub

        <Browsable(False)> _
        Public Property CurrentCommandMode() As Stale.CommandMode Implements Common.iCommand.CurrentCommandMode
            Get
                Return _CurrentCommandMode
            End Get
            Set(ByVal Value As Stale.CommandMode)
                _CurrentCommandMode = Value
            End Set
        End Property

        Public Property ConnectionString() As String
            Get
                Return _CN
            End Get
            Set(ByVal Value As String)
                _CN = Value
            End Set
        End Property

        Public Property SqlSelect() As String
            Get
                Return _SqlSelect
            End Get
            Set(ByVal Value As String)
                _SqlSelect = Value
            End Set
        End Property

        Public Property SqlInsert() As String
            Get
                Return _SqlInsert
            End Get
            Set(ByVal Value As String)
                _SqlInsert = Value
            End Set
        End Property

        Public Property SqlUpdate() As String
            Get
                Return _SqlUpdate
            End Get
            Set(ByVal Value As String)
                _SqlUpdate = Value
            End Set
        End Property

        Public Property SqlDelete() As String
            Get
                Return _SqlDelete
            End Get
            Set(ByVal Value As String)
                _SqlDelete = Value
            End Set
        End Property

        Public Property TableName() As String
            Get
                Return _TableName
            End Get
            Set(ByVal Value As String)
                _TableName = Value
            End Set
        End Property

        Public Sub AddControls(ByVal ControlArray() As idsControl)
            _controls = ControlArray
        End Sub

        ''' <summary>
        ''' An empty list produces a zero-length array, which Add and Edit cannot use because they
        ''' select element 0.
        ''' </summary>
        Public Sub AddControls(ByVal Controls As ArrayList)
            ReDim _controls(Controls.Count - 1)
            Controls.CopyTo(_controls)
        End Sub

        ''' <summary>
        ''' Each argument that is an idsControl is taken as is; otherwise its children are searched
        ''' depth-first. The order found decides which control gets focus on Add and Edit.
        ''' </summary>
        Public Sub AddControls(ByVal ParamArray Frm() As Control)
            Dim n As Integer
            Dim lst As New ArrayList
            For n = 0 To Frm.Length - 1
                If TypeOf Frm(n) Is idsControl Then
                    lst.Add(Frm(n))
                Else
                    For Each obj As Control In Frm(n).Controls
                        If TypeOf obj Is idsControl Then
                            lst.Add(obj)
                        Else
                            ' Children of a found idsControl are never searched.
                            AddControls(obj, lst)
                        End If
                    Next
                End If
            Next

            Call AddControls(lst)
        End Sub

        ''' <summary>
        ''' Recursive helper that appends to the caller's list in traversal order.
        ''' </summary>
        Public Sub AddControls(ByVal Ctrl As Control, ByRef lst As ArrayList)
            For Each obj As Control In Ctrl.Controls
                If TypeOf obj Is idsControl Then
                    lst.Add(obj)
                Else
                    AddControls(obj, lst)
                End If
            Next
        End Sub

        Public ReadOnly Property ParameterCollection() As SqlParameterCollection
            Get
                Return cmd.Parameters
            End Get
        End Property

        Public ReadOnly Property EditMode() As Boolean
            Get
                Return _EditMode
            End Get
        End Property

        Public ReadOnly Property FieldsEmpty() As Boolean
            Get
                Return IsAllFieldsEmpty()
            End Get
        End Property

        Private Sub SetEditMode(ByVal State As Boolean)
            _EditMode = State
            For Each Ctrl As idsControl In _controls
                Ctrl.EditMode = State
            Next
        End Sub

        Private Sub Clear()
            For Each Ctrl As idsControl In _controls
                Ctrl.Value = Ctrl.DefaultValue
            Next
        End Sub

        ''' <summary>
        ''' True when every control's trimmed text is empty, and also when there are no controls.
        ''' </summary>
        Private ReadOnly Property IsAllFieldsEmpty() As Boolean
            Get
                For Each Ctrl As idsControl In _controls
                    If CType(Ctrl, Control).Text.Trim <> "" Then
                        Return False
                    End If
                Next
                Return True
            End Get
        End Property

        Private Sub SetDefaultValue()
            For Each Ctrl As idsControl In _controls
                If CType(Ctrl, Control).Text = "" Then
                    Ctrl.Value = Ctrl.DefaultValue
                End If
            Next
        End Sub

        ''' <summary>
        ''' Returns True when at least one control is invalid. Every control is checked, and each
        ''' invalid one is selected in turn, so focus ends on the last invalid one. A failing Select
        ''' is ignored.
        ''' </summary>
        Public Function Validate() As Boolean
            Dim blnError As Boolean = False
            For Each ctrl As idsControl In _controls
                ctrl.Validate()
                If ctrl.IsValid = False Then
                    Try
                        CType(ctrl, Control).Select()
                    Catch
                    End Try
                    blnError = True
                End If
            Next
            Return blnError
        End Function

        Private Sub Show()
            Try
                Dim DataTab As DataTable
                ' The select template is filled only with parameter values, not with field values.
                DataTab = Lanlerix.Common.ADONET.GetQuery(ConnectionString, SetParameters(SqlSelect), False, "ADO.NET")

                ' An empty result blanks every control and marks that no record is loaded.
                If DataTab.Rows.Count = 0 Then
                    For Each Ctrl As idsControl In _controls
                        Ctrl.Value = ""
                    Next
                    _IsRecord = False
                    Exit Sub
                End If

                ' Only the first row is used. Controls with an empty DbFieldName keep their value,
                ' and a DbFieldName missing from the result ends the load in the catch.
                For Each Ctrl As idsControl In _controls
                    If Ctrl.DbFieldName <> "" Then
                        Ctrl.Value = Lanlerix.Common.ADONET.CorrectNull(DataTab.Rows(0)(Ctrl.DbFieldName), "")
                    End If
                Next Ctrl

                If FillParameters Then
                    Dim FieldName As String
                    Dim p As SqlParameter

                    For Each p In ParameterCollection
                        FieldName = p.ParameterName.Replace("@", "")
                        ' Fills a parameter when "ID" is absent or at the start of its name. For
                        ' example, "@NAME" gives -1 and is filled, "@ID" gives 0 and is filled,
                        ' and "@KLIENTID" gives 6 and is skipped.
                        If FieldName.ToUpper.IndexOf("ID") <= 0 Then
                            Try
                                ' A parameter with no matching column keeps its previous value.
                                p.Value = Lanlerix.Common.ADONET.CorrectNull(DataTab.Rows(0)(FieldName), "")
                            Catch
                            End Try
                            ' A Boolean becomes an Integer, where True converts to -1, so
                            ' ValueToSql later writes -1 instead of True.
                            If p.Value.GetType Is GetType(Boolean) Then p.Value = CType(p.Value, Integer)
                        End If
                    Next
                End If

                _IsRecord = True
            Catch
                Lanlerix.Common.ADONET.ShowError()
            End Try
        End Sub

        Private Function Update() As Boolean
            Try
                Dim strSql As String
                strSql = SqlUpdate
                ' Parameters are substituted before field values, so a name used as both is taken
                ' from the parameter.
                strSql = SetParameters(strSql)
                strSql = SetFieldValue(strSql)
                Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, strSql, False)
                Return True
            Catch
                Lanlerix.Common.ADONET.ShowError()
            End Try
        End Function

        Private Function Insert() As Boolean
            Try
                Dim NewID As Long
                Dim strSql As String
                strSql = SqlInsert
                strSql = SetParameters(strSql)
                strSql = SetFieldValue(strSql)
                ' The new key is stored in @ID so a following Show loads the inserted row;
                ' UpdateParameter ignores a missing @ID.
                NewID = Lanlerix.Common.ADONET.ExecuteInsertQuery(ConnectionString, strSql, TableName)
                UpdateParameter("@ID", NewID)
                Return True
            Catch
                Lanlerix.Common.ADONET.ShowError()
            End Try
        End Function

        Private Function Delete() As Boolean
            Try
                Dim strSql As String
                strSql = SqlDelete
                ' Delete fills only parameters; field values are not used.
                strSql = SetParameters(strSql)
                Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, strSql, False)
                Return True
            Catch
                Lanlerix.Common.ADONET.ShowError()
            End Try
        End Function

        Public Function IsRecord() As Boolean
            Return _IsRecord
        End Function

        Private Function SetParameters(ByVal SqlString As String) As String
            ' The whole template is uppercased before values go in, so inserted values keep their
            ' case while literal text in the template does not. A placeholder is only matched when
            ' followed by a space. For example, "WHERE ID=@ID " with an Int @ID of 5 becomes
            ' "WHERE ID=5 ".
            SqlString = SqlString.ToUpper
            For Each p As SqlParameter In cmd.Parameters
                SqlString = SqlString.Replace(p.ParameterName.ToUpper & " ", Me.ValueToSql(p.SqlDbType, p.Value) & " ")
            Next
            Return SqlString
        End Function

        Private Sub UpdateParameter(ByVal Name As String, ByVal Value As Object)
            Try
                ParameterCollection(Name).Value = Value
            Catch
            End Try
        End Sub

        Private Function SetFieldValue(ByVal SqlString As String) As String
            Dim strTemp As String
            For Each TxtBox As idsControl In _controls
                If CType(TxtBox, Control).Text.Trim = "" Then
                    strTemp = "Null "
                Else
                    strTemp = TxtBox.DbStringValue & " "
                End If
                SqlString = SqlString.Replace("@" & TxtBox.DbFieldName.ToUpper & " ", strTemp)
            Next
            Return SqlString
        End Function

        ''' <summary>
        ''' Renders a parameter value as SQL text according to its declared type.
        ''' </summary>
        Private Function ValueToSql(ByVal SqlType As System.Data.SqlDbType, ByVal Value As Object) As String
            Select Case SqlType
                Case SqlDbType.DateTime
                    Return Lanlerix.Common.Formating.ToDBDate(Value)
                Case SqlDbType.Decimal, SqlDbType.Float, SqlDbType.Money, SqlDbType.SmallMoney, SqlDbType.Real
                    If IsNumeric(Value) Then
                        Return Lanlerix.Common.Formating.ToDBNumeric(CType(Value, Decimal))
                    Else
                        ' Text that IsNumeric rejects has its dots turned to commas before
                        ' conversion, so "12.5" is retried as "12,5".
                        Return Lanlerix.Common.Formating.ToDBNumeric(CType(Value.ToString.Replace(".", ","), Decimal))
                    End If
                Case SqlDbType.NChar, SqlDbType.NText, SqlDbType.NVarChar, SqlDbType.Char, SqlDbType.Text, SqlDbType.VarChar
                    ' Single quotes are doubled inside the literal, so it's becomes 'it''s'.
                    Return "'" & Value.ToString.Replace("'", "''") & "'"
                Case Else
                    ' Other types use ToString, so an Int of 5 becomes 5.
                    Return Value.ToString
            End Select
        End Function

        ''' <summary>
        ''' Blanks every control with an empty string, unlike Clear, which restores DefaultValue.
        ''' </summary>
        Public Sub FieldsClear()
            For Each Ctrl As idsControl In _controls
                Ctrl.Value = ""
            Next
        End Sub
    End Class

    Public Class DynamicTextboxList

    End Class

End Namespace


#Region " eventy "

Namespace Controls
    ''' <summary>
    ''' Shared message texts, visible only inside this assembly.
    ''' </summary>
    Friend Module Komunikaty
        Public Const ErrorType As String = "Nieprawidłowy typ danych"
        Public Const ErrorNoData As String = "Nie ma elementu do którego mogłaby odnosić się ta operacja"
    End Module

End Namespace

#End Region
