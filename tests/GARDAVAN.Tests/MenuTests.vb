Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices

' Start, switch firm/user, password change, main menu: links, rights, frames, exit.
Public Class MenuTests

    ' Each link of frmAnaMenu and the screen it opens.
    Private Shared ReadOnly Linkler As String(,) = {
        {"lblOdemeList", "frmOdemeler"}, {"lblOdemeDetay", "frmOdemeDetaylar"}, {"lblOdemeAkibet", "frmOdemeAkibet"},
        {"lblSaticiList", "frmSaticilar"}, {"lblSaticiGrup", "frmSaticiGrup"}, {"lblHesap2Iban", "frmHesap2Iban"},
        {"lblOnaylama", "frmOnayHrk"}, {"lblOnayHrkTarihce", "frmOnayHrkTarihce"}, {"lblLogs", "frmLogs"},
        {"lblSablon", "frmSablon"}, {"lblSablonExp", "frmSablonExp"}, {"lblSaticiYukle", "frmSatici_Delimited"},
        {"lblOdemeYukleme", "frmOdeme_Delimited"}, {"lblOdemeExp", "frmOdemeExp"}, {"lblParametre", "frmParametre"},
        {"lblKulList", "frmKullanicilar"}, {"lblKulYetki", "frmKulYetkiTanim"}, {"lblKulOnayYetki", "frmKulOnayTanim"},
        {"lblFrmOnayKural", "frmOnayKural"}, {"lblFirmaList", "frmFirmalar"}, {"lblBankSubeList", "frmBankaSube"},
        {"lblBankSubeDuzelt", "frmBankaSubeDuzelt"}}

    ' The menu as the program shows it: the application's main form (the default instance that
    ' frmLogin also calls).
    Private Shared Function Menu() As frmAnaMenu
        ' Show runs the form's load code, and DoEvents lets it finish before links are clicked.
        Dim f As frmAnaMenu = GARDAVAN.My.MyProject.Forms.frmAnaMenu
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Tikla(ByVal f As Form, ByVal ad As String)
        ' A WithEvents control is held in a backing field named with a leading underscore, and
        ' Alan reads that field by reflection.
        Dim l As LinkLabel = CType(Alan(f, "_" & ad), LinkLabel)
        ' OnLinkClicked is protected, so it is invoked by reflection with the label's first link.
        ' This raises LinkClicked as a real click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BF).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
        Application.DoEvents()
    End Sub

    ' Answers the next modal form of type T that opens: islem plays the user's part on it.
    Private Shared Sub Yanitla(Of T As Form)(ByVal islem As Action(Of T))
        ' A WinForms timer ticks on the UI thread, so it still fires while ShowDialog runs its own
        ' message loop in the code that opened the form.
        Dim saat As New Timer With {.Interval = 100}
        AddHandler saat.Tick, Sub()
                                  ' Only a visible instance counts, so a form not yet shown is
                                  ' skipped until a later tick.
                                  Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                  If f Is Nothing Then Return
                                  ' The timer is disposed before islem runs, so ticks during
                                  ' islem's own message loops do not call it again. Each Yanitla
                                  ' answers exactly one form.
                                  saat.Dispose()
                                  islem(f)
                              End Sub
        saat.Start()
    End Sub

    Private Shared Sub Kapat(ByVal f As frmAnaMenu)
        ' pCikisOk is set before Close. The lblCikis path, by contrast, asks first, as the exit
        ' test shows.
        f.pCikisOk = True
        f.Close()
        Application.DoEvents()
    End Sub

    ' The program's own start (MyApplication.Startup) with a set and with an empty db_Adres.
    <Fact>
    Public Sub StartupOpensTheDatabaseAndGoesOnOnlyAfterLogin()
        ' YeniVeritabani returns the new database's path, which the connection string must name.
        Dim db As String = YeniVeritabani()
        ' These are the last firm and user the login form shows preselected, seen as admin/DEMO.
        SaveSetting("GARDAVAN", "Parametre", "Firma_Ref", "1")
        SaveSetting("GARDAVAN", "Parametre", "Kul_Ref", "1")
        ' The globals are cleared, so the asserts prove that Startup itself builds the connection
        ' string and both lists.
        Globals.cnnStr = "" : Globals.AKulRef = 0 : Globals.AFirmaRef = 0
        Globals.FirmaListe.Clear() : Globals.BankaListe.Clear()
        Dim gorulen As String = ""
        ' The answer is registered before Startup, because Startup shows frmLogin modally and
        ' returns only after it closes.
        Yanitla(Of frmLogin)(Sub(l)
                                 gorulen = l.cbKulRef.Text & "/" & l.cbFirma.Text
                                 l.txtSifre.Text = "admin"
                                 Cagir(l, "btnTamam_Click")
                             End Sub)
        Dim app As New GARDAVAN.My.MyApplication
        Dim e As New StartupEventArgs(New ReadOnlyCollection(Of String)({}))
        ' The handler is invoked by name with the app as sender. e.Cancel tells whether the
        ' program may go on.
        Cagir(app, "MyApplication_Startup", app, e)
        Assert.False(e.Cancel)
        Assert.Equal("admin/DEMO", gorulen)
        Assert.Contains("Data Source=" & db & ";", Globals.cnnStr)
        ' FirmaListe maps firm key "1" to "0". BankaListe is keyed by bank code text, such as
        ' "46".
        Assert.Equal("0", Globals.FirmaListe("1"))
        Assert.True(Globals.BankaListe.ContainsKey("46"))

        ' No db_Adres: the database beside the program, saved as the setting; leaving the login ends it.
        Dim yanindaki As String = Path.Combine(Application.StartupPath, "GARDAVAN.mdb")
        ' A database beside the program is copied in, and later deleted, only when none is there
        ' already.
        Dim kopya As Boolean = Not File.Exists(yanindaki)
        If kopya Then File.Copy(db, yanindaki)
        Try
            ' With an empty db_Adres, Startup falls back to GARDAVAN.mdb in the startup folder and
            ' saves that path as the setting.
            SaveSetting("GARDAVAN", "Parametre", "db_Adres", "")
            Yanitla(Of frmLogin)(Sub(l) Cagir(l, "btnCikis_Click"))
            e = New StartupEventArgs(New ReadOnlyCollection(Of String)({}))
            Cagir(app, "MyApplication_Startup", app, e)
            Assert.True(e.Cancel)
            Assert.Equal(yanindaki, GetSetting("GARDAVAN", "Parametre", "db_Adres", ""))
            Assert.Contains("Data Source=" & yanindaki & ";", Globals.cnnStr)
        Finally
            If kopya Then File.Delete(yanindaki)
        End Try
    End Sub

    ' Each link opens its screen once as an MDI child (a second click brings it back), with no message
    ' (frmSablon's list within the form, above its buttons);
    ' Çıkış asks first and keeps the menu open on No.
    <Fact>
    Public Sub EveryMenuLinkOpensItsScreenAndExitAsks()
        YeniVeritabani()
        Dim f As frmAnaMenu = Menu()
        ' lblKulAd shows the logged-in user's name.
        Assert.Equal("admin", f.lblKulAd.Text)
        Dim hatalar As New List(Of String)
        For i As Integer = 0 To Linkler.GetLength(0) - 1
            Mesajlar.Clear()
            ' Each link is clicked twice. The second click must not open a second window, so
            ' exactly one child of the expected type remains.
            Tikla(f, Linkler(i, 0))
            Tikla(f, Linkler(i, 0))
            ' The children are joined by type name, so an extra or wrong form shows in the failure
            ' text.
            Dim acik As String = String.Join(",", f.MdiChildren.Select(Function(c) c.GetType().Name))
            If acik <> Linkler(i, 1) Then hatalar.Add(Linkler(i, 0) & " opened [" & acik & "]")
            If Mesajlar.Count > 0 Then hatalar.Add(Linkler(i, 0) & " said: " & String.Join(" | ", Mesajlar))
            Dim sb As frmSablon = f.MdiChildren.OfType(Of frmSablon)().FirstOrDefault()
            ' frmSablon's list must lie inside the client area and end above Panel3, which holds
            ' its buttons.
            If sb IsNot Nothing AndAlso Not New Drawing.Rectangle(0, 0, sb.ClientSize.Width, sb.Panel3.Top).Contains(sb.lvSablon.Bounds) Then hatalar.Add("frmSablon's list " & sb.lvSablon.Bounds.ToString & " runs out of " & sb.ClientSize.ToString & " or over its buttons at " & sb.Panel3.Top)
            ' The children are disposed before the next link, so each check sees only its own
            ' screen.
            For Each c As Form In f.MdiChildren
                c.Dispose()
            Next
        Next
        ' Failures are gathered and reported together instead of stopping at the first bad link.
        Assert.True(hatalar.Count = 0, String.Join(vbLf, hatalar))

        Mesajlar.Clear()
        ' Cevap No answers the exit question, so the menu stays open; Yes then closes and disposes
        ' it.
        Cevap = DialogResult.No
        Tikla(f, "lblCikis")
        Assert.Contains("Programdan çıkmak istediğinize emin misiniz?", Mesajlar.Single())
        Assert.False(f.IsDisposed)
        Cevap = DialogResult.Yes
        Tikla(f, "lblCikis")
        Assert.True(f.IsDisposed)
    End Sub

    ' A collapsed frame opens through a click on its caption, and the other frames close (tfCikis stays).
    <Fact>
    Public Sub CaptionClickExpandsACollapsedFrame()
        YeniVeritabani()
        Dim f As frmAnaMenu = Menu()
        Assert.False(f.tfSatici.IsExpanded)
        ' The click is raised on tpMenu at a point 10 pixels above tfSatici's top, where the
        ' frame's caption is expected.
        GetType(Control).GetMethod("OnMouseClick", BF).Invoke(f.tpMenu,
            {New MouseEventArgs(MouseButtons.Left, 1, f.tfSatici.Left + 10, f.tfSatici.Top - 10, 0)})
        Assert.True(f.tfSatici.IsExpanded)
        Assert.False(f.tfOdeme.IsExpanded)
        Assert.True(f.tfCikis.IsExpanded)
        Kapat(f)
    End Sub

    ' Firma Seç moves the session to another firm; Kullanıcı Seç to a user who is no administrator,
    ' who then gets only the screens his KullaniciYetki rows allow.
    <Fact>
    Public Sub SwitchFirmAndUserAndTheRightsCheck()
        YeniVeritabani()
        ' This adds a second firm on another account, and user 2 with a password encrypted the way
        ' the login compares it.
        Calistir("INSERT INTO Firma (FirmaRef, FirmaAd, SubeKod, HesapTip, Hesap, DovizRef, Silindi) VALUES (2, 'İKİNCİ', 101, 0, '7654321', 0, 0)")
        Calistir("INSERT INTO Kullanicilar VALUES (2, 'veli', '" & New encryptSTR.EncrAK().Encrypt_Stream("veli1") & "', 'Veli', 0, 0)")
        ' These three rows are all of user 2's rights, so only the screens they allow open in the
        ' later loops.
        Calistir("INSERT INTO KullaniciYetki VALUES (2, 2, 3, 1), (2, 2, 3, 10), (2, 1, 4, 1)")
        Dim f As frmAnaMenu = Menu()
        ' A screen is opened first, so the firm switch can be seen to close every MDI child.
        Tikla(f, "lblOdemeList")

        Yanitla(Of frmLogin)(Sub(l)
                                 l.cbFirma.SelectedValue = 2
                                 Cagir(l, "btnTamam_Click")
                             End Sub)
        Tikla(f, "lblFirmaSec")
        Assert.Empty(f.MdiChildren)
        Assert.Equal(2, Globals.AFirmaRef)
        Assert.Equal("İKİNCİ", f.lblFirmaRef.Text)
        ' The new firm is also saved as the Firma_Ref setting.
        Assert.Equal("2", GetSetting("GARDAVAN", "Parametre", "Firma_Ref", ""))

        Yanitla(Of frmLogin)(Sub(l)
                                 l.cbKulRef.SelectedValue = 2
                                 l.txtSifre.Text = "veli1"
                                 Cagir(l, "btnTamam_Click")
                             End Sub)
        Tikla(f, "lblKulSec")
        Assert.Equal(2, Globals.AKulRef)
        Assert.Equal("veli", f.lblKulAd.Text)

        ' Each of these screens is refused for user 2 with one UYARI message and no child form.
        For Each ad As String In {"lblSaticiList", "lblKulList", "lblOnaylama", "lblOdemeYukleme", "lblLogs"}
            Mesajlar.Clear()
            Tikla(f, ad)
            Assert.True(Mesajlar.Count = 1 AndAlso Mesajlar(0).Contains("UYARI"), ad & ": " & String.Join("|", Mesajlar))
            Assert.Empty(f.MdiChildren)
        Next
        Mesajlar.Clear()
        ' These three open without any message, and MdiChildren lists them in click order.
        For Each ad As String In {"lblOdemeList", "lblOdemeExp", "lblBankSubeDuzelt"}
            Tikla(f, ad)
        Next
        Assert.Empty(Mesajlar)
        Assert.Equal({"frmOdemeler", "frmOdemeExp", "frmBankaSubeDuzelt"}, f.MdiChildren.Select(Function(c) c.GetType().Name).ToArray())
        Kapat(f)
    End Sub

    ' frmSifre from frmLogin's link (user picked, old password asked) and from frmKullaniciGiris
    ' (user fixed, the new password handed back); a wrong old password changes nothing.
    <Fact>
    Public Sub PasswordChangeFromLoginAndFromUserEntry()
        YeniVeritabani()
        Dim enc As New encryptSTR.EncrAK
        Dim giris As New frmLogin
        giris.Show()
        Application.DoEvents()
        ' sifre builds the user's steps on frmSifre. User 1 is picked only when the combo is
        ' enabled, as it is from the login. Çıkış is clicked when Kaydet leaves the form open, as
        ' on a wrong old password.
        Dim sifre As Func(Of String, String, Action(Of frmSifre)) =
            Function(eski, yeni) Sub(s)
                                     If s.cbKulRef.Enabled Then s.cbKulRef.SelectedValue = 1
                                     s.txtSifreEski.Text = eski
                                     s.txtSifreYeni.Text = yeni
                                     s.txtSifreYeniTekrar.Text = yeni
                                     s.btnKaydet.PerformClick()
                                     If s.Visible Then s.btnCikis.PerformClick()
                                 End Sub
        Yanitla(sifre("yanlis", "yeni1"))
        Cagir(giris, "btnSifre_Click")
        Assert.Contains("Eski şifrenizi hatalı girdiniz", Mesajlar.Single())
        ' The test relies on Encrypt_Stream giving the same text for the same input, so the stored
        ' password is compared as encrypted text.
        Assert.Equal(enc.Encrypt_Stream("admin"), Deger("SELECT Sifre FROM Kullanicilar WHERE KulRef = 1"))

        Mesajlar.Clear()
        Yanitla(sifre("admin", "yeni1"))
        Cagir(giris, "btnSifre_Click")
        Assert.Contains("Şifreniz değiştirildi.", Mesajlar.Last())
        Assert.Equal(enc.Encrypt_Stream("yeni1"), Deger("SELECT Sifre FROM Kullanicilar WHERE KulRef = 1"))
        giris.Dispose()

        Dim kg As New frmKullaniciGiris With {.pKulRef = 1}
        kg.Show()
        Application.DoEvents()
        Yanitla(sifre("yeni1", "yeni2"))
        ' From frmKullaniciGiris the user is fixed, and the new password is handed back into
        ' txtSifre.
        kg.btnSifre.PerformClick()
        Assert.Equal(enc.Encrypt_Stream("yeni2"), Deger("SELECT Sifre FROM Kullanicilar WHERE KulRef = 1"))
        Assert.Equal("yeni2", kg.txtSifre.Text)
        ' Two successful changes of user 1 are logged with LogIslemRef 5, one from the login and
        ' one from this form. The refused attempt adds no row.
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = 1 AND LogIslemRef = 5"))
        kg.Dispose()
    End Sub
End Class
