' Handles the events of a payment entry form: deleting, copying, supplier lookup, account
' selection, Enter-key field navigation, sending and report listing, plus input sizing and the
' description length limit. The payment reference in txtOdemeRef is the state most handlers share;
' an empty value or "0" means the payment has not been saved, and the send, list and delete paths
' refuse to run in that case. The send and list paths also require odemeDegistiMi and
' odemeDetayDegistiMi to report no unsaved changes before they touch the database. Almost every
' handler catches any exception, shows it in a message box and logs it through CysaRo.LogManager,
' so errors do not escape the form.
Imports System.Data.OleDb
Imports System.IO
Imports GARDAVAN.Utility
Partial Public Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes by setting the deleted flag and saving, not by removing rows. The checks run in
    ''' order: not saved, already deleted, user confirmation (No is the default button), then
    ''' silSor; any of them can end the handler before anything changes.
    ''' </summary>
    Private Sub btnSil_Click(sender As System.Object, e As System.EventArgs) Handles btnSil.Click
        Try
            'kayıt girildiyse
            If n2l(txtOdemeRef.Text.ToString) = 0 Then
                MessageBox.Show("Ödeme zaten kayıtlı değil!", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If chkSilindi.Checked Then
                MessageBox.Show("Ödeme zaten silinmiş!", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim message As String = "Kayıt Silinecek! Devam etmek istiyor musunuz?"
            If MessageBox.Show(message, "WELVETO İLETİ - DİKKAT", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) _
                = Windows.Forms.DialogResult.No Then Exit Sub

            ' silSor is consulted only for a saved reference; if it returns False the deletion is
            ' cancelled before the flag is set.
            If Not (txtOdemeRef.Text = "" Or txtOdemeRef.Text = "0") Then
                If Not silSor() Then Exit Sub
            End If

            'kayıt silindi OK si aktarılabilir hale getiriliyor
            chkSilindi.Checked = True

            'temizlesomun kayıt değiştiği için önce kaydet sonra temizle
            kaydetOdeme()

            temizle_ds()

            ' Once the record is saved and the fields are cleared, the form closes; if kaydetOdeme
            ' throws, the catch below runs and the form stays open.
            MessageBox.Show("Kayıt silindi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.Close()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                            "Hata fonksiyonu : btnSil_Click()" + vbCr + _
                            "Hata oluştu" + vbCr + _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnEkleHizli_Click(sender As System.Object, e As System.EventArgs) Handles btnEkleHizli.Click
        Try
            ' Passes 3 and an empty string to ara; all other behaviour lives in ara.
            ara(3, "")
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                          "Hata fonksiyonu : btnEkleHizli_Click()" + vbCr + _
                          "Hata oluştu" + vbCr + _
                          ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub cbHesaplar_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbHesaplar.SelectedValueChanged
        Try
            ' Index -1 means nothing is selected; the label is cleared and the handler returns
            ' before the indexing below could fail.
            If cbHesaplar.SelectedIndex = -1 Then lblBankaAd.Text = "" : Exit Sub
            ' Each combo item is indexed by column name, so items must expose BankaAd and SubeAd
            ' columns; the label shows the bank on the first line and the branch on the second.
            lblBankaAd.Text = cbHesaplar.Items.Item(cbHesaplar.SelectedIndex)("BankaAd").ToString
            lblBankaAd.Text &= vbNewLine & cbHesaplar.Items.Item(cbHesaplar.SelectedIndex)("SubeAd").ToString
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                      "Hata fonksiyonu : cbHesaplar_SelectedValueChanged()" + vbCr + _
                      "Hata oluştu" + vbCr + _
                      ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub btnAraUnvan_Click(sender As System.Object, e As System.EventArgs) Handles btnAraUnvan.Click
        Try
            ara(2, "Unvan")
            ' Refills the account combo for the supplier whose code is kept in txtSaticiCode.Tag
            ' after ara has run.
            cbHesaplarDoldur(n2i(txtSaticiCode.Tag))
            'ekleyip kayıtını silip temizlemek işi kolaylaştırır_RT_962
            If cbHesaplar.Items.Count > 0 Then
                ' Setting -1 before 0 makes SelectedValueChanged fire even when index 0 was
                ' already selected, so lblBankaAd is always refreshed for the new supplier's first
                ' account.
                cbHesaplar.SelectedIndex = -1
                cbHesaplar.SelectedIndex = 0
            End If
            txtTutarDetay.Focus()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                      "Hata fonksiyonu : btnAraUnvan_Click()" + vbCr + _
                      "Hata oluştu" + vbCr + _
                      ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Focus ends on txtSaticiCode, because the second Focus call overrides the first.
    ''' </summary>
    Private Sub frmOdemeGiris_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        txtTutarDetay.Focus()
        txtSaticiCode.Focus()
    End Sub

    Private Sub lvOdemeDetay_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles lvOdemeDetay.ItemCheck
    End Sub

    ''' <summary>
    ''' Clears the shared cls_Forms.fOdmGiris reference so another instance of this form can be
    ''' created, then asks the payment list form to run filtre again. Any exception, such as fOdm
    ''' being Nothing, is swallowed because the form is already going away.
    ''' </summary>
    Private Sub frmOdemeGiris_Disposed(sender As System.Object, e As System.EventArgs) Handles Me.Disposed
        cls_Forms.fOdmGiris = Nothing
        Try
            If Not cls_Forms.fOdm.Name = "" Then cls_Forms.fOdm.filtre(0, True, True)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lvOdemeDetay_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvOdemeDetay.ColumnClick
        Try
            ' siraTip flips on every header click, so clicking the same column again passes the
            ' opposite value; the column index is passed as text.
            siraTip = Not siraTip
            kayitGosterDetayListe(e.Column.ToString, siraTip)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                                        "Hata fonksiyonu : lvOdemeDetay_ColumnClick()" + vbCr + _
                                        "Hata oluştu" + vbCr + _
                                        ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub txtTutarDetay_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTutarDetay.KeyPress
        Try
            Dim keyValue As String = e.KeyChar.ToString
            Dim decimalSeperator As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim thousandSeperator As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator
            ' Typing the culture's decimal or group separator moves the caret to just after the
            ' existing decimal separator. With a comma decimal separator and text "1.234,00",
            ' IndexOf gives 5 and the caret goes to 6; with no decimal separator present, IndexOf
            ' gives -1 and the caret goes to 0.
            If keyValue.Equals(decimalSeperator) OrElse keyValue.Equals(thousandSeperator) Then
                txtTutarDetay.SelectionStart = txtTutarDetay.Text.IndexOf(decimalSeperator) + 1
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
            "Hata fonksiyonu : txtTutarDetay_KeyPress()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' These four KeyDown handlers form an Enter-key chain: amount, then account combo, then
    ''' reference info, then line description, then the add button.
    ''' </summary>
    Private Sub txtTutarDetay_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTutarDetay.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            cbHesaplar.Focus()
        End If
    End Sub
    Private Sub cbHesaplar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cbHesaplar.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            txtRefBilgi.Focus()
        End If
    End Sub
    Private Sub txtRefBilgi_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRefBilgi.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            txtSatirAciklama.Focus()
        End If
    End Sub
    Private Sub txtSatirAciklama_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSatirAciklama.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            btnEkle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds a send form for a saved payment after checking the payment is in a sendable state;
    ''' the detail rows are loaded first so the row-count check can use them.
    ''' </summary>
    Private Sub lblGonder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblGonder.LinkClicked
        Dim cnn As OleDbConnection
        Dim dscmd As OleDbDataAdapter
        Dim ds As DataSet
        Dim frmEntYeni As frmGonder
        Dim sqlstr As String
        Dim bw As StreamWriter
        Try
            ' An empty value or "0" in the reference box means the payment has never been saved.
            If txtOdemeRef.Text = "" Or txtOdemeRef.Text = "0" Then
                MessageBox.Show("Lütfen önce Ödemeyi Kaydediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            cnn = New OleDbConnection
            ds = New DataSet
            cnn.ConnectionString = cnnStr
            cnn.Open()

            sqlstr = "SELECT * FROM OdemeDetayGirisSource_Dosya"
            ' CLng turns the reference into a number before it is concatenated into the SQL; text
            ' that is not numeric throws here and ends in the catch block.
            sqlstr &= " WHERE OdemeRef = " & CLng(txtOdemeRef.Text.ToString).ToString

            ds.Tables.Add("OdemeDetayQuery_Dosya")
            dscmd = New OleDbDataAdapter(sqlstr, cnn)
            dscmd.Fill(ds.Tables("OdemeDetayQuery_Dosya"))


            ' Only the first matching condition shows its message. Unsaved changes come first,
            ' then the approval state kept in txtOnay.Tag: "1" is awaiting approval, "3" together
            ' with the deleted flag is a deleted payment, and "2" without it is a rejected one.
            ' After that come detail lines still awaiting approval and a payment with no detail
            ' rows.
            If (odemeDegistiMi() OrElse odemeDetayDegistiMi()) Then
                MessageBox.Show("Lütfen önce Ödemeyi Kaydediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf txtOnay.Tag.ToString = "1" Then
                MessageBox.Show("Bu ödeme Onay bekliyor", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf chkSilindi.Checked And txtOnay.Tag.ToString = "3" Then
                MessageBox.Show("Silinmiş bir Ödemenin dosyasını oluşturamazsınız", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf Not chkSilindi.Checked And txtOnay.Tag.ToString = "2" Then
                MessageBox.Show("Reddedilmiş bir Ödemenin dosyasını oluşturamazsınız", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf odmOnayBekleyenVarmi(txtOdemeRef.Text.ToString) > 0 Then
                MessageBox.Show("Bu ödeme içinde Onay bekleyen satırlar var", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf ds.Tables("OdemeDetayQuery_Dosya").Rows.Count = 0 Then
                MessageBox.Show("Bu ödemeye hiç kayıt girilmemiş", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else

                'FTP send desibi oluşturuluyor
                frmEntYeni = New frmGonder
                ' The send form receives the reference and opens as an MDI child of the main form
                ' at a fixed position.
                frmEntYeni.pOdemeRef = txtOdemeRef.Text
                frmEntYeni.MdiParent = cls_Forms.fAna
                frmEntYeni.Location = New Point(230, 64)
                frmEntYeni.WindowState = FormWindowState.Normal
                frmEntYeni.Show()
            End If
            Try
                bw.Close()
            Catch exc As Exception

            End Try
            ' The data set, adapter and connection are released on the normal path whichever
            ' branch above ran.
            ds.Dispose()
            dscmd.Dispose()
            cnn.Close()
            cnn = Nothing


        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                            "Hata fonksiyonu : lblGonder_LinkClicked()" + vbCr + _
                            "Hata oluştu" + vbCr + _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
            ' The catch releases only the objects that were created before the failure.
            If dscmd IsNot Nothing Then dscmd.Dispose()
            If ds IsNot Nothing Then ds.Dispose()
            If cnn IsNot Nothing Then cnn.Close()
            Exit Sub
        End Try
    End Sub
    'RR_1817
    Private Sub btnListe_Click(sender As System.Object, e As System.EventArgs) Handles btnListe.Click
        ' Prints the payment list report. The report reads the payment reference from the OdemeRpt
        ' table, so that table is rewritten to hold this reference before the report runs.
        Try
            ' The guards match lblGonder_LinkClicked, except that the detail count comes from the
            ' on-screen list instead of a database query.
            If txtOdemeRef.Text = "" Or txtOdemeRef.Text = "0" Then
                MessageBox.Show("Lütfen önce Ödemeyi Kaydediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If (odemeDegistiMi() OrElse odemeDetayDegistiMi()) Then
                MessageBox.Show("Lütfen önce Ödemeyi Kaydediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If lvOdemeDetay.Items.Count = 0 Then
                MessageBox.Show("Bu ödemeye hiç kayıt girilmemiş", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            Dim dscmd As System.Data.OleDb.OleDbCommand
            Dim cnn As OleDbConnection
            Dim sTmp As String
            Dim DT_DOSYA_DOC As String
            cnn = New OleDbConnection
            cnn.ConnectionString = cnnStr
            cnn.Open()
            Try

            ' The whole table is emptied before the insert, so OdemeRpt holds only this payment's
            ' reference when the report runs.
            sTmp = "DELETE OdemeRpt FROM OdemeRpt"

            dscmd = New OleDbCommand(sTmp, cnn)
            dscmd.ExecuteNonQuery()


            sTmp = "INSERT INTO OdemeRpt VALUES (" & CLng(txtOdemeRef.Text).ToString & ")"
            dscmd.CommandText = sTmp
            dscmd.ExecuteNonQuery()

            Finally
                If dscmd IsNot Nothing Then dscmd.Dispose()
                cnn.Close()
            End Try
            cnn = Nothing

            ' The report folder comes from the DT_DOSYA_DOC parameter for the current firm; if
            ' folderVarmi rejects it, the user is sent to the system definitions screen and
            ' nothing is printed.
            DT_DOSYA_DOC = parametreVer(AFirmaRef, "DT_DOSYA_DOC")
            If Not folderVarmi(DT_DOSYA_DOC) Then
                MessageBox.Show("Liste Adresi hatalı" & vbNewLine & "Lütfen Sistem Tanımları ekranından kontrol ediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            'Hesap,Şb ve Talimatveren
            AxCrystalReport1.ReportFileName = DT_DOSYA_DOC & "\" & "Liste.rpt"
            AxCrystalReport1.WindowTitle = "Ödeme Listesi"
            ' Formula slots 5 and 2 receive the account with its branch name and the instructing
            ' party's name, wrapped in single quotes so the report sees them as string literals.
            AxCrystalReport1.Formulas(5) = "SubeAdHesap='" & odemeHesapVer(txtOdemeRef.Text) & "-" & odemeSubeAdVer(txtOdemeRef.Text) & "'"
            AxCrystalReport1.Formulas(2) = "TalimatUnvan='" & talimatAdVer(AFirmaRef) & "'"
            Try
                ' A failure while starting the report shows "Hata Yeri 1" and returns without
                ' logging to LogManager and without the activity record below.
                AxCrystalReport1.Action = 1
            Catch ex As Exception
                MessageBox.Show("Hata Yeri 1: " + Me.Name + vbCr + _
                                "Hata fonksiyonu : btnListe_Click()" + vbCr + _
                                "Hata oluştu" + vbCr + _
                                ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            AxCrystalReport1.Show()

            ' After the report is shown, an activity record is written for table Odeme with
            ' operation type 9, the current user and this payment's reference.
            Dim cLog As New cls_Log
            cLog.TabloAd = "Odeme"
            cLog.KulRef = AKulRef
            cLog.RefNoAd = "OdemeRef"
            cLog.IslemTip = 9
            cLog.RefNo = txtOdemeRef.Text
            cLog.logYukle()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " + Me.Name + vbCr + _
                            "Hata fonksiyonu : btnListe_Click()" + vbCr + _
                            "Hata oluştu" + vbCr + _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub btnKopyala_Click(sender As System.Object, e As System.EventArgs) Handles btnKopyala.Click
        Try
            ' After kopyalaOdm runs, pOdemeRef and pOdemeDtyRef are set back to 0, so these fields
            ' no longer carry the source payment's references.
            kopyalaOdm()
            pOdemeRef = 0
            pOdemeDtyRef = 0
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                      "Hata fonksiyonu : btnKopyala_Click()" + vbCr + _
                      "Hata oluştu" + vbCr + _
                      ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub


    Private Sub txtSatirAciklama_TextChanged(sender As Object, e As System.EventArgs) Handles txtSatirAciklama.TextChanged
        Try
            ' Longer than 35 characters widens the box to 650 pixels; otherwise it takes
            ' txtRefBilgi's width. The height never changes.
            If txtSatirAciklama.Text.Length > 35 Then
                txtSatirAciklama.Size = New Size(650, txtSatirAciklama.Size.Height)
            Else
                txtSatirAciklama.Size = New Size(txtRefBilgi.Size.Width, txtSatirAciklama.Size.Height)
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                      "Hata fonksiyonu : txtSatirAciklama_TextChanged()" + vbCr + _
                      "Hata oluştu" + vbCr + _
                      ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same 35-character sizing rule as txtSatirAciklama_TextChanged, but has no error
    ''' handling.
    ''' </summary>
    Private Sub txtAkibet_TextChanged(sender As Object, e As System.EventArgs) Handles txtAkibet.TextChanged
        If txtAkibet.Text.Length > 35 Then
            txtAkibet.Size = New Size(650, txtAkibet.Size.Height)
        Else
            txtAkibet.Size = New Size(txtRefBilgi.Size.Width, txtAkibet.Size.Height)
        End If
    End Sub
    ''' <summary>
    ''' Limits txtSatirAciklama to the characters left out of 100 once a firm-name prefix, an
    ''' optional dash and, when enabled, the title length are subtracted. The same number is shown
    ''' in lblAciklamaInfo.
    ''' </summary>
    Public Sub AciklamaLimitGoster()
        ' EFT açıklama alanında göze gelen karakterler(SP,SS,DV,ED,SB,SH)
        '  5 karakter için de maksimum karakter (100 karakter -5)
        Dim iUnvanLen As Integer = txtUnvan.Text.Length
        ' The starting value 5 sets the prefix width before imax is overwritten by the
        ' DT_DEKONT_KARAKTER parameter.
        Dim imax As Integer = 5
        Dim iMaxKarakter As Integer = 0
        Dim sAciklma As String
        ' The result of fnc_Leftim on the firm name is left-aligned and padded with spaces to at
        ' least imax (5) characters.
        sAciklma = String.Format("{0,-" & imax & "}", Utility.fnc_Leftim(Globals.firmaAdVer(AFirmaRef).ToString, imax))
        Try
            ' If reading or converting the parameter throws, imax keeps the value 5 and the dash
            ' below is still added.
            imax = Utility.n2i(Globals.parametreVer(AFirmaRef, "DT_DEKONT_KARAKTER"))
        Catch ex As Exception
        End Try
        ' A positive parameter value adds a dash separator to the prefix.
        If imax > 0 Then
            sAciklma &= "-"
        End If
        ' Example: a 5-character prefix plus the dash is 6 characters, which leaves 94.
        iMaxKarakter = 100 - sAciklma.Length
        ' When the DT_SATIR_ACIKLAMA_EFT parameter reads as 1, the title length is also
        ' subtracted; with the 94 above and a 20-character title, the limit becomes 74.
        If Utility.n2i(Globals.parametreVer(AFirmaRef, "DT_SATIR_ACIKLAMA_EFT")) = "1" Then
            iMaxKarakter = iMaxKarakter - iUnvanLen
        End If
        ' MaxLength makes the text box enforce the limit, and the label shows the same number to
        ' the user.
        txtSatirAciklama.MaxLength = iMaxKarakter
        Me.lblAciklamaInfo.Text = "Açıklama alanına " & iMaxKarakter.ToString & " karakter girilebilir."
    End Sub


End Class
