''' <summary>
''' Encrypts and decrypts the strings the program stores (passwords, certificate).
''' </summary>
Public Class cSecurity

    Public Function EncryptString(ByVal Text As String) As String
        Throw New NotImplementedException
    End Function

    Public Function DecryptString(ByVal Text As String) As String
        Throw New NotImplementedException
    End Function

End Class
