' User rights granted and removed in frmKulYetkiTanim, read by OnayYetki.yetkiGirisSor / yetkiIslemSor
' and by the main menu's rights check.
Public Class YetkiTests

    ' frmKulYetkiTanim as the administrator: user 2's area pAlan ticked in tv, moved by the button, saved.
    Private Sub YetkiDegistir(ByVal pEkle As Boolean, ByVal pAlan As Integer)
        ' Only the administrator works the rights screen, so the session is set to user 1 before
        ' it opens.
        Globals.AKulRef = 1
        Dim f As frmKulYetkiTanim = Ac(Of frmKulYetkiTanim)()
        f.cbKulRef.SelectedValue = 2
        ' Adding ticks area pAlan in the full matrix tree, and removing ticks it in the user's own
        ' tree. Each top node's Tag holds its area ref.
        For Each alan As TreeNode In If(pEkle, f.tvYetkiMatrix, f.tvKulYetki).Nodes
            If n2i(alan.Tag) = pAlan Then alan.Checked = True
        Next
        Cagir(f, If(pEkle, "btnEkle_Click", "btnCikar_Click"), Nothing, EventArgs.Empty)
        ' Only this save writes the moved rights to KullaniciYetki.
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        f.Dispose()
    End Sub

    ' The menu's "Ödemeler" link clicked by user 2: True when the screen opened.
    Private Function OdemelerAcildi() As Boolean
        Globals.AKulRef = 2
        ' Clearing fOdm first means a non-Nothing value after the click proves this click opened
        ' the screen.
        cls_Forms.fOdm = Nothing
        Dim menu As frmAnaMenu = Ac(Of frmAnaMenu)()
        Cagir(menu, "lblOdemeList_LinkClicked", Nothing, Nothing)
        Dim acildi As Boolean = cls_Forms.fOdm IsNot Nothing
        menu.Dispose()
        ' The administrator is restored for the steps that follow.
        Globals.AKulRef = 1
        Return acildi
    End Function

    <Fact>
    Public Sub RightGrantedAndRemovedInFrmKulYetkiTanimDecidesTheUsersScreens()
        YeniVeritabani()
        Calistir("INSERT INTO Kullanicilar (KulRef, KulAd, Sifre, AdSoyad, Silindi, KulGrup) VALUES (2, 'kasiyer', '', 'Kasa', 0, 0)")
        ' yetkiGirisSor takes firm, user and area. The admin already holds area 3 in firm 1, and
        ' the new user holds nothing.
        Assert.True(OnayYetki.yetkiGirisSor(1, 1, 3))
        Assert.False(OnayYetki.yetkiGirisSor(1, 2, 3))
        Assert.False(OdemelerAcildi())
        Assert.Contains(Mesajlar, Function(m) m.Contains("Ödemeler Ekranını Kullanmaya Yetkiniz Yok"))

        YetkiDegistir(True, 3)
        ' Granting area 3 writes nine rows for user 2 in firm 1.
        Assert.Equal(9L, Deger("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = 2 AND FirmaRef = 1 AND YetkiAlanRef = 3"))
        Assert.True(OnayYetki.yetkiGirisSor(1, 2, 3))
        Assert.True(OnayYetki.yetkiIslemSor(1, 2, 3, 6))
        Assert.False(OnayYetki.yetkiIslemSor(1, 2, 4, 1))
        ' Rights are per firm, so firm 2 stays closed.
        Assert.False(OnayYetki.yetkiGirisSor(2, 2, 3))
        Assert.True(OdemelerAcildi())

        YetkiDegistir(False, 3)
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = 2"))
        Assert.False(OnayYetki.yetkiGirisSor(1, 2, 3))
        ' The admin's 26 rows are untouched by the removal.
        Assert.Equal(26L, Deger("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = 1"))
        ' The expected no-right message from before is allowed, and only messages containing
        ' "Hata" fail the test.
        Assert.Empty(Mesajlar.Where(Function(m) m.Contains("Hata")))
    End Sub
End Class
