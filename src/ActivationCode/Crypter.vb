#Region "Namespaces"
Imports System.Security.Cryptography
Imports System.Text
Imports System.Convert
Imports Microsoft.VisualBasic
#End Region

Namespace ActivationCode

    Public Class Crypter

        Private Key As String

        Public Sub New(ByVal Clave As String)
            Me.Key = Clave
        End Sub

        Private Function keyED(ByVal txt As String) As String
            Try
                Dim encrypted As System.Text.StringBuilder
                Dim keychar As Integer
                Dim PasswordMD5 As String
                PasswordMD5 = Me.md5(Key)
                keychar = 0
                encrypted = New System.Text.StringBuilder
                For i As Integer = 0 To txt.Length() - 1
                    If keychar = PasswordMD5.Length() Then
                        keychar = 0
                    End If
                    encrypted.Append(Chr(Asc(txt.Substring(i, 1)) Xor Asc(PasswordMD5.Substring(keychar, 1))))
                    keychar += 1
                Next
                keyED = encrypted.ToString()
            Catch ex As Exception
            End Try

        End Function

        Public Function Encrypt(ByVal txt As String) As String
            Try
                Dim randomBytes(15) As Byte
                Dim rng As New RNGCryptoServiceProvider
                rng.GetBytes(randomBytes)
                Dim passwordMD5 As String = Me.md5(System.Convert.ToBase64String(randomBytes))   '' Get a random MD5 Key (This is The key to store with the data), the only thing that you need know is the original Key for all
                Dim x As Integer = 0
                Dim encrypted As String = ""
                For i As Integer = 0 To txt.Length() - 1 '' Encrypt Each byte of the text 
                    If x = passwordMD5.Length() Then
                        x = 0
                    End If
                    encrypted += passwordMD5.Substring(x, 1) & Chr(Asc(txt.Substring(i, 1)) Xor Asc(passwordMD5.Substring(x, 1))) '' The first char, is the MD5 key's char in that pos. then XOR and save it.
                    x += 1
                Next
                Return System.Convert.ToBase64String(System.Text.ASCIIEncoding.ASCII.GetBytes(keyED(encrypted)))    '' Pass to the second pass and return it as base64string  
            Catch ex As Exception
            End Try
        End Function

        Public Function Decrypt(ByVal txt As String)
            Try
                Dim code, txt_length, i As Integer
                txt = keyED(System.Text.ASCIIEncoding.ASCII.GetString(System.Convert.FromBase64String(txt)))
                Dim result As String = ""

                txt_length = txt.Length()

                For i = 0 To txt_length - 1
                    code = Asc(txt.Substring(i, 1))
                    i += 1
                    result += Chr(Asc(txt.Substring(i, 1)) Xor code)
                Next
                Return result
            Catch ex As Exception
            End Try
        End Function

        Private Function md5(ByVal data As String) As String
            Dim md5obj As New MD5CryptoServiceProvider()
            Return System.Convert.ToBase64String(md5obj.ComputeHash(Encoding.ASCII.GetBytes(data)))
        End Function

    End Class

End Namespace
