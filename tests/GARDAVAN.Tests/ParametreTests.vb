' Parameters (frmParametre): firm and transfer parameters, folders, signatories, database path.
Public Class ParametreTests

    ''' <summary>
    ''' FirmaPrm reads a value stored per firm in FirmaParametre, keyed by firm number and parameter
    ''' name. Prm reads the Ondeger column of the shared Parametre table. The tests check folder
    ''' settings through the first and check transfer, mail and approval settings through the
    ''' second.
    ''' </summary>
    Private Shared Function FirmaPrm(ByVal firma As Integer, ByVal ad As String) As Object
        Return Deger("SELECT Deger FROM FirmaParametre WHERE FirmaRef = " & firma & " AND ParametreRef = '" & ad & "'")
    End Function

    Private Shared Function Prm(ByVal ad As String) As Object
        Return Deger("SELECT Ondeger FROM Parametre WHERE ParametreRef = '" & ad & "'")
    End Function

    <Fact>
    Public Sub FirmAndTransferParametersSaved()
        YeniVeritabani()
        Calistir("INSERT INTO Firma (FirmaRef, FirmaAd, SubeKod, HesapTip, DovizRef, Silindi) VALUES (2, 'IKINCI', 102, 0, 0, 0)")
        ' Each firm gets its own outgoing folder, so the rows saved for firm 1 and firm 2 can be
        ' told apart afterwards.
        Dim giden As String = Path.Combine(Path.GetTempPath(), "giden1"), giden2 As String = Path.Combine(Path.GetTempPath(), "giden2")
        Dim f As frmParametre = Ac(Of frmParametre)()
        Assert.Equal(DbYolu, f.txtVeriTabani.Text)
        Assert.Equal("gardavan", f.txtftpUserName.Text)
        Assert.Equal("gardavan", f.txtftpPassword.Text)

        ' Firm 1's folders, then firm 2's: switching firms keeps the edits of the one left.
        f.txtGidenDosyaAdr.Text = giden
        f.txtGelenDosyaAdr.Text = Path.GetTempPath()
        f.txtDekontKarakter.Text = "8"
        f.chkSifre.Checked = True
        ' Switching to firm 2 must empty the folder box while firm 1's unsaved edits are kept for
        ' the final save. chkSifre is not ticked again for firm 2, so firm 2's DT_DOSYA_SIFRE is
        ' later read as "0" against firm 1's "1".
        f.cbFirma.SelectedValue = 2
        Assert.Equal("", f.txtGidenDosyaAdr.Text)
        f.txtGidenDosyaAdr.Text = giden2
        f.txtftpUserName.Text = "ftpkul"
        f.txtftpPassword.Text = "ftp.gizli"
        f.txtSaticiOnayRef.Text = "2"

        ' A malformed e-mail address is refused, then the whole form is saved.
        f.txtodeme_mail.Text = "talimat.welveto"
        ' The address has no "@", so the save is refused before any firm row is written, and firm
        ' 2 still has no DT_DOSYA_GIDEN. With a valid address, the next save stores everything and
        ' disposes the form.
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Lütfen E-mail adresini kontrol ediniz", Mesajlar.Last())
        Assert.Null(FirmaPrm(2, "DT_DOSYA_GIDEN"))
        f.txtodeme_mail.Text = "talimat@firma.example"
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Değişiklikleriniz kaydedildi", Mesajlar.Last())
        Assert.True(f.IsDisposed)

        Assert.Equal(giden, FirmaPrm(1, "DT_DOSYA_GIDEN"))
        Assert.Equal(Path.GetTempPath(), FirmaPrm(1, "DT_DOSYA_GELEN"))
        Assert.Equal("8", FirmaPrm(1, "DT_DEKONT_KARAKTER"))
        Assert.Equal("1", FirmaPrm(1, "DT_DOSYA_SIFRE"))
        Assert.Equal(giden2, FirmaPrm(2, "DT_DOSYA_GIDEN"))
        Assert.Equal("0", FirmaPrm(2, "DT_DOSYA_SIFRE"))
        ' Firm 2 gets nine rows although only its folder was typed. The save therefore writes firm
        ' 2 parameters that were never edited, such as the "0" password flag.
        Assert.Equal(9L, Deger("SELECT COUNT(*) FROM FirmaParametre WHERE FirmaRef = 2"))
        Assert.Equal("ftpkul", Prm("TR_FTP_KULAD"))
        Assert.Equal("talimat@firma.example", Prm("TR_EMAIL_ODM"))
        Assert.Equal("2", Prm("ONY_SATICI"))
        ' The FTP password is kept encrypted: the stored text differs from what was typed but
        ' decrypts back to it with encryptSTR.EncrAK.
        Dim sifre As String = CStr(Prm("TR_FTP_SIFRE"))
        Assert.NotEqual("ftp.gizli", sifre)
        Assert.Equal("ftp.gizli", New encryptSTR.EncrAK().Decrypt_Stream(sifre))
        Assert.Equal("giden1", Path.GetFileName(parametreVer(1, "DT_DOSYA_GIDEN")))
        Assert.True(Mesajlar.All(Function(m) Not m.Contains("Hata Yeri")), String.Join(" | ", Mesajlar))
    End Sub

    <Fact>
    Public Sub SignatoriesAddedChangedDeleted()
        YeniVeritabani()
        Dim f As frmParametre = Ac(Of frmParametre)()
        f.tcParametre.SelectedTab = f.tpTalimat
        Cagir(f, "btnYeniTlm_Click", Nothing, EventArgs.Empty)
        f.txtAciklama.Text = "Ali Veli"
        ' The first save has a description but no short name and is refused with a message. The
        ' second save, with the short name set, inserts the row. A further save with new texts
        ' inserts a second row instead of changing the first.
        Cagir(f, "btnKaydetTlm_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Kısa Adı nı giriniz", Mesajlar.Last())
        f.txtTlmImzaKisaAd.Text = "AV"
        Cagir(f, "btnKaydetTlm_Click", Nothing, EventArgs.Empty)
        f.txtTlmImzaKisaAd.Text = "MK"
        f.txtAciklama.Text = "Mehmet Kara"
        Cagir(f, "btnKaydetTlm_Click", Nothing, EventArgs.Empty)
        ' Ordering by TlmImzaRef inside the subquery makes the concatenation follow insertion
        ' order, so refs 1 and 2 are checked for both content and order.
        Assert.Equal("AV|Ali Veli;MK|Mehmet Kara", Deger("SELECT GROUP_CONCAT(TlmImzaKisaAd || '|' || Aciklama, ';') FROM (SELECT * FROM TalimatImza ORDER BY TlmImzaRef)"))
        Assert.Equal(2, f.lvTalimat.Items.Count)

        ' Select the second, rename it; select the first, delete it.
        f.lvTalimat.Items(1).Selected = True
        ' The click loads the selected row for editing and relabels the save button "Güncelle", so
        ' the following save updates ref 2 in place.
        Cagir(f, "lvTalimat_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Güncelle", f.btnKaydetTlm.Text)
        f.txtAciklama.Text = "Mehmet Karaca"
        Cagir(f, "btnKaydetTlm_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Mehmet Karaca", Deger("SELECT Aciklama FROM TalimatImza WHERE TlmImzaRef = 2"))
        ' The selection is cleared first, so only item 0 is selected when the click and delete
        ' handlers read it. The delete removes the row itself: the unfiltered concatenation leaves
        ' only "MK".
        f.lvTalimat.SelectedItems.Clear()
        f.lvTalimat.Items(0).Selected = True
        Cagir(f, "lvTalimat_Click", Nothing, EventArgs.Empty)
        Cagir(f, "btnSilTlm_Click", Nothing, EventArgs.Empty)
        Assert.Equal("MK", Deger("SELECT GROUP_CONCAT(TlmImzaKisaAd) FROM TalimatImza"))
        Assert.Equal(1, f.lvTalimat.Items.Count)
        Assert.True(Mesajlar.All(Function(m) Not m.Contains("Hata Yeri")), String.Join(" | ", Mesajlar))
        f.Close()
    End Sub

    ' A new database path must name an existing file; once saved, the main form closes by design (here a
    ' main form of the test's own, not the test host).
    <Fact>
    Public Sub DatabasePathChangeClosesMainForm()
        YeniVeritabani()
        Dim ana As frmAnaMenu = Ac(Of frmAnaMenu)()
        ' The main form opened here must be the one registered in cls_Forms.fAna, because the
        ' successful save is checked by that reference being cleared.
        Assert.Same(ana, cls_Forms.fAna)
        Dim f As frmParametre = Ac(Of frmParametre)()
        Dim yeni As String = DbYolu & ".kopya.mdb"
        f.txtVeriTabani.Text = yeni
        ' No file exists at the suffixed path yet, so the save is refused and the db_Adres setting
        ' keeps the old path.
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains("Veritabanı Adresini hatalı girdiniz", Mesajlar.Last())
        Assert.Equal(DbYolu, GetSetting("GARDAVAN", "Parametre", "db_Adres", ""))

        ' Once a copy of the database exists at the new path, the save accepts it and stores it in
        ' the setting. It also disposes the main form and sets cls_Forms.fAna to Nothing; the
        ' parameter form is left for the test to dispose.
        File.Copy(DbYolu, yeni)
        Cagir(f, "btnKaydet_Click", Nothing, EventArgs.Empty)
        Assert.Contains("program kapanacak", Mesajlar.Last())
        Assert.Equal(yeni, GetSetting("GARDAVAN", "Parametre", "db_Adres", ""))
        Assert.True(ana.IsDisposed)
        Assert.Null(cls_Forms.fAna)
        f.Dispose()
    End Sub
End Class
