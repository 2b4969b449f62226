' Import templates made in frmSablon and read by the import screens, and export templates.
Public Class SablonTests
    Const IbanZiraat As String = "TR850001000000000012345678"
    Const IbanWelveto As String = "TR420004600101001001234567"

    ''' <summary>
    ''' Runs the named handler with empty arguments, then pumps the message loop so that events the
    ''' handler sets off, such as combo or list refreshes, have run before the next step.
    ''' </summary>
    Private Shared Sub Tikla(ByVal f As Form, ByVal ad As String)
        Cagir(f, ad, Nothing, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ' The session the start and login leave: database, the firm's currency, the caches (empty at a start).
    Private Shared Sub Baslat()
        YeniVeritabani()
        ADovizRef = 0
        ' The cache lists are shared between tests, so they are emptied to the state a fresh start
        ' leaves before the builders below run against the new database.
        For Each liste In {BankaListe, BankaSubeListe, DovizTurleri}
            liste.Clear()
        Next
        BankaListeOlustur()
        BankaSubeListeOlustur()
        DovizTurleriListeOlustur()
        FirmaListeOlustur()
    End Sub

    Private Shared Sub KolonSec(ByVal cb As ComboBox, ByVal kolon As String)
        ' Finds the row whose KolonAdi equals the name. When none matches, FindIndex gives -1 and
        ' the combo is left with no selection instead of throwing.
        cb.SelectedIndex = cb.Items.Cast(Of DataRowView).ToList().FindIndex(Function(r) r("KolonAdi").ToString = kolon)
    End Sub

    ' A template made in frmSablon for a place and type; fixed columns are (name, start, length).
    Private Shared Sub SablonYap(ByVal yer As Integer, ByVal tip As Integer, ByVal ad As String, ByVal ParamArray kolonlar() As Object)
        Dim f = Ac(Of frmSablon)()
        f.cbSablonYeri.SelectedValue = yer
        f.cbSablonTip.SelectedValue = tip
        Tikla(f, "btnYeni_Click")
        f.cbSablonRef.Text = ad
        If tip = 0 Then
            f.rbDiger.Checked = True
            f.txtDiger.Text = "|"
        End If
        ' A delimited template (tip 0) uses "|" as its separator and takes one entry per column. A
        ' fixed template (tip 1) takes three entries per column: for ("Hesap", 6, 26), start is 6,
        ' length is 26, and i moves three places to the next name.
        Dim i As Integer = 0
        While i < kolonlar.Length
            KolonSec(f.cbKolonAdi, CStr(kolonlar(i)))
            If tip = 1 Then
                f.txtBaslangic.Text = CStr(kolonlar(i + 1))
                f.txtUzunluk.Text = CStr(kolonlar(i + 2))
                i += 2
            End If
            Tikla(f, "btnEkle_Click")
            i += 1
        End While
        Tikla(f, "btnKaydet_Click")
        f.Close()
    End Sub

    <Fact>
    Public Sub PaymentFileIsImportedWithTheTemplateSavedInFrmSablon()
        Baslat()
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan, OdemeTipi, KulRef, Onay, Silindi) VALUES (1, 'S1', 'ALFA LTD', '01', 1, 0, 0)")
        Calistir("INSERT INTO SaticiHesap VALUES (2, 1, 10, 5, 0, '12345', '', '12345', 0, 1, 0, 0, '')")   ' read first: S1's other account
        Calistir("INSERT INTO SaticiHesap VALUES (1, 1, 10, 0, 1, '', '" & IbanZiraat & "', '" & IbanZiraat & "', 0, 1, 0, 0, '')")
        ' Raising both counters to 2 keeps refs handed out during the import clear of the two
        ' seeded suppliers' accounts.
        Calistir("UPDATE Sonnum SET SonNo = 2 WHERE TabloAd IN ('Satici', 'SaticiHesap')")
        SablonYap(0, 0, "ODEME AYRACLI", "SaticiCode", "Unvan", "Hesap", "DovizRef", "Tutar", "OdemeTarih")
        Dim dosya = Path.GetTempFileName()
        ' The three lines are a known supplier with its stored IBAN, a new supplier with a valid
        ' IBAN, and a new supplier whose IBAN fails. The checks below expect the third line to
        ' create nothing.
        File.WriteAllLines(dosya, {"S1|ALFA LTD|" & IbanZiraat & "|TL|1250.50|2026-12-16",
                                   "Y1|YENİ FİRMA|" & IbanWelveto & "|TL|300.00|2026-12-16",
                                   "Y2|BOZUK HESAP|TR000001000000000012345678|TL|10|2026-12-16"})

        Dim f = Ac(Of frmOdeme_Delimited)()
        Assert.Equal("ODEME AYRACLI", f.cbSablon.Text)
        f.txtDosya.Text = dosya
        ' Running the template handler after the path is set reads the file, and all three lines
        ' are listed, the faulty one included.
        Tikla(f, "cbSablon_SelectedValueChanged")
        Assert.Equal(3, f.lvOdeme.Items.Count)
        ' With both boxes ticked, the save may create the unknown supplier Y1 and its account,
        ' while S1's existing IBAN is matched rather than stored twice.
        f.chkSatici.Checked = True
        f.chkSaticiHesap.Checked = True
        Tikla(f, "btnKaydet_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Ödeme yükleme tamamlandı."))

        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Odeme"))
        Assert.Equal("1|1250.5", Deger("SELECT SaticiRef || '|' || Tutar FROM OdemeDetay WHERE Hesap = '" & IbanZiraat & "'"))
        ' Y1's detail row carries bank code 46 and branch 101, although its file line has no bank
        ' or branch field. Y1 itself is created with payment type 99 and an empty tax office.
        Assert.Equal("46|101|300", Deger("SELECT D.BankaKod || '|' || D.SubeKod || '|' || D.Tutar FROM OdemeDetay AS D INNER JOIN Satici AS S ON D.SaticiRef = S.SaticiRef WHERE S.SaticiCode = 'Y1'"))
        Assert.Equal("YENİ FİRMA||99", Deger("SELECT Unvan || '|' || VergiDairesi || '|' || OdemeTipi FROM Satici WHERE SaticiCode = 'Y1'"))
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM Satici WHERE SaticiCode = 'Y2'"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM SaticiHesap WHERE Hesap = '" & IbanZiraat & "'"))
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM OdemeDetay"))
        ' Saving again stores no row twice; three decimals are read as such.
        Tikla(f, "btnKaydet_Click")
        Assert.Equal("1|2", Deger("SELECT (SELECT COUNT(*) FROM Odeme) || '|' || (SELECT COUNT(*) FROM OdemeDetay)"))
        ' tutarFormatla turns "1250.500" into the same text as 1250.5 formatted with two decimals,
        ' not into a thousandfold amount.
        Assert.Equal((1250.5).ToString("#0.00"), Utility.tutarFormatla("1250.500"))
        f.Close()

        ' A fixed template with no Unvan column: an unknown supplier's row is marked faulty, the rest imported.
        SablonYap(0, 1, "ODEME SABIT", "SaticiCode", 1, 5, "Hesap", 6, 26, "DovizRef", 32, 3, "Tutar", 35, 10, "OdemeTarih", 45, 10)
        File.WriteAllLines(dosya, {"S1   " & IbanZiraat & "TL     700.252026-12-17",
                                   "Z9   " & IbanWelveto & "TL      50.002026-12-17"})
        Dim d = Ac(Of frmOdeme_Delimited)()
        d.txtDosya.Text = dosya
        d.rbFixed.Checked = True
        ' With rbFixed ticked, the save on the delimited screen opens frmOdeme_Fixed instead of
        ' importing, and exactly one such form must be open.
        Tikla(d, "btnKaydet_Click")
        Dim x = Application.OpenForms.OfType(Of frmOdeme_Fixed).Single()
        Assert.Equal("ODEME SABIT", x.cbSablon.Text)
        Assert.Equal(2, x.lvOdeme.Items.Count)
        Tikla(x, "btnKaydet_Click")
        Assert.DoesNotContain(Mesajlar, Function(m) m.Contains("Hata Yeri"))
        ' S1's line becomes payment 2's detail. Z9 is unknown and the template has no Unvan
        ' column, so no supplier is created for it; a second save then adds nothing.
        Assert.Equal("1|700.25", Deger("SELECT SaticiRef || '|' || Tutar FROM OdemeDetay WHERE OdemeRef = 2"))
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM Satici WHERE SaticiCode = 'Z9'"))
        Tikla(x, "btnKaydet_Click")
        Assert.Equal("2|3", Deger("SELECT (SELECT COUNT(*) FROM Odeme) || '|' || (SELECT COUNT(*) FROM OdemeDetay)"))
        x.Close()
        d.Close()
    End Sub

    <Fact>
    Public Sub SupplierFileIsImportedWithAFixedTemplate()
        Baslat()
        ' Positions: code 1-5, Unvan 6-20, IBAN 21-46, currency 47-49. The third line has a blank
        ' code, so of three listed lines only two suppliers and two accounts are saved.
        SablonYap(1, 1, "SATICI SABIT", "SaticiCode", 1, 5, "Unvan", 6, 15, "Hesap", 21, 26, "DovizRef", 47, 3)
        Dim dosya = Path.GetTempFileName()
        File.WriteAllLines(dosya, {"K1   KAPPA LTD      " & IbanZiraat & "TL ",
                                   "K2   LAMBDA AS      " & IbanWelveto & "TL ",
                                   "     KODSUZ         " & IbanZiraat & "TL "})

        Dim d = Ac(Of frmSatici_Delimited)()
        d.txtDosya.Text = dosya
        d.rbFixed.Checked = True
        Tikla(d, "btnKaydet_Click")
        Dim f = Application.OpenForms.OfType(Of frmSatici_Fixed).Single()
        Assert.Equal("SATICI SABIT", f.cbSablon.Text)
        Assert.Equal(3, f.lvSatici.Items.Count)
        Tikla(f, "btnKaydet_Click")

        Assert.Equal("KAPPA LTD|99", Deger("SELECT Unvan || '|' || OdemeTipi FROM Satici WHERE SaticiCode = 'K1'"))
        ' K2's account is stored with bank code 46 and branch 101, though the file gives only the
        ' IBAN.
        Assert.Equal("46|101|" & IbanWelveto, Deger("SELECT H.BankaKod || '|' || H.SubeKod || '|' || H.Hesap FROM SaticiHesap AS H INNER JOIN Satici AS S ON H.SaticiRef = S.SaticiRef WHERE S.SaticiCode = 'K2'"))
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM Satici"))
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM SaticiHesap"))
        f.Close()
        d.Close()

        ' A delimited file whose second line is short: the load fails with an error, not silently.
        SablonYap(1, 0, "SATICI AYRACLI", "SaticiCode", "Unvan", "Hesap", "DovizRef")
        File.WriteAllLines(dosya, {"K3|MU LTD|" & IbanZiraat & "|TL", "K4|NU LTD"})
        Dim a = Ac(Of frmSatici_Delimited)()
        a.txtDosya.Text = dosya
        Tikla(a, "cbSablon_SelectedValueChanged")
        ' The short line makes the load fail, and the message names the handler
        ' cbSablon_SelectedValueChanged().
        Assert.Contains(Mesajlar, Function(m) m.Contains("cbSablon_SelectedValueChanged()"))
        a.Close()
    End Sub

    <Fact>
    Public Sub ExportTemplateIsSavedAndReadBack()
        Baslat()
        Dim f = Ac(Of frmSablonExp)()
        f.cbSablonYeri.SelectedValue = 0
        f.cbSablonTip.SelectedValue = 1
        Tikla(f, "btnYeni_Click")
        f.cbSablonRef.Text = "EXP SABIT"
        ' Each column is placed with cbKolonYeriRef (0 for the first, 1 for the second) and needs
        ' a length. The empty length is refused with a message, and the column is added only once
        ' 18 is given.
        f.cbKolonYeriRef.SelectedValue = 0
        KolonSec(f.cbKolonAdi, "OdemeRef")
        f.txtUzunluk.Text = "10"
        Tikla(f, "btnEkle_Click")
        f.cbKolonYeriRef.SelectedValue = 1
        KolonSec(f.cbKolonAdi, "TutarDty")
        f.txtUzunluk.Text = ""
        Tikla(f, "btnEkle_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen Uzunluk giriniz"))
        f.txtUzunluk.Text = "18"
        Tikla(f, "btnEkle_Click")
        f.txtKolonAdi.Text = "SABIT1"
        f.txtUzunluk.Text = "5"
        ' btnYeniKolon adds a column typed by name, SABIT1 with length 5, after the two columns
        ' chosen from the list.
        Tikla(f, "btnYeniKolon_Click")
        Tikla(f, "btnKaydet_Click")
        f.Close()

        Assert.Equal("EXP SABIT|0|1", Deger("SELECT SablonAdi || '|' || SablonYeri || '|' || SablonTip FROM SablonExp"))
        Dim g = Ac(Of frmSablonExp)()
        ' Choosing the fixed type on a new form lists the saved template. Its columns come back in
        ' the order added, with their lengths in sub-item 3.
        g.cbSablonTip.SelectedValue = 1
        Application.DoEvents()
        Assert.Equal("EXP SABIT", g.cbSablonRef.Text)
        Assert.Equal({"OdemeRef", "TutarDty", "SABIT1"}, g.lvSablon.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal({"10", "18", "5"}, g.lvSablon.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).ToArray())
        g.Close()
    End Sub
End Class
