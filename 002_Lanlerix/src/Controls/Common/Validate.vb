Imports System.Windows.Forms

Namespace Controls.Common
Public Class Validate
    ''' <summary>
    ''' Value must not be Nothing, since it is trimmed first. An empty or all-blank value passes
    ''' unless Required; otherwise the check depends on Type. Message is reset at the start, so it
    ''' stays empty on success. Modes with no check here, such as vmText and vmPercent, pass.
    ''' </summary>
    Public Shared Function ValidateString(ByVal Type As Lanlerix.Controls.Common.Validate.iValidate.enValidateMode, ByVal Required As Boolean, ByVal Value As String, ByRef Message As String) As Boolean
        Message = ""
        ValidateString = True
        If Value.Trim = "" Then
            If Required Then
                Message = "Wymagane jest wypełnienie tego pola."
                ValidateString = False
            End If
        Else
            Select Case Type
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumberInteger
                    If Not IsNumeric(Value) Then
                        Message = "To nie jest wartość numeryczna."
                        ValidateString = False
                    ElseIf CDbl(Value) <> Fix(CDbl(Value)) Then
                        Message = "To nie jest liczba całkowita."
                        ValidateString = False
                    End If

                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumber, Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmCurrency
                    If Not IsNumeric(Value) Then
                        Message = "To nie jest wartość numeryczna."
                        ValidateString = False
                    End If
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmDate
                    If Not Lanlerix.Common.Formating.IsMyDate(Value) Then
                        Message = "To nie jest data (prawidłowy format 'dd-mm-rrrr')"
                        ValidateString = False
                    Else
                        ' The converted value is only used for the year check; the caller's string
                        ' is unchanged because Value is passed ByVal.
                        Value = Lanlerix.Common.Formating.ToDate(Value)
                        ' Dates before 1900 are rejected even when they are correctly formatted.
                        If CDate(Value).Year < 1900 Then
                            Message = "Data przed 1900 rokiem"
                            ValidateString = False
                        End If
                    End If


                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmBoolean
                    ' The match ignores case, so "Tak" and "NIE" pass and anything else fails.
                    Select Case Value.ToString.ToLower
                        Case "tak"
                        Case "nie"
                        Case Else
                            Message = "To nie jest wartość logiczna. [Tak,Nie]"
                            ValidateString = False
                    End Select
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmKodPocztowy

                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNip

                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNone
                    ValidateString = True
                Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmPesel
                    ValidateString = False
            End Select
        End If
    End Function
    ''' <summary>
    ''' Checks one typed character against the mode; modes without a case, such as vmNone and
    ''' vmText, accept every key. Msg gets the rejection text on False and is cleared on True.
    ''' </summary>
    Public Shared Function ValidateKeyChar(ByVal Mode As Lanlerix.Controls.Common.Validate.iValidate.enValidateMode, ByVal Key As Char, ByRef Msg As String) As Boolean
        ValidateKeyChar = True
        Select Case Mode
            Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumberInteger, Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNumber, Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmPercent, Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmCurrency
                ' Only these twelve characters pass, so a minus sign or any control key returns
                ' False in the numeric modes.
                Dim _ValiChars As String = "0123456789,."
                If _ValiChars.IndexOf(Key) = -1 Then
                    ValidateKeyChar = False
                End If

            Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmBoolean
                ' The comparison is case-sensitive, so 'T' is rejected while 't', 'a', 'k', 'n',
                ' 'i' and 'e' pass. Checking the whole word is left to ValidateString.
                Dim _ValiChars As String = "taknie"
                If _ValiChars.IndexOf(Key) = -1 Then
                    ValidateKeyChar = False
                End If

            Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmDate, Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmNip, Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmKodPocztowy
                If Not Char.IsDigit(Key) Then
                    ValidateKeyChar = False
                End If
                ' This runs after the digit test so '-' is allowed again, as in dd-mm-rrrr dates.
                If Key = "-"c Then
                    ValidateKeyChar = True
                End If
            Case Lanlerix.Controls.Common.Validate.iValidate.enValidateMode.vmPesel
                If Not Char.IsDigit(Key) Then
                    ValidateKeyChar = False
                End If

        End Select
        If Not ValidateKeyChar Then
            Msg = "Ten typ pola zabrania wprowadzania tego znaku"
        Else
            Msg = ""
        End If
    End Function
    ''' <summary>
    ''' Only four levels of nested controls below the form are visited; controls deeper than that
    ''' keep their IsCorrect state.
    ''' </summary>
    Public Shared Sub CancelValidation(ByVal pForm As Form)
        For Each ctrl1 As Control In pForm.Controls
            CancelValidate(ctrl1)
            For Each ctrl2 As Control In ctrl1.Controls
                CancelValidate(ctrl2)
                For Each ctrl3 As Control In ctrl2.Controls
                    CancelValidate(ctrl3)
                    For Each ctrl4 As Control In ctrl3.Controls
                        CancelValidate(ctrl4)
                    Next
                Next
            Next
        Next
    End Sub
    Private Shared Sub CancelValidate(ByVal Ctrl As Control)
        Try
            ' A control that does not implement iValidate throws InvalidCastException here. The
            ' empty Catch swallows it, so only validating controls are reset.
            CType(Ctrl, Lanlerix.Controls.Common.Validate.iValidate).IsCorrect = True

        Catch

        End Try
    End Sub
    ''' <summary>
    ''' This is the contract for controls that validate their own text; the mode values start at
    ''' 1001.
    ''' </summary>
    Public Interface iValidate
        Enum enValidateMode As Integer
            vmNone = 1001
            vmText = 1002
            vmNumberInteger = 1003
            vmNumber = 1004
            vmPercent = 1005
            vmCurrency = 1006
            vmDate = 1007
            vmBoolean = 1008
            vmPesel = 1009
            vmNip = 1010
            vmKodPocztowy = 1011
        End Enum
        Property ValidateMode() As enValidateMode
        Property MessageLanguage() As enLanguage
        Property Required() As Boolean
        Property IsCorrect() As Boolean
    End Interface
End Class
End Namespace
