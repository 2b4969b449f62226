Imports NPOI.HSSF.UserModel

' Supplier entry, list, groups and account-to-IBAN, run through their forms' handlers.
Public Class SaticiTests
    Const IbanZiraat As String = "TR850001000000000012345678"

    Private Shared Sub Tikla(ByVal f As Form, ByVal ad As String)
        Cagir(f, ad, Nothing, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ' A fresh database and the session the login leaves (firm DEMO pays in TL, DovizRef 0).
    Private Shared Sub Oturum()
        YeniVeritabani()
        ADovizRef = 0
    End Sub

    ' The entry screen as the supplier list opens it (saticiGirisCagir).
    Private Shared Function GirisAc(ByVal stcRef As Long) As frmSaticiGiris
        ' pSaticiRef is set before Show, so the load reads that supplier; a ref of 0 opens an
        ' empty entry for a new supplier. DoEvents lets the load finish before the test types into
        ' the form.
        Dim f As New frmSaticiGiris
        f.pSaticiRef = stcRef
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Two suppliers with one account each, the second at bank 46 as an account number.
    Private Shared Sub IkiSatici()
        ' S1 gets account 5551234 at bank 10, branch 1, and S2 gets account 1234567 at bank 46,
        ' branch 101, both stored as account numbers. The counters are then raised to 2.
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan, OdemeTipi, Sehir, SaticiGrupRef, KulRef, Onay, Silindi) VALUES " &
                 "(1, 'S1', 'ALFA LTD', '99', 6, 0, 1, 0, 0), (2, 'S2', 'BETA AS', '99', 34, 0, 1, 0, 0)")
        Calistir("INSERT INTO SaticiHesap VALUES (1, 1, 10, 1, 0, '5551234', '', '5551234', 0, 1, 0, 0, ''), " &
                 "(2, 2, 46, 101, 0, '1234567', '', '1234567', 0, 1, 0, 0, '')")
        Calistir("UPDATE Sonnum SET SonNo = 2 WHERE TabloAd IN ('Satici', 'SaticiHesap')")
    End Sub

    <Fact>
    Public Sub NewSupplierWithTwoAccountsIsSavedAndReadBack()
        Oturum()
        Dim f = GirisAc(0)
        f.txtSaticiCode.Text = "ACME"
        f.txtUnvan.Text = "ACME TİCARET"
        f.txtVergiNo.Text = "0150015264"
        f.rbIbanNo.Checked = True
        f.txtIbanNo.Text = IbanZiraat
        ' The IBAN account goes into the list, and btnTemizle clears the inputs for the next
        ' account while leaving the list as it is.
        Tikla(f, "btnEkle_Click")
        Tikla(f, "btnTemizle_Click")
        f.rbHesapNo.Checked = True
        f.txtBankaKod.Text = "46"
        f.txtSubeKod.Text = "101"
        f.txtHesapNo.Text = "1234567"
        Tikla(f, "btnEkle_Click")
        ' "Yeni Hesap" with two accounts listed: the next "Ekle" adds a third.
        Tikla(f, "btnTemizle_Click")
        f.rbHesapNo.Checked = True
        f.txtBankaKod.Text = "46"
        f.txtSubeKod.Text = "102"
        f.txtHesapNo.Text = "7654321"
        Tikla(f, "btnEkle_Click")
        Tikla(f, "btnKaydet_Click")

        Dim stcRef = CLng(Deger("SELECT SaticiRef FROM Satici WHERE SaticiCode = 'ACME'"))
        Assert.Equal("ACME TİCARET|0150015264", Deger("SELECT Unvan || '|' || VergiNo FROM Satici WHERE SaticiRef = " & stcRef))
        ' The IBAN account is stored as HesapTip 1 with bank 10 and branch 0, although neither was
        ' typed. The two account numbers are HesapTip 0, and each of the three inserts leaves one
        ' log row with LogIslemRef 1.
        Assert.Equal("10|0|" & IbanZiraat, Deger("SELECT BankaKod || '|' || SubeKod || '|' || Hesap FROM SaticiHesap WHERE HesapTip = 1 AND SaticiRef = " & stcRef))
        Assert.Equal("46|101|1234567;46|102|7654321", Deger("SELECT group_concat(BankaKod || '|' || SubeKod || '|' || Hesap, ';') FROM SaticiHesap WHERE HesapTip = 0 AND SaticiRef = " & stcRef))
        Assert.Equal(3L, Deger("SELECT COUNT(*) FROM SaticiHesap_Log WHERE LogIslemRef = 1"))

        Dim g = GirisAc(stcRef)
        Assert.Equal("ACME", g.txtSaticiCode.Text)
        ' Reopening the form with the new ref loads all three accounts into cbHesaplar.
        Assert.Equal(3, g.cbHesaplar.Items.Count)
        g.Close()
    End Sub

    <Fact>
    Public Sub ChangedAccountIsSavedAndRemovedOneMarkedDeleted()
        Oturum()
        IkiSatici()
        Calistir("INSERT INTO SaticiHesap VALUES (3, 2, 10, 2, 1, '', '" & IbanZiraat & "', '" & IbanZiraat & "', 0, 1, 0, 0, '')")
        Dim f = GirisAc(2)
        ' Ekle with an existing account selected changes that account instead of adding one. Cikar
        ' on account 3 only marks it, so the save updates row 2, sets Silindi on row 3 and logs
        ' that removal with LogIslemRef 3.
        f.cbHesaplar.SelectedValue = 2
        f.txtHesapNo.Text = "7654321"
        Tikla(f, "btnEkle_Click")
        f.cbHesaplar.SelectedValue = 3
        Tikla(f, "btnCikar_Click")
        Tikla(f, "btnKaydet_Click")

        Assert.Equal("7654321", Deger("SELECT Hesap FROM SaticiHesap WHERE SaticiHspRef = 2"))
        Assert.Equal(1L, Deger("SELECT Silindi FROM SaticiHesap WHERE SaticiHspRef = 3"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM SaticiHesap_Log WHERE SaticiHspRef = 3 AND LogIslemRef = 3"))
    End Sub

    <Fact>
    Public Sub MissingCodeAndBadIbanAreRefused()
        Oturum()
        Dim f = GirisAc(0)
        f.txtUnvan.Text = "KODSUZ"
        ' Without a supplier code, the save is refused and nothing is written. An IBAN that fails
        ' the check is refused at Ekle, and the account list stays empty.
        Tikla(f, "btnKaydet_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen Satıcı Kodu giriniz!"))
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM Satici"))

        f.rbIbanNo.Checked = True
        f.txtIbanNo.Text = "TR000001000000000012345678"
        Tikla(f, "btnEkle_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen Iban Numarasını kontrol ediniz!"))
        Assert.Equal(0, f.cbHesaplar.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub SupplierListFiltersDeletesAndExportsToExcel()
        Oturum()
        IkiSatici()
        Dim klasor = Path.Combine(Path.GetTempPath(), "stc_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(klasor)
        ' The Excel export is expected in the firm's outgoing folder, which is pointed here at a
        ' new empty folder so the single file can be found by pattern.
        Calistir("UPDATE FirmaParametre SET Deger = '" & klasor & "' WHERE ParametreRef = 'DT_DOSYA_GIDEN'")
        Calistir("INSERT INTO SaticiGrup VALUES (1, 'YURTİÇİ', 0)")
        Calistir("UPDATE Satici SET SaticiGrupRef = 1 WHERE SaticiRef = 1")
        Dim f = Ac(Of frmSaticilar)()
        Assert.Equal(2, f.lvSatici.Items.Count)
        ' The first group filters; the blank row 0 before it does not.
        f.cbSaticiGrup.SelectedIndex = 1
        Tikla(f, "btnAra_Click")
        Assert.Equal("1", f.lvSatici.Items.Cast(Of ListViewItem).Single().Text)
        f.cbSaticiGrup.SelectedIndex = 0
        ' With the blank group selected, the group filter is off, and lower-case "beta" still
        ' finds S2, so the title search ignores case.
        f.txtUnvan.Text = "beta"
        Tikla(f, "btnAra_Click")
        Assert.Equal(1, f.lvSatici.Items.Count)
        f.lvSatici.Items(0).Selected = True
        ' btnDetay opens the entry screen for the selected supplier, which is S2 after the filter.
        Tikla(f, "btnDetay_Click")
        Dim giris = Application.OpenForms.OfType(Of frmSaticiGiris).Single()
        Assert.Equal("S2|BETA AS", giris.txtSaticiCode.Text & "|" & giris.txtUnvan.Text)
        giris.Close()

        ' The save dialog is answered as a user does: the proposed name in the firm's folder, Save.
        Dim saat As New Timer With {.Interval = 150}
        ' The export handler waits on a save dialog. The timer's Tick still runs from that
        ' dialog's message loop every 150 ms and presses Save on the visible form titled "Save
        ' As", which accepts the proposed name.
        AddHandler saat.Tick, Sub()
                                  For Each d As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      If d.Visible AndAlso d.Text = "Save As" Then d.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                  Next
                              End Sub
        saat.Start()
        Cagir(f, "lblSaticiExcel_LinkClicked", Nothing, Nothing)
        saat.Dispose()
        ' Exactly one SaticiListesi_*.xls is expected, with data starting at row 1. Row 1 holds S1
        ' with its account in column 15, and row 2 holds S2 with a fixed text in column 12.
        Using fs As New FileStream(Directory.GetFiles(klasor, "SaticiListesi_*.xls").Single(), FileMode.Open, FileAccess.Read)
            Dim sh = New HSSFWorkbook(fs).GetSheetAt(0)
            Assert.Equal("S1|ALFA LTD|5551234", sh.GetRow(1).GetCell(0).StringCellValue & "|" & sh.GetRow(1).GetCell(1).StringCellValue & "|" & sh.GetRow(1).GetCell(15).StringCellValue)
            Assert.Equal("S2|WELVETO", sh.GetRow(2).GetCell(0).StringCellValue & "|" & sh.GetRow(2).GetCell(12).StringCellValue)
        End Using

        ' The list is still filtered to S2, so btnSil marks only S2 as deleted, and BtnTumuSil
        ' then leaves both suppliers marked Silindi.
        f.lvSatici.Items(0).Selected = True
        Tikla(f, "btnSil_Click")
        Assert.Equal(1L, Deger("SELECT Silindi FROM Satici WHERE SaticiRef = 2"))
        Assert.Equal(0L, Deger("SELECT Silindi FROM Satici WHERE SaticiRef = 1"))
        Tikla(f, "BtnTumuSil_Click")
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM Satici WHERE Silindi = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SupplierGroupsAreAddedRenamedAndDeleted()
        Oturum()
        IkiSatici()
        Dim f = Ac(Of frmSaticiGrup)()
        ' A save with an empty name is refused. Each group is then entered after btnYeni, so the
        ' two saves insert two rows; the > 0 filter leaves out a group row with ref 0.
        Tikla(f, "btnKaydet_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen Grup Adı giriniz!"))
        For Each ad In {"YURTİÇİ", "YURTDIŞI"}
            Tikla(f, "btnYeni_Click")
            f.txtSaticiGrupAd.Text = ad
            Tikla(f, "btnKaydet_Click")
        Next
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM SaticiGrup WHERE Silindi = 0 AND SaticiGrupRef > 0"))
        Dim grpRef = CLng(Deger("SELECT SaticiGrupRef FROM SaticiGrup WHERE SaticiGrupAd = 'YURTİÇİ'"))
        Calistir("UPDATE Satici SET SaticiGrupRef = " & grpRef & " WHERE SaticiRef = 1")

        ' Selecting the group by its ref in the list and saving renames it in place.
        f.lvStcGrup.Items.Cast(Of ListViewItem).First(Function(i) i.Text = grpRef.ToString).Selected = True
        f.txtSaticiGrupAd.Text = "İÇ PİYASA"
        Tikla(f, "btnKaydet_Click")
        Assert.Equal("İÇ PİYASA", Deger("SELECT SaticiGrupAd FROM SaticiGrup WHERE SaticiGrupRef = " & grpRef))

        f.lvStcGrup.SelectedItems.Clear()
        f.lvStcGrup.Items.Cast(Of ListViewItem).First(Function(i) i.Text = grpRef.ToString).Selected = True
        ' Deleting a group that suppliers use shows a warning, yet the group is still marked
        ' Silindi and supplier 1's group is reset to 0.
        Tikla(f, "btnSil_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Bu Satıcı Grubunu kullanan Satıcı kayıtları var."))
        Assert.Equal(1L, Deger("SELECT Silindi FROM SaticiGrup WHERE SaticiGrupRef = " & grpRef))
        Assert.Equal(0L, Deger("SELECT SaticiGrupRef FROM Satici WHERE SaticiRef = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub AccountsTurnIntoIbanInBulkForBank46AndOneByOneForOthers()
        Oturum()
        IkiSatici()
        Dim f = Ac(Of frmHesap2Iban)()
        ' Only S2's bank-46 account is listed for the bulk change. The change rewrites the number
        ' through the program's conversion function with branch 101, account 1234567 and 0,
        ' yielding a valid IBAN, and sets HesapTip to 1.
        Assert.Equal(1, f.lvWelveto.Items.Count)
        Tikla(f, "btnHesap2Iban_Click")
        Dim iban = CStr(Deger("SELECT Hesap FROM SaticiHesap WHERE SaticiHspRef = 2"))
        Assert.Equal(hesap2IbanWelveto(101, 1234567, 0), iban)
        Assert.True(IbanKontrol(iban))
        Assert.Equal(1L, Deger("SELECT HesapTip FROM SaticiHesap WHERE SaticiHspRef = 2"))

        f.tcDuzelt.SelectedTab = f.tpOdeme
        Application.DoEvents()
        ' On the other tab, S1's account is converted by hand. An IBAN that fails the check is
        ' refused; a valid one is stored in IbanNo with HesapTip 1, and the account leaves the
        ' list.
        f.lvDiger.Items(0).Selected = True
        f.txtIbanNo.Text = "TR000001000000000012345678"
        Tikla(f, "btnHesap2IbanDiger_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen Iban Numarasını kontrol ediniz!"))
        f.txtIbanNo.Text = IbanZiraat
        Tikla(f, "btnHesap2IbanDiger_Click")
        Assert.Equal("1|" & IbanZiraat, Deger("SELECT HesapTip || '|' || IbanNo FROM SaticiHesap WHERE SaticiHspRef = 1"))
        Assert.Equal(0, f.lvDiger.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub SupplierSearchFillsPaymentEntryAndAddsAQuickLine()
        Oturum()
        IkiSatici()
        Dim g = Ac(Of frmOdemeGiris)()
        ' The search results are checked on this entry form, which is registered as
        ' cls_Forms.fOdmGiris before any search form opens.
        cls_Forms.fOdmGiris = g
        For Each durum As Byte In {1, 3}
            ' pDurum is set before Show, and the code "S" lists both suppliers, with item 1 being
            ' S2. With pDurum 1, a double click fills the entry's code, its Tag (ref 2) and the
            ' title; with pDurum 3, Ekle adds a detail line instead.
            Dim a As New frmSaticiAra With {.pDurum = durum}
            a.txtSaticiCode.Text = "S"
            a.Show()
            Application.DoEvents()
            Assert.Equal(2, a.lvSatici.Items.Count)
            a.lvSatici.Items(1).Selected = True
            Application.DoEvents()
            If durum = 1 Then
                Tikla(a, "lvSatici_DoubleClick")
                Assert.Equal("S2|2|BETA AS", g.txtSaticiCode.Text & "|" & CStr(g.txtSaticiCode.Tag) & "|" & g.txtUnvan.Text)
            Else
                a.txtTutarDetay.Text = "0"
                Tikla(a, "btnEkle_Click")
                ' A zero amount is refused. An amount of 150 adds one OdemeDetayQuery row carrying
                ' S2's account 1234567 and bank 46, plus one list item.
                Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen tutar giriniz"))
                a.txtTutarDetay.Text = "150"
                Tikla(a, "btnEkle_Click")
                Dim satir = g.dsDty.Tables("OdemeDetayQuery").Rows.Cast(Of DataRow).Single()
                Assert.Equal("S2|150|1234567|46", satir("SaticiCode").ToString & "|" & satir("Tutar").ToString & "|" & satir("Hesap").ToString & "|" & satir("BankaKod").ToString)
                Assert.Equal(1, g.lvOdemeDetay.Items.Count)
                a.Close()
            End If
        Next
        g.Close()
    End Sub
End Class
