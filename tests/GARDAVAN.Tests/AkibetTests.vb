' Bank result import (frmOdemeAkibet) and payment export (frmOdemeExp).
Public Class AkibetTests
    Private Klasor As String

    ' Two suppliers with an account each; payment 1 with lines 1 and 2, payment 2 with line 3 and
    ' line 4 awaiting approval (left out of exports);
    ' the firm's outgoing folder pointed at a temp folder.
    Private Sub Hazirla()
        YeniVeritabani()
        ' A new GUID-named folder per run keeps this run's OD_EXP_* and sonuc_* files apart from
        ' any earlier run, so the Single() calls below find exactly one file per extension.
        Klasor = Path.Combine(Path.GetTempPath(), "akibet_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Klasor)
        ' Both the outgoing and the incoming folder parameters of firm 1 point at the same temp
        ' folder, so exports and result files land side by side.
        Calistir("UPDATE FirmaParametre SET Deger = '" & Klasor & "' WHERE FirmaRef = 1 AND ParametreRef IN ('DT_DOSYA_GIDEN', 'DT_DOSYA_GELEN')")
        Calistir("UPDATE Firma SET Aciklama = '102.01;320.01' WHERE FirmaRef = 1")
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, Referans, KulRef, Onay) VALUES " &
                 "(1, 'S001', 'ALFA LTD', '', '1111111111', '320.A', 1, 0), (2, 'S002', 'BETA AS', '12345678901', '', '320.B', 1, 0)")
        Calistir("INSERT INTO SaticiHesap (SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, Hesap, DovizRef, KulRef, Onay) VALUES " &
                 "(1, 1, 46, 101, 0, '7654321', '7654321', 0, 1, 0), (2, 2, 62, 200, 0, '998877', '998877', 0, 1, 0)")
        ' Each header's Adet and Tutar equal its detail lines: payment 1 has 2 lines, 100.25 +
        ' 250.25 = 350.5, and payment 2 has 2 lines, 40 + 15 = 55, counting the line still
        ' awaiting approval.
        Calistir("INSERT INTO Odeme (OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, HesapTip, Hesap, KulRef, Aciklama, SistemTarihi, Onay, Adet, Tutar) VALUES " &
                 "(1, '2026-12-10 00:00:00', 1, 101, 0, 0, '1234567', 1, 'ARALIK', '2026-12-10 00:00:00', 0, 2, 350.5), " &
                 "(2, '2026-12-11 00:00:00', 1, 101, 0, 0, '1234567', 1, 'EK', '2026-12-11 00:00:00', 0, 2, 55)")
        ' Onay = 1 on row 4 marks the line as awaiting approval; every other line has Onay = 0.
        Calistir("INSERT INTO OdemeDetay (OdemeDetayRef, OdemeRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, Hesap, DovizRef, Tutar, OdemeTipi, RefBilgi, SatirAciklama, Onay) VALUES " &
                 "(1, 1, 1, 46, 101, 0, '7654321', '7654321', 0, 100.25, '0', 'R1', 'FATURA 1', 0), " &
                 "(2, 1, 2, 62, 200, 0, '998877', '998877', 0, 250.25, '0', 'R2', 'FATURA 2', 0), " &
                 "(3, 2, 1, 46, 101, 0, '7654321', '7654321', 0, 40, '0', 'R3', 'FATURA 3', 0), " &
                 "(4, 2, 2, 62, 200, 0, '998877', '998877', 0, 15, '0', 'R4', 'ONAY BEKLIYOR', 1)")
    End Sub

    ' A field placed at its 1-based column, as DosyaDesen "TOA" and frmGonder's writer lay it out.
    Private Shared Function Koy(ByVal satir As String, ByVal bas As Integer, ByVal deger As String) As String
        ' Padding first means the line is long enough to cut at both ends. For example, with satir
        ' "D", bas 52 and deger "0046", the line is padded to 55 characters, cut to its first 51,
        ' and "0046" follows, which fills columns 52–55.
        satir = satir.PadRight(bas - 1 + deger.Length)
        ' A field written inside an existing longer line overwrites exactly deger.Length
        ' characters and keeps the rest.
        Return satir.Substring(0, bas - 1) & deger & satir.Substring(bas - 1 + deger.Length)
    End Function

    ''' <summary>
    ''' Builds one detail line. The bank is at column 52, "S00" plus the ref at 79, the title at 89,
    ''' the detail ref padded to 15 at 204, the amount at 375, the currency at 393 and the date at
    ''' 398. The result code goes at 406 as "99" followed by durum.
    ''' </summary>
    Private Shared Function DSatir(ByVal detayRef As Integer, ByVal banka As String, ByVal unvan As String, ByVal tutar As String, ByVal durum As String) As String
        Dim s As String = "D"
        s = Koy(s, 52, banka) : s = Koy(s, 79, "S00" & detayRef) : s = Koy(s, 89, unvan)
        s = Koy(s, 204, detayRef.ToString.PadRight(15)) : s = Koy(s, 375, tutar) : s = Koy(s, 393, "TL   ")
        Return Koy(Koy(s, 398, "15122026"), 406, "99" & durum)
    End Function

    Private Function AkibetDosyasi(ByVal urf As String) As String
        Dim dosya As String = Path.Combine(Klasor, "sonuc_" & urf & ".txt")
        ' The header "X" line comes first, then the "B" line with the URF, 8 spaces and the date.
        ' The "T00002" trailer gives a count of 2, which matches the two D lines.
        File.WriteAllLines(dosya, {"X;E-GARDAVAN     ;3.7.0     ;STANDART            ;", "B" & urf & Space(8) & "15122026",
            DSatir(1, "0046", "ALFA LTD", "000000000000100,25", "00"),
            DSatir(2, "0062", "BETA AS", "000000000000250,25", "04"),
            "T00002"})
        Return dosya
    End Function

    <Fact>
    Public Sub ImportSetsAkibetFromResultFile()
        Hazirla()
        Dim f As frmOdemeAkibet = Ac(Of frmOdemeAkibet)()
        f.txtDosya.Text = AkibetDosyasi("1234567")
        Cagir(f, "btnOnizleme_Click", Nothing, EventArgs.Empty)
        Assert.Equal(2, f.lvOdemeAkibet.Items.Count)
        Assert.Equal("1", f.lvOdemeAkibet.Items(0).Text)
        Assert.Equal("2", f.lvOdemeAkibet.Items(1).SubItems(1).Text)
        ' The result code "04" on detail 2 is shown in the list as this text.
        Assert.Equal("BAKİYE YETERSİZ", f.lvOdemeAkibet.Items(1).SubItems(2).Text)
        ' The comma is replaced so the check holds whatever decimal separator the current culture
        ' gives the list.
        Assert.Equal("250.25", f.lvOdemeAkibet.Items(1).SubItems(10).Text.Replace(",", "."))
        Assert.Equal(Drawing.Color.Red, f.lvOdemeAkibet.Items(1).ForeColor)
        Assert.Equal("1234567", f.lblURF.Text)
        Assert.Equal("15.12.2026", f.lblOdemeTarih.Text)

        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Mesajlar, Function(m) m.Contains("Akibet bilgileri işlendi"))
        Assert.Equal("00", Deger("SELECT Akibet FROM OdemeDetay WHERE OdemeDetayRef = 1"))
        Assert.Equal("04", Deger("SELECT Akibet FROM OdemeDetay WHERE OdemeDetayRef = 2"))
        ' Detail 3 belongs to payment 2 and is not in the file, so it keeps its initial value "0".
        Assert.Equal("0", Deger("SELECT Akibet FROM OdemeDetay WHERE OdemeDetayRef = 3"))
        f.Close()
    End Sub

    ' Another firm's file (URF differs) is refused on save; a missing file is refused on preview.
    <Fact>
    Public Sub ImportRefusesOtherFirmsFileAndMissingFile()
        Hazirla()
        Dim f As frmOdemeAkibet = Ac(Of frmOdemeAkibet)()
        ' 7654321 is supplier 1's account number, not the active firm's URF. The preview still
        ' lists both lines, and the mismatch is caught only at save.
        f.txtDosya.Text = AkibetDosyasi("7654321")
        Cagir(f, "btnOnizleme_Click", Nothing, EventArgs.Empty)
        Assert.Equal(2, f.lvOdemeAkibet.Items.Count)
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Mesajlar, Function(m) m.Contains("URF si Aktif Firmanın URF si uyuşmuyor"))
        ' No detail row's result was changed by the refused save.
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM OdemeDetay WHERE Akibet <> '0'"))

        f.txtDosya.Text = Path.Combine(Klasor, "yok.txt")
        Cagir(f, "btnOnizleme_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Mesajlar, Function(m) m.Contains("Belirtilen dosya bulunamadı"))
        f.Close()
    End Sub

    ' .csv (delimited, by payment number), .txt (fixed, by date range) and Logo XML, each with
    ' the payment lines, into DT_DOSYA_GIDEN, and an Odeme/OdemeDetay log row for each.
    <Fact>
    Public Sub ExportWritesCsvTxtAndXml()
        Hazirla()
        Dim f As frmOdemeExp = Ac(Of frmOdemeExp)()
        ' With no payment number and no date checked, the export refuses and writes no OD_EXP_*
        ' file.
        f.txtOdemeRef.Text = ""
        Cagir(f, "btnDosya_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Mesajlar, Function(m) m.Contains("Lütfen Ödeme numarası yada Ödeme tarihi giriniz."))
        Assert.Empty(Directory.GetFiles(Klasor, "OD_EXP_*"))

        f.txtOdemeRef.Text = "1"
        f.rbDelim.Checked = True
        Cagir(f, "btnDosya_Click", Nothing, EventArgs.Empty)
        ' Single() fails unless exactly one .csv exists, so each export format is checked against
        ' a single file.
        Dim csv() As String = File.ReadAllLines(Directory.GetFiles(Klasor, "OD_EXP_*.csv").Single())
        ' There are two lines, one per detail of payment 1. Each line has 26 semicolon fields, and
        ' field 8 holds the supplier code.
        Assert.Equal(2, csv.Length)
        Assert.Equal({"1", "10.12.2026"}, csv(0).Split(";"c).Take(2).ToArray())
        Assert.Equal("S002", csv(1).Split(";"c)(7))
        Assert.Equal(26, csv(1).Split(";"c).Length)
        ' 3 = 1 Odeme_Log row for the header + 2 OdemeDetay_Log rows for its lines.
        Assert.Equal(3L, Deger("SELECT COUNT(*) FROM Odeme_Log") + Deger("SELECT COUNT(*) FROM OdemeDetay_Log"))

        f.rbFixed.Checked = True
        ' The range covers both payments. The output has 3 lines (details 1, 2 and 3), and detail
        ' 4 is left out as unapproved.
        f.dtOdemeTarih1.Value = New Date(2026, 12, 1) : f.dtOdemeTarih1.Checked = True
        f.dtOdemeTarih2.Value = New Date(2026, 12, 31) : f.dtOdemeTarih2.Checked = True
        Cagir(f, "btnDosya_Click", Nothing, EventArgs.Empty)
        ' The fixed file is read with Encoding.Default so any Turkish characters come back as
        ' written.
        Dim txt() As String = File.ReadAllLines(Directory.GetFiles(Klasor, "OD_EXP_*.txt").Single(), System.Text.Encoding.Default)
        Assert.Equal(3, txt.Length)
        Assert.All(txt, Sub(s) Assert.Equal(675, s.Length))
        ' The third line is payment 2's, and it starts with the payment number zero-padded to 7
        ' digits, followed by the payment date.
        Assert.StartsWith("000000211.12.2026", txt(2))
        ' Substring(91, 35) reads columns 92–126, which hold the supplier code padded to 35.
        Assert.Equal("S001", txt(2).Substring(91, 35).Trim())

        ' The date range checked above still holds, so the XML covers both payments: 2 vouchers
        ' and 3 transactions.
        f.rbFis1.Checked = True
        Cagir(f, "btnDosyaXml_Click", Nothing, EventArgs.Empty)
        Dim xml As New Xml.XmlDocument
        Dim xmlYol As String = Directory.GetFiles(Klasor, "OD_EXP_*.xml").Single()
        xml.Load(xmlYol)
        ' The file is deleted so the rbFis2 export below is the only .xml left for Single().
        File.Delete(xmlYol)
        Assert.Equal(2, xml.SelectNodes("/BANK_VOUCHERS/BANK_VOUCHER").Count)
        Dim satirlar As Xml.XmlNodeList = xml.SelectNodes("//TRANSACTION")
        Assert.Equal(3, satirlar.Count)
        Assert.Equal("102.01", satirlar(0).SelectSingleNode("BANKACC_CODE").InnerText)
        Assert.Equal("S002", satirlar(1).SelectSingleNode("ARP_CODE").InnerText)
        Assert.Equal("250.25", satirlar(1).SelectSingleNode("CREDIT").InnerText)
        ' The supplier account's bank code and branch code, joined by a hyphen (62 and 200).
        Assert.Equal("62-200", satirlar(1).SelectSingleNode("ARP_BNKDIV_NR").InnerText)

        ' One voucher per payment and supplier.
        f.rbFis2.Checked = True
        Cagir(f, "btnDosyaXml_Click", Nothing, EventArgs.Empty)
        xml.Load(Directory.GetFiles(Klasor, "OD_EXP_*.xml").Single())
        ' Payment 1 gives vouchers for S001 and S002, and payment 2 gives only S001, because
        ' S002's line there awaits approval. Each voucher holds one transaction, so there are 3 in
        ' all.
        Assert.Equal({"S001", "S002", "S001"}, xml.SelectNodes("//BANK_VOUCHER").Cast(Of Xml.XmlNode).Select(Function(v) v.SelectSingleNode("TRANSACTIONS/TRANSACTION[1]/ARP_CODE").InnerText).ToArray())
        Assert.Equal(3, xml.SelectNodes("//TRANSACTION").Count)
        f.Close()
    End Sub
End Class
