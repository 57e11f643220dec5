Imports System.Security.Cryptography

''' <summary>
''' The RijndaelManaged field starts as Nothing, so callers must assign it first.
''' </summary>
Class CipherHolder
    Private rijndael As RijndaelManaged
End Class
