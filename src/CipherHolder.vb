Imports System.Security.Cryptography

''' <summary>
''' The RijndaelManaged field starts as Nothing, so callers must assign it first.
''' </summary>
Class CipherHolder
    Private rijndael As RijndaelManaged

    ''' <summary>Any text; the cipher key and IV are worked out from it.</summary>
    Friend Key As String
    ''' <summary>Plain text in, cipher text (Base64, one line) out, and back.</summary>
    Friend Text As String

    ''' <summary>
    ''' Swaps every Latin letter with the one 13 places on; running it twice gives the text back,
    ''' so it is applied before Encrypt and again after Decrypt.
    ''' </summary>
    Friend Sub RotateLetters()
        Dim chars() As Char = Text.ToCharArray()
        For i As Integer = 0 To chars.Length - 1
            Select Case chars(i)
                Case "A"c To "M"c, "a"c To "m"c
                    chars(i) = ChrW(AscW(chars(i)) + 13)
                Case "N"c To "Z"c, "n"c To "z"c
                    chars(i) = ChrW(AscW(chars(i)) - 13)
            End Select
        Next
        Text = New String(chars)
    End Sub

    Friend Sub Encrypt()
        Dim data() As Byte = System.Text.Encoding.UTF8.GetBytes(Text)
        Text = Convert.ToBase64String(CreateCipher().CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
    End Sub

    Friend Sub Decrypt()
        Dim data() As Byte = Convert.FromBase64String(Text)
        Text = System.Text.Encoding.UTF8.GetString(CreateCipher().CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Sub

    ''' <summary>A 256-bit key from the SHA-256 of Key and the IV from its MD5.</summary>
    Private Function CreateCipher() As RijndaelManaged
        Dim lbytKey() As Byte = System.Text.Encoding.UTF8.GetBytes(Key)
        rijndael = New RijndaelManaged
        rijndael.Key = SHA256.Create().ComputeHash(lbytKey)
        rijndael.IV = MD5.Create().ComputeHash(lbytKey)
        Return rijndael
    End Function
End Class
