' A form that connects to an FTP server, browses its folders, downloads a chosen file into a local
' folder and uploads a local text file. It uses the ftp wrapper class and reports
' BytesRoad.Net.Ftp errors in message boxes. The caller fills the public fields before the form
' loads; Load reads them to set permissions and default paths. Connecting creates clsHand and
' hooks its events, which write to the log box, so clsHand being Nothing is how the other buttons
' tell there is no session. Each successful send state writes a log entry against pOdemeRef.
Imports CysaRo

Public Class frmFTP2Welveto
    ''' <summary>
    ''' Holds the live FTP session; it is reset to Nothing when the login fails or on disconnect,
    ''' and the transfer buttons refuse to run while it is Nothing.
    ''' </summary>
    Public clsHand As ftp
    ''' <summary>
    ''' Set only by OnLoginState during Login; btnBaglan_Click reads it right after Login to decide
    ''' whether to keep the session.
    ''' </summary>
    Private pGirisOldu As Boolean
    ''' <summary>
    ''' Payment key for the log entry written after a successful upload; with the default 0,
    ''' yetkiIslem disables the send button.
    ''' </summary>
    Public pOdemeRef As Long = 0
    ''' <summary>
    ''' Must be set before the form is shown, because Load copies them into the path text boxes.
    ''' </summary>
    Public f_GidenAdres, f_GidenDosya, f_GelenAdres As String
    Public Sub New()

        MyBase.New()
        InitializeComponent()

        'ilk sıkıntı önleme amaçlı
        SendKeys.Send("%")
        SendKeys.Send("%")

    End Sub
    ''' <summary>
    ''' Turns the transfer buttons on for admins or users who pass the permission check. The
    ''' pOdemeRef test comes last, so it disables sending even for admins when there is no payment.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) = True Then
            btnDosyaGonder.Enabled = True
            btnDosyaAl.Enabled = True
        ElseIf OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 7) Then        'icerik-Odeme puantaj kodu 3 , Welveto Dosya transferi 7 
            btnDosyaGonder.Enabled = True
            btnDosyaAl.Enabled = True
        End If

        If pOdemeRef = 0 Then
            btnDosyaGonder.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the FTP address, user name and password from the Parametre rows of the Transfer group;
    ''' the port box is not filled here.
    ''' </summary>
    Private Sub paramGetir()
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()
        Dim rdr As OleDb.OleDbDataReader
        Dim strSQL As String = "SELECT * FROM Parametre WHERE Grup = 'Transfer'"
        Dim cmd As New OleDb.OleDbCommand(strSQL, cnn)
        rdr = cmd.ExecuteReader()

        Do While rdr.Read
            Select Case rdr("ParametreRef")
                Case "TR_FTP_IP"
                    txtIP.Text = rdr("Ondeger").ToString
                Case "TR_FTP_KULAD"
                    txtUser.Text = rdr("Ondeger").ToString
                Case "TR_FTP_SIFRE"
                    ' An empty stored value is left empty rather than passed to Decrypt_Stream.
                    If rdr("Ondeger").ToString = "" Then
                        txtPass.Text = ""
                    Else
                        txtPass.Text = EncrAK1.Decrypt_Stream(rdr("Ondeger").ToString)
                    End If
            End Select
        Loop
        rdr.Close()
        cnn.Close()


    End Sub
    ''' <summary>
    ''' Rebuilds the list for the remote folder chosen by pListTip. 0 goes up one level, 1 goes into
    ''' the selected folder, 2 reloads the current one. Column 1 of each row holds a type code (0
    ''' up, 1 folder, 2 file) and column 2 holds the name. lvFtp_DoubleClick and the download button
    ''' rely on these columns.
    ''' </summary>
    Private Sub lvFtp_Doldur(ByVal pListTip As Integer)
        Dim j, k As Integer
        Dim s As String
        Dim pHata As String = "Hata Yeri : frmFTP" + vbCr + "Hata fonksiyonu : lvFtp_Doldur()" + vbCr
        Try
            s = clsHand.FRemoteAdres
            Select Case pListTip
                Case 0 'geri tusundan geliyor
                    ' Going up cuts at the last slash: "/a/b" becomes "/a", while "/a" has only
                    ' one slash and becomes the root "/".
                    If InStr(1, s, "/") = InStrRev(s, "/") Then
                        s = "/"
                    Else
                        s = Mid(s, 1, InStrRev(s, "/") - 1)
                    End If
                Case 1 'directora benzeyen adrese tıklandıysa
                    ' Example: at "/a" with folder "b" selected, the new path is "/a/b".
                    s = s + "/" + lvFtp.SelectedItems(0).SubItems(2).Text
                Case 2
            End Select

            lvFtp.Items.Clear()
            ' Below the root, the first row is a nameless up entry with code 0, so double-clicking
            ' it sends 0 here and moves to the parent.
            If Len(s) > 1 Then
                lvFtp.Items.Add("")
                lvFtp.Items(j).ImageIndex = 0
                lvFtp.Items(j).SubItems.Add("0")
                lvFtp.Items(j).SubItems.Add("")
                j = j + 1
            End If
            ' FRemoteAdres is updated only after degisFolder returns, so if the folder change
            ' throws, the previous address is kept.
            clsHand.degisFolder(s)
            clsHand.FRemoteAdres = s
            clsHand.GetDirectoryList()

            If clsHand.items.Length > 0 Then
                ' Two passes over the same items put all folders before all files; j keeps
                ' counting across both so Items(j) is always the row just added.
                For k = 0 To clsHand.items.Length - 1 'mevcut klasöredir directory alındı
                    If clsHand.items(k).ItemType = BytesRoad.Net.Ftp.FtpItemType.Directory Then
                        lvFtp.Items.Add("")
                        lvFtp.Items(j).SubItems.Add("1")
                        lvFtp.Items(j).SubItems.Add(clsHand.items(k).Name.ToString)
                        lvFtp.Items(j).ImageIndex = 1
                        j = j + 1
                    End If
                Next
                For k = 0 To clsHand.items.Length - 1
                    If clsHand.items(k).ItemType = BytesRoad.Net.Ftp.FtpItemType.File Then
                        lvFtp.Items.Add("")
                        lvFtp.Items(j).SubItems.Add("2")
                        lvFtp.Items(j).SubItems.Add(clsHand.items(k).Name.ToString)
                        lvFtp.Items(j).ImageIndex = 2
                        j = j + 1
                    End If
                Next
            End If


        Catch ex As BytesRoad.Net.Ftp.FtpErrorException
            MessageBox.Show(pHata + "FTP adresinden dosya isimleri alınamadı" + vbCr + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Each of these handlers appends a line to the log text and then selects all of it so the box
    ''' scrolls to the newest line.
    ''' </summary>
    Private Sub OnSendFile(ByVal sender As Object, ByVal e As PutFileargs)
        txtLog.AppendText(vbCrLf & "* Send State=" + e.Data.ToString)
        ' A true send state also writes the transfer log entry, so the log is written from the
        ' event rather than from btnDosyaGonder_Click.
        If e.Data Then logOlustur()
        txtLog.SelectAll()
        txtLog.ScrollToCaret()
    End Sub

    Private Sub OnGetFile(ByVal sender As Object, ByVal e As GetFileargs)
        txtLog.AppendText(vbCrLf & "* GetFile State=" + e.Data.ToString)
        txtLog.SelectAll()
        txtLog.ScrollToCaret()
    End Sub

    Private Sub OnTCPHandlerReturnCodes(ByVal sender As Object, ByVal e As Args)
        txtLog.AppendText(vbCrLf & "* " & e.Data)
        txtLog.SelectAll()
        txtLog.ScrollToCaret()
    End Sub

    Private Sub OnConnectionState(ByVal sender As Object, ByVal e As Connectargs)
        txtLog.AppendText(vbCrLf & "* Connection State=" + e.Data.ToString)
        txtLog.SelectAll()
        txtLog.ScrollToCaret()
    End Sub
    Private Sub OnLoginState(ByVal sender As Object, ByVal e As Loginargs)
        ' Its value is read by btnBaglan_Click right after Login returns.
        pGirisOldu = CBool(e.Data)
        txtLog.AppendText(vbCrLf & "* Logon State=" + e.Data.ToString)
        txtLog.SelectAll()
        txtLog.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' Writes an WelvetoTransfer entry for the current payment (Odeme table, OdemeRef key) under the
    ''' signed-in user.
    ''' </summary>
    Private Sub logOlustur()
        Dim clsLogHand As New cls_Log
        With clsLogHand
            .TabloAd = "Odeme"
            .KulRef = AKulRef
            .RefNoAd = "OdemeRef"
            .IslemTip = cls_Log.EnmIslemTip.WelvetoTransfer
            .RefNo = pOdemeRef
            .logYukle()
        End With
    End Sub
    ''' <summary>
    ''' Runs permissions first, then parameters, then fills the paths from the caller's fields; a
    ''' named outgoing file takes priority over the outgoing folder.
    ''' </summary>
    Private Sub frmFTP2Welveto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            yetkiIslem()
            paramGetir()
            txtDizinAd.Text = f_GelenAdres
            If f_GidenDosya = "" Then
                txtDosyaAd.Text = f_GidenAdres
            Else
                txtDosyaAd.Text = f_GidenDosya
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : frmFTP2Welveto_Load()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the session if there is one before closing; any error is shown and logged.
    ''' </summary>
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Try
            ErrorProvider1.Dispose()
            If IsNothing(clsHand) = False Then
                clsHand.Disconnect()
            End If
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : btnCikis_Click()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub lvFtp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFtp.DoubleClick
        Try
            ' Rows of code 2 are files and cannot be opened. Code 0 or 1 is passed on as pListTip,
            ' so the up row and folder rows navigate. With no row selected, SelectedItems(0)
            ' throws and the catch reports it.
            If lvFtp.Items.Count = 0 Then Exit Sub
            If lvFtp.SelectedItems(0).SubItems(1).Text = "2" Then Exit Sub 'dosya ise iptal
            lvFtp_Doldur(CLng(lvFtp.SelectedItems(0).SubItems(1).Text))
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : lvFtp_DoubleClick()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces any earlier session. A failure while disconnecting the old one is only logged, so a
    ''' new connection is still attempted.
    ''' </summary>
    Private Sub btnBaglan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaglan.Click
        Try
            ErrorProvider1.Dispose()
            If IsNothing(clsHand) = False Then
                Try
                    clsHand.Disconnect()
                Catch exKes As Exception
                    LogManager.Log(Me.Name, exKes.ToString, LogManager.LogType.Error)
                End Try
                clsHand = Nothing
            End If
            ' The port text is converted to Int32 and then to Short; non-numeric text or a value
            ' above 32767 throws and goes to the outer catch.
            clsHand = New ftp(txtIP.Text.ToString, _
                                     CType(Convert.ToInt32(txtPort.Text.ToString), Short), _
                                     txtUser.Text.ToString, txtPass.Text.ToString)
            clsHand.FTimeout = 10000
            ' The handlers are attached before Connect and Login so the connection and login
            ' events reach the log box and set pGirisOldu.
            AddHandler clsHand.OnTcpEvent, AddressOf OnTCPHandlerReturnCodes
            AddHandler clsHand.OnconnectionState, AddressOf OnConnectionState
            AddHandler clsHand.OnLoginState, AddressOf OnLoginState
            AddHandler clsHand.OnSendFile, AddressOf OnSendFile
            AddHandler clsHand.OnGetFile, AddressOf OnGetFile

            Dim pHata As String = "Hata Yeri : frmFTP" + vbCr + "Hata fonksiyonu : btnBaglan_Click()" + vbCr + "<Bağlanamadı>" + vbCr
            ' Reset before connecting so a True left from an earlier session cannot keep a failed
            ' one.
            pGirisOldu = False
            Try
                clsHand.Connect()
                clsHand.Login()
                ' A new session always starts browsing at the root, and mode 2 lists it without
                ' changing the path.
                clsHand.FRemoteAdres = "/"
                lvFtp_Doldur(2)
            Catch ex As BytesRoad.Net.Ftp.FtpProtocolException
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As BytesRoad.Net.Ftp.FtpAccountRequiredException
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As BytesRoad.Net.Ftp.FtpFatalErrorException
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As BytesRoad.Net.Ftp.FtpTimeoutException
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As Exception
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' When login did not succeed, whether through an exception or a false login state, the
            ' session is dropped so clsHand stays Nothing.
            If Not pGirisOldu Then
                clsHand.Disconnect()
                clsHand = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : btnBaglan_Click()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the session and empties the list. If clsHand is already Nothing, the call throws and
    ''' the inner catch shows it as not disconnected.
    ''' </summary>
    Private Sub btnBaglantiKes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaglantiKes.Click
        Try
            Dim pHata As String = "Hata Yeri : frmFTP" + vbCr + "Hata fonksiyonu : btnBaglantiKes_Click()" + vbCr + "Bağlantı kopmadı" + vbCr
            Try
                clsHand.Disconnect()
                clsHand = Nothing
                lvFtp.Items.Clear()
            Catch ex As BytesRoad.Net.Ftp.FtpAbortedException
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As BytesRoad.Net.Ftp.FtpFatalErrorException
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As Exception
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : btnBaglantiKes_Click()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the folder dialog from the current download folder, or from GELEN under the startup
    ''' path. The dialog's result is not checked: after Cancel, SelectedPath still holds that
    ''' starting path, which is then written to the box.
    ''' </summary>
    Private Sub btnDizinSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDizinSec.Click
        Dim dlg As New FolderBrowserDialog
        Try

            If txtDizinAd.Text <> "" Then
                dlg.SelectedPath = txtDizinAd.Text
            Else
                dlg.SelectedPath = Application.StartupPath + "\GELEN"
            End If

            dlg.ShowDialog()
            If dlg.SelectedPath <> "" Then
                txtDizinAd.Text = dlg.SelectedPath
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : btnDizinSec_Click()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Offers only .txt files. The starting directory is whatever the box holds, which Load may
    ''' have set to a file path. On Cancel, FileName is empty and the box is unchanged.
    ''' </summary>
    Private Sub btnDosyaSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaSec.Click
        Dim dlg As New OpenFileDialog
        Try
            If Me.txtDosyaAd.Text <> "" Then
                dlg.InitialDirectory = txtDosyaAd.Text
            Else
                dlg.InitialDirectory = Application.StartupPath + "\GIDEN"
            End If
            dlg.Filter = "txt files (*.txt)|*.txt"
            dlg.ShowDialog()
            If dlg.FileName <> "" Then
                txtDosyaAd.Text = dlg.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : btnDosyaSec_Click()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in order: a live session, a non-empty list, a file row (code 2), and an existing
    ''' local folder. If no row is selected, SelectedItems(0) throws and the outer catch reports it.
    ''' </summary>
    Private Sub btnDosyaAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaAl.Click
        Try
            If IsNothing(clsHand) Then
                MessageBox.Show("Welveto ile FTP bağlantı kurulmadı yada bağlantı koptu", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If lvFtp.Items.Count = 0 Then Exit Sub
            If lvFtp.SelectedItems(0).SubItems(1).Text <> "2" Then
                MessageBox.Show("Lütfen Dosya seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not folderVarmi(txtDizinAd.Text) Then
                MessageBox.Show("Lütfen Dosyanın indirileceği bir dizin seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Example: folder C:\X with file a.txt in remote folder /in gives local C:\X\a.txt and
            ' remote /in/a.txt.
            clsHand.FLocalPath = txtDizinAd.Text + "\" + lvFtp.SelectedItems(0).SubItems(2).Text
            clsHand.FRemotePath = clsHand.FRemoteAdres + "/" + lvFtp.SelectedItems(0).SubItems(2).Text
            Try
                clsHand.GetFile()
                MessageBox.Show("Dosya başarıyla alındı", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                Dim pHata As String = "Hata Yeri : frmFTP" + vbCr + "Hata fonksiyonu : btnDosyaAl_Click()" + vbCr + "Dosya Alınamadı" + vbCr
                MessageBox.Show(pHata + ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : btnDosyaAl_Click()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uploads the chosen local file under the same name into the remote folder being browsed, then
    ''' reloads the list so it appears. The log entry comes from the OnSendFile event.
    ''' </summary>
    Private Sub btnDosyaGonder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaGonder.Click

        Try
            If IsNothing(clsHand) Then
                MessageBox.Show("Welveto ile FTP bağlantı kurulmadı yada bağlantı koptu", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not dosyaVarmi(txtDosyaAd.Text) Then
                MessageBox.Show("Lütfen gönderilecek dosyayı seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim pDosyaAd As String
            ' The name is taken after the last backslash: for "C:\GIDEN\x.txt", InStrRev returns 9
            ' and Mid from 10 gives "x.txt".
            pDosyaAd = Mid(txtDosyaAd.Text, InStrRev(txtDosyaAd.Text, "\") + 1)
            clsHand.FRemotePath = clsHand.FRemoteAdres + "/" + pDosyaAd
            clsHand.FLocalPath = txtDosyaAd.Text

            clsHand.SendFile()
            lvFtp_Doldur(2)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + "Hata fonksiyonu : btnDosyaGonder_Click()" + vbCr + "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub


End Class
