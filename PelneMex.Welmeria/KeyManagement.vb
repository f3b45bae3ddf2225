Imports System.Security.Cryptography

''' <summary>
''' Shared helpers for a 29-character key: generation and validation use the same digit positions
''' and checksum tests, and the two crypt methods undo each other when given the same scrambler.
''' </summary>
Public Class KeyManagement

    ''' <summary>
    ''' Generates Key with Specified ID
    ''' </summary>
    ''' <param name="IDCode">5 Digit ID Code not being a_ 65-122</param>
    ''' <returns>Generated Key</returns>
    ''' <remarks>Key is Checksummed</remarks>
    Public Shared Function Key_Generate(ByVal IDCode As String) As String
        Dim A, B, C, D, E, n As Integer
        Dim Random_Text As String
        Dim key, key1, end_ As String

        key = Nothing
        Random_Text = Nothing
        Dim controlNum As New Random
        key1 = Nothing
        Dim VBNumber As Integer

        Dim Randomizer As New Random
        Dim ctrl As New Integer
        ctrl = 0
        n = 0
        key1 = Nothing
        ' Random.Next excludes its upper bound, so codes run from 65 to 89 (A to Y), the range
        ' test always holds, and the loop adds exactly 15 letters.
        While n < 15
            VBNumber = Randomizer.Next(65, 90)
            If VBNumber >= 65 And VBNumber <= 90 Then
                key1 += Chr(VBNumber)
                n += 1
            End If
        End While
        ' With a four-character IDCode the key is 20 characters long, which the Substring calls
        ' below need because the last one takes indices 17 to 19; Key_Validate also expects the
        ' first five characters to be IDCode followed by "1".
        key = IDCode & "1" & key1
        ' Five digits from 10000 to 99998 become the checksum digits A to E. D is also the divisor
        ' in the third test, which is why zero is rejected first.
        Random_Text = controlNum.Next(10000, 99999).ToString
        A = Val(Random_Text(0))
        B = Val(Random_Text(1))
        C = Val(Random_Text(2))
        D = Val(Random_Text(3))
        E = Val(Random_Text(4))
        ' When D is zero, or none of the tests below matches, the function returns Nothing, so
        ' callers must call it again until a key comes back.
        If D = 0 Then
            end_ = Nothing
            Exit Function
        End If
        Dim result As String
        ' Any one of three checksums is accepted. Digits "31542" give A=3, B=1, C=5, D=4, E=2 and
        ' (3+5+2)*4-1 = 39. For the third test, "93910" gives 18/1-3 = 15, and CInt rounds the
        ' quotient to the nearest integer, halves to even.
        If ((A + C + E) * D) - B = 39 Then
            ' Builds five hyphen-separated groups of five characters and hides A, B, C, D and E at
            ' output positions 10, 14, 21, 24 and 28, the same places Key_Validate reads them
            ' from.
            result = key.Substring(0, 5) & "-" & key.Substring(5, 4) & A & "-" & key.Substring(9, 2) & B & key.Substring(11, 2) & "-" & key.Substring(13, 3) & C & key.Substring(16, 1) & "-" & D & key.Substring(17, 3) & E
            end_ = result
        ElseIf ((A + C + E) * D) - B = 48 Then
            result = key.Substring(0, 5) & "-" & key.Substring(5, 4) & A & "-" & key.Substring(9, 2) & B & key.Substring(11, 2) & "-" & key.Substring(13, 3) & C & key.Substring(16, 1) & "-" & D & key.Substring(17, 3) & E
            end_ = result
        ElseIf CInt(((A + C + E) / D) - B) = 15 Then
            result = key.Substring(0, 5) & "-" & key.Substring(5, 4) & A & "-" & key.Substring(9, 2) & B & key.Substring(11, 2) & "-" & key.Substring(13, 3) & C & key.Substring(16, 1) & "-" & D & key.Substring(17, 3) & E
            end_ = result
        Else
            end_ = Nothing
            Exit Function
        End If
        Return end_
    End Function

    ''' <summary>
    ''' Verifies Key
    ''' </summary>
    ''' <param name="Key">The Key to be Validated</param>
    ''' <returns>Genuine if Key is Genuine, otherwise Nothing</returns>
    Public Shared Function Key_Validate(ByVal Key As String, ByVal IDcode As String) As String
        Dim A, B, C, D, E As Integer
        Dim end_ As String
        Dim result As String

        ' Reads the checksum digits from the positions Key_Generate writes them to. Val gives 0
        ' for a letter or hyphen at a position, and a key shorter than 29 characters makes Chars
        ' throw.
        A = Val(Key.Chars(10))
        B = Val(Key.Chars(14))
        C = Val(Key.Chars(21))
        D = Val(Key.Chars(24))
        E = Val(Key.Chars(28))

        MsgBox(A & "-" & B & "-" & C & "-" & D & "-" & E)
        ' Runs the same three tests as Key_Generate. A passing test together with a matching ID
        ' prefix returns "Genuine"; every other case returns Nothing.
        If D = 0 Then
            end_ = Nothing
            Return end_
        ElseIf ((A + C + E) * D) - B = 39 Then
            ' IDcode & 1 appends the digit as text, so ID "AB12" needs a key that starts with
            ' "AB121".
            If Key.Substring(0, 5) = IDcode & 1 Then
                end_ = "Genuine"
                Return end_
            Else
                end_ = Nothing
                Return end_
            End If
        ElseIf ((A + C + E) * D) - B = 48 Then
            If Key.Substring(0, 5) = IDcode & 1 Then
                end_ = "Genuine"
                Return end_
            Else
                end_ = Nothing
                Return end_
            End If
        ElseIf CInt(((A + C + E) / D) - B) = 15 Then
            If Key.Substring(0, 5) = IDcode & 1 Then
                end_ = "Genuine"
                Return end_
            Else
                end_ = Nothing
                Return end_
            End If
        Else
            end_ = Nothing
            Return end_
        End If

    End Function

    ''' <summary>
    ''' Encrypts Key
    ''' </summary>
    ''' <param name="key">Key to be Encrypted</param>
    ''' <param name="scrambler">Encryption Key</param>
    ''' <returns>Encrypted Key</returns>
    Public Shared Function Key_Crypt(ByVal key As String, ByVal scrambler As String) As String
        Dim result As String
        Dim sValue As Integer = 0
        Dim KeyChar As Integer
        Dim EncryptState As String = Nothing
        ' The scrambler reduces to the sum of its character codes. "AB" gives 65+66 = 131, so
        ' scramblers whose codes have the same sum behave identically.
        For I As Integer = 0 To scrambler.Length - 1
            sValue += Convert.ToInt32(scrambler.Chars(I))
        Next
        ' This first shift plus the 32 passes below move every character by 33 times sValue in
        ' total, so 'A' (65) with sValue 131 becomes 65 + 33*131 = 4388. ChrW throws once a code
        ' goes past 65535, which limits the usable scrambler sums for a given key.
        For k As Integer = 0 To key.Length - 1
            KeyChar = Convert.ToInt32(key.Chars(k))
            KeyChar = KeyChar + sValue
            EncryptState += ChrW(KeyChar)
        Next
        result = EncryptState
        EncryptState = Nothing
        For ks As Integer = 0 To 31
            For n As Integer = 0 To result.Length - 1
                KeyChar = Convert.ToInt32(result.Chars(n))
                KeyChar = KeyChar + sValue
                EncryptState += ChrW(KeyChar)
            Next
            result = EncryptState
            EncryptState = Nothing
        Next
        Dim end_ As String
        end_ = result
        Return end_

    End Function

    ''' <summary>
    ''' Decrypts Encrypted Key
    ''' </summary>
    ''' <param name="EncryptedKey">Encrypted Key to be Decrypted</param>
    ''' <param name="scrambler">Encryption Key to be Used for Decryption</param>
    ''' <returns>Decrypted/Original Key</returns>
    Public Shared Function Key_Decrypt(ByVal EncryptedKey As String, ByVal scrambler As String) As String
        Dim result As String
        Dim sValue As Integer = 0
        Dim KeyChar As Integer
        Dim EncryptState As String = Nothing
        For I As Integer = 0 To scrambler.Length - 1
            sValue += Convert.ToInt32(scrambler.Chars(I))
        Next
        ' Mirrors Key_Crypt step for step but subtracts sValue over 33 passes, so it gets the
        ' original text back only with a scrambler whose character codes have the same sum.
        For k As Integer = 0 To EncryptedKey.Length - 1
            KeyChar = Convert.ToInt32(EncryptedKey.Chars(k))
            KeyChar = KeyChar - sValue
            EncryptState += ChrW(KeyChar)
        Next
        result = EncryptState
        EncryptState = Nothing
        For ks As Integer = 0 To 31
            For n As Integer = 0 To result.Length - 1
                KeyChar = Convert.ToInt32(result.Chars(n))
                KeyChar = KeyChar - sValue
                EncryptState += ChrW(KeyChar)
            Next
            result = EncryptState
            EncryptState = Nothing
        Next
        Dim end_ As String
        end_ = result
        Return end_
    End Function

End Class
