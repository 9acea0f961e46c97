''' <summary>
''' Encrypts strings to Base64 DES ciphertext and decrypts them back. Both public methods pass the
''' class-wide key to a private worker that streams the bytes through a CryptoStream into a
''' MemoryStream. A fixed IV and the first eight key characters are used each time, so any instance
''' with the same key reads another's output.
''' </summary>
Public Class Criptazione

    ''' <summary>
    ''' Only its first eight characters are used, and they must encode to exactly eight UTF-8 bytes
    ''' because DES needs a 64-bit key; otherwise creating the transform throws.
    ''' </summary>
    Protected key As String = "CHANGEME"
    Public Sub New()
        MyBase.New()
    End Sub
    Public Function encryptString(ByVal strtext As String) As String
        encryptString = Encrypt(strtext, key)
    End Function
    Public Function decryptString(ByVal strtext As String) As String
        decryptString = Decrypt(strtext, key)
    End Function
    Private Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        ' Must match the IV in Decrypt byte for byte, or decryption fails or yields wrong text.
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90,
          &HAB, &HCD, &HEF}
        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))
            Dim des As New _
               System.Security.Cryptography.DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms,
               des.CreateEncryptor(byKey, IV),
               System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' Writes the final padded block; without it the last partial block would be missing
            ' from ms.
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            ' Any failure returns the exception message in place of the result, so callers get a
            ' string either way.
            Return ex.Message
        End Try
    End Function
    Private Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90,
          &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte
        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            ' Text that is not valid Base64 throws here, and its message is returned.
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms,
              des.CreateDecryptor(byKey, IV),
              System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
