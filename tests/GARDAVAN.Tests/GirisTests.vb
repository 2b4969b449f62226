' J1/J2: the start's session and frmLogin's checks.
Public Class GirisTests

    <Fact>
    Public Sub LoginRefusesWrongPasswordAndAcceptsTheAdministrator()
        YeniVeritabani()
        Globals.AKulRef = 0
        Dim f As New frmLogin
        f.Show()
        Application.DoEvents()
        f.cbKulRef.SelectedValue = 1
        f.cbFirma.SelectedValue = 1
        f.txtSifre.Text = "yanlis"
        Cagir(f, "btnTamam_Click")
        Assert.False(f.pOK)
        Assert.Equal("Hatali Kullanıcı Adı ya da Şifre girdiniz!", f.lblHata.Text)

        f.txtSifre.Text = "admin"
        Cagir(f, "btnTamam_Click")
        Assert.True(f.pOK)
        Assert.Equal(1, Globals.AKulRef)
        Assert.Equal("1", GetSetting("GARDAVAN", "Parametre", "Kul_Ref", ""))
    End Sub
End Class
