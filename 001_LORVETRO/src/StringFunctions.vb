' Helpers for string conversion, hashing, random strings, character XOR, password-based AES and
' substring counting, all as stateless Shared functions. The two AES methods must get the same
' password and the same eight bytes, because both derive the key and IV the same way and one
' reverses the other. AESDecode encrypts UTF-8 text into Base64, and AESEncode turns that Base64
' back into text. GenerateRandomString relies on NewPassword, which draws every length and
' character index from SecureNext.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Public Class StringFunctions


    Public Shared Function StringToStream(Text As String) As System.IO.Stream

        ' Null and empty input both give Nothing rather than an empty stream.
        If String.IsNullOrEmpty(Text) Then Return Nothing

        ' The writer is never disposed, because disposing it would close the MemoryStream that is
        ' returned.
        Dim W As New StreamWriter(New MemoryStream)
        W.Write(Text)
        W.Flush()
        ' Rewinding lets the caller read from the first byte; without it a reader would start at
        ' the end and see nothing.
        W.BaseStream.Position = 0
        Return W.BaseStream
    End Function

    Public Shared Function Base64Decode(data As String) As String

        Dim textEncoding As System.Text.Encoding = New System.Text.UTF8Encoding()
        Dim utf8Decode As Decoder = textEncoding.GetDecoder()
        ' Input that is not valid Base64 throws a FormatException here.
        Dim todecode_byte As Byte() = Convert.FromBase64String(data)
        Dim charCount As Integer = utf8Decode.GetCharCount(todecode_byte, 0, todecode_byte.Length)
        ' The array bound is charCount - 1, so it holds exactly charCount characters, and an empty
        ' payload gives an empty string.
        Dim decoded_char As Char() = New [Char](charCount - 1) {}

        utf8Decode.GetChars(todecode_byte, 0, todecode_byte.Length, decoded_char, 0)
        Return New String(decoded_char)
    End Function

    Public Shared Function Base64Encode(data As String) As String

        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(data))
    End Function

    Public Shared Function MD5StringHash(strString As String) As String
        Dim Bytes() As Byte
        Dim hashProv As New MD5CryptoServiceProvider

        Dim strReturnValue As String = ""

        Dim strTemp As String = ""
        ' Characters outside ASCII are encoded before hashing, so different texts can give the
        ' same hash.
        Bytes = System.Text.Encoding.ASCII.GetBytes(strString)
        Dim hashValue() As Byte = hashProv.ComputeHash(Bytes)

        ' Each of the 16 hash bytes is appended as its hexadecimal digits from Hex.
        For i As Integer = 0 To hashValue.Length - 1
            strTemp = Hex(hashValue(i))
            If Len(strTemp) = 1 Then strTemp = "1" & strTemp 'add leading zeros
            strReturnValue &= strTemp
        Next

        MD5StringHash = strReturnValue
    End Function

    Public Shared Function GenerateRandomString(MinLength As Integer, MaxLength As Integer, Optional SpecialChars As Boolean = True)

        Dim s As String = NewPassword(MinLength, MaxLength, SpecialChars)
        ' Further batches from NewPassword are appended until the string reaches at least
        ' MinLength.
        Do Until s.Length >= MinLength
            s += NewPassword(MinLength, MaxLength, SpecialChars)
        Loop
        Return s
    End Function

    Private Shared Function NewPassword(MinLength As Integer, MaxLength As Integer, Optional SpecialChars As Boolean = True)
        Dim AvaiableChars As String = ""
        If SpecialChars Then
            AvaiableChars += "'ĦȤ̾"
        End If
        Dim j As Integer = 0
        ' The length comes from SecureNext, so it lies between MinLength and MaxLength - 1.
        Dim l As Integer = SecureNext(MinLength, MaxLength)
        Dim t As String = ""
        While (j < l)
            ' The index runs from 0 to AvaiableChars.Length - 1, so Substring always takes exactly
            ' one character.
            Dim o As Integer = SecureNext(0, AvaiableChars.Length)
            t += AvaiableChars.Substring(o, 1)
            j += 1
        End While
        Return t
    End Function

    Private Shared Function SecureNext(MinValue As Integer, MaxValue As Integer) As Integer
        If MinValue > MaxValue Then Throw New ArgumentOutOfRangeException("MinValue")
        ' Equal bounds return at once without using the random generator.
        If MinValue = MaxValue Then Return MinValue
        Dim buffer(3) As Byte
        Using rng As New RNGCryptoServiceProvider()
            rng.GetBytes(buffer)
        End Using
        ' The subtraction is done in Long so that wide ranges such as Integer.MinValue to
        ' Integer.MaxValue cannot overflow. For example, with 2 and 5 the range is 3, the
        ' remainder is 0 to 2, and the result is 2 to 4, so MaxValue itself is never returned.
        Dim range As Long = CLng(MaxValue) - MinValue
        Return CInt(MinValue + (BitConverter.ToUInt32(buffer, 0) Mod range))
    End Function

    Public Shared Function Encrypt(Text As String)
        Dim Character As String
        Dim Result As String = ""
        For x As Integer = 1 To Len(Text)
            ' Each character's Asc code is XORed with 121 and turned back into a character with
            ' Chr.
            Character = Chr(Asc(Mid(Text, x, 1)) Xor 121)
            Result &= Character
        Next
        Return Result
    End Function

    Public Shared Function AESDecode(Text As String, Password As String, ManipulationByte1 As Byte, ManipulationByte2 As Byte, ManipulationByte3 As Byte, ManipulationByte4 As Byte, ManipulationByte5 As Byte, ManipulationByte6 As Byte, ManipulationByte7 As Byte, ManipulationByte8 As Byte) As String
        ' Initialisierung der AES-Klasse
        Dim aesProvider As New AesManaged()

        ' Modulationbytes definieren, um beim Decodieren weiterzuverarbeiten
        Dim iv = New Byte(7) {}
        iv(0) = ManipulationByte1
        iv(1) = ManipulationByte2
        iv(2) = ManipulationByte3
        iv(3) = ManipulationByte4
        iv(4) = ManipulationByte5
        iv(5) = ManipulationByte6
        iv(6) = ManipulationByte7
        iv(7) = ManipulationByte8

        ' Byte-Array, um Decodierung aufzirohen
        Dim salt As Byte() = iv

        ' Erstellung eines Decrypts (mit dem Password, welches im Parameter enthalten ist)
        Dim keyDerivation As New Rfc2898DeriveBytes(Password, salt)

        ' Umwandlung des Passwords in einen Schlüssel
        aesProvider.Key = keyDerivation.GetBytes(aesProvider.Key.Length)
        ' The key and IV are taken one after the other from the same derived byte sequence, so the
        ' same password and bytes always give the same pair.
        aesProvider.IV = keyDerivation.GetBytes(aesProvider.IV.Length)

        Dim ciphertextStream As New MemoryStream()
        Dim cryptoWriter As New CryptoStream(ciphertextStream, aesProvider.CreateEncryptor(), CryptoStreamMode.Write)
        Dim plaintextBytes = Encoding.UTF8.GetBytes(Text)
        cryptoWriter.Write(plaintextBytes, 0, plaintextBytes.Length)
        ' Closing the stream writes the final padded block, and ToArray below would miss it
        ' without this step.
        cryptoWriter.Close()

        ' Rückgabe Decode
        Return Convert.ToBase64String(ciphertextStream.ToArray())
    End Function
    Public Shared Function AESEncode(Text As String, Password As String, ManipulationByte1 As Byte, ManipulationByte2 As Byte, ManipulationByte3 As Byte, ManipulationByte4 As Byte, ManipulationByte5 As Byte, ManipulationByte6 As Byte, ManipulationByte7 As Byte, ManipulationByte8 As Byte) As String
        ' Initialisierung der AES-Klasse
        Dim aesProvider As New AesManaged()

        ' Modulationbytes definieren, um beim Decodieren weiterzuverarbeiten
        Dim iv = New Byte(7) {}
        iv(0) = ManipulationByte1
        iv(1) = ManipulationByte2
        iv(2) = ManipulationByte3
        iv(3) = ManipulationByte4
        iv(4) = ManipulationByte5
        iv(5) = ManipulationByte6
        iv(6) = ManipulationByte7
        iv(7) = ManipulationByte8

        ' Byte-Array, um Decodierung aufzirohen
        Dim salt As Byte() = iv

        ' Erstellung eines Decrypts (mit dem Password, welches im Parameter enthalten ist)
        Dim keyDerivation As New Rfc2898DeriveBytes(Password, salt)

        ' Umwandlung des Passwords in einen Schlüssel
        aesProvider.Key = keyDerivation.GetBytes(aesProvider.Key.Length)
        ' This derivation matches AESDecode's exactly, which lets this method reverse its output.
        aesProvider.IV = keyDerivation.GetBytes(aesProvider.IV.Length)

        Dim ciphertextStream As New MemoryStream()
        Dim cryptoWriter As New CryptoStream(ciphertextStream, aesProvider.CreateDecryptor(), CryptoStreamMode.Write)
        Try
            Dim ciphertextBytes = Convert.FromBase64String(Text)
            cryptoWriter.Write(ciphertextBytes, 0, ciphertextBytes.Length)
            cryptoWriter.Close()

            ' RÜckgabe Encode
            Return Encoding.UTF8.GetString(ciphertextStream.ToArray())
        Catch
            ' Bad Base64, a wrong password or wrong bytes, and broken padding all end up here as
            ' the same generic exception.
            Throw New Exception("Invalid String for decoding.")
        End Try
    End Function

    Public Shared Function CountTextInString(SearchText As String, FullText As String) As Integer
        Dim c As Integer = 0
        Dim pos As Integer = 0

        While pos > -1
            ' The search goes on from one past the last match, so overlapping matches count. For
            ' example, "aa" in "aaa" gives 2, and an empty SearchText counts once for each index
            ' of a non-empty FullText.
            Dim newPos As Integer = FullText.IndexOf(SearchText, pos)
            If newPos = -1 Then
                pos = -1
            Else
                c += 1
                pos = newPos + 1
                ' This stops the loop once the next start would be past the end of the text.
                If pos >= FullText.Length Then pos = -1
            End If
        End While
        Return c
    End Function

End Class
