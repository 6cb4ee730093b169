' Resolves identifiers inside parsed expressions to decimal values for one employee and pay
' period. The constructor loads named financial constants for a date into a table. The public
' fields are read during lookup, so set them before evaluation. LookIdentifier tries, in order, a
' fixed name, a user prompt, a computed component (optionally summed over earlier months), then a
' constant.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class MyCalc
    Inherits ParseExpression

    Private _htStale As Hashtable
    Private pl As New Place()

    Public PracID As Long
    Public OkresID As Long
    Public Okres As Place.structOkres
    Public PracName As String
    Public SkladnikName As String

    Private ReadOnly Property StalaGetWartosc(ByVal Nazwa As String) As Decimal
        Get
            Return pl.StalaFinansowaGet(Nazwa, _htStale)
        End Get
    End Property

    Private Sub StaleInit(ByVal Data As DateTime)
        _htStale = pl.StaleFinansoweGetHT(True, Data)
    End Sub

    Public Sub New(ByVal Data As DateTime)
        StaleInit(Data)
    End Sub

    ''' <summary>
    ''' When true, prompts and component lookups return 1 without asking the user or reading stored
    ''' amounts.
    ''' </summary>
    Public OnlyTest As Boolean = False

    Public Overrides Function LookIdentifier(ByVal Name As String) As Decimal
        Select Case Name
            Case "jan.nowak"
                Return 1000000
            Case Else
        End Select

        If Name.Length >= 7 AndAlso Name.Substring(0, 7) = "pytanie" Then
            If OnlyTest Then Return 1
            Dim Data As String = "", Rsult As Decimal = 0
            Dim s As String = ""

            ' Substring(8) skips the seven-letter prefix plus one separator character; the rest is
            ' shown at the end of the prompt.
            If Name.Length > 7 Then Data = Name.Substring(8)
            If PracName.Length > 0 Then s &= "Pracownik: " & vbTab & PracName & vbCrLf
            If SkladnikName.Length > 0 Then s &= "Składnik: " & vbTab & SkladnikName & vbCrLf & vbCrLf
            s &= "Podaj wartość: " & Data

            Utility.MyInputBox(s, Rsult, 0, "Pytanie")
            Return Rsult
        End If

        Dim str As String = Name
        Dim SklID As Long = 0
        Dim MiesiacPoprzedni As Integer = 0

        ' A suffix such as "@2" asks for the component summed back over 2 months; an '@' at
        ' position 0 is not treated as a suffix.
        If str.IndexOf("@") > 0 Then
            MiesiacPoprzedni = CInt(str.Substring(str.IndexOf("@") + 1))
            str = str.Substring(0, str.IndexOf("@"))
        End If

        SklID = pl.SkladnikIDFromSpecName(str)

        If OnlyTest Then
            Return 1
        ElseIf SklID > 0 Then
            If MiesiacPoprzedni = 0 Then
                Return pl.ObliczonyGetWartosc(PracID, OkresID, SklID)
            ElseIf MiesiacPoprzedni >= Okres.Miesiac Then
                Dim x As Decimal
                x = pl.GetObliczonaKwotaExt(PracID, CInt(pl.Skladnik(SklID)("TRAKTUJ_JAKO")), Okres.Rok - 1, 12 - (MiesiacPoprzedni - Okres.Miesiac), 12)
                x += pl.GetObliczonaKwotaExt(PracID, CInt(pl.Skladnik(SklID)("TRAKTUJ_JAKO")), Okres.Rok, 1, Okres.Miesiac)
                Return x
            Else
                Return pl.GetObliczonaKwotaExt(PracID, CInt(pl.Skladnik(SklID)("TRAKTUJ_JAKO")), Okres.Rok, Okres.Miesiac - MiesiacPoprzedni, Okres.Miesiac)
            End If
        End If

        str = str.ToLower()
        Dim v As Decimal
        v = Me.StalaGetWartosc(str)

        ' A zero constant counts as unknown. After the message the function returns Decimal's
        ' default of 0.
        If v = 0 Then
            MsgBox("Nieznany identyfikator: " & Name)
        Else
            Return v
        End If
    End Function

End Class
