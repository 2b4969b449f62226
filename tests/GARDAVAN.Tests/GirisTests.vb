' The start's session and frmLogin's checks.
Public Class GirisTests

    <Fact>
    Public Sub LoginRefusesEmptyEntriesAndWrongPasswordAndAcceptsTheAdministrator()
        ' Each test starts from a fresh database. Zeroing AKulRef first lets the final check prove
        ' that the accepted login set it.
        YeniVeritabani()
        Globals.AKulRef = 0
        Dim f As New frmLogin
        f.Show()
        Application.DoEvents()
        ' The checks run in the order user, password, firm. With no user picked, the user message
        ' wins even though a password is filled in.
        f.txtSifre.Text = "admin"
        Cagir(f, "btnTamam_Click")
        Assert.Equal("Lütfen Kullanıcı Adınızı giriniz!", f.lblHata.Text)
        f.cbKulRef.SelectedValue = 1
        f.txtSifre.Text = ""
        Cagir(f, "btnTamam_Click")
        Assert.Equal("Lütfen Şifrenizi giriniz!", f.lblHata.Text)
        ' With user and password filled, clearing the firm leaves only the firm check to fail, and
        ' pOK stays False.
        f.cbFirma.SelectedIndex = -1
        f.txtSifre.Text = "admin"
        Cagir(f, "btnTamam_Click")
        Assert.Equal("Lütfen Firma seçiniz!", f.lblHata.Text)
        Assert.False(f.pOK)

        f.cbFirma.SelectedValue = 1
        f.txtSifre.Text = "yanlis"
        Cagir(f, "btnTamam_Click")
        Assert.False(f.pOK)
        Assert.Equal("Hatali Kullanıcı Adı ya da Şifre girdiniz!", f.lblHata.Text)

        f.txtSifre.Text = "admin"
        Cagir(f, "btnTamam_Click")
        Assert.True(f.pOK)
        Assert.Equal(1, Globals.AKulRef)
        ' The accepted user is also saved as the Kul_Ref setting, as text.
        Assert.Equal("1", GetSetting("GARDAVAN", "Parametre", "Kul_Ref", ""))
    End Sub
End Class
