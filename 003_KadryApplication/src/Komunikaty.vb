' Shared Polish message texts for user dialogs: a success notice, an error caption, and notices
' for failed create, change and delete operations.
Imports System
Imports System.Windows.Forms

Module Komunikaty
    Public Const msgOperOK As String = "Operacja została zakończona pomyślnie."
    Public Const msgError As String = "Błąd"
    Public Const msgOperAddError As String = "Operacja tworzenia nie została dokonana."
    Public Const msgOperChangeError As String = "Operacja zmiany nie została dokonana."
    Public Const msgOperDeleteError As String = "Operacja usunięcia nie została dokonana."

End Module
