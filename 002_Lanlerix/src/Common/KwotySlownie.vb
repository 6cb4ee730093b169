' Spells an amount out in Polish words, up to 999 999 999 999 złotych. Slownie splits the value
' into four three-digit groups (miliardy, miliony, tysiące, złote) plus two grosze digits. Each
' group goes through the same steps: a hundreds word, then a teen word or a tens-and-units pair,
' then a noun in the grammatical number the group needs. All of these words come from the private
' tslownie, a lookup table addressed by a column for the kind of word and a row for the digit or
' form. The grosze end the text as a fraction over 100.
Namespace Common
Public Class KwotySlownie
    ''' <summary>
    ''' Works on the absolute value, so the sign is lost; e.g. 1234567.89 gives "jeden milion
    ''' dwieście trzydzieści cztery tysiące pięćset sześćdziesiąt siedem złotych 89/100".
    ''' </summary>
    Public Function Slownie(ByVal Kwota As Decimal) As String

        Dim O0, O1, O2, O3, O4, O5, O6, O7, O8, O9, S1, S2, S3 As String

        Dim S As String

        Kwota = Math.Abs(Kwota)

        ' Beyond twelve digits the billions group would exceed three digits, so a warning dialog
        ' is shown and the plain number text is returned instead of words.
        If Kwota > 999999999999 Then
            MsgBox("Kwota - " & Kwota & " - jest za duża. Nie potrafię przedstawić jej słownie", MsgBoxStyle.Exclamation, "Przekroczony zakres")
            Slownie = CStr(Kwota)
            Exit Function
        End If

        Kwota = Formating.Zaokr(Kwota, 1 / 100)
        ' Each group is the integer part of the amount divided by a power of ten, cut to its last
        ' three digits and right-aligned with spaces to three characters; for 1234567.89 this
        ' gives "  0", "  1", "234" and "567". The billions group needs no cut because the range
        ' check keeps it at most 999.
        O1 = RSet(CStr(Int(Kwota / 10 ^ 9)).Trim(), 3)
        O3 = RSet(Right(CStr(Int(Kwota / 10 ^ 6)).Trim(), 3), 3)
        O5 = RSet(Right(CStr(Int(Kwota / 10 ^ 3)).Trim(), 3), 3)
        O7 = CStr(Int(Kwota))
        O7 = Right(O7, 3)
        O7 = RSet(O7, 3)

        ' The grosze are the last two characters of the text from Formating.FormatToDecimal, so
        ' that text must end in two decimal digits; 1234567.89 gives "89".
        O0 = Formating.FormatToDecimal(Kwota)
        O0 = O0.Substring(O0.Length - 2)
        O0 = RSet(O0, 2)

        ' Val reads a padding space as 0, and row 0 of the units, tens and hundreds columns is
        ' empty, so missing digits add no words; the Trim calls below remove the spaces they
        ' leave.
        S1 = tslownie(2, Val(Left(O1, 1)))
        ' Teens have their own words, so below 20 the last two digits index column 0 directly;
        ' otherwise the tens and units words are joined, e.g. 34 gives "trzydzieści cztery".
        If Val(Right(O1, 2)) < 20 Then
            S2 = tslownie(0, Val(Right(O1, 2)))
        Else
            S2 = tslownie(1, Val(Mid(O1, 2, 1))) & " " & tslownie(0, (Val(Right(O1, 1))))
        End If
        ' Rows 20 and 21 stand for a group of 0 or 1: 0 gives no noun for miliard, milion and
        ' tysiąc, and 1 gives the singular. Groups whose last two digits are under 20 use the row of
        ' those two digits, so 12 to 14 take the genitive plural; others pick the form by their last digit.
        If Val(O1) < 2 Then
            S3 = tslownie(7, Val(O1) + 20)
        ElseIf Val(Right(O1, 2)) < 20 Then
            S3 = tslownie(7, Val(Right(O1, 2)))
        Else
            S3 = tslownie(7, Val(Right(O1, 1)))
        End If
        O8 = Trim(S1 & " " & S2)
        O8 = Trim(O8 & " " & S3)
        'O6
        S1 = tslownie(2, Val(Left(O3, 1)))
        If Val(Right(O3, 2)) < 20 Then
            S2 = tslownie(0, Val(Right(O3, 2)))
        Else
            S2 = tslownie(1, Val(Mid(O3, 2, 1))) & " " & tslownie(0, (Val(Right(O3, 1))))
        End If
        If Val(O3) < 2 Then
            S3 = tslownie(6, Val(O3) + 20)
        ElseIf Val(Right(O3, 2)) < 20 Then
            S3 = tslownie(6, Val(Right(O3, 2)))
        Else
            S3 = tslownie(6, Val(Right(O3, 1)))
        End If
        O6 = Trim(S1 & " " & S2)
        O6 = Trim(O6 & " " & S3)
        'O4
        S1 = tslownie(2, Val(Left(O5, 1)))
        If Val(Right(O5, 2)) < 20 Then
            S2 = tslownie(0, Val(Right(O5, 2)))
        Else
            S2 = tslownie(1, Val(Mid(O5, 2, 1))) & " " & tslownie(0, (Val(Right(O5, 1))))
        End If
        If Val(O5) < 2 Then
            S3 = tslownie(5, Val(O5) + 20)
        ElseIf Val(Right(O5, 2)) < 20 Then
            S3 = tslownie(5, Val(Right(O5, 2)))
        Else
            S3 = tslownie(5, Val(Right(O5, 1)))
        End If
        O4 = Trim(S1 & " " & S2)
        O4 = Trim(O4 & " " & S3)
        'O2
        S1 = tslownie(2, Val(Left(O7, 1)))
        If Val(Right(O7, 2)) < 20 Then
            S2 = tslownie(0, Val(Right(O7, 2)))
        Else
            S2 = tslownie(1, Val(Mid(O7, 2, 1))) & " " & tslownie(0, (Val(Right(O7, 1))))
        End If
        If Val(O7) < 2 Then
            S3 = tslownie(4, Val(O7) + 20)
        ElseIf Val(Right(O7, 2)) < 20 Then
            S3 = tslownie(4, Val(Right(O7, 2)))
        ElseIf Val(O7) < 100 Then
            S3 = tslownie(4, Val(Right(O7, 1)))
        Else
            S3 = tslownie(4, Val(Right(O7, 1)))
        End If
        O2 = Trim(S1 & " " & S2)

        S = Trim(O8 & " " & O6)
        S = Trim(S & " " & O4)
        S = Trim(S & " " & O2)
        ' The currency noun is added only when some group produced words, so an amount below one
        ' złoty has no złote words and starts with the grosze.
        If S <> "" Then
            S = Trim(S & " " & S3)
        Else
            S = ""
        End If
        'o0
        If Val(Right(O0, 2)) < 20 Then
            S1 = tslownie(0, Val(Right(O0, 2)))
        Else
            S1 = tslownie(1, Val(Mid(O0, 1, 1))) & " " & tslownie(0, (Val(Right(O0, 1))))
        End If
        If Val(O0) < 2 Then
            S2 = tslownie(3, Val(O0) + 20)
        ElseIf Val(O0) < 20 Then
            S2 = tslownie(3, Val(O0))
        Else
            S2 = tslownie(3, Val(Right(O0, 1)))
        End If
        If S1 <> "" Then
            O9 = Trim(S1 & " " & S2)
        Else
            O9 = ""
        End If


        ' Val drops the leading zero, so 5 grosze give "5/100"; zero grosze add nothing.
        If Val(Right(O0, 2)) <> 0 Then
            O9 = Val(Right(O0, 2)) & "/100"
        Else
            O9 = ""
        End If
        S = Trim(S & " " & O9)
        Slownie = S

    End Function

    ''' <summary>
    ''' Column 0 holds units and teens, 1 tens, 2 hundreds, and 3 to 7 the nouns for grosz, złoty,
    ''' tysiąc, milion and miliard; a column or row not listed returns an empty string.
    ''' </summary>
    Private Function tslownie(ByVal kolumna As Integer, ByVal Wiersz As Integer) As String
        Select Case kolumna
            Case 0
                Select Case Wiersz
                    Case 0 : Return ""
                    Case 1 : Return "jeden"
                    Case 2 : Return "dwa"
                    Case 3 : Return "trzy"
                    Case 4 : Return "cztery"
                    Case 5 : Return "pięć"
                    Case 6 : Return "sześć"
                    Case 7 : Return "siedem"
                    Case 8 : Return "osiem"
                    Case 9 : Return "dziewięć"
                    Case 10 : Return "dziesięć"
                    Case 11 : Return "jedenaście"
                    Case 12 : Return "dwanaście"
                    Case 13 : Return "trzynaście"
                    Case 14 : Return "czternaście"
                    Case 15 : Return "piętnaście"
                    Case 16 : Return "szesnaście"
                    Case 17 : Return "siedemnaście"
                    Case 18 : Return "osiemnaście"
                    Case 19 : Return "dziewiętnaście"
                    Case 20 : Return "zero"
                    Case 21 : Return "jeden"
                End Select
            Case 1
                Select Case Wiersz
                    Case 0 : Return ""
                    Case 1 : Return "dziesięć"
                    Case 2 : Return "dwadzieścia"
                    Case 3 : Return "trzydzieści"
                    Case 4 : Return "czterdzieści"
                    Case 5 : Return "pięćdziesiąt"
                    Case 6 : Return "sześćdziesiąt"
                    Case 7 : Return "siedemdziesiąt"
                    Case 8 : Return "osiemdziesiąt"
                    Case 9 : Return "dziewięćdziesiąt"
                End Select
            Case 2
                Select Case Wiersz
                    Case 0 : Return ""
                    Case 1 : Return "sto"
                    Case 2 : Return "dwieście"
                    Case 3 : Return "trzysta"
                    Case 4 : Return "czterysta"
                    Case 5 : Return "pięćset"
                    Case 6 : Return "sześćset"
                    Case 7 : Return "siedemset"
                    Case 8 : Return "osiemset"
                    Case 9 : Return "dziewięćset"
                End Select
            ' For grosz and złoty, row 20 gives the genitive plural, while for tysiąc, milion and
            ' miliard it gives an empty string, so an empty higher group adds no noun.
            Case 3
                Select Case Wiersz
                    Case 0, 1 : Return "groszy"
                    Case 2, 3, 4 : Return "grosze"
                    Case 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20 : Return "groszy"
                    Case 21 : Return "grosz"
                End Select
            Case 4
                Select Case Wiersz
                    Case 0, 1 : Return "złotych"
                    Case 2, 3, 4 : Return "złote"
                    Case 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20 : Return "złotych"
                    Case 21 : Return "złoty"
                End Select
            Case 5
                Select Case Wiersz
                    Case 0, 1 : Return "tysięcy"
                    Case 2, 3, 4 : Return "tysiące"
                    Case 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19 : Return "tysięcy"
                    Case 20 : Return ""
                    Case 21 : Return "tysiąc"
                End Select
            Case 6
                Select Case Wiersz
                    Case 0, 1 : Return "milionów"
                    Case 2, 3, 4 : Return "miliony"
                    Case 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19 : Return "milionów"
                    Case 20 : Return ""
                    Case 21 : Return "milion"
                End Select
            Case 7
                Select Case Wiersz
                    Case 0, 1 : Return "miliardów"
                    Case 2, 3, 4 : Return "miliardy"
                    Case 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19 : Return "miliardów"
                    Case 20 : Return ""
                    Case 21 : Return "miliard"
                End Select
        End Select
        Return ""
    End Function
End Class
End Namespace
