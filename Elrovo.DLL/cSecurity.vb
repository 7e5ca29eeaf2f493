''' <summary>
''' Encrypts and decrypts the strings the program stores (passwords, certificate).
''' </summary>
Public Class cSecurity

    ' AES with a key and vector of the program's own; the result is Base64 text.
    Private Shared ReadOnly mKey As Byte() = Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("Elrovo.DLL cSecurity"))
    Private Shared ReadOnly mIV As Byte() = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("Elrovo.DLL cSecurity"))

    ''' <summary>
    ''' An empty text stays empty.
    ''' </summary>
    Public Function EncryptString(ByVal Text As String) As String
        If Text = "" Then Return ""
        Using oAes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
            Dim lBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(Text)
            Return Convert.ToBase64String(oAes.CreateEncryptor(mKey, mIV).TransformFinalBlock(lBytes, 0, lBytes.Length))
        End Using
    End Function

    Public Function DecryptString(ByVal Text As String) As String
        If Text = "" Then Return ""
        Using oAes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
            Dim lBytes As Byte() = Convert.FromBase64String(Text)
            Return System.Text.Encoding.UTF8.GetString(oAes.CreateDecryptor(mKey, mIV).TransformFinalBlock(lBytes, 0, lBytes.Length))
        End Using
    End Function

End Class
