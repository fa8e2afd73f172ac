Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Decrypts text protected with the Windows data protection API (through the framework's
''' ProtectedData), under the user's or the machine's key.
''' </summary>
Public Class DataProtection

    Public Enum Store
        Machine
        User
    End Enum

    ''' <summary>
    ''' cipherText is the Base64 text of the protected bytes; the result is their UTF-8 text.
    ''' </summary>
    Public Shared Function Decrypt(ByVal cipherText As String, ByVal store As Store) As String
        Dim scope As DataProtectionScope = DataProtectionScope.CurrentUser
        If store = DataProtection.Store.Machine Then
            scope = DataProtectionScope.LocalMachine
        End If
        Dim plain() As Byte = ProtectedData.Unprotect(Convert.FromBase64String(cipherText), Nothing, scope)
        Return Encoding.UTF8.GetString(plain)
    End Function
End Class
