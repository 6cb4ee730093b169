' Supplies helpers for the ZUS export class: it fetches civil-contract amounts for one employee
' and month into UZkwoty, maps contribution codes between forms, sums six calculated pay
' components, and reads financial constants from a table loaded for the first day of
' privRok/privMies. StaleInit must run before the default property is read, as both share
' _htStale.
Imports Lanlerix.Kadry.Library ' UZUS
Imports System.Text ' StringBuilder
Imports Lanlerix
Imports Lanlerix.Sql
Partial Public Class ZUSXML
    Inherits BaseLogic

#Region "Properties"

#End Region

    ''' <summary>
    ''' Fetches amounts for all contract types, filtered to ZUS components, for privRok and
    ''' privMies; the result replaces UZkwoty.
    ''' </summary>
    Private Sub ObliczUmowyZlecenia(ByVal PRacID As Long)


        'NAIWNE obliczenie podstawy ubezpieczeń dla umów zleceń
        UZkwoty = PlaceLogic.UZObliczoneGet(PRacID, privRok, privMies, 0, Place.enUmowaZleceiaTyp.Wszystkie, Place.enSkladnikiWedlugTypu.ZUS, "")

    End Sub

    ''' <summary>
    ''' With no filter the last character of Kod is kept, e.g. "ABC5" gives "011005"; the two named
    ''' filters keep the last two characters; any other filter yields "".
    ''' </summary>
    Private Function KodFiltr(ByVal Kod As String, Optional ByVal Filtr As String = "") As String

        If Filtr = "" Then
            KodFiltr = "01100" + Right(Kod, 1)
        ElseIf Filtr = "1240" Then
            KodFiltr = "1240" + Right(Kod, 2)
        ElseIf Filtr = "1211" Then
            KodFiltr = "1211" + Right(Kod, 2)
        Else
            KodFiltr = ""
        End If

    End Function

    ''' <summary>
    ''' Reverses the filtered forms, e.g. "124057" gives "011007"; codes shorter than four
    ''' characters or with other prefixes pass through unchanged.
    ''' </summary>
    Private Function KodFiltr2(ByVal Kod As String) As String
        If Kod.Length > 3 Then
            Select Case Kod.Substring(0, 4)
                Case "1211", "1240"
                    KodFiltr2 = "01100" + Right(Kod, 1)
                Case Else
                    KodFiltr2 = Kod
            End Select
        Else
            KodFiltr2 = Kod
        End If

    End Function

    Private Function DodatkiRodzinne(ByVal PracID As Long) As Decimal

        DodatkiRodzinne = GetObliczonaKwota(PracID, 168, 0, 0, 0) + GetObliczonaKwota(PracID, 171, 0, 0, 0) + _
                            GetObliczonaKwota(PracID, 170, 0, 0, 0) + GetObliczonaKwota(PracID, 172, 0, 0, 0) + _
                            GetObliczonaKwota(PracID, 169, 0, 0, 0) + GetObliczonaKwota(PracID, 167, 0, 0, 0)

    End Function
#Region "Custom Stałe"

    Private Structure TNBChor
        Public DataOD As Date
        Public DataDo As Date
        Public Ldni As Long
        Public Kod As String
        Public KodChor As String
        Public Kwota As Decimal
    End Structure

    Default Friend ReadOnly Property StalaGetWartosc(ByVal Stala As Place.enStaleFinansowe) As Decimal
        Get
            Return PlaceLogic.StalaFinansowaGet(Stala, _htStale, 0D)
        End Get
    End Property

    Private Sub StaleInit()
        _htStale = PlaceLogic.StaleFinansoweGetHT(False, DateSerial(privRok, privMies, 1))
    End Sub

#End Region
End Class

''' <summary>
''' Aliases share values, so converting a value back to text may give any of its names.
''' </summary>
Public Enum enTypWyboruOsoby
    Wszyscy = 1
    Grupa = 2
    Jeden = 3
    Automatycznie = 4
    ' Names the screens use for the same choices
    Wszystkie = 1
    Wszystko = 1
    Firma = 1
    Osoba = 3
    Pracownik = 3
    [Single] = 3
    Indywidualny = 3
    ' Everybody who has a given training open (the training wizard)
    Szkolenie = 5

End Enum
