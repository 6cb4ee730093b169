' Two text boxes tied to dictionaries: DsTextBoxZUS adds a dictionary check when validating
' required values, and DsTextBoxDictionary opens a dictionary picker from its command button and
' writes the chosen value back.
Imports System.ComponentModel
Imports Lanlerix.Controls
Imports KadryApplication.frmDictionary

Namespace Controls
Public Class DsTextBoxZUS
    Inherits Lanlerix.Controls.dsTextBox

    Public DictionaryName As String

    Public Overrides Sub Validate()
        MyBase.Validate()

        If Me.Required Then
            Dim DfrmZusDic As New frmZusDictionary

            ' A value not found in the dictionary named by DictionaryName sets ErrorMessage,
            ' replacing any message the base validation left.
            If DfrmZusDic.IsValueCorrect(Me.DictionaryName, Me.Text) = False Then
                Me.ErrorMessage = "Wartość niezgodna ze słownikiem!"
            End If

            DfrmZusDic.Dispose()
        End If
    End Sub
End Class


Public Class DsTextBoxDictionary
    Inherits Lanlerix.Controls.dsTextBox
    'Zmienna lokalna do przechowania nazwy tabeli.
    Public pub_DictionaryName As String = ""

#Region " Propriétés "
    <Category("DataManager"), Description("Nazwa tabeli."), _
    DefaultValue("")> Public Property DbDictionaryName() As String
        Get
            Return Me.pub_DictionaryName
        End Get

        Set(ByVal Value As String)
            Me.pub_DictionaryName = Value
        End Set
    End Property
#End Region

    Public Sub New()
        MyBase.New()
        Me.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.Point
    End Sub

    'Ceci provient du donwClick d'un cmdClick
    Private Sub DsTextBoxDictionary_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles MyBase.CommandUp
        Dim fDic As New frmDictionary
        Dim sv As String = Me.DbFieldName

        ' Strips one AK_ prefix and then one AM_ prefix from the field name before lookup, so
        ' AK_AM_X becomes X; the length test keeps Substring from failing on short names.
        If sv.Length >= 3 AndAlso sv.Substring(0, 3) = "AK_" Then
            sv = sv.Substring(3)
        End If

        If sv.Length >= 3 AndAlso sv.Substring(0, 3) = "AM_" Then
            sv = sv.Substring(3)
        End If

        fDic.ShowDictionary(Me.DbDictionaryName, sv)

        sv = fDic.SelectedValue
        ' An empty selection leaves Value unchanged.
        If sv <> "" Then
            Me.Value = sv
        End If

        fDic = Nothing
    End Sub

End Class
End Namespace
