Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Collections
Imports System.Collections.Specialized
Imports System.Text.RegularExpressions

Namespace Common.Xml

#Region " IniFileReaderNotInitializedException "

    ''' <summary>
    ''' Exception that is thrown when an IniFileReader instance
    ''' has not been properly setup.
    ''' </summary>
    Public Class IniFileReaderNotInitializedException
        Inherits ApplicationException

        ''' <summary>
        ''' Constructor
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Overwrite the default message property
        ''' </summary>
        Public Overrides ReadOnly Property Message() As String
            Get
                ' The text is fixed, so every instance reports the same message whatever caused
                ' the failure.
                Return "The IniFileReader instance has not been properly initialized."
            End Get
        End Property

    End Class

#End Region


#Region " IniFileReader "

#End Region

End Namespace
