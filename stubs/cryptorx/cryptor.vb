' Stub: stands in for the cryptorx COM library (outside code, not to be had here), as
' cls_TriDes calls it: triple DES keyed by the MD5 of the key text, one line of text in,
' one line of Base64 text out, and back.
Imports System.Security.Cryptography
Imports System.Text

Namespace cryptorx

    Public Interface cryptor
        Function encryptstring(ByVal key As String, ByVal text As String) As String
        Function decryptstring(ByVal key As String, ByVal text As String) As String
    End Interface

    Public Class cryptorClass
        Implements cryptor

        Private Shared Function TriDes(ByVal key As String) As TripleDES
            Dim t As TripleDES = TripleDES.Create()
            Using md5 As MD5 = MD5.Create()
                t.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(key))
            End Using
            t.Mode = CipherMode.ECB
            Return t
        End Function

        Public Function encryptstring(ByVal key As String, ByVal text As String) As String Implements cryptor.encryptstring
            Using t As TripleDES = TriDes(key), enc As ICryptoTransform = t.CreateEncryptor()
                Dim b As Byte() = Encoding.UTF8.GetBytes(text)
                Return Convert.ToBase64String(enc.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function

        Public Function decryptstring(ByVal key As String, ByVal text As String) As String Implements cryptor.decryptstring
            Using t As TripleDES = TriDes(key), dec As ICryptoTransform = t.CreateDecryptor()
                Dim b As Byte() = Convert.FromBase64String(text)
                Return Encoding.UTF8.GetString(dec.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function

    End Class

End Namespace
