''' <summary>
''' Converts supplier bank accounts of HesapTip 0 to IBAN form by setting HesapTip to 1 and writing
''' the IBAN into both Hesap and IbanNo of SaticiHesap. Load registers the form in
''' cls_Forms.fH2Iban, runs the permission check and fills two lists: lvWelveto holds accounts whose
''' bank code equals cBankaKod, and lvDiger holds all other banks. lvWelveto rows are converted in
''' bulk, with each IBAN computed by hesap2IbanWelveto from branch, account and currency. A lvDiger
''' row is converted one at a time: selecting it fills a detail panel, and the user types an IBAN
''' that IbanKontrol must accept. The fLoad flag keeps lvWelveto_ItemCheck inert until both lists
''' are filled.
''' </summary>
Public Class frmHesap2Iban

    ''' <summary>
    ''' Starts True so the Checked = True writes made while lvWelveto is filled do not run the
    ''' ItemCheck rule. Load sets it False only after both fills succeed, so a failure there leaves
    ''' the rule off. lvWelveto_ItemCheck also sets it briefly as a re-entry guard.
    ''' </summary>
    Private fLoad As Boolean = True

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SendKeys.Send("%")
        SendKeys.Send("%")

    End Sub

    ''' <summary>
    ''' Admins get both conversion buttons at once; other users get them only if
    ''' OnayYetki.yetkiIslemSor approves firm AFirmaRef and user AKulRef with the arguments 4 and 2.
    ''' This method only ever sets Enabled to True, never to False.
    ''' </summary>
    Private Sub yetkiIslem()

        If kulAdminMi(AKulRef) Then
            btnHesap2Iban.Enabled = True
            btnHesap2IbanDiger.Enabled = True
        Else
            If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 4, 2) Then
                btnHesap2Iban.Enabled = True
                btnHesap2IbanDiger.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills lvWelveto from active supplier, account and branch rows with HesapTip 0 at bank
    ''' cBankaKod, sorted by Unvan. Column layout: 0 SaticiCode, 1 SaticiRef, 2 Unvan, 3
    ''' SaticiHspRef, 4 SubeKod, 5 SubeAd, 6 Hesap, 7 DovizRef, 8 converted IBAN.
    ''' btnHesap2Iban_Click reads columns 3, 4, 6 and 7 and writes column 8.
    ''' </summary>
    Private Sub lvWelveto_Doldur()

        Dim cnnOleDb As New OleDb.OleDbConnection
        Dim cmdOleDb As OleDb.OleDbCommand = Nothing
        Dim rdrOleDb As OleDb.OleDbDataReader = Nothing
        Dim strSatici As String
        Dim iLoop As Integer

        cnnOleDb.ConnectionString = cnnStr
        ' Open runs before the Try, so an open failure skips the Finally and goes straight to the
        ' handler in frmHesap2Iban_Load.
        cnnOleDb.Open()
        Try

        strSatici = "SELECT S_B.SaticiRef, S_B.SaticiCode, S_B.Unvan, SH_B.SaticiHspRef, SH_B.Hesap, SH_B.DovizRef, SH_B.SubeKod, SB.SubeAd"
        strSatici = strSatici & " FROM (SaticiAktif_Bekleyenli AS S_B INNER JOIN SaticiHesapAktif_Bekleyenli AS SH_B ON S_B.SaticiRef = SH_B.SaticiRef)"
        strSatici = strSatici & " INNER JOIN Subeler AS SB ON (SH_B.SubeKod = SB.SubeKod) AND (SH_B.BankaKod = SB.BankaKod)"
        ' lvWelveto takes only BankaKod 46 and lvDiger every other BankaKod, so an account appears
        ' in at most one list.
        strSatici = strSatici & " WHERE SH_B.HesapTip = 0 AND SB.BankaKod = " & cBankaKod
        strSatici = strSatici & " ORDER BY S_B.Unvan"

        cmdOleDb = New OleDb.OleDbCommand(strSatici, cnnOleDb)
        rdrOleDb = cmdOleDb.ExecuteReader
        ' iLoop is the index of the item just added only while the list was empty on entry. Rows
        ' are appended and never cleared.
        iLoop = 0
        Do While rdrOleDb.Read
            lvWelveto.Items.Add(rdrOleDb("SaticiCode").ToString)
            lvWelveto.Items.Item(iLoop).SubItems.Add(rdrOleDb("SaticiRef").ToString)
            lvWelveto.Items.Item(iLoop).SubItems.Add(rdrOleDb("Unvan").ToString)
            lvWelveto.Items.Item(iLoop).SubItems.Add(rdrOleDb("SaticiHspRef").ToString)
            lvWelveto.Items.Item(iLoop).SubItems.Add(rdrOleDb("SubeKod").ToString)
            lvWelveto.Items.Item(iLoop).SubItems.Add(rdrOleDb("SubeAd").ToString)
            lvWelveto.Items.Item(iLoop).SubItems.Add(rdrOleDb("Hesap").ToString)
            lvWelveto.Items.Item(iLoop).SubItems.Add(rdrOleDb("DovizRef").ToString)
            ' Column 8 starts empty. Once it is non-empty, the row counts as converted for
            ' lvWelveto_ItemCheck.
            lvWelveto.Items.Item(iLoop).SubItems.Add("")
            ' This fires lvWelveto_ItemCheck, which returns at once because fLoad is still True
            ' during Load.
            lvWelveto.Items.Item(iLoop).Checked = True
            iLoop = iLoop + 1
        Loop

        Finally
        If rdrOleDb IsNot Nothing Then rdrOleDb.Close()
        If cmdOleDb IsNot Nothing Then cmdOleDb.Dispose()
        cnnOleDb.Close()
        cnnOleDb = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills lvDiger with HesapTip 0 accounts at every bank except cBankaKod, adding the bank name
    ''' from Bankalar. Because all joins are inner, an account whose branch or bank row is missing
    ''' appears in neither list.
    ''' </summary>
    Private Sub lvDiger_Doldur()

        Dim cnnOleDb As New OleDb.OleDbConnection
        Dim cmdOleDb As OleDb.OleDbCommand = Nothing
        Dim rdrOleDb As OleDb.OleDbDataReader = Nothing
        Dim strSatici As String
        Dim iLoop As Integer

        cnnOleDb.ConnectionString = cnnStr
        cnnOleDb.Open()
        Try

        strSatici = "SELECT S_B.SaticiRef, S_B.SaticiCode, S_B.Unvan, SH_B.SaticiHspRef, SH_B.Hesap, SH_B.DovizRef, SH_B.BankaKod, B.BankaAd, SH_B.SubeKod, SB.SubeAd"
        strSatici = strSatici & " FROM ((SaticiAktif_Bekleyenli AS S_B INNER JOIN SaticiHesapAktif_Bekleyenli AS SH_B ON S_B.SaticiRef = SH_B.SaticiRef)"
        strSatici = strSatici & " INNER JOIN Subeler AS SB ON (SH_B.SubeKod = SB.SubeKod) AND (SH_B.BankaKod = SB.BankaKod))"
        strSatici = strSatici & " INNER JOIN Bankalar AS B ON SB.BankaKod = B.BankaKod"
        strSatici = strSatici & " WHERE SH_B.HesapTip = 0 AND SB.BankaKod <> " & cBankaKod
        strSatici = strSatici & " ORDER BY S_B.Unvan"

        cmdOleDb = New OleDb.OleDbCommand(strSatici, cnnOleDb)
        rdrOleDb = cmdOleDb.ExecuteReader
        iLoop = 0
        Do While rdrOleDb.Read
            ' lvDiger puts SaticiRef first and SaticiCode second, the reverse of lvWelveto. Its
            ' indices 3 to 9 are read in lvDiger_SelectedIndexChanged.
            lvDiger.Items.Add(rdrOleDb("SaticiRef").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("SaticiCode").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("Unvan").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("SaticiHspRef").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("BankaKod").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("BankaAd").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("SubeKod").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("SubeAd").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("Hesap").ToString)
            lvDiger.Items.Item(iLoop).SubItems.Add(rdrOleDb("DovizRef").ToString)
            lvDiger.Items.Item(iLoop).Checked = True
            iLoop = iLoop + 1
        Loop

        Finally
        If rdrOleDb IsNot Nothing Then rdrOleDb.Close()
        If cmdOleDb IsNot Nothing Then cmdOleDb.Dispose()
        cnnOleDb.Close()
        cnnOleDb = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Resets the detail panel. A Tag of 0 on lblSaticiHspRef is the "nothing selected" value that
    ''' btnHesap2IbanDiger_Click rejects. lblParaBirimi.Tag goes to -1.
    ''' </summary>
    Private Sub temizleDiger()

        lblSaticiHspRef.Tag = 0
        lblSaticiHspRef.Text = ""
        lblBanka.Text = ""
        lblSube.Text = ""
        lblHesapNo.Text = ""
        lblParaBirimi.Tag = -1
        lblParaBirimi.Text = ""
        txtIbanNo.Text = ""

    End Sub

    Private Sub frmHesap2Iban_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            cls_Forms.fH2Iban = Me

            Call yetkiIslem()
            Call lvWelveto_Doldur()
            Call lvDiger_Doldur()

            fLoad = False
        Catch exp As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmHesap2Iban_Load()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, exp.ToString())
        End Try

    End Sub

    Private Sub frmHesap2Iban_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cls_Forms.fH2Iban = Nothing
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the checkbox state to every lvWelveto row. Checking rows that are already converted
    ''' is undone by lvWelveto_ItemCheck, so "select all" leaves those rows unchecked.
    ''' </summary>
    Private Sub chkSecKaldir_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSecKaldir.CheckedChanged

        Dim iLoop As Integer

        Try
            If lvWelveto.Items.Count = 0 Then Return

            For iLoop = 0 To lvWelveto.Items.Count - 1
                lvWelveto.Items.Item(iLoop).Checked = chkSecKaldir.Checked
            Next
        Catch exp As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : chkSecKaldir_CheckedChanged()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, exp.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Keeps converted lvWelveto rows, those with a non-empty column 8, from being checked again.
    ''' Setting fLoad inside the handler stops the method from acting on any nested ItemCheck.
    ''' </summary>
    Private Sub lvWelveto_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvWelveto.ItemCheck

        Try
            If fLoad Then Return
            fLoad = True

            ' Example: after conversion, column 8 holds the IBAN, so a click that would check the
            ' row has NewValue forced back to Unchecked. A row whose column 8 is empty toggles
            ' normally.
            If lvWelveto.Items.Item(e.Index).SubItems(8).Text <> "" Then
                e.NewValue = CheckState.Unchecked
            End If

            fLoad = False
        Catch exp As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : lvWelveto_ItemCheck()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, exp.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Processes each checked lvWelveto row. It computes the IBAN from SubeKod (column 4), Hesap
    ''' (column 6) and DovizRef (column 7). If the result is empty, the row is skipped and stays
    ''' checked and unconverted. Each row is updated by its own UPDATE outside any transaction, so
    ''' an exception partway leaves earlier rows saved and skips the count message. Example: five
    ''' rows are checked and one yields "", so four updates run and the message reports 4.
    ''' </summary>
    Private Sub btnHesap2Iban_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHesap2Iban.Click

        Dim cnnOleDb As OleDb.OleDbConnection = Nothing
        Dim cmmOleDb As OleDb.OleDbCommand = Nothing
        Dim iLoop As Integer
        Dim lToplam As Long
        Dim strIbanNo As String

        Try
            cnnOleDb = New OleDb.OleDbConnection
            cmmOleDb = New OleDb.OleDbCommand
            lToplam = 0

            cnnOleDb.ConnectionString = cnnStr
            cnnOleDb.Open()

            cmmOleDb.CommandType = CommandType.Text
            cmmOleDb.Connection = cnnOleDb

            With lvWelveto
                For iLoop = 0 To .Items.Count - 1
                    If .Items.Item(iLoop).Checked Then
                        'Sube ve hesap numarasına göre ıban no üretilir.
                        strIbanNo = hesap2IbanWelveto(CLng(.Items.Item(iLoop).SubItems(4).Text), CLng(.Items.Item(iLoop).SubItems(6).Text), CInt(.Items.Item(iLoop).SubItems(7).Text))
                        If strIbanNo <> "" Then

                            cmmOleDb.CommandText = "UPDATE SaticiHesap SET HesapTip = 1, Hesap = ?, IbanNo = ? WHERE SaticiHspRef = ?"
                            ' The single command is reused for every row, so old parameters must
                            ' be cleared. OleDb binds ? placeholders by position, so the Add order
                            ' of Hesap, IbanNo and SaticiHspRef must match the SQL.
                            cmmOleDb.Parameters.Clear()
                            cmmOleDb.Parameters.AddWithValue("@Hesap", strIbanNo)
                            cmmOleDb.Parameters.AddWithValue("@IbanNo", strIbanNo)
                            cmmOleDb.Parameters.AddWithValue("@SaticiHspRef", CLng(.Items.Item(iLoop).SubItems(3).Text))
                            cmmOleDb.ExecuteNonQuery()

                            ' The IBAN is written to column 8 before the row is unchecked. That
                            ' marks the row converted, so lvWelveto_ItemCheck refuses to check it
                            ' again.
                            .Items.Item(iLoop).SubItems.Item(8).Text = strIbanNo

                            .Items.Item(iLoop).Checked = False

                            lToplam = lToplam + 1
                        End If
                    End If
                Next
            End With

            cmmOleDb.Dispose()
            cnnOleDb.Close()
            cnnOleDb.Dispose()

            MessageBox.Show(lToplam & " adet Welveto hesabı IBAN' a çevrilmiştir.", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch exp As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnHesap2Iban_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, exp.ToString())
        Finally
            If cmmOleDb IsNot Nothing Then cmmOleDb.Dispose()
            If cnnOleDb IsNot Nothing Then cnnOleDb.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected lvDiger row into the panel. The Tag holds SaticiHspRef as text from
    ''' column 3, and the label shows Unvan. Bank and branch are shown as "code - name", and the
    ''' currency name is looked up from DovizRef in column 9. With no selection it returns without
    ''' clearing the panel, so the previous values stay. An empty DovizRef makes CLng throw, which
    ''' the handler reports.
    ''' </summary>
    Private Sub lvDiger_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDiger.SelectedIndexChanged

        Try
            If lvDiger.SelectedItems.Count = 0 Then Return

            Call temizleDiger()
            With lvDiger.SelectedItems.Item(0)
                lblSaticiHspRef.Tag = .SubItems(3).Text
                lblSaticiHspRef.Text = .SubItems(2).Text
                lblBanka.Text = .SubItems(4).Text & " - " & .SubItems(5).Text
                lblSube.Text = .SubItems(6).Text & " - " & .SubItems(7).Text
                lblHesapNo.Text = .SubItems(8).Text
                lblParaBirimi.Tag = CLng(.SubItems(9).Text)
                lblParaBirimi.Text = fnc_DLookUp("DovizAd", "DovizTurleri", "DovizRef = " & CLng(.SubItems(9).Text))
                txtIbanNo.Text = ""
            End With

        Catch exp As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : lvDiger_SelectedIndexChanged()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, exp.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Converts the one account whose SaticiHspRef sits in lblSaticiHspRef.Tag, using the typed
    ''' IBAN for both Hesap and IbanNo. It returns if the Tag is 0, if reading the Tag throws, which
    ''' it does silently, or if IbanKontrol rejects the text. After the update, the row is removed
    ''' from lvDiger and the panel is cleared, so the same account cannot be submitted twice.
    ''' </summary>
    Private Sub btnHesap2IbanDiger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHesap2IbanDiger.Click

        Dim cnnOleDb As OleDb.OleDbConnection = Nothing
        Dim cmmOleDb As OleDb.OleDbCommand = Nothing
        Dim lToplam As Long
        Dim strSQL As String

        Try
            Try
                If n2l(lblSaticiHspRef.Tag.ToString) = 0 Then
                    MessageBox.Show("Önce listeden kayıt seçmelisiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Catch exp As Exception
                Return
            End Try

            If Not IbanKontrol(txtIbanNo.Text) Then
                MessageBox.Show("Lütfen Iban Numarasını kontrol ediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            cnnOleDb = New OleDb.OleDbConnection
            cmmOleDb = New OleDb.OleDbCommand
            lToplam = 0

            cnnOleDb.ConnectionString = cnnStr
            cnnOleDb.Open()

            cmmOleDb.CommandType = CommandType.Text
            cmmOleDb.Connection = cnnOleDb

            strSQL = "UPDATE SaticiHesap SET HesapTip = 1, Hesap = ?, IbanNo = ?"
            ' The key is placed into the SQL text as the n2l value of the Tag, while the IBAN goes
            ' in as positional parameters.
            strSQL = strSQL & " WHERE SaticiHspRef = " & n2l(lblSaticiHspRef.Tag.ToString)
            cmmOleDb.CommandText = strSQL
            cmmOleDb.Parameters.AddWithValue("@Hesap", txtIbanNo.Text)
            cmmOleDb.Parameters.AddWithValue("@IbanNo", txtIbanNo.Text)
            cmmOleDb.ExecuteNonQuery()

            MessageBox.Show("Değişiklikler kaydedildi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The row is found through the current selection rather than the Tag. If nothing is
            ' selected at this point, the UPDATE has already run when this line throws, and the
            ' handler reports the error while the row stays listed.
            lvDiger.Items.Item(lvDiger.SelectedItems.Item(0).Index).Remove()
            Call temizleDiger()

            cmmOleDb.Dispose()
            cnnOleDb.Close()
            cnnOleDb.Dispose()
        Catch exp As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnHesap2IbanDiger_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, exp.ToString())
        Finally
            If cmmOleDb IsNot Nothing Then cmmOleDb.Dispose()
            If cnnOleDb IsNot Nothing Then cnnOleDb.Dispose()
        End Try

    End Sub

End Class
