' The approval flow of OnayYetki: rules (frmOnayKural), approval rights (frmKulOnayTanim),
' approving and rejecting (frmOnayHrk), history (frmOnayHrkTarihce).
Public Class OnayTests

    ' Non-administrator users who approve: 2 and 3; a second firm, listed before DEMO.
    Private Sub Onaylayici()
        ' Users 2 and 3 are the ones Karar acts as. Both have empty passwords and KulGrup 0.
        Calistir("INSERT INTO Kullanicilar (KulRef, KulAd, Sifre, AdSoyad, Silindi, KulGrup) VALUES (2, 'onayci', '', 'Onay Veren', 0, 0), (3, 'sef', '', 'Şef', 0, 0)")
        ' Firm 2 exists so frmOnayKural has another firm to switch to and back from.
        Calistir("INSERT INTO Firma (FirmaRef, FirmaAd, DovizRef, OnaySeviyeRef, Silindi, KulRef) VALUES (2, 'ZETA', 0, 1, 0, 1)")
    End Sub

    ' Ticks operation pIslem of area pAlan in a rights tree, as a user clicks its box.
    Private Sub Isaretle(ByVal tv As TreeView, ByVal pAlan As Integer, ByVal pIslem As Integer)
        For Each alan As TreeNode In tv.Nodes
            ' Area nodes are at the top of the tree and operation nodes sit beneath them. Both are
            ' matched by their Tag values passed through n2i.
            If n2i(alan.Tag) = pAlan Then
                For Each islem As TreeNode In alan.Nodes
                    ' Setting Checked raises the tree's check events as a user's click would. The
                    ' first match ends the search.
                    If n2i(islem.Tag) = pIslem Then islem.Checked = True : Exit Sub
                Next
            End If
        Next
        ' A missing node fails the test at once. The unsaved-switch checks below rely on this.
        Throw New Exception("Ağaçta yok: " & pAlan & "/" & pIslem)
    End Sub

    ' frmOnayKural: a rule for area/operation with a limit and level, added and saved.
    Private Sub KuralTanimla(ByVal pSatici As Boolean, ByVal pAlan As Integer, ByVal pLimit As String, ByVal pSeviye As Integer)
        Dim f As frmOnayKural = Ac(Of frmOnayKural)()
        ' Setting rbSatici switches the screen to supplier rules, which the test on suppliers
        ' finds stored under FirmaRef 0.
        If pSatici Then f.rbSatici.Checked = True
        Isaretle(f.tvOnayMatrix, pAlan, 1)
        f.cbOnaySeviye.SelectedValue = pSeviye
        f.txtOnayLimit.Text = pLimit
        ' btnEkle only adds the rule to the screen. Nothing is stored until btnKaydet.
        Cagir(f, "btnEkle_Click", Nothing, EventArgs.Empty)
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        f.Dispose()
    End Sub

    ' frmKulOnayTanim: the user may approve area/operation at a level, saved.
    Private Sub OnayYetkisiVer(ByVal pKulRef As Integer, ByVal pSatici As Boolean, ByVal pAlan As Integer, ByVal pSeviye As Integer)
        Dim f As frmKulOnayTanim = Ac(Of frmKulOnayTanim)()
        f.cbKulRef.SelectedValue = pKulRef
        If pSatici Then f.rbSatici.Checked = True
        Isaretle(f.tvKulOnayMatrix, pAlan, 1)
        f.cbOnaySeviye.SelectedValue = pSeviye
        Cagir(f, "btnEkle_Click", Nothing, EventArgs.Empty)
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        f.Dispose()
    End Sub

    ' Saving a payment asks for approval as frmOdemeGiris.SavePayment's kaydet does.
    Private Function OdemeKaydet(ByVal pRef As Integer, ByVal pTutar As String) As Integer
        Calistir("INSERT INTO Odeme (OdemeRef, OdemeTarih, FirmaRef, DovizRef, KulRef, Aciklama, SistemTarihi, Onay, Silindi, Adet, Tutar)" & _
                 " VALUES (" & pRef & ", '2026-12-15 00:00:00', 1, 1, 1, 'Ödeme " & pRef & "', '2026-12-15 10:00:00', 0, 0, 1, " & pTutar & ")")
        ' onayKuralBak returns the approval level the amount needs for firm 1, area 2, operation
        ' 1. Below every limit it returns 0.
        Dim onaySvy As Integer = OnayYetki.onayKuralBak(1, 2, 1, pTutar)
        ' The request is recorded with that level. The level is also returned so the caller can
        ' assert it.
        OnayYetki.onayHrkIsle_Tekli(1, pRef, 1, 2, 1, pTutar, onaySvy)
        Return onaySvy
    End Function

    ' frmOnayHrk as the user: tick the record in the list and press the button; False when not listed.
    Private Function Karar(ByVal pKulRef As Integer, ByVal lvSec As Func(Of frmOnayHrk, ListView), ByVal pKayitRef As Integer, ByVal pButon As String) As Boolean
        ' The current user is switched so frmOnayHrk lists what that user may decide, then set
        ' back to 1.
        Globals.AKulRef = pKulRef
        Dim f As frmOnayHrk = Ac(Of frmOnayHrk)()
        Dim lv As ListView = lvSec(f)
        Dim bulundu As Boolean = False
        For Each it As ListViewItem In lv.Items
            ' SubItems(4) holds the record ref. A record not listed means it is not this user's to
            ' decide at its current level.
            If it.SubItems(4).Text = pKayitRef.ToString Then it.Checked = True : bulundu = True
        Next
        If bulundu Then Cagir(f, pButon, Nothing, EventArgs.Empty)
        f.Dispose()
        Globals.AKulRef = 1
        Return bulundu
    End Function

    <Fact>
    Public Sub PaymentOverTheLimitWaitsAndIsApprovedOrRejectedWithItsHistory()
        YeniVeritabani()
        Onaylayici()
        ' This is a payment-area rule for firm 1: amounts over 5000 need level 1.
        KuralTanimla(False, 2, "5000", 1)
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM OnayKural WHERE FirmaRef = 1 AND OnayAlanRef = 2 AND OnayIslemRef = 1 AND OnayLimit = 5000 AND OnaySeviyeRef = 1"))
        ' User 2 receives level-1 rights on payments.
        OnayYetkisiVer(2, False, 2, 1)
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM KullaniciOnay WHERE KulRef = 2 AND FirmaRef = 1 AND OnayAlanRef = 2 AND OnayIslemRef = 1 AND OnaySeviyeRef = 1"))
        ' An unlimited right or rule added and left unsaved by a switch of user or firm: the operation is back in the tree.
        Dim k As frmKulOnayTanim = Ac(Of frmKulOnayTanim)()
        k.cbKulRef.SelectedValue = 3
        Isaretle(k.tvKulOnayMatrix, 2, 1)
        k.cbOnaySeviye.SelectedValue = 1
        Cagir(k, "btnEkle_Click", Nothing, EventArgs.Empty)
        ' Switching user away and back drops the unsaved right. The second Isaretle would throw if
        ' the operation had not come back into the tree.
        k.cbKulRef.SelectedValue = 2
        k.cbKulRef.SelectedValue = 3
        Isaretle(k.tvKulOnayMatrix, 2, 1)
        k.Dispose()
        Dim r As frmOnayKural = Ac(Of frmOnayKural)()
        Isaretle(r.tvOnayMatrix, 2, 1)
        r.cbOnaySeviye.SelectedValue = 1
        Cagir(r, "btnEkle_Click", Nothing, EventArgs.Empty)
        ' The same check is made for an unsaved rule across a switch of firm.
        r.cbFirma.SelectedValue = 2
        r.cbFirma.SelectedValue = 1
        Isaretle(r.tvOnayMatrix, 2, 1)
        r.Dispose()

        ' 7500 and 9000 are over the 5000 limit, so each needs level 1. 1200 is under it, so it
        ' needs none and its Onay stays 0.
        Assert.Equal(1, OdemeKaydet(1, "7500"))
        Assert.Equal(1, OdemeKaydet(2, "9000"))
        Assert.Equal(0, OdemeKaydet(3, "1200"))
        Assert.Equal(1L, Deger("SELECT Onay FROM Odeme WHERE OdemeRef = 1"))
        Assert.Equal(0L, Deger("SELECT Onay FROM Odeme WHERE OdemeRef = 3"))
        ' Package 1 has an open request at level 1. Package 3 has none, which gives -1.
        Assert.Equal(1, OnayYetki.onayHrkSor(1, 1, 2, 1, 0))
        Assert.Equal(-1, OnayYetki.onayHrkSor(3, 1, 2, 1, 0))

        ' User 2 approves package 1. It moves to Onay 3, its request closes, and a Tip 1 row
        ' records user 2's step.
        Assert.True(Karar(2, Function(f) f.lvOdeme, 1, "btnOnayla_Click"))
        Assert.Equal(3L, Deger("SELECT Onay FROM Odeme WHERE OdemeRef = 1"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM OnayHareket WHERE KayitRef = 1 AND OnayAlanRef = 2 AND Tip = 0 AND Kapali = 1 AND Onay = 3"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM OnayHareket WHERE KayitRef = 1 AND OnayAlanRef = 2 AND Tip = 1 AND KulRef = 2"))
        Assert.Equal(3, OnayYetki.onayHrkSor_SonIslem(1, 1, 2, 1, 0))
        Assert.Equal(1L, Deger("SELECT Onay FROM Odeme WHERE OdemeRef = 2"))

        ' Rejecting package 2 sets its Onay to 2 and leaves no request open.
        Assert.True(Karar(2, Function(f) f.lvOdeme, 2, "btnReddet_Click"))
        Assert.Equal(2L, Deger("SELECT Onay FROM Odeme WHERE OdemeRef = 2"))
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM OnayHareket WHERE Tip = 0 AND Kapali = 0"))

        ' The history of the payment area, and the report's saved query rewritten
        Globals.AKulRef = 2
        ' The history is viewed as user 2.
        Dim t As frmOnayHrkTarihce = Ac(Of frmOnayHrkTarihce)()
        t.cbOnayAlanRef.SelectedValue = 2
        SaveSetting("GARDAVAN", "Parametre", "db_Adres", DbYolu)   ' DAO opens this; the setting is shared by every run of this user
        Cagir(t, "btnAra_Click", Nothing, EventArgs.Empty)
        Assert.Equal(5, t.lvOnayTrh.Items.Count)
        ' The search rewrote the saved report query to firm 1 plus the firm-independent rows.
        Assert.Contains("WHERE (FirmaRef = 1 OR FirmaRef = 0)", CStr(Deger("SELECT sql FROM sqlite_master WHERE name = 'rpt_OnayList_Odeme'")))
        ' Filtering on Onay 2 leaves the rejected package, with its request and each approver
        ' step.
        t.cbOnay.SelectedValue = 2
        Cagir(t, "btnAra_Click", Nothing, EventArgs.Empty)
        Assert.Equal("2", t.lvOnayTrh.Items(0).Text)
        Assert.Equal(3, t.lvOnayTrh.Items.Count)   ' the rejected request and every approver's step
        ' The report folder is the temp path, so ReportFileName ends in the expected file name.
        Calistir("UPDATE FirmaParametre SET Deger = '" & Path.GetTempPath() & "' WHERE FirmaRef = 1 AND ParametreRef = 'DT_DOSYA_DOC'")
        Cagir(t, "btnListe_Click", Nothing, EventArgs.Empty)
        Assert.EndsWith("Onay_Liste_Odeme.rpt", t.AxCrystalReport1.ReportFileName)
        ' Formula entries are strings beginning with their number. Index 1 holds the firm and
        ' index 3 the decision shown.
        Assert.Equal("2Firma='DEMO'", t.AxCrystalReport1.Formulas(1))
        Assert.Equal("4OnayDurumu='Reddedildi'", t.AxCrystalReport1.Formulas(3))
        t.Dispose()
        ' No message containing "Hata" was raised anywhere in the flow.
        Assert.Empty(Mesajlar.Where(Function(m) m.Contains("Hata")))
    End Sub

    ' Suppliers: firm-independent rules and rights (FirmaRef 0, levels from OnaySeviyeSabit), as frmSaticiGiris.Save
    ' asks; a rule of two levels waits for the first level's approver before the second's.
    <Fact>
    Public Sub SupplierUnderATwoLevelRuleIsApprovedLevelByLevel()
        YeniVeritabani()
        Onaylayici()
        ' An empty limit gives a supplier rule with no amount bound that needs two levels.
        KuralTanimla(True, 1, "", 2)
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM OnayKural WHERE FirmaRef = 0 AND OnayAlanRef = 1 AND OnayIslemRef = 1 AND OnaySeviyeRef = 2"))
        OnayYetkisiVer(2, True, 1, 1)
        OnayYetkisiVer(3, True, 1, 2)
        ' User 2 holds level 1 and user 3 level 2, which is exactly what OnaySeviyeRef = KulRef -
        ' 1 checks.
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM KullaniciOnay WHERE FirmaRef = 0 AND OnayAlanRef = 1 AND OnaySeviyeRef = KulRef - 1"))

        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan, KulRef, Onay, Silindi) VALUES (5, 'S005', 'Beş Ltd', 1, 0, 0)")
        Dim katsayi As Integer = OnayYetki.onayKuralBak(0, 1, 1, 0)
        OnayYetki.onayHrkIsle_Tekli(1, 5, 0, 1, 1, 0, katsayi)
        ' The supplier needs 2 levels, and Onay 1 marks it as waiting.
        Assert.Equal(2, katsayi)
        Assert.Equal(1L, Deger("SELECT Onay FROM Satici WHERE SaticiRef = 5"))

        ' User 3 is not offered the record while level 1 is still open.
        Assert.False(Karar(3, Function(f) f.lvSatici, 5, "btnOnayla_Click"))
        Assert.True(Karar(2, Function(f) f.lvSatici, 5, "btnOnayla_Click"))
        ' After user 2 approves, the supplier still waits: level 1 is now the last level passed,
        ' and level 2 remains.
        Assert.Equal(1L, Deger("SELECT Onay FROM Satici WHERE SaticiRef = 5"))
        Assert.Equal(1, OnayYetki.onayHrkSvySonSor(5, 0, 1, 1))
        ' User 2 is no longer offered the record. User 3's approval completes it with Onay 3.
        Assert.False(Karar(2, Function(f) f.lvSatici, 5, "btnOnayla_Click"))
        Assert.True(Karar(3, Function(f) f.lvSatici, 5, "btnOnayla_Click"))
        Assert.Equal(3L, Deger("SELECT Onay FROM Satici WHERE SaticiRef = 5"))
        Assert.Equal(-1, OnayYetki.onayHrkSvySonSor(5, 0, 1, 1))
        Assert.Equal(3, OnayYetki.onayHrkSor_SonIslem(5, 0, 1, 1, 0))
        Assert.Empty(Mesajlar.Where(Function(m) m.Contains("Hata")))
    End Sub

    ' The level helpers: OnaySeviye follows Firma.OnaySeviyeRef, OnaySeviyeSabit ONY_SATICI; rules and
    ' pending requests are cut down to the levels left; a request no rule asks for any more is closed.
    <Fact>
    Public Sub LevelHelpersRebuildLevelsAndCutRulesAndRequests()
        YeniVeritabani()
        Calistir("UPDATE Firma SET OnaySeviyeRef = 3 WHERE FirmaRef = 1")
        OnayYetki.OnaySeviyeHazirla(1)
        ' Three levels are built because the firm's OnaySeviyeRef is 3.
        Assert.Equal(3L, Deger("SELECT COUNT(*) FROM OnaySeviye"))
        Calistir("UPDATE Parametre SET Ondeger = '1' WHERE ParametreRef = 'ONY_SATICI'")
        OnayYetki.OnaySeviyeHazirla_Sabit()
        ' OnaySeviyeSabit gets one level, as ONY_SATICI is '1'.
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM OnaySeviyeSabit"))

        Calistir("INSERT INTO OnayKural VALUES (1, 2, 1, 1000, 1), (1, 2, 1, 5000, 3)")
        ' The highest rule limit the amount reaches wins. 500 reaches none, giving 0. 2000 reaches
        ' only 1000, giving level 1. 6000 reaches 5000, giving level 3.
        Assert.Equal(0, OnayYetki.onayKuralBak(1, 2, 1, 500))
        Assert.Equal(1, OnayYetki.onayKuralBak(1, 2, 1, 2000))
        Assert.Equal(3, OnayYetki.onayKuralBak(1, 2, 1, 6000))
        Calistir("INSERT INTO Odeme (OdemeRef, FirmaRef, Onay, Silindi, Adet, Tutar) VALUES (1, 1, 0, 0, 1, 6000), (2, 1, 0, 0, 1, 2000)")
        ' Each request is recorded with the level that onayKuralBak gave for its amount.
        OnayYetki.onayHrkIsle_Tekli(1, 1, 1, 2, 1, 6000, 3)
        OnayYetki.onayHrkIsle_Tekli(1, 2, 1, 2, 1, 2000, 1)

        Calistir("UPDATE Firma SET OnaySeviyeRef = 2 WHERE FirmaRef = 1")
        ' With the firm cut to 2 levels, the rebuild and the two updates cap the level-3 rule and
        ' package 1's request at 2.
        OnayYetki.OnaySeviyeHazirla(1)
        OnayYetki.onayKuralGuncelle(1)
        OnayYetki.onayHrkGuncelle(1)
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM OnaySeviye"))
        Assert.Equal(2L, Deger("SELECT MAX(OnaySeviyeRef) FROM OnayKural"))
        Assert.Equal(2L, Deger("SELECT OnaySvyIst FROM OnayHareket WHERE KayitRef = 1 AND Tip = 0"))

        Calistir("DELETE FROM OnayKural WHERE OnayLimit = 1000")
        ' With the 1000 rule gone, 2000 asks for nothing. Package 2's request closes and its Onay
        ' returns to 0.
        OnayYetki.onayHrkGuncelle(1)
        OnayYetki.onayDurumGuncelle(1)
        Assert.True(CBool(Deger("SELECT Kapali FROM OnayHareket WHERE KayitRef = 2 AND Tip = 0")))
        Assert.Equal(0L, Deger("SELECT Onay FROM Odeme WHERE OdemeRef = 2"))
        Assert.Equal(1L, Deger("SELECT Onay FROM Odeme WHERE OdemeRef = 1"))
        ' Only package 1's request is still open.
        Assert.Equal(1, OnayYetki.firmaOnayAcikAdet(1))
    End Sub
End Class
