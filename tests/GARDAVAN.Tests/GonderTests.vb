Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

' frmGonder, opened from payment entry's "Gönder" with a payment of two lines.
Public Class GonderTests
    ''' <summary>
    ''' The outgoing folder and the template folder of the current test. Hazirla sets them, and
    ''' DosyaYarat, Sayfa and the asserts read them.
    ''' </summary>
    Private giden, doc As String

    ' A fresh database with two suppliers, payment 1 (today, 2 lines) and two signatories; the
    ' firm's folders point at temp folders holding the Excel templates.
    Private Sub Hazirla()
        YeniVeritabani()
        Globals.FirmaListeOlustur()
        ' A GUID-named root keeps each test's folders apart, so file counts and folder listings
        ' see only this test's output.
        Dim kok As String = Path.Combine(Path.GetTempPath(), "gonder_" & Guid.NewGuid().ToString("N"))
        giden = Path.Combine(kok, "GIDEN") : doc = Path.Combine(kok, "DOC")
        Directory.CreateDirectory(giden) : Directory.CreateDirectory(doc)
        ' The .xls templates in the DOC folder beside the test assembly are copied, so a test may
        ' delete one without touching the others.
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DOC"), "*.xls")
            File.Copy(f, Path.Combine(doc, Path.GetFileName(f)))
        Next
        ' Firm 1's parameters point the forms at the temp folders. Parametre pastes the value into
        ' SQL, so a value must not contain a quote.
        Parametre("DT_DOSYA_GIDEN", giden)
        Parametre("DT_DOSYA_DOC", doc)
        ' The first supplier has a tax number and payment type '03'. The second has an 11-digit
        ' national ID and an empty payment type. The asserts expect them to differ in the file
        ' (0300 against 9900) and in the workbooks (Hvl. against Eft).
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, EmailAdres, Sehir, Onay, Silindi) VALUES " &
                 "(1, 'S001', 'ALFA LTD', '', '1112223334', 'KADIKOY', '03', '2161234567', 'alfa@example.com', 34, 0, 0), " &
                 "(2, 'S002', 'BETA AHMET', '12345678901', '', '', '', '', '', 6, 0, 0)")
        Calistir("INSERT INTO SaticiHesap (SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi) VALUES " &
                 "(1, 1, 46, 102, 0, '7654321', '', '7654321', 0, 1, 0, 0), (2, 2, 10, 1, 0, '998877', '', '998877', 0, 1, 0, 0)")
        ' Both dates are today at midnight, in the text layout the table stores. A past date
        ' blocks sending, as the last test shows.
        Dim bugun As String = Date.Today.ToString("yyyy-MM-dd") & " 00:00:00"
        ' Adet 2 and Tutar 1750.5 agree with the two detail lines: 1000.25 + 750.25 = 1750.5.
        Calistir("INSERT INTO Odeme (OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, HesapTip, Hesap, KulRef, DosyaAd, Aciklama, SistemTarihi, Onay, Silindi, Adet, Tutar) " &
                 "VALUES (1, '" & bugun & "', 1, 101, 0, 0, '1234567', 1, '', 'Deneme', '" & bugun & "', 0, 0, 2, 1750.5)")
        Calistir("INSERT INTO OdemeDetay (OdemeDetayRef, OdemeRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo, Hesap, DovizRef, Tutar, OdemeTipi, RefBilgi, SatirAciklama, Onay, Silindi, Akibet) VALUES " &
                 "(1, 1, 1, 46, 102, 0, '7654321', '', '7654321', 0, 1000.25, '03', 'REF1', 'FATURA 1', 0, 0, '0'), " &
                 "(2, 1, 2, 10, 1, 0, '998877', '', '998877', 0, 750.25, '', 'REF2', 'KIRA', 0, 0, '0')")
        ' Columns are filled by position, and the last one (SiraNo) starts at 0, which is
        ' unordered. The char(13) in the first entry comes back as a line feed in the workbook's
        ' signature cell.
        Calistir("INSERT INTO TalimatImza VALUES (1, 'AHMET', 'Ahmet Yılmaz' || char(13) || 'Müdür', 0), (2, 'AYSE', 'Ayşe Kaya', 0)")
    End Sub

    Private Sub Parametre(ByVal ad As String, ByVal deger As String)
        ' The row is chosen by firm 1 and the parameter name. A name with no row updates nothing
        ' and raises no error.
        Calistir("UPDATE FirmaParametre SET Deger = '" & deger & "' WHERE FirmaRef = 1 AND ParametreRef = '" & ad & "'")
    End Sub

    ' Payment entry with the saved payment, then its "Gönder" link, as the user opens frmGonder.
    Private Function Gonder() As frmGonder
        ' pOdemeRef = 1 makes payment entry load the payment saved by Hazirla.
        Dim o As New frmOdemeGiris With {.pOdemeRef = 1}
        o.Show()
        Application.DoEvents()
        ' The private link handler is invoked by name with a null sender and null arguments, as
        ' the tests do for every link.
        Cagir(o, "lblGonder_LinkClicked", Nothing, Nothing)
        Application.DoEvents()
        ' The link opens frmGonder without blocking, so the newest open instance is the one just
        ' shown.
        Return Application.OpenForms.OfType(Of frmGonder)().Last()
    End Function

    ' The link that makes the instruction file; the preview question is answered No.
    Private Function DosyaYarat(ByVal f As frmGonder) As String
        ' Cevap is set back to Yes right after the click, so later questions in the same test are
        ' answered Yes.
        Cevap = DialogResult.No
        Cagir(f, "lblDosyaYarat_LinkClicked", Nothing, Nothing)
        Cevap = DialogResult.Yes
        ' The form records the made file's name in Odeme.DosyaAd. An empty or NULL value means no
        ' file was made, and Nothing is returned; the folder-error test relies on this.
        Dim ad As Object = Deger("SELECT DosyaAd FROM Odeme WHERE OdemeRef = 1")
        Return If(IsDBNull(ad) OrElse CStr(ad) = "", Nothing, Path.Combine(giden, CStr(ad)))
    End Function

    <Fact>
    Public Sub InstructionFileHasItsXBDTLines()
        Hazirla()
        Dim dosya As String = DosyaYarat(Gonder())
        ' The name carries the firm account 1234567, then an 8-digit date and a 6-digit time, and
        ' ends in .txt.
        Assert.Matches("OD00461234567_\d{8}_\d{6}\.txt$", dosya)
        Dim s() As String = File.ReadAllLines(dosya)
        ' The file has five lines: an X header, a B line with the account and the date, one D line
        ' per detail in OdemeDetay order, and a T trailer whose 00002 equals the number of D
        ' lines.
        Assert.Equal(5, s.Length)
        Assert.StartsWith("X;E-GARDAVAN     ;3.7.0     ;STANDART", s(0))
        Assert.Equal("B1234567        " & Date.Today.ToString("ddMMyyyy"), s(1))
        ' D lines are fixed width, so both lines have the same length although the supplier names
        ' differ in length.
        Assert.Equal(s(2).Length, s(3).Length)
        Assert.StartsWith("D0046001011234567           0010112345671112223334 0046001027654321           S001      ALFA LTD", s(2))
        Assert.Contains("DEMO -Fatura-ALFA LTD", s(2))
        ' The amount is zero-padded to 18 characters with a comma decimal: 1000.25 becomes
        ' 000000000001000,25. It is followed by the currency, the date as ddMMyyyy and a type
        ' field: '03' gives 0300, while the empty type of the next line gives 9900.
        Assert.EndsWith("000000000001000,25TRY  " & Date.Today.ToString("ddMMyyyy") & "0300", s(2))
        ' For a supplier with no tax number, its 11-digit national ID fills the slot that held the
        ' 10-digit tax number plus a space on the line above.
        Assert.StartsWith("D0046001011234567           00101123456712345678901001000001998877            S002      BETA AHMET", s(3))
        Assert.EndsWith("000000000000750,25TRY  " & Date.Today.ToString("ddMMyyyy") & "9900", s(3))
        Assert.Equal("T00002", s(4))
        ' Making the file writes one Odeme_Log row with LogIslemRef 4 for the payment.
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = 1 AND LogIslemRef = 4"))
    End Sub

    <Fact>
    Public Sub EncryptedFileDecryptsBackAndThePlainFileIsRemoved()
        Hazirla()
        ' A DT_DOSYA_SIFRE value of "1" turns on encryption of the instruction file.
        Parametre("DT_DOSYA_SIFRE", "1")
        Dim dosya As String = DosyaYarat(Gonder())
        ' Only the encrypted file is left in the outgoing folder; the plain one is deleted after
        ' encryption.
        Assert.Equal({dosya}, Directory.GetFiles(giden))
        Assert.DoesNotContain("E-GARDAVAN", File.ReadAllText(dosya))
        Dim acik As String = Path.Combine(giden, "acik.txt")
        ' Decrypt_Stream returns a status text and writes the plain file to acik. The test takes a
        ' "0-" prefix as success.
        Assert.StartsWith("0-", New cls_TriDes().Decrypt_Stream(Sifrele.Mykey, dosya, acik))
        Dim s() As String = File.ReadAllLines(acik)
        Assert.StartsWith("X;E-GARDAVAN", s(0))
        Assert.Contains("ALFA LTD", s(2))
        Assert.Equal("T00002", s(4))
    End Sub

    <Fact>
    Public Sub ExcelInstructionsHoldThePaymentLines()
        Hazirla()
        ' Copying TlmImzaRef into SiraNo orders both signatories as 1 and 2, so they fill the
        ' signature cells A11 and C11.
        Calistir("UPDATE TalimatImza SET SiraNo = TlmImzaRef")
        Dim f As frmGonder = Gonder()
        Cagir(f, "lblTalimatExcel_LinkClicked", Nothing, Nothing)
        Dim x1 As ISheet = Sayfa()
        ' Workbook names carry a time stamp. Waiting over a second gives the second workbook a
        ' later name, so Sayfa, which sorts by name, picks it.
        Threading.Thread.Sleep(1100)
        Cagir(f, "lblTalimatExcel2_LinkClicked", Nothing, Nothing)
        Dim x2 As ISheet = Sayfa()
        ' Mesajlar collects the texts of shown messages; both links must finish without any.
        Assert.Empty(Mesajlar)
        Assert.Equal("DEMO A.Ş.", Hucre(x1, "A9"))
        ' A6 holds the total 1750.5 written with a thousands separator, two decimals and TL.
        Assert.Contains("1,750.50 TL", Hucre(x1, "A6"))
        Assert.Equal("Ayşe Kaya", Hucre(x1, "A11"))
        Assert.Equal("Ahmet Yılmaz" & vbLf & "Müdür", Hucre(x1, "C11"))
        ' Detail rows start at sheet row 14. The first layout has 9 columns, with the supplier
        ' code and the tax or ID number. The second has 8 columns, with a sequence number and the
        ' line description.
        Assert.Equal({"Hvl.", "S001", "ALFA LTD", "0046 - WELVETO", "00102 - KADIKÖY", "7654321", "1112223334", "1000.25", "TL"}, Satir(x1, 14, 9))
        Assert.Equal({"Eft", "S002", "BETA AHMET", "0010 - ZİRAAT", "00001 - ANKARA MERKEZ", "998877", "12345678901", "750.25", "TL"}, Satir(x1, 15, 9))
        Assert.Equal({"1", "Hvl.", "ALFA LTD", "0046 - WELVETO", "00102 - KADIKÖY", "7654321", "1000.25", "FATURA 1"}, Satir(x2, 14, 8))
        Assert.Equal({"2", "Eft", "BETA AHMET", "0010 - ZİRAAT", "00001 - ANKARA MERKEZ", "998877", "750.25", "KIRA"}, Satir(x2, 15, 8))
        ' Each workbook writes one Odeme_Log row with LogIslemRef 7, so the two links give 2.
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = 1 AND LogIslemRef = 7"))
    End Sub

    ' The newest workbook in the outgoing folder, its "Talimat" sheet.
    Private Function Sayfa() As ISheet
        ' The names differ only in their time stamp, so the last in sort order is the newest. This
        ' needs the one-second gap in the Excel test.
        Dim yol As String = Directory.GetFiles(giden, "ExcelTalimat_*.xls").OrderBy(Function(d) d).Last()
        Using fs As New FileStream(yol, FileMode.Open, FileAccess.Read)
            Return New HSSFWorkbook(fs).GetSheet("Talimat")
        End Using
    End Function

    Private Function Hucre(ByVal sh As ISheet, ByVal adres As String) As String
        ' CellReference turns an A1-style address into a zero-based row and column; for example
        ' A11 gives row 10, column 0.
        Dim r As New NPOI.SS.Util.CellReference(adres)
        ' A missing row or cell ends in a NullReferenceException, which fails the test.
        Return sh.GetRow(r.Row).GetCell(r.Col).ToString()
    End Function

    Private Function Satir(ByVal sh As ISheet, ByVal no As Integer, ByVal adet As Integer) As String()
        ' no is a one-based row number as shown in the sheet, hence no - 1. Cells 0 to adet - 1
        ' are read as text.
        Return Enumerable.Range(0, adet).Select(Function(c) sh.GetRow(no - 1).GetCell(c).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub InstructionGoesOutByMail()
        Hazirla()
        Dim f As frmGonder = Gonder()
        Dim dosya As String = DosyaYarat(f)
        Cagir(f, "lblDosyaEmail_LinkClicked", Nothing, Nothing)
        Application.DoEvents()
        Dim m As frmMailGonder = Application.OpenForms.OfType(Of frmMailGonder)().Last()
        ' OUTBOX is a sibling of DOC under the test's root folder.
        Dim outbox As String = Path.Combine(doc, "..", "OUTBOX")
        ' With MAIL_OUTBOX set, the send writes the message into its own subfolder of outbox,
        ' which the asserts read back.
        Environment.SetEnvironmentVariable("MAIL_OUTBOX", outbox)
        Try
            Cagir(m, "btnMailGonder_Click", Nothing, EventArgs.Empty)
        Finally
            ' The variable is cleared in Finally, so a failing send does not leave it set for
            ' other tests in the process.
            Environment.SetEnvironmentVariable("MAIL_OUTBOX", Nothing)
        End Try
        ' Single fails unless exactly one message folder was written.
        Dim ileti As String = Directory.GetDirectories(outbox).Single()
        Dim mail As String = File.ReadAllText(Path.Combine(ileti, "mail.txt"))
        Assert.Contains("To: talimat@welveto.example", mail)
        Assert.Contains("Subject: DEMO-1234567", mail)
        Assert.EndsWith("WELVETO IBB", mail)
        ' The attachment must have the same text as the instruction file made just before.
        Assert.Equal(File.ReadAllText(dosya), File.ReadAllText(Path.Combine(ileti, Path.GetFileName(dosya))))
        Assert.Contains(Mesajlar, Function(s) s.Contains("Mail gönderildi"))
    End Sub

    <Fact>
    Public Sub FtpAndSftpFormsGetTheInstructionFile()
        Hazirla()
        Dim f As frmGonder = Gonder()
        ' The expected path is built with a backslash separator, as the two transfer forms show it
        ' in txtDosyaAd.
        Dim dosya As String = giden & "\" & Path.GetFileName(DosyaYarat(f))
        Cagir(f, "lblDosyaFTP_LinkClicked", Nothing, Nothing)
        Cagir(f, "lblDosyasFtp_LinkClicked", Nothing, Nothing)
        Application.DoEvents()
        Dim ftpF As Form = Application.OpenForms.OfType(Of frmFTP2Welveto)().Last()
        Dim sftpF As Form = Application.OpenForms.OfType(Of frmsFtp)().Last()
        Assert.Equal(dosya, CType(ftpF, frmFTP2Welveto).txtDosyaAd.Text)
        Assert.Equal(dosya, CType(sftpF, frmsFtp).txtDosyaAd.Text)
        ' Sent by each to the local servers (.ci/servers.sh): each send is logged (type 6), and the
        ' next send warns of the two.
        For Each t As Form In {ftpF, sftpF}
            Cagir(t, "btnBaglan_Click", Nothing, EventArgs.Empty)
            Cagir(t, "btnDosyaGonder_Click", Nothing, EventArgs.Empty)
        Next
        ' Each of the two sends logs a LogIslemRef 6 row that carries the file's name, so the
        ' count is 2.
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = 1 AND LogIslemRef = 6 AND DosyaAd = '" & Path.GetFileName(dosya) & "'"))
        ' After two logged sends, a further FTP click warns with the count first. Cevap No
        ' declines its question.
        Cevap = DialogResult.No
        Cagir(f, "lblDosyaFTP_LinkClicked", Nothing, Nothing)
        Assert.Contains("2 defa FTP ve/veya Mail yolu ile dosya gönderilmiş", Mesajlar.Last())
        For Each t As Form In {ftpF, sftpF} : Cagir(t, "btnCikis_Click", Nothing, EventArgs.Empty) : Next
    End Sub

    <Fact>
    Public Sub ReportsGetTheirFileAndFormulas()
        Hazirla()
        Dim f As frmGonder = Gonder()
        Cagir(f, "lblTalimatKapakli_LinkClicked", Nothing, Nothing)
        ' The report path is DT_DOSYA_DOC plus a fixed .rpt name.
        Assert.Equal(doc & "\talimat_kapakli.rpt", f.AxCrystalReport1.ReportFileName)
        ' Formulas are checked by slot, so changing the order of the form's formula list breaks
        ' these asserts.
        Assert.Equal("SubeAdHesap='TR420004600101001001234567-MERKEZ'", f.AxCrystalReport1.Formulas(5))
        Assert.Equal("x3_Adet='2'", f.AxCrystalReport1.Formulas(14))
        ' x3_Adet and x8_IbansizAdet are both 2, because both detail lines have an empty IbanNo.
        Assert.Equal("x8_IbansizAdet='2'", f.AxCrystalReport1.Formulas(19))
        Cagir(f, "lblTalimatCariHsp_LinkClicked", Nothing, Nothing)
        Assert.Equal(doc & "\talimat_cari_hesap.rpt", f.AxCrystalReport1.ReportFileName)
        Assert.Equal("TalimatUnvan='DEMO A.Ş.'", f.AxCrystalReport1.Formulas(9))
        ' The current-account report reads rpt_OdemeDetay_Cari, which must now hold both detail
        ' rows in OdemeDetayRef order with their amounts.
        Assert.Equal("ALFA LTD,BETA AHMET", Deger("SELECT group_concat(Unvan) FROM (SELECT Unvan FROM rpt_OdemeDetay_Cari ORDER BY OdemeDetayRef)"))
        Assert.Equal(1000.25, CDbl(Deger("SELECT DtyTutar FROM rpt_OdemeDetay_Cari WHERE OdemeDetayRef = 1")))
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Public Sub SignatoryOrderIsSavedInTalimatImza()
        Hazirla()
        Dim f As frmGonder = Gonder()
        ' Both signatories start unordered (SiraNo 0) and are listed in lbTalimat.
        Assert.Equal(2, f.lbTalimat.Items.Count)
        For i As Integer = 1 To 2
            ' Index 0 is picked each time: a double-click moves the entry out of lbTalimat, so the
            ' next one moves to the top. SiraNo is given as 1, then 2.
            f.lbTalimat.SelectedIndex = 0
            Cagir(f, "lbTalimat_DoubleClick", Nothing, EventArgs.Empty)
        Next
        Assert.Equal("1:1,2:2", Deger("SELECT group_concat(TlmImzaRef || ':' || SiraNo) FROM TalimatImza"))
        f.lbTalimatSon.SelectedIndex = 1
        ' btnYukari moves the second entry above the first and saves both numbers: 1:2,2:1.
        Cagir(f, "btnYukari_Click", Nothing, EventArgs.Empty)
        Assert.Equal("1:2,2:1", Deger("SELECT group_concat(TlmImzaRef || ':' || SiraNo) FROM TalimatImza"))
        f.lbTalimatSon.SelectedIndex = 0
        ' Removing the top entry (ref 2) sets its SiraNo to 0 and renumbers the remaining ref 1
        ' from 2 to 1.
        Cagir(f, "lbTalimatSon_DoubleClick", Nothing, EventArgs.Empty)
        Assert.Equal("1:1,2:0", Deger("SELECT group_concat(TlmImzaRef || ':' || SiraNo) FROM TalimatImza"))
        Assert.Equal(1, f.lbTalimatSon.Items.Count)
    End Sub

    <Fact>
    Public Sub WrongFoldersPastDatesAndApprovalRulesStopTheJobs()
        Hazirla()
        Dim f As frmGonder = Gonder()
        ' A DT_DOSYA_GIDEN folder that does not exist stops both the file link and the second
        ' workbook link with a message.
        Parametre("DT_DOSYA_GIDEN", Path.Combine(giden, "yok"))
        Assert.Null(DosyaYarat(f))
        Assert.Contains(Mesajlar, Function(s) s.Contains("Giden Dosya Adresi uygun değil."))
        Cagir(f, "lblTalimatExcel2_LinkClicked", Nothing, Nothing)
        Assert.Contains(Mesajlar, Function(s) s.Contains("Giden dosya Adresi hatalı"))
        Parametre("DT_DOSYA_GIDEN", giden)
        ' With the first layout's template gone, that link stops with a message naming the missing
        ' file, and nothing is written to the outgoing folder.
        File.Delete(Path.Combine(doc, "ExcelTalimatTemp.xls"))
        Cagir(f, "lblTalimatExcel_LinkClicked", Nothing, Nothing)
        Assert.Contains(Mesajlar, Function(s) s.Contains("ExcelTalimatTemp.xls> adresinde bulunamadı"))
        Assert.Empty(Directory.GetFiles(giden))

        ' A past payment date blocks mailing: the message appears and no further frmMailGonder
        ' opens. The open count is taken before the click for comparison.
        Calistir("UPDATE Odeme SET OdemeTarih = '2020-01-02 00:00:00' WHERE OdemeRef = 1")
        Dim mailFormu As Integer = Application.OpenForms.OfType(Of frmMailGonder)().Count()
        Cagir(f, "lblDosyaEmail_LinkClicked", Nothing, Nothing)
        Assert.Contains(Mesajlar, Function(s) s.Contains("Geçmiş tarihli ödemeye ait dosya gönderemezsiniz"))
        Assert.Equal(mailFormu, Application.OpenForms.OfType(Of frmMailGonder)().Count())

        ' A payment over the firm's rule for "Dosya Oluşturma" waits for approval instead of a file.
        Calistir("INSERT INTO OnayKural VALUES (1, 2, 3, 1000, 1)")
        ' The rule's values 2, 3 and 1 come back as OnayAlanRef, OnayIslemRef and OnaySvyIst of
        ' the approval request, and the payment's 1750.5 total lies above its 1000.
        Cagir(f, "lblDosyaYarat_LinkClicked", Nothing, Nothing)
        Assert.Contains(Mesajlar, Function(s) s.Contains("1 seviyeli onay gerektiriyor"))
        Assert.Empty(Directory.GetFiles(giden))
        ' KayitRef 1 is the payment, and Kapali 0 leaves the request open.
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM OnayHareket WHERE OnayAlanRef = 2 AND OnayIslemRef = 3 AND KayitRef = 1 AND Kapali = 0 AND OnaySvyIst = 1"))
    End Sub
End Class
