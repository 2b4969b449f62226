''' <summary>
''' Encrypts a file through cls_TriDes with the shared module key and, only when that succeeds,
''' deletes the unencrypted original.
''' </summary>
Module Sifrele
    Public Mykey As String = "ENCRYPTION_KEY_PLACEHOLDER"

    Public Function sifreleTxt(ByVal pUrf As String, ByVal pDosyaOrg As String, ByVal pDosyaSifreli As String) As Boolean
        ' Any error jumps to L0 before a result is set, so the function returns False and the
        ' original file is kept.
        On Error GoTo L0

        Dim td As New cls_TriDes
        Dim sonuc As String = td.Encrypt_Stream(pUrf, Mykey, pDosyaOrg, pDosyaSifreli)
        If sonuc <> "0" Then
            sifreleTxt = False
        Else
            ' The plain original is deleted only after the "0" (success) result.
            Call System.IO.File.Delete(pDosyaOrg)
            sifreleTxt = True
        End If
L0:
        td = Nothing
    End Function
End Module
