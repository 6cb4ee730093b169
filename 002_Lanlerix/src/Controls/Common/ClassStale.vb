Namespace Controls.Common

Public Enum enLanguage
    Polski
    English
End Enum

Public Interface iCommand
    ''' <summary>
    ''' Cancel is ByRef so the implementation can set it True to report cancellation back to the
    ''' caller.
    ''' </summary>
    Sub CommandClick(ByVal Command As Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
	Property CurrentCommandMode() As Stale.CommandMode
End Interface 'iCommand

''' <summary>
''' The default property lets callers query an operation as obj(Operation).
''' </summary>
Public Interface iAllow

    ''' <summary>
    ''' Procedura informująca o dostępnych operacjach dla bieżącego formularza
    ''' </summary>
    Default ReadOnly Property GetAllowCommand(ByVal Operation As Stale.Allow) As Boolean

End Interface 'iAllow

Public Interface iExecute
	''' <summary>
	''' Called without parameters, Parameters is an empty array, not Nothing.
	''' </summary>
	Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
End Interface 'iExecute

End Namespace 'Lanlerix.Controls.Common
