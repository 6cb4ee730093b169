Partial Public Class FrmPlaceDeklaracjePIT
    Inherits KadryApplication.Controls.BaseForm
End Class
