' Firms (frmFirmalar list, frmFirmaGiris entry), with their FirmaParametre rows, rights and approval levels.
Public Class FirmaTests

    ' The entry form the list opened (firmaGirisCagir shows it non-modally).
    Private Function AcikGiris() As frmFirmaGiris
        ' DoEvents lets the non-modally shown form finish opening. OpenForms then lists it, and
        ' Last() takes the most recently opened one.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of frmFirmaGiris)().Last()
    End Function

    Private Sub HataYok()
        Assert.True(Mesajlar.All(Function(m) Not m.Contains("Hata Yeri")), String.Join(" | ", Mesajlar))
    End Sub

    <Fact>
    Public Sub FirmNewChangeDelete()
        YeniVeritabani()
        Dim liste As frmFirmalar = Ac(Of frmFirmalar)()
        ' The new database starts with one firm.
        Assert.Equal(1, liste.lvFirmaListe.Items.Count)

        ' New firm: first without a title (refused), then saved with its default parameters and rights.
        Cagir(liste, "btnYeni_Click", Nothing, EventArgs.Empty)
        Dim f As frmFirmaGiris = AcikGiris()
        f.txtSubeKod.Text = "102"
        f.txtHesapNo.Text = "7654321"
        f.txtURF.Text = "4455"
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        ' Messages are joined because the refusal's position in the list is not fixed.
        Assert.Contains("Lütfen Firma Ünvanı giriniz!", String.Join("|", Mesajlar))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Firma"))
        f.txtFirmaAd.Text = "IKINCI LTD"
        f.cbDovizRef.SelectedValue = 1
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        ' A successful save closes and disposes the entry form.
        Assert.True(f.IsDisposed)
        Assert.Equal("IKINCI LTD|102|7654321|1|4455|0", Deger("SELECT FirmaAd || '|' || SubeKod || '|' || Hesap || '|' || DovizRef || '|' || URF || '|' || Silindi FROM Firma WHERE FirmaRef = 2"))
        ' A new firm gets 6 parameter rows, and its outgoing folder path ends in GIDEN.
        Assert.Equal(6L, Deger("SELECT COUNT(*) FROM FirmaParametre WHERE FirmaRef = 2"))
        Assert.EndsWith("GIDEN", CStr(Deger("SELECT Deger FROM FirmaParametre WHERE FirmaRef = 2 AND ParametreRef = 'DT_DOSYA_GIDEN'")))
        ' User 1 gets one right on the new firm for each YetkiMatrix row.
        Assert.Equal(Deger("SELECT COUNT(*) FROM YetkiMatrix"), Deger("SELECT COUNT(*) FROM KullaniciYetki WHERE FirmaRef = 2 AND KulRef = 1"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Firma_Log WHERE FirmaRef = 2"))

        ' A second firm by IBAN, then the list shows both.
        Cagir(liste, "btnYeni_Click", Nothing, EventArgs.Empty)
        f = AcikGiris()
        f.txtFirmaAd.Text = "UCUNCU AS"
        f.txtSubeKod.Text = "201"
        f.rbIbanNo.Checked = True
        f.txtIbanNo.Text = "TR330006100519786457841326"
        f.txtURF.Text = "77"
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        ' Choosing IBAN stores HesapTip 1 and puts the IBAN itself in Hesap.
        Assert.Equal("1|TR330006100519786457841326", Deger("SELECT HesapTip || '|' || Hesap FROM Firma WHERE FirmaRef = 3"))
        Assert.Equal(3, liste.lvFirmaListe.Items.Count)
        ' The list shows the IBAN in groups of four characters.
        Assert.Equal("TR33 0006 1005 1978 6457 8413 26", liste.lvFirmaListe.Items(2).SubItems(4).Text)

        ' Change: the list's detail opens firm 2 filled from its row.
        liste.lvFirmaListe.Items(1).Selected = True
        Cagir(liste, "btnDetay_Click", Nothing, EventArgs.Empty)
        f = AcikGiris()
        Assert.Equal("IKINCI LTD", f.txtFirmaAd.Text)
        Assert.Equal("KADIKÖY", f.cbSubeAd.Text)
        f.txtFirmaAd.Text = "IKINCI TICARET LTD"
        f.txtVergiNo.Text = "9988776655"
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Equal("IKINCI TICARET LTD|9988776655", Deger("SELECT FirmaAd || '|' || VergiNo FROM Firma WHERE FirmaRef = 2"))
        ' Updating a firm adds no parameter rows (still 6). It logs one row with LogIslemRef 2.
        Assert.Equal(6L, Deger("SELECT COUNT(*) FROM FirmaParametre WHERE FirmaRef = 2"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Firma_Log WHERE FirmaRef = 2 AND LogIslemRef = 2"))
        Assert.Equal("IKINCI TICARET LTD", liste.lvFirmaListe.Items(1).SubItems(1).Text)

        ' Delete from the list: the firm is marked deleted, its open approvals closed, and it leaves the list.
        Calistir("INSERT INTO OnayHareket (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Kapali, Tarih) VALUES (3, 2, 1, 5, 0, 0, '2026-01-01 10:00:00')")
        liste.lvFirmaListe.Items(2).Selected = True
        Cagir(liste, "btnSil_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1L, Deger("SELECT Silindi FROM Firma WHERE FirmaRef = 3"))
        Assert.Equal(True, Deger("SELECT Kapali FROM OnayHareket WHERE FirmaRef = 3"))
        Assert.Equal(2, liste.lvFirmaListe.Items.Count)
        HataYok()
        liste.Close()

        ' Firm 2 (saved above, currency 1) chosen as "Firma Seç" sets it: a payment in it has its currency.
        If BankaListe.Count = 0 Then BankaListeOlustur() : BankaSubeListeOlustur()
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan, OdemeTipi, SaticiGrupRef, Onay, Silindi) VALUES (1, 'S1', 'ALFA', '99', 0, 0, 0)")
        Calistir("INSERT INTO SaticiHesap (SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, Hesap, DovizRef, Onay, Silindi) VALUES (1, 1, 46, 101, 0, '1111111', '1111111', 1, 0, 0)")
        Calistir("INSERT INTO FirmaParametre VALUES (2, 'DT_SATIR_ACIKLAMA_EFT', '0')") ' as Parametreler saves it
        AFirmaRef = 2 : ADovizRef = 1
        Dim o As frmOdemeGiris = Ac(Of frmOdemeGiris)()
        o.dtOdemeTarih.Value = New Date(2026, 12, 14)
        o.txtSaticiCode.Text = "S1"
        ' Pressing Enter in the code box loads supplier S1 and its account before the line is
        ' added.
        Cagir(o, "txtSaticiCode_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
        o.txtTutarDetay.Text = "100"
        Cagir(o, "btnEkle_Click", Nothing, EventArgs.Empty)
        Cagir(o, "btnKaydet_Click", Nothing, EventArgs.Empty)
        ' The payment takes the active firm's reference and its currency, 1.
        Assert.Equal("2|1|100", Deger("SELECT FirmaRef || '|' || DovizRef || '|' || Tutar FROM Odeme"))
        o.Close()
        AFirmaRef = 1 : ADovizRef = 0
    End Sub

    ' Saving the firm in use re-prepares its approval levels (OnaySeviye), caps its rules at the new
    ' count and refreshes the main form's header; deleting it asks first.
    <Fact>
    Public Sub CurrentFirmLevelsAndDeleteWarning()
        YeniVeritabani()
        Dim ana As frmAnaMenu = Ac(Of frmAnaMenu)()
        ' One rule sits at approval level 2, and the firm later shrinks to 1 level.
        Calistir("INSERT INTO OnayKural VALUES (1, 2, 1, 0, 2), (1, 1, 1, 0, 1)")
        Dim f As New frmFirmaGiris With {.pFirmaRef = 1}
        f.Show()
        Application.DoEvents()
        ' The form opens showing the firm's current level count, 2.
        Assert.Equal("2", f.txtOnaySeviyeRef.Text)
        f.txtFirmaAd.Text = "DEMO HOLDING"
        f.txtOnaySeviyeRef.Text = "1"
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        ' Saving with 1 level leaves one OnaySeviye row and removes the level-2 rule.
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM OnaySeviye"))
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM OnayKural WHERE OnaySeviyeRef > 1"))
        Assert.Equal("DEMO HOLDING", ana.lblFirmaRef.Text)

        f = New frmFirmaGiris With {.pFirmaRef = 1}
        f.Show()
        Application.DoEvents()
        ' No to the warning about deleting the connected firm keeps Silindi at 0 and the form
        ' open.
        Cevap = DialogResult.No
        Cagir(f, "btnSil_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Şu an bağlı olduğunuz firmayı siliyorsunuz!", Mesajlar.Last())
        Assert.Equal(0L, Deger("SELECT Silindi FROM Firma WHERE FirmaRef = 1"))
        Assert.False(f.IsDisposed)
        HataYok()
        ' These forms were shown directly, not through Ac, so the test disposes them itself.
        f.Dispose()
        ana.Dispose()
    End Sub
End Class
