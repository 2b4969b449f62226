' Users (frmKullanicilar list, frmKullaniciGiris entry opened by it as a dialog).
Public Class KullaniciTests
    Private WithEvents Zaman As Timer
    Private Islem As Action(Of frmKullaniciGiris)

    ' The list opens the entry form with ShowDialog; this fills and saves it once it is up.
    Private Sub Dialogda(ByVal islem As Action(Of frmKullaniciGiris))
        Me.Islem = islem
        Zaman = New Timer With {.Interval = 50}
        Zaman.Start()
    End Sub

    Private Sub Zaman_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Zaman.Tick
        Dim f As frmKullaniciGiris = Application.OpenForms.OfType(Of frmKullaniciGiris)().FirstOrDefault()
        If f Is Nothing OrElse Not f.Visible Then Exit Sub
        Zaman.Stop()
        Islem(f)
        If Not f.IsDisposed Then f.Close()
    End Sub

    Private Shared Function Coz(ByVal s As Object) As String
        Return New encryptSTR.EncrAK().Decrypt_Stream(CStr(s))
    End Function

    <Fact>
    Public Sub UserNewChangeDelete()
        YeniVeritabani()
        Dim liste As frmKullanicilar = Ac(Of frmKullanicilar)()
        Assert.Equal(1, liste.lvKullaniciListe.Items.Count)

        ' New user: a missing name is refused after the confirmation, then the user is saved.
        Dim ilk As Boolean = True
        Dialogda(Sub(f)
                     f.txtSifre.Text = "gizli1"
                     Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
                     ilk = f.Visible
                     f.txtKulAd.Text = "mehmet"
                     f.txtAdSoyad.Text = "Mehmet Kaya"
                     Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
                 End Sub)
        Cagir(liste, "btnYeni_Click", Nothing, EventArgs.Empty)
        Assert.True(ilk)
        Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen Programda Kullanacağınız Kullanıcı Adı giriniz!"))
        Assert.Equal("mehmet|Mehmet Kaya|0|0", Deger("SELECT KulAd || '|' || AdSoyad || '|' || Silindi || '|' || KulGrup FROM Kullanicilar WHERE KulRef = 2"))
        Dim sifre As String = CStr(Deger("SELECT Sifre FROM Kullanicilar WHERE KulRef = 2"))
        Assert.NotEqual("gizli1", sifre)
        Assert.Equal("gizli1", Coz(sifre))
        Assert.Equal(Deger("SELECT COUNT(*) FROM YetkiMatrix"), Deger("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = 2 AND FirmaRef = 1"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = 2 AND LogIslemRef = 1"))

        ' A second user, an administrator.
        Dialogda(Sub(f)
                     f.txtKulAd.Text = "ayse"
                     f.txtSifre.Text = "parola2"
                     f.chkKulGrup.Checked = True
                     Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
                 End Sub)
        Cagir(liste, "btnYeni_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1L, Deger("SELECT KulGrup FROM Kullanicilar WHERE KulRef = 3"))
        Assert.Equal(3, liste.lvKullaniciListe.Items.Count)
        Assert.Equal("Yönetici", liste.lvKullaniciListe.Items(2).SubItems(5).Text)

        ' Change user 2 from the list: the form shows the stored password in clear, a new one is saved encrypted.
        Dim okunan As String = ""
        Dialogda(Sub(f)
                     okunan = f.txtKulAd.Text & "|" & f.txtSifre.Text
                     f.txtAdSoyad.Text = "Mehmet Kaya Yılmaz"
                     f.txtSifre.Text = "yeni3"
                     Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
                 End Sub)
        liste.lvKullaniciListe.Items(1).Selected = True
        Cagir(liste, "btnDetay_Click", Nothing, EventArgs.Empty)
        Assert.Equal("mehmet|gizli1", okunan)
        Assert.Equal("Mehmet Kaya Yılmaz", Deger("SELECT AdSoyad FROM Kullanicilar WHERE KulRef = 2"))
        Assert.Equal("yeni3", Coz(Deger("SELECT Sifre FROM Kullanicilar WHERE KulRef = 2")))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = 2 AND LogIslemRef = 2"))

        ' Delete user 3 from the list.
        liste.lvKullaniciListe.Items(2).Selected = True
        Cagir(liste, "btnSil_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1L, Deger("SELECT Silindi FROM Kullanicilar WHERE KulRef = 3"))
        Assert.Equal(2, liste.lvKullaniciListe.Items.Count)
        Assert.True(Mesajlar.All(Function(m) Not m.Contains("Hata Yeri")), String.Join(" | ", Mesajlar))
        liste.Close()
    End Sub

    ' A new user gets the default rights in every firm not deleted; a user who is not an administrator
    ' has no new/delete on the list and may change only his own record.
    <Fact>
    Public Sub RightsPerFirmAndOwnRecordOnly()
        YeniVeritabani()
        Calistir("INSERT INTO Firma (FirmaRef, FirmaAd, Silindi) VALUES (2, 'IKINCI', 0), (3, 'SILINMIS', 1)")
        Dim f As New frmKullaniciGiris
        f.Show()
        Application.DoEvents()
        f.txtKulAd.Text = "veli"
        f.txtSifre.Text = "v1"
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Dim adet As Object = Deger("SELECT COUNT(*) FROM YetkiMatrix")
        Assert.Equal(adet, Deger("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = 2 AND FirmaRef = 2"))
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = 2 AND FirmaRef = 3"))

        Globals.AKulRef = 2
        Dim liste As frmKullanicilar = Ac(Of frmKullanicilar)()
        Assert.False(liste.btnYeni.Enabled)
        Assert.False(liste.btnSil.Enabled)
        liste.Close()
        ' Own record: may save (and change the password), not delete nor become administrator.
        f = New frmKullaniciGiris With {.pKulRef = 2}
        f.Show()
        Application.DoEvents()
        Assert.Equal("v1", f.txtSifre.Text)
        Assert.True(f.btnKaydet.Enabled And f.btnSifre.Enabled)
        Assert.False(f.btnSil.Enabled Or f.chkKulGrup.Enabled)
        f.Dispose()
        ' The administrator's record: read only.
        f = New frmKullaniciGiris With {.pKulRef = 1}
        f.Show()
        Application.DoEvents()
        Assert.False(f.btnKaydet.Enabled Or f.btnSil.Enabled Or f.btnSifre.Enabled)
        f.Dispose()
    End Sub
End Class
