' Handles the events of a payment entry form. It loads a payment header with its detail rows,
' looks up a seller and the seller's accounts, validates and adds detail rows, marks or removes
' rows for deletion, and saves. Each detail row lives in two places, the dataset table
' "OdemeDetayQuery" in dsDty and the list view lvOdemeDetay, matched through the UKod value in
' list column 1. Every add or delete therefore updates both and then calls toplamHesapla to
' refresh the totals. Load builds the datasets from pOdemeRef and pOdemeDtyRef, and saving reruns
' Load so the screen shows what was stored. Each handler catches exceptions, shows them in a
' message box and writes them to the log manager.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class frmOdemeGiris
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The order matters here: the datasets are created before kayitGosterOdeme and
  ''' kayitGosterDetayListe read them, and totals are computed only after the list is filled.
  ''' btnKaydet_Click also calls this handler directly after a save, so it starts by resetting the
  ''' form with temizle.
  ''' </summary>
  Private Sub frmOdemeGiris_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Try
      ' Stores this instance in the shared cls_Forms holder so other code can reach the open form.
      cls_Forms.fOdmGiris = Me
      yetkiIslem()
      temizle()

      cbOdemeTipiDoldur()

      dsOdmYarat(pOdemeRef)
      dsDtyYarat(pOdemeRef)
      dsHspYarat()

      kayitGosterOdeme()
      kayitGosterDetayListe(2, False)

      toplamHesapla()

      ' When a detail reference was passed in, the list is positioned on that row; otherwise the
      ' detail entry fields start empty.
      If pOdemeDtyRef > 0 Then
        detayListeKonumlan(pOdemeDtyRef)
      Else
        temizleDetay()
      End If
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : frmOdemeGiris_Load()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)
    End Try

  End Sub
  ''' <summary>
  ''' After ara runs, the account combo is refilled from the value held in txtSaticiCode.Tag, so the
  ''' choice of accounts follows the seller just found.
  ''' </summary>
  Private Sub btnAraCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAraCode.Click
    Try
      ara(1, "SaticiCode")
      cbHesaplarDoldur(n2i(txtSaticiCode.Tag))
      If cbHesaplar.Items.Count > 0 Then
        ' Setting -1 before 0 makes the selection really change, so SelectedIndexChanged fires
        ' even when index 0 was already selected before the refill.
        cbHesaplar.SelectedIndex = -1
        cbHesaplar.SelectedIndex = 0
      End If
      txtTutarDetay.Focus()

    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnAraCode_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)
    End Try
  End Sub

  ''' <summary>
  ''' Column 1 of each list item holds its UKod key. That key and the item's list index are passed
  ''' to kayitGosterDetay, so a later edit or delete knows which list item to update.
  ''' </summary>
  Private Sub lvOdemeDetay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvOdemeDetay.SelectedIndexChanged
    Try
      ' Selection events also fire when the selection is cleared; this exit avoids reading an item
      ' that does not exist.
      If lvOdemeDetay.SelectedItems.Count = 0 Then Exit Sub
      kayitGosterDetay(CLng(lvOdemeDetay.SelectedItems.Item(0).SubItems(1).Text), lvOdemeDetay.SelectedItems.Item(0).Index)
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : lvOdemeDetay_SelectedIndexChanged()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try
  End Sub

  Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
    If cikisSor() Then
      Me.Close()
    End If
  End Sub

  Private Sub btnTemizle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemizle.Click
    Try
      temizleDetay()
      txtSaticiCode.Focus()
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnTemizle_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try
  End Sub


  ''' <summary>
  ''' Enter with an empty code moves focus on to the title field; otherwise a lookup by code runs.
  ''' The Ctrl+K branch does nothing.
  ''' </summary>
  Private Sub txtSaticiCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSaticiCode.KeyDown
    Try
      If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
        If txtSaticiCode.Text = "" Then
          txtUnvan.Focus()
        Else
          saticiAra_Code(txtSaticiCode.Text)

        End If
      ElseIf e.Control = True And e.KeyCode = Keys.K Then
      End If
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : txtSaticiCode_KeyDown()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try
  End Sub

  ''' <summary>
  ''' Enter with an empty title moves focus on to the amount field; otherwise a lookup by title
  ''' runs. The Ctrl+K branch does nothing.
  ''' </summary>
  Private Sub txtUnvan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnvan.KeyDown
    Try
      If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
        If txtUnvan.Text = "" Then
          txtTutarDetay.Focus()
        Else
          saticiAra_Unvan(txtUnvan.Text)

        End If
      ElseIf e.Control = True And e.KeyCode = Keys.K Then
      End If
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : txtUnvan_KeyDown()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try

  End Sub

  ''' <summary>
  ''' The checks run in a fixed order and stop at the first failure: unchanged fields, a row already
  ''' deleted, a missing or unknown seller code, no payment type, an amount not above zero, no
  ''' account, a currency mismatch with ADovizRef, and an account number format. Only after all
  ''' checks pass and every warning is confirmed does it write to the dataset and the list.
  ''' </summary>
  Private Sub btnEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEkle.Click
    Try
      If odemeDetayDegistimiEkran(txtUKod) = False Then
        MessageBox.Show("Kayıt üzerinde değişiklik yapmadınız", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If
      If chkSilindiHesap.Checked Then
        MessageBox.Show("Silinmiş bir işlemde değişiklik yapamazsınız!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      If txtSaticiCode.Text = "" Then
        MessageBox.Show("Lütfen Satıcı Kodunu giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      If kontrolSaticiCode(txtSaticiCode.Text.ToString) = False Then
        MessageBox.Show("Lütfen Satıcı Kodunu Kontrol ediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      If cbOdemeTipi.SelectedIndex = -1 Then
        MessageBox.Show("Lütfen Ödeme Tipi seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      ' Any amount for which n2d returns zero or less is refused, so 0 and negative amounts cannot
      ' be added.
      If n2d(txtTutarDetay.Text.ToString) <= 0 Then
        MessageBox.Show("Lütfen Tutar giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      Dim iIdx As Integer = cbHesaplar.SelectedIndex
      If iIdx = -1 Then
        MessageBox.Show("Lütfen Hesap Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      ' Combo items are read by field name, so each account item must expose DovizRef, HesapTip,
      ' BankaKod and Hesap.
      If ADovizRef <> n2i(cbHesaplar.Items(iIdx)("DovizRef").ToString) Then
        MessageBox.Show("Seçtiğiniz Hesabın Döviz Cinsi Aktif Firmanın Döviz Cinsi ile uyuşmuyor!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
      ' With HesapTip 0, only the bank code case in the inner check can refuse the account. With
      ' HesapTip 1, Hesap must pass IbanKontrol. Any other type goes through without an account
      ' check.
      If n2i(cbHesaplar.Items(iIdx)("HesapTip").ToString) = 0 Then
        If n2i(cbHesaplar.Items(iIdx)("BankaKod").ToString) = 46 Then ' Welveto
          ' An Welveto account whose Hesap value converts to 0 is refused.
          If n2i(cbHesaplar.Items(iIdx)("Hesap").ToString) = 0 Then
            MessageBox.Show("Eklemek istediğiniz kayıttaki Welveto hesabı uygun değil" & vbCr & "Lütfen Satıcı Giriş ekranından düzeltiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
          End If
        End If
      Else ' 1
        If n2i(cbHesaplar.Items(iIdx)("HesapTip").ToString) = 1 Then
          If Not IbanKontrol(cbHesaplar.Items(iIdx)("Hesap").ToString) Then
            MessageBox.Show("Eklemek istediğiniz kayıttaki IBAN hesabı uygun değil" & vbCr & "Lütfen Satıcı Giriş ekranından düzeltiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
          End If
        End If
      End If
      Dim cCevap As String
      ' Tag "3" (an approved record) and tag "2" (a rejected record) each ask a Yes/No question
      ' whose default button is No, so pressing Enter cancels the add.
      Select Case txtOnayHesap.Tag.ToString
        Case "3"
          cCevap = "Onaylanmış bir Ödeme Kaydını değiştiriyorsunuz!" & vbCr _
                    & "Devam etmek istiyor musunuz?"
          If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
          End If
      End Select
      Select Case txtOnayHesap.Tag.ToString
        Case "2"
          cCevap = "Reddedilmiş bir Ödeme Kaydını değiştiriyorsunuz!" & vbCr _
          & "Devam etmek istiyor musunuz?"
          If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
          End If
      End Select

      ' onayHrkSor is called twice, with 2 and then 1 as the fourth argument. Any result other
      ' than -1 asks for confirmation, so the user can be asked twice in a row.
      Dim oyid As Integer = onayHrkSor(n2l(txtOdemeDetayRef.Text), AFirmaRef, 3, 2, 1)
      If oyid <> -1 Then
        cCevap = "Onay İşlemindeki bir Ödeme Kaydını değiştiriyorsunuz!" & vbCr _
              & "Devam etmek istiyor musunuz?"
        If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
          Exit Sub
        End If
      End If
      oyid = onayHrkSor(n2l(txtOdemeDetayRef.Text), AFirmaRef, 3, 1, 1)
      If oyid <> -1 Then
        cCevap = "Onay İşlemindeki bir Ödeme Kaydını değiştiriyorsunuz!" & vbCr _
              & "Devam etmek istiyor musunuz?"
        If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
          Exit Sub
        End If
      End If

      ' The dataset is updated before the list, both keyed by txtUKod, and then the entry fields
      ' are cleared for the next row.
      ekleDetay_ds(txtUKod)
      ekleDetay_lv(txtUKod)
      temizleDetay()
      txtSaticiCode.Focus()
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnEkle_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)
    End Try
  End Sub

  ''' <summary>
  ''' Copies the master check box state onto every list item.
  ''' </summary>
  Private Sub chkSecKaldir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecKaldir.CheckedChanged
    Try
      If lvOdemeDetay.Items.Count = 0 Then Exit Sub
      For i As Integer = 0 To lvOdemeDetay.Items.Count - 1
        lvOdemeDetay.Items(i).Checked = chkSecKaldir.Checked
      Next
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : chkSecKaldir_CheckedChanged()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try
  End Sub

  ''' <summary>
  ''' For each checked list item, finds the dataset row with the same UKod. A row whose
  ''' OdemeDetayRef is 0 has never been saved, so it is deleted and its list item removed. A saved
  ''' row is flagged Silindi with Onay 1, and onayKuralBak is asked using the amount in column 5.
  ''' When it returns 0 the list item is removed; otherwise the item stays and shows the pending
  ''' state.
  ''' </summary>
  Private Sub btnSeciliSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeciliSil.Click
    Try
      Dim cCevap As String
      cCevap = "Seçtiğiniz Kayıtlar Silinecek!" & vbCr _
                & "Devam etmek istiyor musunuz?"
      If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
      Dim dv As New DataView
      Dim bKaldir As Boolean = False
      dv.Table = dsDty.Tables("OdemeDetayQuery")
      Dim i As Integer
      ' This is a While loop rather than For because removing an item shifts the later ones down.
      ' After a removal i is decremented, and the following i += 1 revisits the same index.
      ' Example: with items A, B, C and B removed at i=1, i goes to 0 and then 1, which is now C.
      While i < lvOdemeDetay.Items.Count
        If lvOdemeDetay.Items(i).Checked Then
          bKaldir = False
          ' The filter text is built from column 1's text, so that column must hold a numeric UKod
          ' for the filter to parse.
          dv.RowFilter = "UKod = " & lvOdemeDetay.Items(i).SubItems(1).Text
          If dv.Count > 0 Then
            If n2i(dv(0)("OdemeDetayRef")) = 0 Then ' Henüz kaydedilmemiş dataset kaydını sil
              dv(0).Delete()
              bKaldir = True
            Else
              dv(0)("Silindi") = 1
              dv(0)("SilindiAd2") = silindiAd2Ver(1)
              Dim iOnayYtk As Integer = onayKuralBak(AFirmaRef, 3, 2, CDbl(lvOdemeDetay.Items(i).SubItems(5).Text))
              dv(0)("Onay") = CByte(1)
              dv(0)("OnayDurumAd") = onayDurumAdVer(1)
              If iOnayYtk = 0 Then
                bKaldir = True
              Else
                ' When an approval rule applies, OnaySvySonHrk is reset to 0 and the row stays in
                ' the list, shown as deleted and waiting for first approval.
                dv(0)("OnaySvySonHrk") = 0
              End If
            End If
            If bKaldir Then
              lvOdemeDetay.Items(i).Remove()
              i -= 1
            Else
              ' Columns 12 to 15 mirror Silindi, SilindiAd2, OnayDurumAd and the approval step
              ' text. They must stay in step with the dataset fields set above.
              lvOdemeDetay.Items(i).SubItems(12).Text = 1
              lvOdemeDetay.Items(i).SubItems(13).Text = silindiAd2Ver(1)
              lvOdemeDetay.Items(i).SubItems(14).Text = onayDurumAdVer(1)
              lvOdemeDetay.Items(i).SubItems(15).Text = "1. Onay Bekliyor"
            End If
          End If
        End If
        i += 1
      End While
      dv.Dispose()
      ' Totals are recomputed once, after all checked items are handled.
      toplamHesapla()
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnSeciliSil_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try

  End Sub

  ''' <summary>
  ''' Deletes the single row loaded in the entry fields, with the same split as the bulk delete:
  ''' unsaved rows are dropped and saved rows are flagged. The list item is found through
  ''' txtUKod.Tag, which holds its list index.
  ''' </summary>
  Private Sub btnSilDetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSilDetay.Click
    Try
      ' An empty or "0" UKod means no detail row is loaded, so there is nothing to delete.
      If Me.txtUKod.Text = "" Or Me.txtUKod.Text = "0" Then
        Exit Sub
      End If
      If chkSilindiHesap.Checked Then
        MessageBox.Show("Kayıt zaten silinmiş!", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If
      Dim cCevap As String
      cCevap = "Kayıt Silinecek!" & vbCr _
                & "Devam etmek istiyor musunuz?"
      If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      Dim oyid As Integer = onayHrkSor(n2l(txtOdemeDetayRef.Text), AFirmaRef, 3, 2, 1)
      If oyid <> -1 Then
        cCevap = "Onay İşlemindeki bir Ödeme Kaydını siliyorsunuz!" & vbCr _
            & "Devam etmek istiyor musunuz?"
        If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
          Exit Sub
        End If
      End If
      Dim dv As New DataView
      Dim bKaldir As Boolean = False

      dv.Table = dsDty.Tables("OdemeDetayQuery")
      dv.RowFilter = "UKod = " & Me.txtUKod.Text
      If dv.Count > 0 Then
        If n2i(dv(0)("OdemeDetayRef")) = 0 Then ' Henüz kaydedilmemiş dataset kaydını sil
          dv(0).Delete()
          bKaldir = True
        Else
          dv(0)("Silindi") = 1
          dv(0)("SilindiAd2") = silindiAd2Ver(1)
          dv(0)("Onay") = CByte(1)
          dv(0)("OnayDurumAd") = onayDurumAdVer(1)
          Dim iOnayYtk As Integer = onayKuralBak(AFirmaRef, 3, 2, txtTutarDetay.Text)
          If iOnayYtk = 0 Then
            bKaldir = True
          Else
            dv(0)("OnaySvySonHrk") = 0
          End If
        End If
      End If
      ' A negative Tag means the row has no list position, so only the dataset row is changed.
      If Not (n2l(txtUKod.Tag.ToString) < 0) Then
        If bKaldir Then
          Dim iListIndex = Convert.ToInt32(txtUKod.Tag)
          lvOdemeDetay.Items.Item(iListIndex).Remove()
        Else
          lvOdemeDetay.Items.Item(CInt(txtUKod.Tag)).SubItems(12).Text = 1
          lvOdemeDetay.Items.Item(CInt(txtUKod.Tag)).SubItems(13).Text = silindiAd2Ver(1)
          lvOdemeDetay.Items.Item(CInt(txtUKod.Tag)).SubItems(14).Text = onayDurumAdVer(1)
          lvOdemeDetay.Items.Item(CInt(txtUKod.Tag)).SubItems(15).Text = "1. Onay Bekliyor"
        End If
      End If
      dv.Dispose()
      temizleDetay()
      toplamHesapla()
      txtSaticiCode.Focus()
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnSilDetay_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)
    End Try

  End Sub

  ''' <summary>
  ''' Starts a new payment by clearing the detail fields, the datasets and the header. Resetting
  ''' both references to 0 makes a later Load or save treat the form as new.
  ''' </summary>
  Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
    Try
      temizleDetay()
      temizle_ds()
      temizle()
      pOdemeRef = 0
      pOdemeDtyRef = 0
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnYeni_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try
  End Sub

  ''' <summary>
  ''' Asks for confirmation first, then refuses to save when lblAdet shows "0" or the payment date
  ''' is a Saturday or Sunday. A non-empty, non-zero txtOdemeRef marks an existing record, which
  ''' also needs kaydetSor to agree and gets the "changes saved" message instead of the new-number
  ''' one.
  ''' </summary>
  Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
    Try
      Dim bYeniKayit As Boolean
      bYeniKayit = True
      Dim cCevap As String
      cCevap = "Yaptığınız değişiklikler kaydedilecek." & vbCr _
                & "Devam etmek istiyor musunuz?"
      If MessageBox.Show(cCevap, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
        Exit Sub
      End If
      If lblAdet.Text.ToString = "0" Then
        MessageBox.Show("Hiç Ödeme girmediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If
      ' Weekday uses Sunday as the first day by default, so Saturday gives vbSaturday (7) and
      ' Sunday gives vbSunday (1); for example, a date falling on a Saturday returns 7 and is
      ' refused.
      If Weekday(dtOdemeTarih.Value) = vbSaturday Or Weekday(dtOdemeTarih.Value) = vbSunday Then
        MessageBox.Show("Haftasonu tarihli Ödeme giremezsiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If
      If txtOdemeRef.Text <> "" And txtOdemeRef.Text <> "0" Then
        bYeniKayit = False
        If kaydetSor() = False Then
          Exit Sub
        End If
      End If

      ' The header is saved before the details, and the message below reads txtOdemeRef only after
      ' both saves.
      kaydetOdeme()
      kaydetOdemeDetay()
      If bYeniKayit Then
        MessageBox.Show("Ödeme Paketiniz " & txtOdemeRef.Text & " numara ile kaydedildi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Değişiklikleriniz kaydedildi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      ' pOdemeRef is taken from txtOdemeRef before the reload, so Load rebuilds the datasets for
      ' the saved payment and not a blank one. pOdemeDtyRef keeps its current value for
      ' positioning the list.
      pOdemeRef = n2l(txtOdemeRef.Text.ToString)
      frmOdemeGiris_Load(sender, e)
    Catch exp As Exception
      MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnKaydet_Click()" & vbCr & "Hata oluştu" & vbCr & exp.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
      CysaRo.LogManager.Log(Me.Name, exp.ToString, CysaRo.LogManager.LogType.Errors)

    End Try
  End Sub

End Class
