' Contract for input controls: edit and required flags, validation with an error message, a typed
' value with a default, and a database field name with the value as text.
Namespace Controls
Public Interface idsControl

    Property EditMode() As Boolean
    Property Required() As Boolean
    ReadOnly Property IsValid() As Boolean
    Sub Validate()
    Property ErrorMessage() As String

    Property Value() As Object
    Property Type() As System.Type

    Property DefaultValue() As String

    Property DbFieldName() As String
    ReadOnly Property DbStringValue() As String

End Interface
End Namespace
