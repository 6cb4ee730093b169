' Small shared UI helpers with Polish text: an error message box, a modal about box, a numeric
' prompt that repeats until the input parses or is left empty, and a weekday name lookup. Each
' helper is independent and keeps no state between calls.
Imports System.Windows.Forms

Namespace Common
    Public Class Utility
        ''' <summary>
        ''' Shows Message and Source separated by a blank line, with an exclamation icon.
        ''' </summary>
        Public Shared Sub ShowError(ByVal Message As String, _
                        ByVal Source As String, _
                        Optional ByVal Title As String = "Lanlerix")

            MsgBox("Błąd: " & Message & vbCrLf & vbCrLf & "w: " & Source, MsgBoxStyle.Exclamation, Title)
        End Sub

        ''' <summary>
        ''' This is an instance method, unlike the others, so callers need a Utility object to use
        ''' it.
        ''' </summary>
        Public Sub ShowAboutBox()
            Dim msgbox As New frmAboutBox
            msgbox.ShowDialog()
        End Sub

        ''' <summary>
        ''' Returns False and leaves Odpowiedz unchanged when the entry is empty, which includes
        ''' pressing Cancel. Otherwise it stores the value and returns True.
        ''' </summary>
        Public Overloads Shared Function MyInputBox(ByVal Msg As String, _
                                                    ByRef Odpowiedz As Decimal, _
                                                    Optional ByVal DefaultValue As String = "0", _
                                                    Optional ByVal Title As String = "Wprowadź wartość") As Boolean

            Dim flag As Boolean
            Dim wejscie As String

            Do
                flag = True
                wejscie = InputBox(Msg, Title, DefaultValue)

                ' For "abc" a warning is shown and flag stays False, so the loop prompts again.
                ' Empty input skips the warning and exits below.
                If Not IsNumeric(wejscie) And wejscie <> "" Then
                    MsgBox("To nie jest liczba")
                    flag = False
                End If

                If wejscie = "" Then
                    Return False
                End If

                If flag Then
                    ' The conversion runs only after IsNumeric has accepted the text.
                    Odpowiedz = Formating.ToDecimal(wejscie)
                End If

            Loop While flag = False
            Return True
        End Function

        ''' <summary>
        ''' Maps 1 to Monday through 7 to Sunday, and any other value, including 0, to an empty
        ''' string. DayOfWeek values cannot be passed unchanged, because Sunday is 0 there.
        ''' </summary>
        Public Shared Function DzienTygodniaNazwa(ByVal Index As Integer) As String
            Select Case Index
                Case 1
                    Return "Poniedziałek"
                Case 2
                    Return "Wtorek"
                Case 3
                    Return "Środa"
                Case 4
                    Return "Czwartek"
                Case 5
                    Return "Piątek"
                Case 6
                    Return "Sobota"
                Case 7
                    Return "Niedziela"
                Case Else
                    Return ""
            End Select
        End Function


    End Class

End Namespace
