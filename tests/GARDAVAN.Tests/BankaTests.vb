' Banks and branches (frmBankaSube) and bank/branch corrections (frmBankaSubeDuzelt).
Public Class BankaTests

    Private Shared Function Banka(ByVal kod As Integer) As Object
        ' Name and deleted flag are joined with '|' so one scalar checks both, e.g. "QNB|0".
        Return Deger("SELECT BankaAd || '|' || Silindi FROM Bankalar WHERE BankaKod = " & kod)
    End Function

    Private Shared Function Sube(ByVal banka As Integer, ByVal kod As Integer) As Object
        Return Deger("SELECT SubeAd || '|' || SehirKod || '|' || Silindi FROM Subeler WHERE BankaKod = " & banka & " AND SubeKod = " & kod)
    End Function

    Private Shared Sub Sec(ByVal lv As ListView, ByVal metin As String)
        ' The selection is cleared first so only the matched item is selected. First() throws if
        ' no item's first or second column matches.
        lv.SelectedItems.Clear()
        lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = metin OrElse i.SubItems(1).Text = metin).Selected = True
    End Sub

    ' The start fills the bank and branch caches the duplicate checks read.
    Private Shared Function Ortam() As frmBankaSube
        ' The fresh database comes first, then the caches are filled from it, and the form opens
        ' last so it lists the same data.
        YeniVeritabani()
        BankaListeOlustur()
        BankaSubeListeOlustur()
        Return Ac(Of frmBankaSube)()
    End Function

    <Fact>
    Public Sub BankAndBranchSavedAndDeleted()
        Dim f As frmBankaSube = Ortam()
        ' The new database holds 5 banks.
        Assert.Equal(5, f.lvBanka.Items.Count)

        ' New bank: a missing name is refused, an existing code is refused when the user says No.
        Cagir(f, "btnTemizleBnk_Click", Nothing, EventArgs.Empty)
        f.txtBankaKod.Text = "111"
        Cagir(f, "btnKaydetBnk_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Lütfen Banka Adı giriniz!", Mesajlar(0))
        f.txtBankaAd.Text = "QNB"
        Cagir(f, "btnKaydetBnk_Click", Nothing, EventArgs.Empty)
        Assert.Equal("QNB|0", Banka(111))
        Cagir(f, "btnTemizleBnk_Click", Nothing, EventArgs.Empty)
        f.txtBankaKod.Text = "46"
        f.txtBankaAd.Text = "BASKA"
        ' No answers the question raised for an existing code, so bank 46 keeps its old name.
        Cevap = DialogResult.No
        Cagir(f, "btnKaydetBnk_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Girişini yaptığınız Banka zaten var!", Mesajlar.Last())
        Assert.Equal("WELVETO|0", Banka(46))
        ' Cevap goes back to Yes so the delete confirmations below are accepted.
        Cevap = DialogResult.Yes
        ' 6 = the 5 initial banks + QNB.
        Assert.Equal(6, f.lvBanka.Items.Count)

        ' Two branches under the new bank, one renamed after selecting it in the list.
        Sec(f.lvBanka, "111")
        ' Selecting a bank copies its code into the branch section, so the branches below go under
        ' bank 111.
        Assert.Equal("111", f.txtBankaKodSb.Text)
        f.txtSubeKod.Text = "5"
        f.txtSubeAd.Text = "LEVENT"
        f.cbSehirKod.SelectedValue = 34
        Cagir(f, "btnKaydetSb_Click", Nothing, EventArgs.Empty)
        Cagir(f, "btnTemizleSb_Click", Nothing, EventArgs.Empty)
        f.txtSubeKod.Text = "6"
        f.txtSubeAd.Text = "KIZILAY"
        f.cbSehirKod.SelectedValue = 6
        Cagir(f, "btnKaydetSb_Click", Nothing, EventArgs.Empty)
        Assert.Equal("LEVENT|34|0", Sube(111, 5))
        Assert.Equal("KIZILAY|6|0", Sube(111, 6))
        Assert.Equal(2, f.lvSube.Items.Count)
        Sec(f.lvSube, "6")
        Assert.Equal("ANKARA", f.cbSehirKod.Text)
        f.txtSubeAd.Text = "ÇANKAYA"
        ' Code 6 already exists under bank 111, so this save renames the branch instead of adding
        ' a third one.
        Cagir(f, "btnKaydetSb_Click", Nothing, EventArgs.Empty)
        Assert.Equal("ÇANKAYA|6|0", Sube(111, 6))

        ' Delete a branch, then the bank.
        Sec(f.lvSube, "5")
        Cagir(f, "btnSilSb_Click", Nothing, EventArgs.Empty)
        Assert.Equal("LEVENT|34|1", Sube(111, 5))
        Assert.Equal(1, f.lvSube.Items.Count)
        Sec(f.lvBanka, "111")
        Cagir(f, "btnSilBnk_Click", Nothing, EventArgs.Empty)
        Assert.Equal("QNB|1", Banka(111))
        Assert.Equal(5, f.lvBanka.Items.Count)
        ' No message may carry the error text "Hata Yeri".
        Assert.True(Mesajlar.All(Function(m) Not m.Contains("Hata Yeri")), String.Join(" | ", Mesajlar))
        f.Close()
    End Sub

    ' A bank still used by a supplier's account is deleted only after a second question and a warning to
    ' correct the accounts, which then show on the correction screen.
    <Fact>
    Public Sub BankInUseAsksTwiceAndWarns()
        Dim f As frmBankaSube = Ortam()
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan) VALUES (1, 'S001', 'ALFA LTD')")
        Calistir("INSERT INTO SaticiHesap (SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, Hesap, DovizRef) VALUES (1, 1, 62, 1, 0, '42', 0)")
        Sec(f.lvBanka, "62")
        ' Cevap is Yes here, so both questions are answered Yes. Three messages follow: the
        ' confirmation, the count of supplier accounts using the bank, and the pointer to the
        ' correction screen.
        Cagir(f, "btnSilBnk_Click", Nothing, EventArgs.Empty)
        Assert.Equal(3, Mesajlar.Count)
        Assert.Contains("1 adet satıcı kaydında", Mesajlar(1))
        Assert.Contains("Düzeltme Ekranından", Mesajlar(2))
        Assert.Equal("GARANTİ|1", Banka(62))
        ' One row is recorded for the supplier account left on the deleted bank.
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Satici_SilinenBnkSb_Kontrol"))

        ' Unused: one question only; answering No keeps it.
        Cevap = DialogResult.No
        Sec(f.lvBanka, "12")
        Cagir(f, "btnSilBnk_Click", Nothing, EventArgs.Empty)
        ' Bank 12 has no accounts, so only one question is added (4 messages in all), and No
        ' leaves it undeleted.
        Assert.Equal(4, Mesajlar.Count)
        Assert.Equal("HALKBANK|0", Banka(12))
        f.Close()
    End Sub

    <Fact>
    Public Sub BankListImported()
        Dim f As frmBankaSube = Ortam()
        Cagir(f, "btnYukle_Click", Nothing, EventArgs.Empty)
        ' Loading with no file name is refused.
        Assert.Contains("Lütfen dosya seçiniz", Mesajlar(0))

        ' The file is the full list: fields BankaKod;SubeKod;SehirKod;SubeAd;BankaAd;BankaAdUzun, grouped by bank.
        Dim dosya As String = Path.Combine(Path.GetTempPath(), "bankalar_" & Guid.NewGuid().ToString("N") & ".txt")
        ' The file is written with Encoding.Default so the Turkish letters in names must survive
        ' the load.
        File.WriteAllLines(dosya, {"46;101;34;MERKEZ;WELVETO;WELVETO BANKASI A.Ş.",
                                   "46;102;34;KADIKÖY ÇARŞI;WELVETO;WELVETO BANKASI A.Ş.",
                                   "10;1;6;ANKARA MERKEZ;ZİRAAT;T.C. ZİRAAT BANKASI A.Ş.",
                                   "99;7;35;KONAK;YENİBANK;YENİ BANKA A.Ş."}, System.Text.Encoding.Default)
        f.txtDosyaAd.Text = dosya
        Cagir(f, "btnYukle_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Yeni Banka ve Şube bilgileri yüklendi!", Mesajlar.Last())
        Assert.Equal("YENİBANK|0", Banka(99))
        Assert.Equal("YENİ BANKA A.Ş.", Deger("SELECT BankaAdUzun FROM Bankalar WHERE BankaKod = 99"))
        Assert.Equal("KONAK|35|0", Sube(99, 7))
        Assert.Equal("KADIKÖY ÇARŞI|34|0", Sube(46, 102))
        ' Banks and branches missing from the file are marked deleted. Here that is bank 12 and
        ' branch 46/201.
        Assert.Equal("HALKBANK|1", Banka(12))
        Assert.Equal("KIZILAY|6|1", Sube(46, 201))
        ' The staging table is emptied after the load.
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM Subeler_Temp"))
        ' The list shows the 3 banks in the file: 46, 10 and 99.
        Assert.Equal(3, f.lvBanka.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub AccountOnDeletedBranchCorrected()
        YeniVeritabani()
        ' Branch 64/1 is soft-deleted. Accounts 1 and 2 sit on it, while account 3 is on the live
        ' branch 64/2, so only two suppliers are listed for correction.
        Calistir("UPDATE Subeler SET Silindi = 1 WHERE BankaKod = 64 AND SubeKod = 1")
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan) VALUES (1, 'S001', 'ALFA LTD'), (2, 'S002', 'BETA AS')")
        Calistir("INSERT INTO SaticiHesap (SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo, Hesap, DovizRef) VALUES " &
                 "(1, 1, 64, 1, 0, '111222', '', '111222', 0), (2, 2, 64, 1, 0, '333444', '', '333444', 0), (3, 2, 64, 2, 0, '555', '', '555', 0)")
        Dim f As frmBankaSubeDuzelt = Ac(Of frmBankaSubeDuzelt)()
        Assert.Equal(2, f.lvSatici.Items.Count)

        ' A new bank without a branch is refused.
        f.lvSatici.Items(0).Selected = True
        Assert.Equal("BEYOĞLU", f.lblSubeOldStc.Text)
        ' The old branch is shown with an "X" marker because it is deleted.
        Assert.Equal("X", f.lblSubeOldStcImg.Text)
        Assert.Equal("İŞ BANKASI", f.cbBankaKod.Text)
        Assert.Equal("111222", f.txtHesapNo.Text)
        f.cbBankaKod.SelectedValue = 10
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Lütfen Şube seçiniz!", Mesajlar.Last())

        ' The new branch typed by its code; the account moves there and waits for approval.
        f.txtSubeKod.Text = "2"
        Assert.Equal("İSTANBUL MERKEZ", f.cbSubeAd.Text)
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Değişiklikler kaydedildi", Mesajlar.Last())
        ' The bank and branch change, and the account number stays the same.
        Assert.Equal("10|2|111222", Deger("SELECT BankaKod || '|' || SubeKod || '|' || Hesap FROM SaticiHesap WHERE SaticiHspRef = 1"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM SaticiHesap_Log WHERE SaticiHspRef = 1"))
        ' The corrected account drops out of the list, leaving supplier 2's account 2.
        Assert.Equal(1, f.lvSatici.Items.Count)
        Assert.True(Mesajlar.All(Function(m) Not m.Contains("Hata Yeri")), String.Join(" | ", Mesajlar))
        f.Close()
    End Sub
End Class
