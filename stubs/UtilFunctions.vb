' Stand-in for System.Ninja.Utilities, the host program's utility library: the members cleansync calls.
Imports System.Security.Cryptography
Imports System.Text

Namespace System.Ninja.Utilities

    Public Class UtilFunctions

        Public Sub DeleteIfPermitted(ByVal path As String)
            If FileAccessible(path) Then File.Delete(path)
        End Sub

        Public Function FileAccessible(ByVal path As String) As Boolean
            Try
                File.Open(path, FileMode.Open, FileAccess.ReadWrite).Close()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' AES with a key and IV derived from pass (SHA-256 and MD5 of it); the result is hexadecimal,
        ''' as its caller puts it into a file name.
        ''' </summary>
        Public Function AES_Encrypt(ByVal text As String, ByVal pass As String) As String
            Dim passBytes() As Byte = Encoding.UTF8.GetBytes(pass)
            Using aes As Aes = Aes.Create()
                aes.Key = SHA256.Create().ComputeHash(passBytes)
                aes.IV = MD5.Create().ComputeHash(passBytes)
                Dim plain() As Byte = Encoding.UTF8.GetBytes(text)
                Return BitConverter.ToString(aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)).Replace("-", "")
            End Using
        End Function

    End Class

End Namespace
