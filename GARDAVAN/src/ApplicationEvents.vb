Namespace My

    Partial Friend Class MyApplication

        ' Veri tabanı adresi, oturum bilgileri ve listeler hazırlanır; giriş ekranı onaylanmadan
        ' ana menü açılmaz.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The db_Adres registry value holds the database path; when it is empty, the path
            ' defaults to GARDAVAN.mdb in the program folder and is saved for later runs.
            Dim dbAdr As String = GetSetting("GARDAVAN", "Parametre", "db_Adres", "")
            If dbAdr = "" Then
                dbAdr = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "GARDAVAN.mdb")
                SaveSetting("GARDAVAN", "Parametre", "db_Adres", dbAdr)
            End If
            ' cnnStr must be set before the four list loaders below, because each of them opens
            ' its own connection with it.
            cnnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbAdr & ";Jet OLEDB:Database Password=" & cSifre
            AFirmaRef = Val(GetSetting("GARDAVAN", "Parametre", "Firma_Ref", "0"))
            AKulRef = Val(GetSetting("GARDAVAN", "Parametre", "Kul_Ref", "0"))

            BankaListeOlustur()
            BankaSubeListeOlustur()
            DovizTurleriListeOlustur()
            FirmaListeOlustur()

            Dim fLogin As New frmLogin
            fLogin.ShowDialog()
            ' Startup is cancelled when the login form has not set pOK, so the program closes
            ' before any main form opens.
            e.Cancel = Not fLogin.pOK
        End Sub
    End Class
End Namespace
