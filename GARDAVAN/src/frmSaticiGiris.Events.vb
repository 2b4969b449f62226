Imports System.Data.OleDb

Partial Public Class frmSaticiGiris
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as soon as one form field differs from the stored seller row, checking fields
    ''' in the order listed and stopping at the first difference. If no row with pStcRef exists, it
    ''' returns False.
    ''' </summary>
    Private Function saticiDegistimi(ByVal pStcRef As Long) As Boolean

        ' Bir satıcı kaydında herhangi bir değişiklik varsa TRUE döner, değişiklik yoksa FALSE döner.
        Dim stcDegisti As Boolean = False
        Dim stcCnn As New OleDbConnection
        Dim stcCmd As OleDbCommand
        Dim stcRs As OleDbDataReader

        ' A seller that has not been saved yet (reference 0) always counts as changed, and the
        ' database is not opened.
        If pStcRef = 0 Then Return True

        stcCnn.ConnectionString = cnnStr
        stcCnn.Open()

        stcCmd = New OleDbCommand("SELECT * FROM Satici WHERE SaticiRef = ?", stcCnn)
        stcCmd.Parameters.AddWithValue("@SaticiRef", pStcRef)
        stcRs = stcCmd.ExecuteReader

        If stcRs.Read Then
            If txtSaticiCode.Text <> stcRs("SaticiCode").ToString Then
                stcDegisti = True
            ElseIf txtUnvan.Text <> stcRs("Unvan").ToString Then
                stcDegisti = True
            ElseIf txtTCKimlikNo.Text <> stcRs("TCKimlikNo").ToString Then
                stcDegisti = True
            ElseIf txtVergiNo.Text <> stcRs("VergiNo").ToString Then
                stcDegisti = True
            ElseIf txtVergiDairesi.Text <> stcRs("VergiDairesi").ToString Then
                stcDegisti = True
            ElseIf Convert.ToString(cbOdemeTipi.SelectedValue) <> stcRs("OdemeTipi").ToString Then
                stcDegisti = True
            ElseIf txtTel.Text <> stcRs("Tel").ToString Then
                stcDegisti = True
            ElseIf txtFax.Text <> stcRs("Fax").ToString Then
                stcDegisti = True
            ElseIf txtEmailAdres.Text <> stcRs("EmailAdres").ToString Then
                stcDegisti = True
            ElseIf txtWebAdres.Text <> stcRs("WebAdres").ToString Then
                stcDegisti = True
            ElseIf n2i(IIf(cbSehir.SelectedIndex = -1, 0, cbSehir.SelectedValue).ToString) <> n2i(stcRs("Sehir").ToString) Then
                stcDegisti = True
            ElseIf txtAdres.Text <> stcRs("Adres").ToString Then
                stcDegisti = True
            ElseIf txtAciklama.Text <> stcRs("Aciklama").ToString Then
                stcDegisti = True
            ElseIf n2i(IIf(cbSaticiGrupRef.SelectedIndex = -1, 0, cbSaticiGrupRef.SelectedValue).ToString) <> n2i(stcRs("SaticiGrupRef").ToString) Then
                stcDegisti = True
            ElseIf txtReferans.Text <> stcRs("Referans").ToString Then
                stcDegisti = True
            End If
        End If

        stcRs.Close()
        stcCmd.Dispose()
        stcCnn.Close()
        stcCnn = Nothing

        Return stcDegisti

    End Function

    ''' <summary>
    ''' Writes each account row that was added or changed in dsHsp for seller pStcRef, all over one
    ''' open connection. Each row also gets an approval movement and a log entry. A row with
    ''' SaticiHspRef 0 is inserted under a new number from SonnumVer; any other row is updated in
    ''' place.
    ''' </summary>
    Private Sub kaydetSaticiHesap(ByVal pStcRef As Long)

        Dim hspCnn As New OleDbConnection
        Dim hspCmd As OleDbCommand
        Dim hspLog As cls_Log
        Dim hspStr As String
        Dim dr As DataRow
        Dim hspRef As Long
        Dim onayIslem As Integer
        Dim katsayi As Integer

        hspCnn.ConnectionString = cnnStr
        hspCnn.Open()

        ' Only column values of dr change inside the loop, not the Rows collection, so iterating
        ' with For Each is unaffected. Rows in Deleted or Unchanged state are skipped by the check
        ' below.
        For Each dr In dsHsp.Tables("SaticiHesap").Rows

            ' Yalnız eklenen ya da değişen hesaplar yazılıyor; kaydedilmeden çıkarılanlar tabloda yok.
            If dr.RowState <> DataRowState.Added And dr.RowState <> DataRowState.Modified Then Continue For

            hspLog = New cls_Log
            hspLog.TabloAd = "SaticiHesap"
            hspLog.KulRef = AKulRef
            hspLog.RefNoAd = "SaticiHspRef"

            ' İki komutta da ? sırası aynı: SaticiRef ve SaticiHspRef en sonda.
            If n2l(dr("SaticiHspRef").ToString) = 0 Then
                hspRef = SonnumVer("SaticiHesap")
                hspStr = "INSERT INTO SaticiHesap ( BankaKod, SubeKod, HesapTip, HesapNo, IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama, SaticiRef, SaticiHspRef )"
                hspStr &= " VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )"
                onayIslem = 1
                hspLog.IslemTip = 1
            Else
                hspRef = n2l(dr("SaticiHspRef").ToString)
                hspStr = "UPDATE SaticiHesap SET BankaKod = ?, SubeKod = ?, HesapTip = ?, HesapNo = ?, IbanNo = ?, Hesap = ?,"
                hspStr &= " DovizRef = ?, KulRef = ?, Onay = ?, Silindi = ?, Aciklama = ?, SaticiRef = ? WHERE SaticiHspRef = ?"
                ' An update that carries the deleted flag is sent for approval as step 2 and
                ' logged as type 3. Any other update uses step 1 and log type 2, while an insert
                ' uses step 1 and log type 1.
                If CBool(dr("Silindi")) Then
                    onayIslem = 2
                    hspLog.IslemTip = 3
                Else
                    onayIslem = 1
                    hspLog.IslemTip = 2
                End If
            End If

            ' OleDb binds ? placeholders by position and ignores the parameter names. The
            ' AddWithValue calls must therefore follow the column order of whichever command
            ' string was built above.
            hspCmd = New OleDbCommand(hspStr, hspCnn)
            hspCmd.Parameters.AddWithValue("@BankaKod", dr("BankaKod"))
            hspCmd.Parameters.AddWithValue("@SubeKod", dr("SubeKod"))
            hspCmd.Parameters.AddWithValue("@HesapTip", dr("HesapTip"))
            hspCmd.Parameters.AddWithValue("@HesapNo", dr("HesapNo"))
            hspCmd.Parameters.AddWithValue("@IbanNo", dr("IbanNo"))
            hspCmd.Parameters.AddWithValue("@Hesap", dr("Hesap"))
            hspCmd.Parameters.AddWithValue("@DovizRef", dr("DovizRef"))
            hspCmd.Parameters.AddWithValue("@KulRef", dr("KulRef"))
            hspCmd.Parameters.AddWithValue("@Onay", dr("Onay"))
            ' In VB, CInt(True) is -1, so -1 times -1 gives 1 and Abs keeps it at 1. False gives
            ' 0. The column therefore always receives 0 or 1.
            hspCmd.Parameters.AddWithValue("@Silindi", Math.Abs(CInt(CBool(dr("Silindi"))) * -1))
            hspCmd.Parameters.AddWithValue("@Aciklama", dr("Aciklama"))
            hspCmd.Parameters.AddWithValue("@SaticiRef", pStcRef)
            hspCmd.Parameters.AddWithValue("@SaticiHspRef", hspRef)
            hspCmd.ExecuteNonQuery()
            hspCmd.Dispose()

            ' Writing the new number back means a later save on this form updates this row instead
            ' of inserting it again. After AcceptChanges the row is Unchanged, so it is skipped
            ' until it is edited.
            dr("SaticiHspRef") = hspRef

            ' Satıcı hesabı onay alanı 4, firma 0 ve tutar 0 (frmBankaSubeDuzelt gibi).
            katsayi = OnayYetki.onayKuralBak(0, 4, onayIslem, 0)
            OnayYetki.onayHrkIsle_Tekli(AKulRef, hspRef, 0, 4, onayIslem, 0, katsayi)

            hspLog.RefNo = hspRef
            hspLog.logYukle()

        Next

        ' Aynı ekranda tekrar kaydedilirse yazılan hesaplar bir daha eklenmiyor.
        dsHsp.Tables("SaticiHesap").AcceptChanges()

        hspCnn.Close()
        hspCnn = Nothing

    End Sub

    ''' <summary>
    ''' Runs the setup in a fixed order, since later steps depend on earlier ones.
    ''' </summary>
    Private Sub frmSaticiGiris_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call yetkiIslem()

            ' The lists are filled before temizleSatici, because that method sets SelectedIndex on
            ' cbOdemeTipi and cbSehir, which needs their data sources in place.
            bankaDoldur()
            sehirDoldur(cbSehir)
            sehirDoldur(cbSehirHsp)
            dovizDoldur()
            cbSaticiGrupDoldur()
            cbOdemeTipiDoldur()

            temizleSatici()

            ' The account table must exist before kayitGetirSatici and before cbHesaplarDoldur
            ' binds its view to it.
            dsHspYarat(pSaticiRef)
            If pSaticiRef <> 0 Then kayitGetirSatici(pSaticiRef)
            cbHesaplarDoldur()

            ' Passed as Integer, the same way txtBankaKod_TextChanged passes codes. A match raises
            ' SelectedIndexChanged, and that handler fills the account fields through hesapGoster.
            If pSaticiHspRef <> 0 Then cbHesaplar.SelectedValue = CInt(pSaticiHspRef)
            If cbHesaplar.SelectedIndex = -1 Then temizleHesap()

            ' From here on, the bank, branch and city change handlers respond to user input.
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                          "Hata fonksiyonu : " & "frmSaticiGiris_Load()" & vbCr & _
                          "Hata oluştu" & vbCr & _
                           ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    Private Sub frmSaticiGiris_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtSaticiCode.Focus()
    End Sub

    Private Sub frmSaticiGiris_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' While fCikis is False, the first close request is cancelled and only sets fCikis. A
        ' second request then closes the form. btnKaydet and btnSil set fCikis first so that their
        ' own Close goes through at once.
        If fCikis = False Then
            e.Cancel = True
            fCikis = True
        End If
    End Sub

    Private Sub frmSaticiGiris_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Satıcı listesi açık değilse (onay ekranından açıldıysa) fStc Nothing'dir.
        Try
            If cls_Forms.fStc.Name <> "" Then
                cls_Forms.fStc.filtre()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            ' Clear removes the account rows outright rather than marking them Deleted, so
            ' kaydetSaticiHesap finds nothing to write for them.
            pSaticiRef = 0
            pSaticiHspRef = 0
            temizleSatici()
            dsHsp.Tables("SaticiHesap").Clear()
            cbHesaplar.SelectedIndex = -1
            temizleHesap()
            txtSaticiCode.Focus()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                          "Hata fonksiyonu : " & "btnYeni_Click()" & vbCr & _
                          "Hata oluştu" & vbCr & _
                           ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            ' The save runs only if the check and then the confirmation both return True. A False
            ' from either leaves the form open with nothing written.
            If Not kaydetKontrol() Then Exit Sub
            If Not kaydetSor() Then Exit Sub
            kaydetSatici()

            fCikis = True
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                          "Hata fonksiyonu : " & "btnKaydet_Click()" & vbCr & _
                          "Hata oluştu" & vbCr & _
                           ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    ''' <summary>
    ''' Satıcı listesindeki silme gibi: kayıt Silindi = 1 olur, silme onaya gider ve loglanır.
    ''' </summary>
    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        Try
            ' An unsaved seller (reference 0 or non-numeric text) has nothing to delete.
            If n2l(txtSaticiRef.Text) = 0 Then Exit Sub

            Dim cnn As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim Log As New cls_Log
            Dim stcRef As Long = n2l(txtSaticiRef.Text)
            Dim sqlStr As String
            Dim onayRef As Integer
            Dim silindi As Boolean = False

            Log.TabloAd = "Satici"
            Log.KulRef = AKulRef
            Log.RefNoAd = "SaticiRef"
            Log.IslemTip = 3
            Log.RefNo = stcRef

            cnn.ConnectionString = cnnStr
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text

            cmd.CommandText = "SELECT Silindi FROM Satici WHERE SaticiRef = ?"
            cmd.Parameters.AddWithValue("@SaticiRef", stcRef)

            ' A stored Silindi of 1 only shows a message. silindi stays False, so the form stays
            ' open.
            If n2i(cmd.ExecuteScalar) = 1 Then
                MessageBox.Show("Kayıt zaten silinmiş!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                silindi = True
                ' Approval area 1, step 1 asks whether the seller's add is still pending approval.
                ' Answering No here, or to the second question, cancels the delete.
                If OnayYetki.onayHrkSor(stcRef, 0, 1, 1, 0) <> -1 Then
                    sqlStr = "Bu Satıcı Ekle işlemi için Onay bekliyor!" & vbCr & "Devam etmek istiyor musunuz?"
                    If MessageBox.Show(sqlStr, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then silindi = False
                End If
                sqlStr = "Kayıt Silinecek! Devam etmek istiyor musunuz?"
                If silindi AndAlso MessageBox.Show(sqlStr, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then silindi = False
                If silindi Then
                    ' The SaticiRef parameter added for the SELECT stays in cmd.Parameters, so
                    ' this UPDATE reuses it for its own ?.
                    cmd.CommandText = "UPDATE Satici SET Silindi = 1 WHERE SaticiRef = ?"
                    cmd.ExecuteNonQuery()
                    SaticiListe_Sil(stcRef.ToString)

                    ' The delete is recorded as step 2 in approval area 1, with firm 0 and amount
                    ' 0.
                    onayRef = OnayYetki.onayKuralBak(0, 1, 2, 0)
                    OnayYetki.onayHrkIsle_Tekli(AKulRef, stcRef, 0, 1, 2, 0, onayRef)

                    Log.logYukle()
                End If
            End If

            cmd.Dispose()
            cnn.Close()
            cnn = Nothing

            If silindi Then
                fCikis = True
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                          "Hata fonksiyonu : " & "btnSil_Click()" & vbCr & _
                          "Hata oluştu" & vbCr & _
                           ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    Private Sub btnEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEkle.Click
        Try
            ' hesapEkle runs only after every check in hesapEkleKontrol has passed.
            If hesapEkleKontrol() Then hesapEkle()
        Catch ex As Exception
            ' hesapEkle sets fLoad to True while it works. Resetting it here keeps the change
            ' handlers from being left switched off after an error.
            fLoad = False
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                          "Hata fonksiyonu : " & "btnEkle_Click()" & vbCr & _
                          "Hata oluştu" & vbCr & _
                           ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    Private Sub btnCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikar.Click
        Try
            ' With no account selected there is nothing for hesapSil to remove.
            If cbHesaplar.SelectedIndex = -1 Then Exit Sub
            hesapSil()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                          "Hata fonksiyonu : " & "btnCikar_Click()" & vbCr & _
                          "Hata oluştu" & vbCr & _
                           ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    ''' <summary>
    ''' Hesap seçimi kaldırılıyor; hesapEkle seçim yokken yeni hesap ekliyor.
    ''' </summary>
    Private Sub btnTemizle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemizle.Click
        ' temizleHesap'taki cbSubeAd gibi iki kez: bağlı liste ilk -1'de 0'a düşüyor.
        cbHesaplar.SelectedIndex = -1
        ' After clearing the selection, temizleHesap resets the account fields, so the next
        ' hesapEkle adds a new account.
        cbHesaplar.SelectedIndex = -1
        temizleHesap()
    End Sub

    Private Sub cbHesaplar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHesaplar.SelectedIndexChanged
        ' hesapGoster reads SelectedItem, so a cleared selection must not reach it.
        If cbHesaplar.SelectedIndex = -1 Then Exit Sub
        hesapGoster()
    End Sub

    ''' <summary>
    ''' Yazılan banka kodu bankayı seçer ve şubeleri o bankadan doldurur. fLoad açıkken (yükleme ve
    ''' hesapEkle) hesapGoster listeleri kendisi kurduğu için çalışmaz.
    ''' </summary>
    Private Sub txtBankaKod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBankaKod.TextChanged
        ' This also runs when hesapGoster sets txtBankaKod.Text with fLoad False. That path is
        ' what selects the bank and rebuilds its branch list there.
        If fLoad Then Exit Sub
        ' Setting fLoad stops cbBankaKod_SelectedValueChanged from writing the code back into this
        ' box while the selection below changes it.
        fLoad = True
        Dim bnkKod As Long = bankaKodKontrol(txtBankaKod.Text)
        ' A code that is blank, unknown or deleted selects the blank first row. Typing 12, if bank
        ' 12 exists and is not deleted, selects it and lists its branches instead.
        If bnkKod = 0 Then
            cbBankaKod.SelectedIndex = 0
        Else
            ' BankaKod sütunu Integer; Mono değeri türüyle karşılaştırıyor.
            cbBankaKod.SelectedValue = CInt(bnkKod)
        End If
        ' City index 0 is treated as no city, so subeDoldur lists the bank's branches in every
        ' city.
        subeDoldur(bnkKod, IIf(cbSehirHsp.SelectedIndex > 0, cbSehirHsp.SelectedValue, 0))
        fLoad = False
    End Sub

    ''' <summary>
    ''' Picking a bank copies its code into txtBankaKod, and that box's handler then reloads the
    ''' branches. The blank row gives an empty box, which selects index 0 again.
    ''' </summary>
    Private Sub cbBankaKod_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBankaKod.SelectedValueChanged
        If fLoad Then Exit Sub
        If cbBankaKod.SelectedIndex > 0 Then
            txtBankaKod.Text = cbBankaKod.SelectedValue.ToString
        Else
            txtBankaKod.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Yazılan şube kodu seçili bankada (şehir seçiliyse o şehirde) aranır; bulunamazsa boş satır seçilir.
    ''' </summary>
    Private Sub txtSubeKod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubeKod.TextChanged
        If fLoad Then Exit Sub
        ' The branch lookup below reads cbBankaKod.SelectedValue, so it needs a selected bank.
        If cbBankaKod.SelectedIndex = -1 Then Exit Sub
        fLoad = True
        ' Uses the same city rule as branch loading: index 0 or no selection means any city.
        Dim shrKod As Integer = IIf(cbSehirHsp.SelectedIndex > 0, cbSehirHsp.SelectedValue, 0)
        Dim sbKod As Long = subeKodKontrol(cbBankaKod.SelectedValue.ToString, txtSubeKod.Text, shrKod)
        If sbKod = 0 Then
            ' A branch that is not found falls back to the blank first row that subeDoldur adds.
            cbSubeAd.SelectedIndex = 0
        Else
            cbSubeAd.SelectedValue = CInt(sbKod)
        End If
        fLoad = False
    End Sub

    Private Sub cbSubeAd_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubeAd.SelectedValueChanged
        If fLoad Then Exit Sub
        ' Setting fLoad keeps txtSubeKod_TextChanged from looking the code up again when it is
        ' written below.
        fLoad = True
        If cbSubeAd.SelectedIndex > 0 Then
            txtSubeKod.Text = cbSubeAd.SelectedValue.ToString
        Else
            txtSubeKod.Text = ""
        End If
        fLoad = False
    End Sub

    Private Sub cbSehirHsp_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSehirHsp.SelectedValueChanged
        If fLoad Then Exit Sub
        fLoad = True
        ' Changing the city rebuilds the branch list for the current bank. subeDoldur also clears
        ' txtSubeKod, and fLoad keeps that from triggering a lookup.
        subeDoldur(n2l(cbBankaKod.SelectedValue), IIf(cbSehirHsp.SelectedIndex > 0, cbSehirHsp.SelectedValue, 0))
        fLoad = False
    End Sub

    Private Sub rbHesapNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHesapNo.CheckedChanged
        ' Both radio handlers set the two boxes so that only one is enabled. Either event on its
        ' own is enough to keep them consistent.
        txtHesapNo.Enabled = rbHesapNo.Checked
        txtIbanNo.Enabled = Not rbHesapNo.Checked
    End Sub

    Private Sub rbIbanNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIbanNo.CheckedChanged
        txtIbanNo.Enabled = rbIbanNo.Checked
        txtHesapNo.Enabled = Not rbIbanNo.Checked
    End Sub

    ''' <summary>
    ''' Shared by the account number, identity number and tax number boxes. Any key for which
    ''' rakamsay returns False is swallowed before it reaches the box.
    ''' </summary>
    Private Sub txtHesapNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHesapNo.KeyPress, txtTCKimlikNo.KeyPress, txtVergiNo.KeyPress
        If Not rakamsay(Asc(e.KeyChar)) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

End Class
