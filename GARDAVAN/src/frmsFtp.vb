' Windows Forms dialog for browsing an SFTP server, downloading a selected remote file into a
' local folder and uploading a local file into the current remote directory. On load it enables
' the transfer buttons from permission checks and fills host, user and password from the
' 'Transfer' rows of the Parametre table. Connecting creates a fresh Rebex Sftp client on port 22,
' wires four event handlers that append to the log box, logs in and fills the list. The objFtp
' field is the shared state: every transfer handler first checks it for Nothing, and disconnect
' and exit dispose and clear it. Each list row keeps a type code in sub-item 1 and a name in
' sub-item 2, which the double-click and download handlers read back.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Net.Sockets
Imports Rebex
Imports CysaRo

Public Class frmsFtp

    ''' <summary>
    ''' Active client; Nothing means not connected. It is assigned in btnBaglan_Click and cleared on
    ''' exit, on disconnect, or when connect or login raises an SftpException.
    ''' </summary>
    Private objFtp As Rebex.Net.Sftp
    ''' <summary>
    ''' Read in yetkiIslem during Load, where zero disables upload, and written as the record
    ''' reference by logOlustur after an upload; it only affects the buttons if set before the form
    ''' is shown.
    ''' </summary>
    Public pOdemeRef As Int64 = 0
    ''' <summary>
    ''' Fallback for the upload file box, used only when f_GidenDosya is empty.
    ''' </summary>
    Public f_GidenAdres As String
    Public f_GidenDosya As String
    ''' <summary>
    ''' Initial local download folder, copied into txtDizinAd on load.
    ''' </summary>
    Public f_GelenAdres As String


    Public Sub New()
        InitializeComponent()
        'InitializeComponent(); komutundan sonra yapılacak işlemler için
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub


    ''' <summary>
    ''' The two grants only ever enable the buttons; if neither check passes they keep their
    ''' designer state. The pOdemeRef test runs last, so it disables upload even for an admin.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) = True Then
            btnDosyaGonder.Enabled = True
            btnDosyaAl.Enabled = True
        ElseIf OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 7) Then
            btnDosyaGonder.Enabled = True
            btnDosyaAl.Enabled = True
        End If

        If pOdemeRef = 0 Then
            btnDosyaGonder.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Only the three TR_FTP_* keys are used; other rows in the group are ignored, and a missing
    ''' key leaves its textbox unchanged. The password is decrypted only when the stored value is
    ''' non-empty.
    ''' </summary>
    Private Sub paramGetir()
        Dim baglanti As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        baglanti.ConnectionString = cnnStr
        baglanti.Open()

        Dim komutStr As String = "SELECT * FROM Parametre WHERE Grup = 'Transfer'"
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(komutStr, baglanti)
        Dim dr As OleDb.OleDbDataReader
        dr = cmd.ExecuteReader()

        Do While dr.Read()
            Select Case dr("ParametreRef")
                Case "TR_FTP_IP"
                    txtIP.Text = dr("Ondeger").ToString
                Case "TR_FTP_KULAD"
                    txtUser.Text = dr("Ondeger").ToString
                Case "TR_FTP_SIFRE"
                    If dr("Ondeger").ToString = "" Then
                        txtPass.Text = ""
                    Else
                        txtPass.Text = EncrAK1.Decrypt_Stream(dr("Ondeger").ToString)
                    End If
            End Select

        Loop
        dr.Close()
        baglanti.Close()

    End Sub

    'pListTip : 1-> Listede seçili klasörü içine girmek için, 
    'pListTip : 0-> Listede seçili klasörün üst klasöre çıkmak için, 
    'pListTip : 2-> Ftpnin bulunduğu kök dizini listelemek için,bağlanma sonrası
    Private Sub lvFtp_Doldur(ByVal pListTip As Int32)
        Dim i, j As Int32
        j = 0
        i = 0

        Dim ff As Rebex.Net.SftpItemCollection = Nothing
        Dim pKlasorAdi As String = Nothing

        Dim pHataYeri As String = "Hata Yeri : frmsFtp" & Chr(13) & _
                "Hata fonksiyonu : lvFtp_Doldur()" & Chr(13)

        Try
            Select Case pListTip

                Case 0
                    pKlasorAdi = ".."
                Case 1
                    ' Needs a selected row; with none, SelectedItems(0) throws and the generic
                    ' catch below shows it.
                    pKlasorAdi = lvFtp.SelectedItems(0).SubItems(2).Text
                Case 2
                    ' Used after connecting and after an upload.
                    pKlasorAdi = ""
            End Select

            objFtp.ChangeDirectory(pKlasorAdi)
            ff = objFtp.GetList()
            lvFtp.Items.Clear()

            ' A parent row is added only when the current path is longer than one character, so
            ' "/" gets none while "/in" gets one. Items(j) works because j always equals the
            ' number of rows appended so far.
            If Len(objFtp.GetCurrentDirectory) > 1 Then
                lvFtp.Items.Add("")
                lvFtp.Items(j).ImageIndex = 0
                lvFtp.Items(j).SubItems.Add("0")
                lvFtp.Items(j).SubItems.Add("")
                j = j + 1
            End If

            ' Two passes put every folder before every file; entries that are neither are skipped.
            For i = 0 To ff.Count - 1
                If ff.Item(i).IsDirectory Then
                    lvFtp.Items.Add("")
                    lvFtp.Items(j).SubItems.Add("1")
                    lvFtp.Items(j).SubItems.Add(ff.Item(i).Name.ToString)
                    lvFtp.Items(j).ImageIndex = 1
                    j = j + 1
                End If
            Next

            For i = 0 To ff.Count - 1
                If ff.Item(i).IsFile Then
                    lvFtp.Items.Add("")
                    lvFtp.Items(j).SubItems.Add("2")
                    lvFtp.Items(j).SubItems.Add(ff.Item(i).Name.ToString)
                    lvFtp.Items(j).ImageIndex = 2
                    j = j + 1
                End If
            Next
        Catch ex As Rebex.Net.SftpException
            MessageBox.Show(pHataYeri & "sFTP adresinden dosya isimleri alınamadı" & Chr(13) & ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(pHataYeri & ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Attached in btnBaglan_Click. SelectAll followed by ScrollToCaret moves the caret to the end
    ''' so the newest line stays visible; the other log handlers do the same.
    ''' </summary>
    Public Sub ResponseRead(ByVal sender As Object, ByVal e As Rebex.Net.SftpResponseReadEventArgs)
        Me.txtLog.AppendText(vbCrLf + "* " + e.Response)
        Me.txtLog.SelectAll()
        Me.txtLog.ScrollToCaret()
    End Sub
    Public Sub CommandSent(ByVal sender As Object, ByVal e As Rebex.Net.SftpCommandSentEventArgs)
        Dim cmd As String = e.Command.ToString()

        If cmd IsNot Nothing Then
            ' A command longer than four characters that starts with PASS is replaced before
            ' logging, so "PASS secret" is logged as "PASS ***" while a bare "PASS" is logged
            ' unchanged.
            If cmd.Length > "PASS".Length Then
                If cmd.IndexOf("PASS") = 0 Then
                    cmd = "PASS ***"
                End If
            End If
        End If

        Me.txtLog.AppendText(vbCrLf + "* Send State=" + cmd)
        Me.txtLog.SelectAll()
        Me.txtLog.ScrollToCaret()

    End Sub
    Public Sub TransferProgress(ByVal sender As Object, ByVal e As Rebex.Net.SftpTransferProgressEventArgs)

        ' Only intermediate events while downloading or uploading are logged; the finishing event
        ' and other states are not.
        If (Not e.Finished) Then
            If e.State = Rebex.Net.SftpTransferState.Downloading _
            OrElse e.State = Rebex.Net.SftpTransferState.Uploading Then
                Me.txtLog.AppendText(vbCrLf + "* Transfer Progress : " + e.BytesTransferred.ToString() + " bytes")
                Me.txtLog.SelectAll()
                Me.txtLog.ScrollToCaret()
            End If
        End If
    End Sub
    Public Sub StateChanged(ByVal sender As Object, ByVal e As Rebex.Net.SftpStateChangedEventArgs)
        Me.txtLog.AppendText(vbCrLf + "* Logon State=" + e.NewState.ToString())
        Me.txtLog.SelectAll()
        Me.txtLog.ScrollToCaret()

    End Sub
    ''' <summary>
    ''' Audit record for the Odeme row with key OdemeRef = pOdemeRef, operation type 6 and the
    ''' current user; called only after PutFile succeeds.
    ''' </summary>
    Private Sub logOlustur()
        Dim log As New cls_Log
        log.TabloAd = "Odeme"
        log.KulRef = AKulRef
        log.RefNoAd = "OdemeRef"
        log.IslemTip = 6
        log.RefNo = pOdemeRef
        log.logYukle()

    End Sub
    Private Sub frmsFtp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ex As Exception

        Try

            ' Permissions run before parameters; because all steps share one Try, a failure in
            ' paramGetir also skips filling the path boxes.
            Call yetkiIslem()
            Call paramGetir()
            txtDizinAd.Text = f_GelenAdres

            ' An explicit file name wins over the fallback path.
            If f_GidenDosya = "" Then
                txtDosyaAd.Text = f_GidenAdres
            Else
                txtDosyaAd.Text = f_GidenDosya
            End If

        Catch ex
            MessageBox.Show("Hata Yeri: " + Me.Name + Chr(13) + "Hata fonksiyonu : frmsFtp_Load()" + Chr(13) + "Hata oluştu" + Chr(13) + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Dim ex As Exception

        Try
            ErrorProvider1.Dispose()
            ' The Nothing check lets exit work when no connection was ever made; Disconnect runs
            ' before Dispose.
            If Not IsNothing(objFtp) Then
                objFtp.Disconnect()
                objFtp.Dispose()
                objFtp = Nothing
            End If
            Me.Close()
        Catch ex
            MessageBox.Show("Hata Yeri: " + Me.Name + Chr(13) + "Hata fonksiyonu : btnCikis_Click()" + Chr(13) + "Hata oluştu" + Chr(13) + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub lvFtp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFtp.DoubleClick
        Dim ex As Exception

        Try
            ' File rows do nothing; for rows 0 and 1 the code text is converted and passed as
            ' pListTip. If rows exist but none is selected, SelectedItems(0) throws into the
            ' catch.
            If lvFtp.Items.Count = 0 Then
                Exit Sub
            ElseIf lvFtp.SelectedItems(0).SubItems(1).Text = "2" Then
                Exit Sub
            End If

            Call lvFtp_Doldur(CLng(lvFtp.SelectedItems(0).SubItems(1).Text))
        Catch ex
            MessageBox.Show("Hata Yeri: " + Me.Name + Chr(13) + "Hata fonksiyonu : lvFtp_DoubleClick()" + Chr(13) + "Hata oluştu" + Chr(13) + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnBaglan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaglan.Click
        Dim ex As Exception
        Dim pHataYeri As String
        Dim ex1 As Rebex.Net.SftpException
        Dim ex2 As System.Exception

        Try
            ErrorProvider1.Dispose()

            ' The previous client is disposed before being replaced, and the four handlers are
            ' attached to each new instance.
            If Not IsNothing(objFtp) Then
                objFtp.Dispose()
            End If
            objFtp = New Rebex.Net.Sftp()
            objFtp.Timeout = 10000

            pHataYeri = "Hata Yeri : frmsFtp" & Chr(13) & _
                "Hata fonksiyonu : btnBaglan_Click()" & Chr(13) & _
                "<Bağlanamadı>" & Chr(13)

            AddHandler objFtp.ResponseRead, New Rebex.Net.SftpResponseReadEventHandler(AddressOf ResponseRead)
            AddHandler objFtp.CommandSent, New Rebex.Net.SftpCommandSentEventHandler(AddressOf CommandSent)
            AddHandler objFtp.TransferProgress, New Rebex.Net.SftpTransferProgressEventHandler(AddressOf TransferProgress)
            AddHandler objFtp.StateChanged, AddressOf StateChanged
            Try
                ' Port is fixed at 22. On SftpException the client is disposed and cleared so the
                ' transfer buttons report no connection; other exceptions are reported and logged
                ' but leave objFtp assigned.
                objFtp.Connect(txtIP.Text.ToString, 22)
                objFtp.Login(txtUser.Text, txtPass.Text)
                Call lvFtp_Doldur(2)

            Catch ex1
                MessageBox.Show(pHataYeri & ex1.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogManager.Log(Me.Name, ex1.ToString, LogManager.LogType.Error)
                objFtp.Dispose()
                objFtp = Nothing
                Exit Sub
            Catch ex2
                MessageBox.Show(pHataYeri & ex2.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogManager.Log(Me.Name, ex2.ToString, LogManager.LogType.Error)
                Exit Sub
            End Try

        Catch ex
            MessageBox.Show("Hata Yeri: " + Me.Name + Chr(13) + "Hata fonksiyonu : btnBaglan_Click()" + Chr(13) + "Hata oluştu" + Chr(13) + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnBaglantiKes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBaglantiKes.Click


        Dim pHataYeri As String
        Dim ex1 As Rebex.Net.SftpException
        Dim ex2 As Rebex.Net.SshException
        Dim ex3 As System.Exception
        Dim ex4 As System.Exception

        Try

            ' Nothing to do when not connected.
            If IsNothing(objFtp) Then

            Else
                pHataYeri = "Hata Yeri : frmsFtp" & Chr(13) & _
                   "Hata fonksiyonu : btnBaglantiKes_Click()" & Chr(13) & _
                   "Bağlantı kopmadı" & Chr(13)

                Try
                    ' objFtp is cleared and the list emptied only if Disconnect and Dispose both
                    ' succeed; on an exception both stay as they were.
                    objFtp.Disconnect()
                    objFtp.Dispose()
                    objFtp = Nothing

                    lvFtp.Items.Clear()
                Catch ex1
                    MessageBox.Show(pHataYeri & ex1.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Catch ex2
                    MessageBox.Show(pHataYeri & ex2.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Catch ex3
                    MessageBox.Show(pHataYeri & ex3.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
        Catch ex4
            MessageBox.Show("Hata Yeri: " + Me.Name + Chr(13) + "Hata fonksiyonu : btnBaglantiKes_Click()" + Chr(13) + "Hata oluştu" + Chr(13) + ex4.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex4.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnDizinSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDizinSec.Click
        Dim folderDizin As FolderBrowserDialog

        folderDizin = New FolderBrowserDialog
        ' The dialog starts at the current folder, or at GELEN under the startup path. The dialog
        ' result is not checked; on cancel SelectedPath keeps the preset value, so the box
        ' receives the start folder.
        If Not txtDizinAd.Text = "" Then
            folderDizin.SelectedPath = txtDizinAd.Text

        Else
            folderDizin.SelectedPath = Application.StartupPath & "\GELEN"
        End If
        folderDizin.ShowDialog()
        If folderDizin.SelectedPath <> "" Then
            txtDizinAd.Text = folderDizin.SelectedPath
        End If

    End Sub

    Private Sub btnDosyaSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaSec.Click
        Dim F As New OpenFileDialog()
        ' The dialog starts from the file box text, or GIDEN under the startup path, and shows
        ' only .txt files.
        If Not txtDosyaAd.Text = "" Then
            F.InitialDirectory = txtDosyaAd.Text

        Else
            F.InitialDirectory = Application.StartupPath & "\GIDEN"
        End If

        ' View Only Text File in OpenFileDialog 
        F.Filter = "txt files (*.txt)|*.txt"

        F.ShowDialog()
        ' FileName stays empty on cancel, so the box keeps its value.
        If Not F.FileName = "" Then
            txtDosyaAd.Text = F.FileName
        End If
    End Sub

    Private Sub btnDosyaAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaAl.Click

        Dim ex As System.Exception
        Dim pHataYeri As String
        Dim sourcePath As String
        Dim desPath As String
        Try
            ' Guards run in order: connected, list not empty, a file row (code 2) selected, local
            ' folder existing per folderVarmi. With nothing selected, SelectedItems(0) throws into
            ' the outer catch.
            If IsNothing(objFtp) Then
                MessageBox.Show("Welveto ile sFTP bağlantı kurulmadı yada bağlantı koptu", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf lvFtp.Items.Count = 0 Then
                Exit Sub
            ElseIf lvFtp.SelectedItems(0).SubItems(1).Text <> "2" Then

                MessageBox.Show("Lütfen Dosya seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf Not folderVarmi(txtDizinAd.Text) Then
                MessageBox.Show("Lütfen Dosyanın indirileceği bir dizin seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The local path is joined with a backslash and the remote path with a forward slash.
            ' Example: folder C:\GELEN, remote directory /in, file a.txt give C:\GELEN\a.txt and
            ' /in/a.txt.
            desPath = txtDizinAd.Text & "\" & lvFtp.SelectedItems(0).SubItems(2).Text
            sourcePath = objFtp.GetCurrentDirectory & "/" & lvFtp.SelectedItems(0).SubItems(2).Text

            Try
                objFtp.GetFile(sourcePath, desPath)

                MessageBox.Show("Dosya başarıyla alındı", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex
                Dim pHataMsg As String
                pHataYeri = "Hata Yeri : frmsFtp" & Chr(13) & _
                   "Hata fonksiyonu : btnDosyaAl_Click()" & Chr(13) & _
                   "Dosya Alınamadı" & Chr(13)
                pHataMsg = pHataYeri & ex.ToString
                MessageBox.Show(pHataMsg, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        Catch ex
            MessageBox.Show("Hata Yeri: " + Me.Name + Chr(13) + "Hata fonksiyonu : btnDosyaAl_Click()" + Chr(13) + "Hata oluştu" + Chr(13) + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnDosyaGonder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaGonder.Click
        Dim ex As Exception
        Dim strFileName As String

        Try
            If IsNothing(objFtp) Then
                MessageBox.Show("Welveto ile sFTP bağlantı kurulmadı yada bağlantı koptu", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The file must exist per dosyaVarmi before any transfer starts.
            If Not dosyaVarmi(txtDosyaAd.Text) Then
                MessageBox.Show("Lütfen gönderilecek dosyayı seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Takes the text after the last backslash; InStrRev returns 0 when there is none, so
            ' Mid from 1 keeps the whole text. Example: C:\GIDEN\odeme.txt gives odeme.txt.
            strFileName = Mid(txtDosyaAd.Text, InStrRev(txtDosyaAd.Text, "\") + 1)

            ' Uploads into the current remote directory under the same name. If PutFile throws,
            ' the audit record and list refresh are skipped.
            objFtp.PutFile(txtDosyaAd.Text, objFtp.GetCurrentDirectory & "/" & strFileName)
            logOlustur()

            ' Refreshes the list the same way as after connecting.
            Call lvFtp_Doldur(2)
        Catch ex
            MessageBox.Show("Hata Yeri: " + Me.Name + Chr(13) + "Hata fonksiyonu : btnDosyaGonder_Click()" + Chr(13) + "Hata oluştu" + Chr(13) + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
End Class
