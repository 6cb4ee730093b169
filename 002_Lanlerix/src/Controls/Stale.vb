' Shared enumerations numbered from 0: the commands a control can issue, the add, edit, delete or
' view mode, and the operations that can be allowed.
Namespace Controls
Public Module Stale

    Public Enum CommandType
        Show = 0
        Add = 1
        Edit = 2
        Delete = 3
        OK = 4
        Cancel = 5
        Print = 6
        PrintPreview = 7
        Extended = 8
        Help = 9
        Close = 10
    End Enum

    Public Enum CommandMode
        Add = 0
        Edit = 1
        Delete = 2
        View = 3
    End Enum

    Public Enum Allow
        Add = 0
        Edit = 1
        Delete = 2
        Print = 3
        Help = 4
        Extended = 5
    End Enum

End Module
End Namespace
