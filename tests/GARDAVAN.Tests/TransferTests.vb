Imports System.Net.Sockets

' FTP (ftp class) and SFTP (frmsFtp, opened from frmOdemeAkibet's button) against the
' local servers that .ci/servers.sh starts (127.0.0.1:21 and :22, user gardavan/gardavan).
Public Class TransferTests

    ' A server that is down fails the test with this message, rather than skipping it.
    Private Shared Sub SunucuAcik(ByVal port As Integer)
        Try
            Using t As New TcpClient("127.0.0.1", port)
            End Using
        Catch ex As SocketException
            Assert.Fail("No server on 127.0.0.1:" & port & " (start the local servers: bash .ci/servers.sh): " & ex.Message)
        End Try
    End Sub

    ' A local folder holding one file with unique name and content; returns the file's name.
    Private Shared Function YerelDosya(ByRef klasor As String) As String
        klasor = Path.Combine(Path.GetTempPath(), "transfer_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(klasor, "GIDEN"))
        Directory.CreateDirectory(Path.Combine(klasor, "GELEN"))
        Dim ad As String = "talimat_" & Guid.NewGuid().ToString("N") & ".txt"
        File.WriteAllText(Path.Combine(klasor, "GIDEN", ad), "B1234567 " & ad)
        Return ad
    End Function

    <Fact>
    Public Sub FtpClassConnectsUploadsAndDownloads()
        SunucuAcik(21)
        Dim klasor As String = Nothing
        Dim ad As String = YerelDosya(klasor)
        Dim olaylar As New List(Of String)
        Dim c As New ftp("127.0.0.1", 21, "gardavan", "gardavan")
        AddHandler c.OnconnectionState, Sub(s, e) olaylar.Add("baglanti " & e.Data)
        AddHandler c.OnLoginState, Sub(s, e) olaylar.Add("giris " & e.Data)
        AddHandler c.OnSendFile, Sub(s, e) olaylar.Add("gonder " & e.Data)
        AddHandler c.OnGetFile, Sub(s, e) olaylar.Add("al " & e.Data)
        ' As frmFTP2Welveto joins it: connect, login, root, send, list, get, disconnect.
        c.Connect()
        c.Login()
        c.FRemoteAdres = "/"
        c.degisFolder(c.FRemoteAdres)
        c.FRemotePath = c.FRemoteAdres + "/" + ad
        c.FLocalPath = klasor + "\GIDEN\" + ad
        c.SendFile()
        c.GetDirectoryList()
        Assert.Contains(c.items, Function(i) i.Name = ad)
        c.FLocalPath = klasor + "\GELEN\" + ad
        c.GetFile()
        c.Disconnect()
        Assert.Equal({"baglanti True", "giris True", "gonder True", "baglanti True", "al True", "baglanti False"}, olaylar)
        Assert.Equal("B1234567 " & ad, File.ReadAllText(Path.Combine(klasor, "GELEN", ad)))

        ' A wrong password is reported as a failed login.
        olaylar.Clear()
        c = New ftp("127.0.0.1", 21, "gardavan", "yanlis")
        AddHandler c.OnLoginState, Sub(s, e) olaylar.Add("giris " & e.Data)
        c.Connect()
        c.Login()
        Assert.Equal({"giris False"}, olaylar)
    End Sub

    ' frmOdemeAkibet's sFTP button opens frmsFtp on the firm's incoming folder with the Parametre
    ' TR_FTP_* rows; the user connects, lists, sends a file and fetches it into DT_DOSYA_GELEN.
    <Fact>
    Public Sub SftpFromAkibetConnectsListsUploadsAndDownloads()
        SunucuAcik(22)
        YeniVeritabani()
        Dim klasor As String = Nothing
        Dim ad As String = YerelDosya(klasor)
        Calistir("UPDATE FirmaParametre SET Deger = '" & Path.Combine(klasor, "GELEN") & "' WHERE FirmaRef = 1 AND ParametreRef = 'DT_DOSYA_GELEN'")
        Dim akb As frmOdemeAkibet = Ac(Of frmOdemeAkibet)()
        Cagir(akb, "btnsFtp_Click", Nothing, EventArgs.Empty)
        Application.DoEvents()
        Dim f As frmsFtp = Application.OpenForms.OfType(Of frmsFtp)().Last()
        Assert.Equal(Path.Combine(klasor, "GELEN"), f.txtDizinAd.Text)
        Assert.Equal("127.0.0.1", f.txtIP.Text)

        Cagir(f, "btnBaglan_Click", Nothing, EventArgs.Empty)
        Assert.Empty(Mesajlar)
        f.txtDosyaAd.Text = klasor & "\GIDEN\" & ad
        Cagir(f, "btnDosyaGonder_Click", Nothing, EventArgs.Empty)
        Dim satir As ListViewItem = f.lvFtp.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(2).Text = ad)
        Assert.Equal("2", satir.SubItems(1).Text)

        satir.Selected = True
        Cagir(f, "btnDosyaAl_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Mesajlar, Function(m) m.Contains("Dosya başarıyla alındı"))
        Assert.Equal("B1234567 " & ad, File.ReadAllText(Path.Combine(klasor, "GELEN", ad)))

        Cagir(f, "btnBaglantiKes_Click", Nothing, EventArgs.Empty)
        Assert.Equal(0, f.lvFtp.Items.Count)
        f.Close()
        akb.Close()
    End Sub
End Class
