Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encryption of the passwords kept in Usuario.password. The same password and login always give
''' the same text, so a typed password is checked by encrypting it again and comparing.
''' </summary>
Public NotInheritable Class Crypto

    ''' <summary>
    ''' HMAC-SHA256 of the text keyed by the login (logins compare without case, so the key is the
    ''' login in lower case), in Base64: 44 characters.
    ''' </summary>
    Public Shared Function Encriptar(ByVal texto As String, ByVal llave As String) As String
        Dim clave As Byte() = Encoding.UTF8.GetBytes(If(llave, "").Trim().ToLowerInvariant())
        Using hmac As New HMACSHA256(clave)
            Return Convert.ToBase64String(hmac.ComputeHash(Encoding.UTF8.GetBytes(If(texto, ""))))
        End Using
    End Function

End Class
