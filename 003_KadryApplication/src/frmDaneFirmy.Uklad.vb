Partial Public Class frmDaneFirmy
    Inherits KadryApplication.Controls.BaseFormList

#Region " Zmienne "
#End Region

End Class
