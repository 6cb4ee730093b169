''' <summary>
''' Encrypts and decrypts ASCII strings with a Rijndael cipher, and also offers a SHA-1 Base64 hash
''' and a character normalizer. The key and IV both come from the single string given to the
''' constructor. The constructor must run first: it creates the shared algorithm object, fits the
''' string to a legal key length with getValidKey, and fits it to the IV length with getValidIV.
''' Encrypting and Decrypting reuse that one key and IV. As a result, Decrypting reverses only
''' output from an instance built with the same string, and equal plaintexts always give equal
''' ciphertexts.
''' </summary>
Public Class clsCryptAES
    Private _alg As System.Security.Cryptography.SymmetricAlgorithm
    Private _Key As Byte()
    Public Sub New(ByVal strKey As String)
        'Wymagania uk³adania klucza (DES, TripleDES, Aes)
        'DES Key = 8 znaków
        'IV = 8 znaków
        'TripleDES One(16) Or Two(24) znaków
        'IV = 8 znaków
        'Aes One(16), Two(24) Or Three(32) znaków
        'IV = 16 znaków

        'Background TripleDES (applies DES adds processing) 112bit
        'Background AES upgrade for data encryption Fips 197 specification that establishes 
        'AES is a block cipher (blok na ktory uzywa sie kluczy do sklejania na podstawie takich samych zasad) 
        'One of five algortihms approved by NIST (Natl Inst Standards & Technology) 
        _alg = New System.Security.Cryptography.RijndaelManaged
        _alg.Key = getValidKey(strKey)
        ' _alg.IV.Length is the block size in bytes, which is 16 for the default 128-bit block. So
        ' the IV is the first 16 characters of strKey, space-padded if shorter, and it shares its
        ' leading characters with the key.
        _alg.IV = getValidIV(strKey, _alg.IV.Length)
    End Sub
    ''' <summary>
    ''' Maps each character outside 0-9 and A-Z to a character from that set, taking replacements in
    ''' order and wrapping after Z. Example: "a-b_c" upper-cases to "A-B_C"; '-' becomes "0" and '_'
    ''' becomes "1", giving "A0B1C".
    ''' </summary>
    Public Function ToStandardString(ByVal Source As String) As String
        Dim x As Integer
        Dim ch As Char
        Dim StandardValueIndex As Integer = 0


        Source = Source.ToUpper
        'O(1 to 9) A(65 to 90)
        For x = 0 To Source.Length - 1
            ch = CChar(Source.Substring(x, 1))
            If "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(ch) = -1 Then
                ' Replace swaps every occurrence of ch at once, so repeats get the same
                ' substitute, the length never changes, and later copies of ch don't advance the
                ' counter.
                Source = Source.Replace(ch, "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(StandardValueIndex, 1))
                StandardValueIndex += 1
                ' Resetting after the 36th substitute lets further distinct characters reuse the
                ' set from the start.
                If StandardValueIndex > "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".Length - 1 Then
                    'zresetowanie licznika
                    StandardValueIndex = 0
                End If
            End If
        Next
        Return Source
    End Function
    ''' <summary>
    ''' SHA-1 gives 20 bytes, so the Base64 result is always 28 characters. Non-ASCII characters
    ''' become '?' before hashing, so strings that differ only in such characters hash alike.
    ''' </summary>
    Public Function Hash(ByVal Source As String) As String
        Dim msg As Byte() = System.Text.Encoding.ASCII.GetBytes(Source)
        Dim sha1 As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim hashBytes As Byte() = sha1.ComputeHash(msg)
        Return Convert.ToBase64String(hashBytes)
    End Function
    Public Function Encrypting(ByVal Source As String) As String
        ' In Visual Basic, comparing a string to Nothing is true for both a null and an empty
        ' string, so either one returns Nothing.
        If Source = Nothing OrElse Source.Length = 0 Then Return Nothing
        Dim bin(3) As Byte
        Dim enc As System.Security.Cryptography.CryptoStream
        Dim len As Long
        Dim r As Integer
        Dim total As Integer

        Dim txt As Byte() = System.Text.Encoding.ASCII.GetBytes(Source)
        Dim ms As New System.IO.MemoryStream

        ms.Write(txt, 0, txt.Length)
        ms.Position = 0

        Dim outStream As New System.IO.MemoryStream
        enc = New System.Security.Cryptography.CryptoStream(outStream, _alg.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)

        len = ms.Length
        total = 0

        ' The plaintext is fed to the CryptoStream four bytes at a time; the chunk size affects
        ' only buffering, not the output.
        While total < len
            r = ms.Read(bin, 0, bin.Length)
            enc.Write(bin, 0, r)
            total = total + r
        End While
        ' Closing the CryptoStream writes the final padded block, so outStream must be read only
        ' afterwards. For example, a 5-character input yields 16 cipher bytes, which become a
        ' 24-character Base64 string.
        enc.Close()

        Dim result As Byte() = outStream.ToArray
        Return Convert.ToBase64String(result)
    End Function
    Public Function Decrypting(ByVal Source As String) As String
        If Source = Nothing OrElse Source.Length = 0 Then Return Nothing
        Dim bin(3) As Byte
        Dim dec As System.Security.Cryptography.CryptoStream
        Dim len As Long
        Dim r As Integer
        Dim total As Integer

        ' FromBase64String throws on text that is not valid Base64; this method does not catch
        ' that exception.
        Dim toDecryptArray As Byte() = Convert.FromBase64String(Source)

        Dim ms As New System.IO.MemoryStream(toDecryptArray)
        Dim outStream As New System.IO.MemoryStream
        dec = New System.Security.Cryptography.CryptoStream(ms, _alg.CreateDecryptor, System.Security.Cryptography.CryptoStreamMode.Read)
        len = ms.Length
        total = 0

        ' The bound is the ciphertext length, which is never below the plaintext length, so the
        ' loop normally ends when Read returns 0, which r = Nothing tests.
        While total < len
            r = dec.Read(bin, 0, bin.Length)
            If r = Nothing Then Exit While
            outStream.Write(bin, 0, r)
            total = total + r
        End While
        dec.Close()
        Dim results As Byte() = outStream.ToArray
        Dim enc As New System.Text.ASCIIEncoding
        Return enc.GetString(results)
    End Function

    ''' <summary>
    ''' For Rijndael, the first legal range runs from 128 to 256 bits in 64-bit steps, and the loop
    ''' climbs to the smallest size that holds the key, capped at 256. Example: a 20-character key
    ''' is 160 bits, climbs to 192 and is space-padded to 24 characters; a 40-character key stops at
    ''' 256 and is cut to 32.
    ''' </summary>
    Private Function getValidKey(ByVal Key As String) As Byte()
        If _alg.LegalKeySizes.Length > 0 Then
            Dim ValidLength As Integer = 0
            Dim lPermitedLength As Integer = _alg.LegalKeySizes(0).MinSize

            While ((Key.Length * 8) > lPermitedLength) And _
                    (_alg.LegalKeySizes(0).SkipSize > 0) And _
                    (lPermitedLength < _alg.LegalKeySizes(0).MaxSize)
                ValidLength = lPermitedLength
                lPermitedLength += _alg.LegalKeySizes(0).SkipSize
            End While

            If (Key.Length * 8) > lPermitedLength Then
                Key = Key.Substring(0, (lPermitedLength / 8))
            Else
                Key = Key.PadRight((lPermitedLength / 8), CChar(" "))
            End If
        End If
        ' ASCII gives one byte per character, so the byte count equals the length chosen above.
        Return System.Text.Encoding.ASCII.GetBytes(Key)
    End Function
    ''' <summary>
    ''' Returns exactly ValidLength bytes by cutting or space-padding InitVector.
    ''' </summary>
    Private Function getValidIV(ByVal InitVector As String, ByVal ValidLength As Integer) As Byte()

        If InitVector.Length > ValidLength Then
            Return System.Text.Encoding.ASCII.GetBytes(InitVector.Substring(0, ValidLength))
        Else
            Return System.Text.Encoding.ASCII.GetBytes(InitVector.PadRight(ValidLength, CChar(" ")))
        End If

    End Function
End Class
