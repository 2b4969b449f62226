''' <summary>
''' Encrypts a text file line by line through the cryptorx component, and decrypts such a file back.
''' Encrypt_Stream first writes FirmKey encrypted under MyKey, then writes each source line
''' encrypted under FirmKey. Decrypt_Stream recovers FirmKey from that first line using MyKey and
''' decrypts the remaining lines with it, so MyKey alone is enough to decrypt. Encrypt_Stream shows
''' failures in a message box and returns a numeric code, while Decrypt_Stream returns text whose
''' leading digit is the same kind of code.
''' </summary>
Public Class cls_TriDes
    Function Encrypt_Stream(ByVal FirmKey As String, ByVal MyKey As String, ByVal SrcFile As String, ByVal DstFile As String) As Integer
        Dim _TriDes As cryptorx.cryptor = New cryptorx.cryptorClass
        Dim input As System.IO.StreamReader
        Dim output As System.IO.StreamWriter
        Dim Line, Mesaj As String
        Try
            ' The source is read with the system's default ANSI encoding, and the destination is
            ' written with StreamWriter's default encoding.
            input = New System.IO.StreamReader(SrcFile, System.Text.Encoding.Default)
        Catch ex As Exception
            Mesaj = "Hata Yeri : cls_TriDes" & Chr(13) & "Hata fonksiyonu : Encrypt_Stream()" & Chr(13)
            Mesaj = Mesaj & "Hata Oluştu" & Chr(13) & "Encrypt Okunacak Dosya Hatası" & Chr(13) & ex.Message.ToString
            MessageBox.Show(Mesaj, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 1
        End Try
        Try
            output = New System.IO.StreamWriter(DstFile)
        Catch ex As Exception
            ' The reader opened above is closed before returning, because the caller never
            ' receives it.
            input.Close()
            Mesaj = "Hata Yeri : cls_TriDes" & Chr(13) & "Hata fonksiyonu : Encrypt_Stream()" & Chr(13)
            Mesaj = Mesaj & "Hata Oluştu" & Chr(13) & "Encrypt Yazılacak Dosya Hatası" & Chr(13) & ex.Message.ToString
            MessageBox.Show(Mesaj, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 2
        End Try
        Try
            ' encryptstring takes the key first and the text second, so this line stores FirmKey
            ' encrypted with MyKey.
            output.WriteLine(_TriDes.encryptstring(MyKey, FirmKey))
            ' ReadLine returns Nothing at the end of the file, which ends the loop; empty lines
            ' are still encrypted and written.
            Do
                Line = input.ReadLine()
                If Not IsNothing(Line) Then
                    output.WriteLine(_TriDes.encryptstring(FirmKey, Line))
                End If
            Loop While Not Line Is Nothing
            output.Close()
            input.Close()
        Catch ex As Exception
            output.Close()
            input.Close()
            Mesaj = "Hata Yeri : cls_TriDes" & Chr(13) & "Hata fonksiyonu : Encrypt_Stream()" & Chr(13)
            Mesaj = Mesaj & "Hata Oluştu" & Chr(13) & "Encrypt Dosya Hatası" & Chr(13) & ex.Message.ToString
            MessageBox.Show(Mesaj, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 3

        End Try
        Return 0
    End Function
    Function Decrypt_Stream(ByVal MyKey As String, ByVal SrcFile As String, ByVal DstFile As String) As String
        Dim _TriDes As cryptorx.cryptor = New cryptorx.cryptorClass
        Dim input As System.IO.StreamReader
        Dim output As System.IO.StreamWriter
        Dim mKey, Line As String
        Try
            input = New System.IO.StreamReader(SrcFile)
        Catch ex As Exception
            Decrypt_Stream = "1-Decrypt Okunacak Dosya Hatası-" & ex.Message.ToString
            Exit Function
        End Try
        Try
            output = New System.IO.StreamWriter(DstFile)
        Catch ex As Exception
            input.Close()
            Decrypt_Stream = "2-Decrypt Yazılacak Dosya Hatası-" & ex.Message.ToString
            Exit Function
        End Try
        Try
            ' The first line is decrypted with MyKey to get the key used for every line that
            ' follows.
            mKey = _TriDes.decryptstring(MyKey, input.ReadLine())
            Do
                Line = input.ReadLine()
                If Not IsNothing(Line) Then
                    output.WriteLine(_TriDes.decryptstring(mKey, Line))
                End If
            Loop While Not Line Is Nothing
            output.Close()
            input.Close()
        Catch ex As Exception
            output.Close()
            input.Close()
            Decrypt_Stream = "3-Dosya Hatası-" & ex.Message.ToString
            Exit Function
        End Try
        Decrypt_Stream = "0-Ok-Decrypt Yapıldı."
    End Function
End Class
