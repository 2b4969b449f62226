' Passwords (Globals.kulSifreVer), the encrypted instruction file (cls_TriDes, Sifrele) and the
' mail control of maildll.
Public Class SifrelemeTests

    Private Function GeciciKlasor() As String
        ' Each call makes a new, uniquely named folder under the temp path, so tests do not see
        ' each other's files.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "sfr_" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    <Fact>
    Public Sub KulSifreVerGivesTheDecryptedPassword()
        YeniVeritabani()
        Dim enc As New encryptSTR.EncrAK
        ' User 2's password is stored encrypted with EncrAK, and user 3's is empty. kulSifreVer
        ' gives the decrypted text for user 2 and "admin" for the seeded user 1. It gives an empty
        ' string for both the empty password and the missing user 9, without any message.
        Calistir("INSERT INTO Kullanicilar VALUES (2, 'veli', '" & enc.Encrypt_Stream("Gizli-Şifre 7") & "', 'Veli Can', 0, 0)")
        Calistir("INSERT INTO Kullanicilar VALUES (3, 'ayse', '', 'Ayşe Ak', 0, 0)")
        Assert.Equal("Gizli-Şifre 7", kulSifreVer(2))
        Assert.Equal("admin", kulSifreVer(1))
        Assert.Equal("", kulSifreVer(3))
        Assert.Equal("", kulSifreVer(9))
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Public Sub TriDesEncryptsAFileLineByLineAndDecryptsItBack()
        MesajlariYakala()
        Dim dir As String = GeciciKlasor()
        Dim duz As String = Path.Combine(dir, "talimat.txt"), sifreli As String = Path.Combine(dir, "talimat.enc"), geri As String = Path.Combine(dir, "geri.txt")
        Dim satirlar As String() = {"X0000001 DEMO", "B46 101 1234567 250,00", "T0000002"}
        File.WriteAllLines(duz, satirlar, System.Text.Encoding.Default)

        Dim td As New cls_TriDes
        ' Encrypt_Stream returns 0 on success. Three plain lines give four encrypted lines, none
        ' of which shows the plain text or the "URF1" header.
        Assert.Equal(0, td.Encrypt_Stream("URF1", Mykey, duz, sifreli))
        Dim yazilan As String() = File.ReadAllLines(sifreli)
        Assert.Equal(4, yazilan.Length)
        Assert.DoesNotContain(yazilan, Function(s) s.Contains("DEMO") OrElse s.Contains("URF1"))
        ' Decrypting with Mykey returns a text starting "0-" and restores the three lines exactly.
        Assert.Equal("0-Ok-Decrypt Yapıldı.", td.Decrypt_Stream(Mykey, sifreli, geri))
        Assert.Equal(satirlar, File.ReadAllLines(geri))
        ' Another key can't read it.
        Assert.StartsWith("3-", td.Decrypt_Stream("baska anahtar", sifreli, geri))
    End Sub

    ' Sifrele.sifreleTxt removes the plain file only when the encrypted one was written.
    <Fact>
    Public Sub SifreleTxtRemovesThePlainFileOnlyAfterSuccess()
        MesajlariYakala()
        Dim dir As String = GeciciKlasor()
        Dim duz As String = Path.Combine(dir, "talimat.txt"), sifreli As String = Path.Combine(dir, "talimat.enc")
        File.WriteAllLines(duz, {"X0000001 DEMO", "T0000001"})

        ' A target inside a missing folder fails: the call returns False, the plain file is kept
        ' and exactly one message is captured. A writable target returns True and deletes the
        ' plain file, whose content still decrypts with Mykey.
        Assert.False(sifreleTxt("URF1", duz, Path.Combine(dir, "yok", "talimat.enc")))
        Assert.True(File.Exists(duz))
        Assert.Contains("Encrypt Yazılacak Dosya Hatası", Mesajlar.Single())

        Assert.True(sifreleTxt("URF1", duz, sifreli))
        Assert.False(File.Exists(duz))
        Dim geri As String = Path.Combine(dir, "geri.txt")
        Assert.StartsWith("0-", New cls_TriDes().Decrypt_Stream(Mykey, sifreli, geri))
        Assert.Equal({"X0000001 DEMO", "T0000001"}, File.ReadAllLines(geri))
    End Sub

    ' The host fills the control and presses Send; the message lands in the outbox and an
    ' Odeme_Log row (LogIslemRef 6) is written for the payment, on the first and on a later send.
    <Fact>
    Public Sub MailControlSendsToTheOutboxAndLogsThePayment()
        YeniVeritabani()
        Dim outbox As String = GeciciKlasor()
        ' Both sends are expected as subfolders of the folder named by MAIL_OUTBOX. Payment 5
        ' supplies the amount, count and branch that the log rows are checked against.
        Environment.SetEnvironmentVariable("MAIL_OUTBOX", outbox)
        Dim ek As String = Path.Combine(GeciciKlasor(), "talimat.txt")
        File.WriteAllText(ek, "X0000001 DEMO")
        Calistir("INSERT INTO Odeme (OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, Adet, Tutar) VALUES (5, '2026-12-15 00:00:00', 1, 101, 0, 2, 300.5)")

        Dim frm As New Form
        Dim m As New maildll.mail
        ' The control is placed on a shown form and given the connection string, user 1 and
        ' payment 5 before Send is pressed.
        frm.Controls.Add(m)
        frm.Show()
        m.cnnstr = Globals.cnnStr
        m.AKulRef = 1
        m.pOdemeRef = 5
        m.txtTo.Text = "banka@example.com"
        m.txtCC.Text = "muhasebe@example.com"
        m.txtSubject.Text = "Talimat 5"
        m.txtBody.Text = "Talimat ektedir."
        m.txtFile.Text = ek
        m.btnSend.PerformClick()
        Assert.True(m.isSend)
        ' The second send takes the fresh-connection branch; a missing attachment is skipped.
        m.txtFile.Text = Path.Combine(outbox, "yok.txt")
        m.btnSend.PerformClick()
        Assert.True(m.isSend)
        frm.Close()

        ' Sorting the subfolder names is relied on to put the first send first. The first folder
        ' holds mail.txt and a copy of the attachment; the second holds only mail.txt.
        Dim mesajlar As String() = Directory.GetDirectories(outbox).OrderBy(Function(d) d).ToArray()
        Assert.Equal(2, mesajlar.Length)
        Dim ilk As String = File.ReadAllText(Path.Combine(mesajlar(0), "mail.txt"))
        Assert.Contains("To: banka@example.com", ilk)
        Assert.Contains("CC: muhasebe@example.com", ilk)
        Assert.Contains("Subject: Talimat 5", ilk)
        Assert.Contains("Talimat ektedir.", ilk)
        Assert.Equal("X0000001 DEMO", File.ReadAllText(Path.Combine(mesajlar(0), "talimat.txt")))
        Assert.Equal({"mail.txt"}, Directory.GetFiles(mesajlar(1)).Select(Function(f) Path.GetFileName(f)).ToArray())

        ' Each send logs one row, so two rows match, both dated today.
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = 5 AND LogIslemRef = 6 AND LogKulRef = 1 AND Tutar = 300.5 AND Adet = 2 AND SubeKod = 101"))
        Assert.Equal(Date.Today, CDate(Deger("SELECT MIN(LogTarih) FROM Odeme_Log")).Date)
    End Sub
End Class
