' Event handlers for an approval screen covering four list views: sellers, seller accounts,
' payments and payment details. On load the form stores itself in fOnyHrk, fills the company
' combo, runs ds_Yarat, fills the four lists for the selected company and opens the first tab the
' user holds rights for that has rows. The approve and reject buttons send each list's checked
' rows through kaydet in a fixed order, then call odemeGuncelle, then rebuild the data set and
' refill every list. The detail button opens a seller or payment entry form for the selected row.
' fLoad is a shared flag that is True while the lists are being refilled by the combo handler.
Imports VB = Microsoft.VisualBasic
Imports CysaRo

Partial Public Class frmOnayHrk
    Inherits System.Windows.Forms.Form

    Private Sub frmOnayHrk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Publishes this instance through fOnyHrk; frmOnayHrk_Disposed sets it back to
            ' Nothing, so the field is only set while the form exists.
            fOnyHrk = Me
            Call cbFirmaDoldur()
            Call ds_Yarat()
            ' The handler is attached here rather than through Handles, after cbFirmaDoldur and
            ' ds_Yarat, so filling the combo cannot run the refresh handler before ds_Yarat has
            ' run.
            AddHandler cbFirma.SelectedValueChanged, AddressOf cbFirma_SelectedValueChanged
            ' With an empty combo no list is filled, so every Count test below is False and the
            ' tab chosen in the designer stays selected.
            If cbFirma.Items.Count > 0 Then
                ' Because the handler is already attached, this assignment can also raise
                ' cbFirma_SelectedValueChanged when it changes the selection.
                cbFirma.SelectedValue = AFirmaRef
                lvSatici_Doldur(cbFirma.SelectedValue)
                lvHesap_Doldur(cbFirma.SelectedValue)
                lvOdeme_Doldur(cbFirma.SelectedValue)
                lvDetay_Doldur(cbFirma.SelectedValue)
            End If

            ' Tabs are tried in the order seller, seller account, payment, payment detail, and the
            ' first whose right passes and whose list has rows wins. The seller and account rights
            ' are checked with 0 as the second argument, the payment ones with AFirmaRef. If none
            ' match, the current tab is kept.
            If kulOnayYetkiVarmi(AKulRef, 0, 1) AndAlso lvSatici.Items.Count > 0 Then 'Satıcı Doldurmak için
                tcOnay.SelectedTab = tpSatici
            ElseIf kulOnayYetkiVarmi(AKulRef, 0, 4) AndAlso lvHesap.Items.Count > 0 Then 'Satıcı Hesabı Doldurmak için
                tcOnay.SelectedTab = tpSaticiHesap
            ElseIf kulOnayYetkiVarmi(AKulRef, AFirmaRef, 2) AndAlso lvOdeme.Items.Count > 0 Then 'Ödeme Doldurmak için
                tcOnay.SelectedTab = tpOdeme
            ElseIf kulOnayYetkiVarmi(AKulRef, AFirmaRef, 3) AndAlso lvDetay.Items.Count > 0 Then 'Ödeme Detay Doldurmak için
                tcOnay.SelectedTab = tpOdemeDetay
            End If
            ' Reached only when nothing above threw; after an exception the Catch leaves fLoad as
            ' it was.
            fLoad = False
        Catch ex As Exception
            ' Every handler in this class reports errors the same way: the full exception text in
            ' a message box, then the same text written through LogManager as an ErrorLog entry.
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : frmOnayHrk_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Refills all four lists for the new company. fLoad is True for the length of the refill, so
    ''' code that reads it can tell a refill from user action. If a fill throws, the Catch runs and
    ''' fLoad stays True.
    ''' </summary>
    Private Sub cbFirma_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            fLoad = True
            lvSatici_Doldur(cbFirma.SelectedValue)
            lvHesap_Doldur(cbFirma.SelectedValue)
            lvOdeme_Doldur(cbFirma.SelectedValue)
            lvDetay_Doldur(cbFirma.SelectedValue)
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : cbFirma_SelectedValueChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Select-all box for the seller list. Setting each item's Checked raises lvSatici.ItemCheck
    ''' for that item, so every row also passes through lvCheck.
    ''' </summary>
    Private Sub chkSK_Satici_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSK_Satici.CheckedChanged
        Dim iSira As Integer
        Try
            For iSira = 0 To lvSatici.Items.Count - 1
                lvSatici.Items(iSira).Checked = chkSK_Satici.Checked
            Next
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : chkSK_Satici_CheckedChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Same select-all behaviour for the seller account list, going through lvHesap_ItemCheck.
    ''' </summary>
    Private Sub chkSK_Hesap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSK_Hesap.CheckedChanged
        Dim iSira As Integer
        Try
            For iSira = 0 To lvHesap.Items.Count - 1
                lvHesap.Items(iSira).Checked = chkSK_Hesap.Checked
            Next
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : chkSK_Hesap_CheckedChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Same select-all behaviour for the payment list, going through lvOdeme_ItemCheck.
    ''' </summary>
    Private Sub chkSK_Odeme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSK_Odeme.CheckedChanged
        Dim iSira As Integer
        Try
            For iSira = 0 To lvOdeme.Items.Count - 1
                lvOdeme.Items(iSira).Checked = chkSK_Odeme.Checked
            Next
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : chkSK_Odeme_CheckedChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Same select-all behaviour for the payment detail list, going through lvDetay_ItemCheck.
    ''' </summary>
    Private Sub chkSK_Detay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSK_Detay.CheckedChanged
        Dim iSira As Integer
        Try
            For iSira = 0 To lvDetay.Items.Count - 1
                lvDetay.Items(iSira).Checked = chkSK_Detay.Checked
            Next
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : chkSK_Detay_CheckedChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' All four ItemCheck handlers pass their own list view and the event arguments to lvCheck.
    ''' ItemCheck is raised before the box changes, so e.NewValue holds the state being applied.
    ''' </summary>
    Private Sub lvSatici_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvSatici.ItemCheck
        Try
            lvCheck(lvSatici, e)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : lvSatici_ItemCheck()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    Private Sub lvHesap_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvHesap.ItemCheck
        Try
            lvCheck(lvHesap, e)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : lvHesap_ItemCheck()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    Private Sub lvOdeme_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvOdeme.ItemCheck
        Try
            lvCheck(lvOdeme, e)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : lvOdeme_ItemCheck()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    Private Sub lvDetay_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvDetay.ItemCheck
        Try
            lvCheck(lvDetay, e)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : lvDetay_ItemCheck()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Chooses the action by the selected tab's Name string, so a tab with any other name does
    ''' nothing. Only the first selected row is used, and column 4 holding "0" is rejected the same
    ''' way as having no selection.
    ''' </summary>
    Private Sub btnDetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetay.Click
        Try
            Select Case tcOnay.SelectedTab.Name.ToString
                Case "tpSatici"
                    If lvSatici.SelectedItems.Count = 0 Then
                        MessageBox.Show("Lütfen Satıcı Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If lvSatici.SelectedItems(0).SubItems(4).Text.ToString = "0" Then
                        MessageBox.Show("Lütfen Satıcı Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' The entry form is shown modally and disposed as soon as it closes. The lists
                    ' are not refilled here, so changes made in that form appear only after the
                    ' next refill.
                    Dim frmsaticigiris As New frmSaticiGiris
                    frmsaticigiris.pSaticiRef = lvSatici.SelectedItems(0).SubItems(4).Text.ToString
                    frmsaticigiris.StartPosition = FormStartPosition.CenterParent
                    frmsaticigiris.ShowDialog()
                    frmsaticigiris.Dispose()
                Case "tpSaticiHesap"
                    If lvHesap.SelectedItems.Count = 0 Then
                        MessageBox.Show("Lütfen Satıcı Hesabı Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If lvHesap.SelectedItems(0).SubItems(4).Text.ToString = "0" Then
                        MessageBox.Show("Lütfen Satıcı Hesabı Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' For an account row, column 5 carries the owning seller and column 4 the
                    ' account. For example, a row with SubItems(5) = "12" and SubItems(4) = "34"
                    ' opens the form with pSaticiRef "12" and pSaticiHspRef "34".
                    Dim frmsaticigiris As New frmSaticiGiris
                    frmsaticigiris.pSaticiRef = lvHesap.SelectedItems(0).SubItems(5).Text.ToString
                    frmsaticigiris.pSaticiHspRef = lvHesap.SelectedItems(0).SubItems(4).Text.ToString
                    frmsaticigiris.StartPosition = FormStartPosition.CenterParent
                    frmsaticigiris.ShowDialog()
                    frmsaticigiris.Dispose()
                Case "tpOdeme"
                    If lvOdeme.SelectedItems.Count = 0 Then
                        MessageBox.Show("Lütfen Ödeme Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If lvOdeme.SelectedItems(0).SubItems(4).Text.ToString = "0" Then
                        MessageBox.Show("Lütfen Ödeme Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    Dim frmodemegiris As New frmOdemeGiris
                    frmodemegiris.pOdemeRef = lvOdeme.SelectedItems(0).SubItems(4).Text.ToString
                    frmodemegiris.StartPosition = FormStartPosition.CenterParent
                    frmodemegiris.ShowDialog()
                    frmodemegiris.Dispose()
                Case "tpOdemeDetay"
                    If lvDetay.SelectedItems.Count = 0 Then
                        MessageBox.Show("Lütfen Ödeme Detayı Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    If lvDetay.SelectedItems(0).SubItems(4).Text.ToString = "0" Then
                        MessageBox.Show("Lütfen Ödeme Detayı Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' Detail rows follow the account layout: column 5 is the parent payment
                    ' reference and column 4 the detail reference, which is also the column
                    ' checked against "0" above.
                    Dim frmodemegiris As New frmOdemeGiris
                    frmodemegiris.pOdemeRef = lvDetay.SelectedItems(0).SubItems(5).Text.ToString
                    frmodemegiris.pOdemeDtyRef = lvDetay.SelectedItems(0).SubItems(4).Text.ToString
                    frmodemegiris.StartPosition = FormStartPosition.CenterParent
                    frmodemegiris.ShowDialog()
                    frmodemegiris.Dispose()
            End Select
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnDetay_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Clears the shared reference set in frmOnayHrk_Load so it never points at a disposed form.
    ''' </summary>
    Private Sub frmOnayHrk_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        fOnyHrk = Nothing
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. kaydet runs for list codes 1, 4, 2, 3 with 3 as the second
    ''' argument, and the nesting means a False result stops the later calls.
    ''' </summary>
    Private Sub btnOnayla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnayla.Click

        Try
            Dim sMsj As String
            sMsj = "Yaptığınız değişiklikler kaydedilecek!" & vbCr
            sMsj = sMsj & "Devam etmek istiyor musunuz?"
            If MessageBox.Show(sMsj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            If kaydet(1, 3) Then 'Satıcı Doldur
                If kaydet(4, 3) Then 'Satıcı Hesabı Doldur
                    If kaydet(2, 3) Then 'Ödeme Doldur
                        ' When the first three calls succeed, odemeGuncelle runs whether or not
                        ' the detail save succeeds. The success message appears only when all four
                        ' succeed. An earlier failure skips odemeGuncelle and shows nothing from
                        ' here.
                        If kaydet(3, 3) Then 'Ödeme Detayı Doldur
                            Call odemeGuncelle()
                            MessageBox.Show("Değişiklikler kaydedildi...", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Call odemeGuncelle()
                        End If
                    End If
                End If
            End If
            ' Unless an exception was thrown, the data set is rebuilt and all lists refilled after
            ' any outcome, so processed rows can drop out of view. Unlike the combo handler, fLoad
            ' is not set around this refill.
            Call ds_Yarat()
            Call lvSatici_Doldur(cbFirma.SelectedValue)
            Call lvHesap_Doldur(cbFirma.SelectedValue)
            Call lvOdeme_Doldur(cbFirma.SelectedValue)
            Call lvDetay_Doldur(cbFirma.SelectedValue)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnOnayla_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as btnOnayla_Click, including the confirmation, the order of kaydet calls and the
    ''' odemeGuncelle rule, but with 2 as kaydet's second argument.
    ''' </summary>
    Private Sub btnReddet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReddet.Click

        Try
            Dim sMsj As String
            sMsj = "Yaptığınız değişiklikler kaydedilecek!" & vbCr
            sMsj = sMsj & "Devam etmek istiyor musunuz?"
            If MessageBox.Show(sMsj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            If kaydet(1, 2) Then 'Satıcı Doldur
                If kaydet(4, 2) Then 'Satıcı Hesabı Doldur
                    If kaydet(2, 2) Then 'Ödeme Doldur
                        If kaydet(3, 2) Then 'Ödeme Detayı Doldur
                            Call odemeGuncelle()
                            MessageBox.Show("Değişiklikler kaydedildi...", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Call odemeGuncelle()
                        End If
                    End If
                End If
            End If
            Call ds_Yarat()
            Call lvSatici_Doldur(cbFirma.SelectedValue)
            Call lvHesap_Doldur(cbFirma.SelectedValue)
            Call lvOdeme_Doldur(cbFirma.SelectedValue)
            Call lvDetay_Doldur(cbFirma.SelectedValue)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnReddet_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.ErrorLog)
        End Try

    End Sub
    ''' <summary>
    ''' Runs on every activation, including when the form regains focus after an entry dialog
    ''' closes, so keyboard focus returns to the company combo.
    ''' </summary>
    Private Sub frmOnayHrk_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cbFirma.Focus()
    End Sub
End Class
