' Holds the shared current User and the SystemGodzinowy flag, which starts as False.
Imports Microsoft.VisualBasic
Imports System
Imports GardaLin.Security

Module [Global]

    Public User As User
    Public SystemGodzinowy As Boolean = False

End Module
