' Form built on BaseFormFiltr that sets up its controls when constructed and releases its
' component container when disposed.
Partial Public Class frmPracDane
    Inherits KadryApplication.Controls.BaseFormFiltr

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private ZmianaDanychIdentyfikacyjnych As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal and only when a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
