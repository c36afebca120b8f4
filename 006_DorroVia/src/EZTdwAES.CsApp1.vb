' Encrypts text to Base64 and back with AES; both directions build their cipher through Aes, which
' turns the key and IV texts into fixed-length bytes with Bytes, so decryption needs the same key
' and IV texts that encryption used.
Imports System.Security.Cryptography
Imports System.Text
Namespace Global.EZTdwAES
    ''' <summary>AES (CBC, PKCS7) of text as Base64. Key and IV texts give 32 and 16 bytes (UTF-8, padded with zeros or cut).</summary>
    Public Class CsApp1
        ''' <summary>
        ''' Worked example: a key text of 20 UTF-8 bytes with n = 32 fills bytes 0-19 and leaves
        ''' 20-31 zero; a 40-byte text keeps only its first 32.
        ''' </summary>
        Private Shared Function Bytes(ByVal s As String, ByVal n As Integer) As Byte()
            Dim b(n - 1) As Byte
            Dim u As Byte() = Encoding.UTF8.GetBytes(s & "")
            Array.Copy(u, b, Math.Min(n, u.Length))
            Return b
        End Function
        Private Shared Function Aes(ByVal iv As String, ByVal key As String) As Aes
            Dim a As Aes = System.Security.Cryptography.Aes.Create()
            ' A 32-byte key selects AES-256, and the IV must match the 16-byte block size.
            a.Key = Bytes(key, 32) : a.IV = Bytes(iv, 16)
            Return a
        End Function
        Public Function getAES_Encrypt(ByVal plain As String, ByVal iv As String, ByVal key As String) As String
            Using a As Aes = Aes(iv, key), t As ICryptoTransform = a.CreateEncryptor
                Dim b As Byte() = Encoding.UTF8.GetBytes(plain & "")
                ' TransformFinalBlock encrypts the whole input in one call and adds the padding.
                ' Errors here reach the caller, since this method has no Try.
                Return Convert.ToBase64String(t.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function
        ''' <summary>True with the text in plain; False with the reason in errMsg.</summary>
        Public Function getAES_Decrypt(ByVal cipher As String, ByRef plain As String, ByVal iv As String, ByVal key As String, ByRef errMsg As String) As Boolean
            Try
                Using a As Aes = Aes(iv, key), t As ICryptoTransform = a.CreateDecryptor
                    ' Bad Base64 or a failed padding check throws into the Catch, so plain is left
                    ' unassigned.
                    Dim b As Byte() = Convert.FromBase64String(cipher)
                    plain = Encoding.UTF8.GetString(t.TransformFinalBlock(b, 0, b.Length))
                End Using
                Return True
            Catch ex As Exception
                errMsg = ex.Message
                Return False
            End Try
        End Function
    End Class
End Namespace
