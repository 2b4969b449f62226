' Stub: stands in for the encryptSTR.EncrAK control (outside code, not to be had here).
' A hidden control the forms carry only for Encrypt_Stream / Decrypt_Stream: AES with a fixed
' key and IV, so the same text always gives the same Base64 text and Decrypt_Stream reverses it.
Imports System.Security.Cryptography
Imports System.Text

Namespace encryptSTR

    Public Class EncrAK
        Inherits System.Windows.Forms.Control

        Private Shared ReadOnly Anahtar As Byte() = Encoding.ASCII.GetBytes("encryptSTR.EncrAK.anahtar.32byte")
        Private Shared ReadOnly Vektor As Byte() = Encoding.ASCII.GetBytes("EncrAK.vektor.16")

        Public Function Encrypt_Stream(ByVal Metin As String) As String
            If String.IsNullOrEmpty(Metin) Then Return ""
            Using aes As Aes = Aes.Create(), enc As ICryptoTransform = aes.CreateEncryptor(Anahtar, Vektor)
                Dim b As Byte() = Encoding.UTF8.GetBytes(Metin)
                Return Convert.ToBase64String(enc.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function

        Public Function Decrypt_Stream(ByVal Metin As String) As String
            If String.IsNullOrEmpty(Metin) Then Return ""
            Using aes As Aes = Aes.Create(), dec As ICryptoTransform = aes.CreateDecryptor(Anahtar, Vektor)
                Dim b As Byte() = Convert.FromBase64String(Metin)
                Return Encoding.UTF8.GetString(dec.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function

    End Class

End Namespace
