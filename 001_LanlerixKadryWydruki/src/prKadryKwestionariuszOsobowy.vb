''' <summary>
''' Fills the personal questionnaire with one worker's data: it turns off the inherited blank mode
''' and declares "pracid" as its required parameter.
''' </summary>
Public Class prKadryKwestionariuszOsobowy
    Inherits prKadryKwestionariuszOsobowyPusty

    Sub New()
        Empty = False
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"pracid"}
    End Function

End Class
