' Manages a vendor's bank accounts on the vendor entry form, using the OleDb connection string
' cnnStr for every query. Lookup combos for banks, branches, cities, currencies, vendor groups and
' payment types are each filled from their own short-lived connection. The vendor's accounts are
' loaded once into the form-level DataSet dsHsp, and all later edits work on that in-memory table.
' The cbHesaplar selection drives the flow: hesapGoster copies the selected row into the account
' controls, hesapEkleKontrol validates them, and hesapEkle writes them back to a new or existing
' row. The fLoad flag is shared between hesapEkle and hesapGoster.
Imports System.Data.OleDb

Partial Public Class frmSaticiGiris
    Inherits Form

    ''' <summary>
    ''' Turns the edit buttons on from the user's rights. Admins get all five; other users get
    ''' new/save/add from permission (4, 2) and delete/remove from permission (4, 3). It only ever
    ''' sets Enabled to True, so a button whose check fails keeps whatever state it already had.
    ''' </summary>
    Private Sub yetkiIslem()

        If kulAdminMi(AKulRef) Then
            btnYeni.Enabled = True
            btnKaydet.Enabled = True
            btnEkle.Enabled = True
            btnSil.Enabled = True
            btnCikar.Enabled = True

        Else
            If yetkiIslemSor(AFirmaRef, AKulRef, 4, 2) Then
                btnYeni.Enabled = True
                btnKaydet.Enabled = True
                btnEkle.Enabled = True
            End If
            If yetkiIslemSor(AFirmaRef, AKulRef, 4, 3) Then
                btnSil.Enabled = True
                btnCikar.Enabled = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Rebinds cbSubeAd to the non-deleted branches of one bank, sorted by name. The list starts
    ''' with a blank entry.
    ''' </summary>
    Private Sub subeDoldur(ByVal pBankaRef As Long, ByVal pShrKod As Integer)

        Dim subeDa As OleDbDataAdapter
        Dim subeDr As DataRow
        Dim subeDs As New DataSet
        Dim subeCnn As New OleDbConnection
        Dim subeStr As String

        subeCnn.ConnectionString = cnnStr
        subeCnn.Open()

        subeDs.Tables.Add("Subeler")
        subeStr = "SELECT * FROM Subeler"
        subeStr &= " WHERE BankaKod = " & pBankaRef & " AND Silindi = 0"
        ' A city code of 0 or less skips the city filter, so every branch of the bank is listed.
        If pShrKod > 0 Then subeStr &= " AND SehirKod = " & pShrKod
        subeStr &= " ORDER BY SubeAd"
        subeDa = New OleDbDataAdapter(subeStr, subeCnn)
        ' The schema must be loaded before NewRow, because the table has no columns until then.
        subeDa.FillSchema(subeDs.Tables("Subeler"), SchemaType.Source)
        ' A blank row with code 0 is added before Fill appends the query rows, so it stays first
        ' whatever the ORDER BY returns.
        subeDr = subeDs.Tables("Subeler").NewRow
        subeDr.Item("BankaKod") = "0"
        subeDr.Item("SubeKod") = "0"
        subeDr.Item("SubeAd") = ""
        subeDr.Item("SehirKod") = 0
        subeDr.Item("Silindi") = "0"
        subeDs.Tables("Subeler").Rows.Add(subeDr)
        subeDa.Fill(subeDs, "Subeler")
        cbSubeAd.DisplayMember = "SubeAd"
        cbSubeAd.ValueMember = "SubeKod"
        cbSubeAd.DataSource = subeDs.Tables("Subeler")
        ' Selecting value 0 picks the blank row, so no branch is chosen after each reload.
        cbSubeAd.SelectedValue = 0
        txtSubeKod.Text = ""

        subeDa.Dispose()
        subeCnn.Close()

    End Sub
    ''' <summary>
    ''' Fills cbBankaKod with non-deleted banks by name, behind a blank first row with code 0.
    ''' hesapEkleKontrol relies on that row when it treats SelectedIndex 0 the same as no bank.
    ''' </summary>
    Private Sub bankaDoldur()

        Dim bankaCnn As New OleDbConnection
        Dim bankaDa As OleDbDataAdapter
        Dim bankaDr As DataRow
        Dim bankaDs As New DataSet
        Dim bankaStr As String

        bankaCnn.ConnectionString = cnnStr
        bankaCnn.Open()
        bankaDs.Tables.Add("Bankalar")
        bankaStr = "SELECT * FROM Bankalar WHERE Silindi = 0 ORDER BY BankaAd"
        bankaDa = New OleDbDataAdapter(bankaStr, bankaCnn)
        bankaDa.FillSchema(bankaDs.Tables("Bankalar"), SchemaType.Source)
        bankaDr = bankaDs.Tables("Bankalar").NewRow
        bankaDr.Item("BankaKod") = "0"
        bankaDr.Item("BankaAd") = ""
        bankaDr.Item("Silindi") = "0"
        bankaDs.Tables("Bankalar").Rows.Add(bankaDr)
        bankaDa.Fill(bankaDs.Tables("Bankalar"))
        cbBankaKod.DisplayMember = "BankaAd"
        cbBankaKod.ValueMember = "BankaKod"
        cbBankaKod.DataSource = bankaDs.Tables("Bankalar")
        cbBankaKod.SelectedIndex = 0

        bankaDs.Dispose()
        bankaDa.Dispose()
        bankaCnn.Close()
        bankaCnn = Nothing

    End Sub
    ''' <summary>
    ''' Fills whichever combo is passed with all cities by name and leaves nothing selected, so one
    ''' routine can serve more than one city combo.
    ''' </summary>
    Private Sub sehirDoldur(ByVal pcb As ComboBox)

        Dim sehirCnn As New OleDbConnection
        Dim sehirDa As OleDbDataAdapter
        Dim sehirDs As New DataSet
        Dim sehirStr As String

        sehirCnn.ConnectionString = cnnStr
        sehirCnn.Open()
        sehirStr = "SELECT * FROM Sehirler ORDER BY SehirAd"
        sehirDa = New OleDbDataAdapter(sehirStr, sehirCnn)

        sehirDa.Fill(sehirDs, "Sehirler")
        pcb.DisplayMember = "SehirAd"
        pcb.ValueMember = "SehirKod"
        pcb.DataSource = sehirDs.Tables("Sehirler")
        pcb.SelectedIndex = -1

        sehirDs.Dispose()
        sehirDa.Dispose()
        sehirCnn.Close()

    End Sub
    ''' <summary>
    ''' Returns the bank code when a non-deleted bank with that code exists, otherwise 0. An input
    ''' that yields 0 from n2l returns 0 without querying.
    ''' </summary>
    Private Function bankaKodKontrol(ByVal pBankaKod As String) As Long

        If n2l(pBankaKod) = 0 Then Return 0

        Dim bankaKodCmd As OleDbCommand
        Dim bankaKodCnn As New OleDbConnection
        Dim bankaKodStr As String
        Dim bankaKod As Long

        bankaKodCnn.ConnectionString = cnnStr
        bankaKodCnn.Open()

        bankaKodStr = "SELECT BankaKod FROM Bankalar WHERE"
        bankaKodStr &= " BankaKod = " & n2l(pBankaKod) & " AND Silindi = 0"

        bankaKodCmd = New OleDbCommand(bankaKodStr, bankaKodCnn)
        bankaKod = bankaKodCmd.ExecuteScalar
        bankaKodCmd.Dispose()
        bankaKodCnn.Close()

        ' When no row matches, ExecuteScalar gives Nothing, which becomes 0 in the Long, so the
        ' result is 0.
        If IsNothing(bankaKod) OrElse IsDBNull(bankaKod) Then Return 0
        Return bankaKod

    End Function
    ''' <summary>
    ''' Returns the branch code when a non-deleted branch with this bank and branch code exists,
    ''' otherwise 0. Either code yielding 0 returns 0 at once. pShrKod is only read, never assigned.
    ''' </summary>
    Private Function subeKodKontrol(ByVal pBankaKod As String, ByVal pSubeKod As String, ByRef pShrKod As Integer) As Long

        If n2l(pBankaKod) = 0 Then Return 0
        If n2l(pSubeKod) = 0 Then Return 0

        Dim subeKodCmd As OleDbCommand
        Dim subeKodCnn As New OleDbConnection
        Dim subeKodStr As String
        Dim subeKod As Long

        subeKodCnn.ConnectionString = cnnStr
        subeKodCnn.Open()

        subeKodStr = "SELECT SubeKod FROM Subeler WHERE"
        subeKodStr &= " BankaKod = " & n2l(pBankaKod) & " AND SubeKod = " & n2l(pSubeKod) & " AND Silindi = 0"
        ' hesapEkleKontrol passes 0, so its check ignores the branch's city.
        If pShrKod > 0 Then subeKodStr &= " AND SehirKod = " & pShrKod

        subeKodCmd = New OleDbCommand(subeKodStr, subeKodCnn)
        subeKod = subeKodCmd.ExecuteScalar
        subeKodCmd.Dispose()
        subeKodCnn.Close()

        If IsNothing(subeKod) OrElse IsDBNull(subeKod) Then Return 0
        Return subeKod

    End Function
    ''' <summary>
    ''' Binds cbDovizRef to all currencies by name and tries to select DovizRef 0. There is no blank
    ''' row here, so the selection depends on whether such a row exists.
    ''' </summary>
    Private Sub dovizDoldur()

        Dim dovizCnn As New OleDbConnection
        Dim dovizDa As OleDbDataAdapter
        Dim dovizDs As New DataSet

        dovizCnn.ConnectionString = cnnStr
        dovizCnn.Open()

        dovizDa = New OleDbDataAdapter("SELECT * FROM DovizTurleri ORDER BY DovizAd", dovizCnn)
        dovizDa.Fill(dovizDs, "DovizTurleri")
        cbDovizRef.DisplayMember = "DovizAd"
        cbDovizRef.ValueMember = "DovizRef"
        cbDovizRef.DataSource = dovizDs.Tables("DovizTurleri")
        cbDovizRef.SelectedValue = 0

        dovizDs.Dispose()
        dovizDa.Dispose()
        dovizCnn.Close()
        dovizCnn = Nothing

    End Sub
    ''' <summary>
    ''' Copies the selected cbHesaplar row into the account controls and switches the Add button
    ''' into update mode.
    ''' </summary>
    Private Sub hesapGoster()

        Dim dr As DataRowView

        dr = cbHesaplar.SelectedItem
        cbSehirHsp.SelectedIndex = 0

        ' The bank combo and branch list are re-synced only while fLoad is True. The branch list
        ' is reloaded for the row's bank before its branch is selected, because cbSubeAd holds one
        ' bank's branches at a time.
        If fLoad Then
            cbBankaKod.SelectedValue = dr("BankaKod")

            Call subeDoldur(n2l(dr("BankaKod")), 0)
            cbSubeAd.SelectedValue = n2i(dr("SubeKod").ToString)

        End If

        ' HesapTip 0 is an account-number entry and anything else is IBAN. Only the matching text
        ' box stays editable.
        If dr("HesapTip") = 0 Then
            rbHesapNo.Checked = True
            txtHesapNo.Enabled = True
            txtIbanNo.Enabled = False
        Else
            rbIbanNo.Checked = True
            txtHesapNo.Enabled = False
            txtIbanNo.Enabled = True
        End If

        txtBankaKod.Text = dr("BankaKod")
        txtSubeKod.Text = n2l(dr("SubeKod").ToString)
        txtHesapNo.Text = dr("HesapNo").ToString
        txtIbanNo.Text = dr("IbanNo").ToString
        ' The raw approval status is kept in Tag so hesapEkleKontrol can check it later without
        ' parsing the displayed text.
        txtOnayHsp.Tag = n2b(dr("Onay").ToString)

        Dim onayDurum As Integer = n2b(dr("Onay").ToString)

        ' For status 1, the text shows the next pending approval step. The step comes from check
        ' type 1 first, then type 2. A returned step of 0 shows "1. Onay bekliyor", and -1 from
        ' both leaves the text empty.
        If onayDurum = 1 Then
            Dim kacinciOnay As Integer = onayHrkSvySonSor(n2l(dr("SaticiHspRef").ToString), 0, 4, 1)
            If kacinciOnay > -1 Then
                txtOnayHsp.Text = (kacinciOnay + 1) & ". Onay bekliyor"
            Else
                kacinciOnay = onayHrkSvySonSor(n2l(dr("SaticiHspRef").ToString), 0, 4, 2)
                If kacinciOnay > -1 Then
                    txtOnayHsp.Text = (kacinciOnay + 1) & ". Onay bekliyor"
                Else
                    txtOnayHsp.Text = ""
                End If
            End If
        Else
            txtOnayHsp.Text = onayDurumAdVer(n2b(dr("Onay").ToString))
        End If

        cbDovizRef.SelectedValue = dr("DovizRef")
        txtAciklamaHsp.Text = dr("Aciklama").ToString
        chkSilindiHsp.Checked = dr("Silindi")
        txtKulRefHsp.Text = dr("KulRef").ToString

        ' Only the caption changes. hesapEkle decides between insert and update from the
        ' cbHesaplar selection, not from this text.
        btnEkle.Text = "Güncelle"

    End Sub
    ''' <summary>
    ''' Creates the SaticiHesap table in dsHsp and loads one vendor's accounts, with currency names
    ''' joined in from DovizTurleri. The rows loaded are active accounts plus deleted ones still
    ''' pending or rejected.
    ''' </summary>
    Private Sub dsHspYarat(ByVal pStcRef As Long)

        Dim hspCnn As New OleDb.OleDbConnection
        Dim hspStr As String
        Dim hspDa As OleDbDataAdapter

        hspCnn.ConnectionString = cnnStr
        hspCnn.Open()

        ' DataSet raises an exception when a table with this name already exists, so this can run
        ' only once per dsHsp.
        dsHsp.Tables.Add("SaticiHesap")
        dsHsp.Tables("SaticiHesap").Columns.Add("yenimi", Type.GetType("System.Byte"))
        ' UKod is a local auto-numbered key starting at 1. It identifies rows, including unsaved
        ' ones, for hesapEkle's lookup and for the duplicate check that excludes the edited row.
        dsHsp.Tables("SaticiHesap").Columns.Add("UKod", Type.GetType("System.Int32"))
        dsHsp.Tables("SaticiHesap").Columns("UKod").AutoIncrement = True
        dsHsp.Tables("SaticiHesap").Columns("UKod").AutoIncrementSeed = 1
        dsHsp.Tables("SaticiHesap").Columns("UKod").AutoIncrementStep = 1

        ' HesapAdUzun is the display text. For example, bank 46, branch 123 and account "ABC" give
        ' "<currency> - 0046 - 00123 - ABC". hesapEkle rebuilds the same shape for rows it edits.
        hspStr = "SELECT SH.*, Format(DovizAd,'!@@@') & ' - ' & Format(BankaKod,'0000') & ' - ' & Format(SubeKod,'00000') & ' - ' & Hesap AS HesapAdUzun"
        hspStr &= " FROM SaticiHesap AS SH INNER JOIN DovizTurleri AS DT ON SH.DovizRef = DT.DovizRef"
        hspStr &= " WHERE SaticiRef = " & pStcRef
        hspStr &= " AND (Silindi = 0 OR (Silindi = 1 AND (Onay = " & onayDurum.Beklemede & " OR Onay = " & onayDurum.Reddedildi & ")))"
        hspDa = New OleDbDataAdapter(hspStr, hspCnn)

        hspDa.Fill(dsHsp.Tables("SaticiHesap"))

        hspDa.Dispose()
        hspCnn.Close()
        hspCnn = Nothing

    End Sub
    ''' <summary>
    ''' Binds cbHesaplar to a DataView over dsHsp's account table, using the same status filter as
    ''' the load. The view has no Sort, so rows keep table order and new rows appear last, which
    ''' hesapEkle relies on.
    ''' </summary>
    Private Sub cbHesaplarDoldur()

        Dim dv As New DataView
        Dim filterStr As String

        filterStr = "(Silindi = 0 OR (Silindi = 1 AND (Onay = " & onayDurum.Beklemede & " OR Onay = " & onayDurum.Reddedildi & ")))"

        dv.Table = dsHsp.Tables("SaticiHesap")
        dv.RowFilter = filterStr

        cbHesaplar.DisplayMember = "HesapAdUzun"
        cbHesaplar.ValueMember = "SaticiHspRef"
        cbHesaplar.DataSource = dv

    End Sub
    ''' <summary>
    ''' Fills the vendor group combo with non-deleted groups by name and leaves nothing selected.
    ''' </summary>
    Private Sub cbSaticiGrupDoldur()

        Dim sgCnn As New OleDb.OleDbConnection
        Dim sgCmdStr As String
        Dim sgDa As OleDbDataAdapter
        Dim sgDs As New DataSet

        sgCnn.ConnectionString = cnnStr
        sgCnn.Open()

        sgCmdStr = "SELECT SaticiGrupRef, SaticiGrupAd FROM SaticiGrup WHERE Silindi = 0 ORDER BY SaticiGrupAd"

        sgDa = New OleDbDataAdapter(sgCmdStr, sgCnn)
        sgDa.Fill(sgDs, "SaticiGrup")

        cbSaticiGrupRef.DisplayMember = "SaticiGrupAd"
        cbSaticiGrupRef.ValueMember = "SaticiGrupRef"
        cbSaticiGrupRef.DataSource = sgDs.Tables("SaticiGrup")
        cbSaticiGrupRef.SelectedIndex = -1

        sgDs.Dispose()
        sgDa.Dispose()
        sgCnn.Close()
        sgCnn = Nothing

    End Sub
    ''' <summary>
    ''' Fills the payment type combo in SiraNo order and selects the first entry as the default.
    ''' </summary>
    Private Sub cbOdemeTipiDoldur()

        Dim otCnn As New OleDbConnection
        Dim otCmdStr As String
        Dim otDa As OleDbDataAdapter
        Dim otDs As New DataSet

        otCnn.ConnectionString = cnnStr
        otCnn.Open()

        otCmdStr = "SELECT OdemeTipi, OdemeTipAd FROM OdemeTipleri ORDER BY SiraNo"

        otDa = New OleDbDataAdapter(otCmdStr, otCnn)

        otDa.Fill(otDs, "OdemeTipleri")
        cbOdemeTipi.DisplayMember = "OdemeTipAd"
        cbOdemeTipi.ValueMember = "OdemeTipi"
        cbOdemeTipi.DataSource = otDs.Tables("OdemeTipleri")
        cbOdemeTipi.SelectedIndex = 0

        otDs.Dispose()
        otDa.Dispose()
        otCnn.Close()
        otCnn = Nothing

    End Sub
    ''' <summary>
    ''' Resets the account controls for a new entry. The currency defaults to ADovizRef, the user to
    ''' AKulRef, and the approval Tag to "0".
    ''' </summary>
    Private Sub temizleHesap()

        txtBankaKod.Text = ""
        cbBankaKod.SelectedIndex = 0
        cbBankaKod.Text = ""
        ' Reloading branches for bank code 0 empties cbSubeAd down to its blank row and rows
        ' stored under bank 0.
        subeDoldur(0, 0)
        cbSehirHsp.SelectedIndex = 0
        txtSubeKod.Text = ""
        cbSubeAd.SelectedIndex = -1
        cbSubeAd.SelectedIndex = -1
        cbDovizRef.SelectedValue = ADovizRef

        ' New entries default to IBAN mode, so the account-number box is disabled.
        rbIbanNo.Checked = True
        txtHesapNo.Text = ""
        txtHesapNo.Enabled = False
        txtIbanNo.Text = ""

        txtAciklamaHsp.Text = ""
        chkSilindiHsp.Checked = False
        txtKulRefHsp.Text = AKulRef.ToString
        txtOnayHsp.Text = ""
        txtOnayHsp.Tag = "0"

        btnEkle.Text = "Ekle"

    End Sub
    ''' <summary>
    ''' Clears the vendor header fields. The system date is set to the current time and the user
    ''' field is filled from fKulRef.
    ''' </summary>
    Private Sub temizleSatici()

        txtSaticiRef.Text = ""
        txtSaticiCode.Text = ""
        txtUnvan.Text = ""
        cbSaticiGrupRef.SelectedIndex = -1
        cbSaticiGrupRef.SelectedIndex = -1
        cbOdemeTipi.SelectedIndex = 0
        txtTCKimlikNo.Text = ""
        txtVergiNo.Text = ""
        txtVergiDairesi.Text = ""
        txtEmailAdres.Text = ""
        txtTel.Text = ""
        txtFax.Text = ""
        txtWebAdres.Text = ""
        txtAdres.Text = ""
        cbSehir.SelectedIndex = 0
        txtAciklama.Text = ""
        txtReferans.Text = ""
        txtSistemTarihi.Text = Now()
        txtKulRef.Text = fKulRef()
        txtOnay.Text = ""
        txtOnay.Tag = "0"
        chkSilindi.Checked = False

    End Sub
    ''' <summary>
    ''' Returns True only when the account controls may be written. The checks run in order: deleted
    ''' record, approved or rejected confirmation, pending approval confirmation, required fields
    ''' for the chosen type, then duplicates. Each failure shows a message and returns False.
    ''' </summary>
    Private Function hesapEkleKontrol() As Boolean


        If chkSilindiHsp.Checked Then
            MessageBox.Show("Silinmiş bir Hesapta değişiklik yapamazsınız!", "WELVETO İLETİ - UYARI", _
           MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' Compares the Tag set by hesapGoster, or "0" from temizleHesap, against the approved and
        ' rejected statuses.
        If txtOnayHsp.Tag.ToString = onayDurum.Onaylandı.ToString Then
            If MessageBox.Show("Onaylanmış bir Hesap Kaydını değiştiriyorsunuz!" & _
            vbCr & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return False
            End If
        End If


        If txtOnayHsp.Tag.ToString = onayDurum.Reddedildi.ToString Then
            If MessageBox.Show("Reddedilmiş bir Hesap Kaydını değiştiriyorsunuz!" & _
            vbCr & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return False
            End If
        End If


        Dim dr As Object
        Dim kacinciOnay As Integer
        Dim onayMsj As String

        Dim hsRef As Long

        ' Pending approvals are checked only for an existing selection. Check type 2 is tested
        ' before type 1, and -1 means none is pending.
        If cbHesaplar.SelectedIndex <> -1 Then
            dr = cbHesaplar.Items(cbHesaplar.SelectedIndex)
            hsRef = CLng(dr("SaticiHspRef").ToString)

            kacinciOnay = onayHrkSor(n2l(hsRef), 0, 4, 2, 1)

            If kacinciOnay <> -1 Then
                onayMsj = "Onay İşlemindeki bir Hesap Kaydını değiştiriyorsunuz!" & _
                         vbCr & "Devam etmek istiyor musunuz?"
                If MessageBox.Show(onayMsj, "WELVETO İLETİ - DİKKAT", _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No Then

                    Return False
                End If
            End If

            kacinciOnay = onayHrkSor(n2l(hsRef), 0, 4, 1, 1)

            If kacinciOnay <> -1 Then
                onayMsj = "Onay İşlemindeki bir Hesap Kaydını değiştiriyorsunuz!" & _
                         vbCr & "Devam etmek istiyor musunuz?"
                If MessageBox.Show(onayMsj, "WELVETO İLETİ - DİKKAT", _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = DialogResult.No Then

                    Return False
                End If
            End If

        End If

        If rbHesapNo.Checked Then
            If cbBankaKod.SelectedIndex <= 0 Then
                MessageBox.Show("Lütfen Banka Seçiniz!", "WELVETO İLETİ - UYARI", _
               MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            If cbSubeAd.SelectedIndex = -1 Then
                MessageBox.Show("Lütfen Şube Seçiniz!", "WELVETO İLETİ - UYARI", _
               MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Even after a branch is picked, the branch code typed in txtSubeKod must exist under
            ' the selected bank. Passing 0 skips the city filter.
            If subeKodKontrol(cbBankaKod.SelectedValue, txtSubeKod.Text, 0) = 0 Then
                MessageBox.Show("Lütfen Şube Seçiniz!", "WELVETO İLETİ - UYARI", _
               MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            If txtHesapNo.Text = "" Then
                MessageBox.Show("Lütfen Hesap No giriniz!", "WELVETO İLETİ - UYARI", _
               MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            If txtIbanNo.Text = "" Then
                MessageBox.Show("Lütfen Iban No giriniz!", "WELVETO İLETİ - UYARI", _
               MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            If Not IbanKontrol(txtIbanNo.Text) Then
                MessageBox.Show("Lütfen Iban Numarasını kontrol ediniz!", "WELVETO İLETİ - UYARI", _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Characters 5 to 9 of the IBAN must equal the selected bank code. For example,
            ' "XX9900046..." yields 46. The check is skipped when the blank bank row is selected.
            If cbBankaKod.SelectedIndex > 0 Then
                If n2l(Mid(txtIbanNo.Text.ToString, 5, 5)) <> (cbBankaKod.SelectedValue) Then
                    MessageBox.Show("Lütfen Iban Numarasınındaki Banka ile seçitiğiniz Banka aynı değil" & vbCr & "Lütfen kontrol ediniz", "WELVETO İLETİ - UYARI", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                ' Only for bank code 46, characters 15 to 17 are looked up in DovizKodWelveto and
                ' must match the chosen currency.
                If cbBankaKod.SelectedValue = 46 AndAlso cbDovizRef.SelectedValue <> n2l(fnc_DLookUp("DovizRef", "DovizTurleri", "DovizKodWelveto = " & _
                                 n2l(Mid(txtIbanNo.Text.ToString, 15, 3)))) Then
                    MessageBox.Show("Iban Numarasınındaki Para Birimi ile seçitiğiniz Para Birimi aynı değil" & vbCr & "Lütfen kontrol ediniz", "WELVETO İLETİ - UYARI", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False

                End If

            End If
        End If

        ' Searches the in-memory accounts, not the database, for another row with the same
        ' account.
        Dim sh As DataView = New DataView
        Dim filterStr As String

        sh.Table = dsHsp.Tables("SaticiHesap")
        ' The edited row is excluded by UKod, so re-saving an account does not match itself. With
        ' no selection the filter starts directly with the field conditions.
        If cbHesaplar.SelectedIndex <> -1 Then filterStr = "UKod <> " & cbHesaplar.Items(cbHesaplar.SelectedIndex)("UKod").ToString & " AND "

        If rbHesapNo.Checked Then
            filterStr &= "BankaKod = " & cbBankaKod.SelectedValue & " AND SubeKod = " & cbSubeAd.SelectedValue & " AND "
            ' Apostrophes are doubled so the text stays a valid DataView string literal.
            filterStr &= " Hesap = '" & Replace(txtHesapNo.Text, "'", "''") & "' AND DovizRef = " & cbDovizRef.SelectedValue
        Else
            filterStr &= " Hesap = '" & Replace(txtIbanNo.Text, "'", "''") & "'"
        End If

        ' Only active, non-rejected rows and deleted, rejected rows count as duplicates. Rows
        ' outside these two groups are ignored.
        filterStr &= " AND ((Silindi = 0 AND Onay <>" & onayDurum.Reddedildi & ") OR (Silindi = 1 AND Onay = " & onayDurum.Reddedildi & "))"
        sh.RowFilter = filterStr
        If sh.Count > 0 Then
            MessageBox.Show("Aynı Hesap numarası zaten mevcut." & vbCr & "Lütfen kontrol ediniz", "WELVETO İLETİ - UYARI", _
           MessageBoxButtons.OK, MessageBoxIcon.Warning)
            sh.Dispose()
            Return False
        Else
            sh.Dispose()
            Return True
        End If


    End Function
    ''' <summary>
    ''' Writes the account controls into dsHsp's table. With no selection it builds a new row;
    ''' otherwise it updates the selected one. Nothing here writes to the database. It is meant to
    ''' run after hesapEkleKontrol returns True.
    ''' </summary>
    Private Sub hesapEkle()

        Dim qq As Long
        Dim dr As DataRow
        Dim lnsno, kayOnayNo As Integer
        Dim satYeni As Boolean

        ' fLoad stays True while the row is changed and is cleared before the final reselect.
        fLoad = True

        ' A new row gets SaticiHspRef 0, and lnsno is set to the current item count, the index the
        ' row will have once it is appended to the view.
        If cbHesaplar.SelectedIndex = -1 Then

            satYeni = True
            lnsno = cbHesaplar.Items.Count
            dr = dsHsp.Tables("SaticiHesap").NewRow
            dr("SaticiHspRef") = 0

        Else

            satYeni = False
            lnsno = cbHesaplar.SelectedIndex
            ' The row is found by its UKod because the combo item is a view row, while the table
            ' row is the one to edit.
            dr = dsHsp.Tables("SaticiHesap").Select("UKod=" & cbHesaplar.SelectedItem.Item("UKod").ToString())(0)

        End If


        dr("DovizRef") = cbDovizRef.SelectedValue

        If rbHesapNo.Checked Then
            qq = cbBankaKod.SelectedValue
            dr("BankaKod") = qq
            dr("SubeKod") = n2l(txtSubeKod.Text)
            dr("HesapTip") = "0"
            dr("Hesap") = txtHesapNo.Text

        Else
            ' In IBAN mode the bank code comes from the IBAN's characters 5 to 9, not from the
            ' bank combo.
            qq = n2l(Mid(txtIbanNo.Text.ToString, 5, 5))
            dr("BankaKod") = qq

            ' Only for bank 46 is the branch taken from IBAN characters 11 to 14; other banks use
            ' the typed branch code.
            If qq = 46 Then
                dr("SubeKod") = n2l(Mid(txtIbanNo.Text.ToString, 11, 4))
            Else
                dr("SubeKod") = n2l(txtSubeKod.Text)
            End If

            dr("HesapTip") = "1"
            dr("Hesap") = txtIbanNo.Text
        End If

        dr("HesapNo") = txtHesapNo.Text
        ' The IBAN field keeps the text only when IbanKontrol accepts it; otherwise it stores an
        ' empty string.
        dr("IbanNo") = IIf(IbanKontrol(txtIbanNo.Text), txtIbanNo.Text, "")
        ' Matches the load query's display format. For example, currency "TL", bank 46, branch 7
        ' and account "123" give "TL  - 0046 - 00007 - 123".
        dr("HesapAdUzun") = String.Format("{0,-3}", cbDovizRef.Text) & " - " & _
                            Format(CLng(dr("BankaKod")), "0000") & " - " & _
                            Format(CLng(dr("SubeKod")), "00000") & " - " & _
                            dr("Hesap")
        ' Apostrophes in the description are replaced with spaces rather than doubled.
        dr("Aciklama") = Replace(txtAciklamaHsp.Text.ToString, "'", " ")
        dr("Silindi") = chkSilindiHsp.Checked
        dr("KulRef") = txtKulRefHsp.Text

        ' When onayKuralBak returns 0, the row's Onay is set to 0; any other result marks the row
        ' as pending approval.
        kayOnayNo = onayKuralBak(0, 4, 1, 0)

        If kayOnayNo = 0 Then
            dr("Onay") = CByte(0)
        Else
            dr("Onay") = onayDurum.Beklemede
        End If

        ' Edited rows already belong to the table, so only a new row is added.
        If satYeni Then dsHsp.Tables("SaticiHesap").Rows.Add(dr)
        fLoad = False

        cbHesaplar.Refresh()
        ' Reselecting lnsno puts the combo back on the edited row, or on the new row at the end.
        cbHesaplar.SelectedIndex = lnsno

    End Sub


End Class
