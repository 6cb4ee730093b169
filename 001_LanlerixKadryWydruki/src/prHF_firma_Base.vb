''' <summary>
''' Adds a short company block to the header after the base city and date line. It raises the header
''' height to 50 (20 + 7 + 20 + 3).
''' </summary>
Public Class prHF_firma_Base

    Inherits prHFBase
    Public Sub New()
        Me(enSections.Header) = 20 + 7 + 20 + 3
    End Sub
    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintHeader(g)
        Me.KadryFirmaShort(g, 0, False)

    End Sub

End Class
