' Keeps the payment-entry form's detail rows in the dataset table "OdemeDetayQuery" in step with
' its input controls, then writes the payment header to the Odeme table. ekleDetay_ds adds or
' updates one detail row, keyed by the UKod held in a textbox. odemeDetayDegistimiEkran reports
' whether the controls still match that stored row. toplamHesapla totals the list view into
' lblAdet and lblTutar, and kaydetOdeme reads those labels back when it inserts or updates the
' header. kaydetOdeme then records an approval movement and a log entry.
Imports System.Data.OleDb

Partial Public Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

    ' DATAVIEW 'dan KAYDET
    Public Sub ekleDetay_ds(ByRef pUKod As TextBox)
        Dim dvTableCek As New DataView

        dvTableCek.Table = dsDty.Tables("OdemeDetayQuery")
        ' The UKod text is joined straight into the filter, so it must be numeric text. A match
        ' means the row already exists and is edited in place instead of being added again.
        dvTableCek.RowFilter = "UKod = " & pUKod.Text

        If dvTableCek.Count = 0 Then
            Dim row As DataRow
            row = dsDty.Tables("OdemeDetayQuery").NewRow()

            row("OdemeDetayRef") = n2l(txtOdemeDetayRef.Text)

            row("SaticiRef") = txtSaticiCode.Tag
            row("SaticiCode") = txtSaticiCode.Text
            row("Unvan") = txtUnvan.Text

            row("Tutar") = n2d(txtTutarDetay.Text.ToString)

            row("OdemeTipi") = cbOdemeTipi.SelectedValue.ToString
            row("OdemeTipAd") = cbOdemeTipi.Text.ToString

            ' The columns of the selected account item are read by position. Item 0 is the account
            ' itself and item 1 is its type; the rest fill bank, branch and currency, so the order
            ' of the combo's source columns must stay as it is.
            row("BankaKod") = cbHesaplar.SelectedItem(2).ToString
            row("BankaAd") = cbHesaplar.SelectedItem(3).ToString
            row("SubeKod") = cbHesaplar.SelectedItem(4).ToString
            row("SubeAd") = cbHesaplar.SelectedItem(5).ToString
            row("HesapTip") = cbHesaplar.SelectedItem(1).ToString
            row("DovizRef") = cbHesaplar.SelectedItem(6).ToString
            row("DovizAd") = cbHesaplar.SelectedItem(7).ToString
            row("Hesap") = cbHesaplar.SelectedItem(0).ToString

            ' Account type 0 stores the account in HesapNo and any other type stores it in IbanNo.
            ' In a new row the other column keeps its default value.
            If cbHesaplar.SelectedItem(1).ToString = 0 Then
                row("HesapNo") = cbHesaplar.SelectedItem(0).ToString
            Else
                row("IbanNo") = cbHesaplar.SelectedItem(0).ToString
            End If

            ' A newly added row always starts as not deleted. Only the update branch reads the
            ' deleted checkbox.
            row("Silindi") = 0
            row("SilindiAd2") = silindiAd2Ver(0)
            Dim onay As Integer = 0

            ' Approval rules of kind 3 are checked for sub-kinds 1 and 2, and the two results are
            ' added. Math.Sign then reduces the sum to -1, 0 or 1, so results of 2 and 1 give 1.
            onay = OnayYetki.onayKuralBak(AFirmaRef, 3, 1, txtTutarDetay.Text.ToString)
            onay = onay + OnayYetki.onayKuralBak(AFirmaRef, 3, 2, txtTutarDetay.Text.ToString)

            onay = Math.Sign(onay)

            row("Onay") = onay
            row("OnayDurumAd") = onayDurumAdVer(onay)
            row("OnaySvySonHrk") = "0"

            ' Apostrophes in the line description become spaces. When the company parameter is on,
            ' a space and the title are appended, so "Rent" with title "Acme" becomes "Rent Acme".
            Dim EFTpar As Boolean = parametreVer(AFirmaRef, "DT_SATIR_ACIKLAMA_EFT")
            If EFTpar = True Then
                row("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ") & " " & txtUnvan.Text
            Else
                row("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ")
            End If


            row("RefBilgi") = Replace(txtRefBilgi.Text.ToString, "'", " ")
            row("Akibet") = txtAkibet.Tag.ToString
            row("AkibetAd") = txtAkibet.Text.ToString

            dsDty.Tables("OdemeDetayQuery").Rows.Add(row)

            ' The new row's UKod is written back into the caller's textbox. The next call with the
            ' same box then finds this row and updates it rather than adding a duplicate.
            pUKod.Text = row("UKod").ToString
            pUKod.Tag = "-1"

        Else

            dvTableCek(0)("SaticiRef") = txtSaticiCode.Tag
            dvTableCek(0)("SaticiCode") = txtSaticiCode.Text
            dvTableCek(0)("Unvan") = txtUnvan.Text

            dvTableCek(0)("Tutar") = n2d(txtTutarDetay.Text.ToString)

            dvTableCek(0)("OdemeTipi") = cbOdemeTipi.SelectedValue.ToString
            dvTableCek(0)("OdemeTipAd") = cbOdemeTipi.Text.ToString

            dvTableCek(0)("BankaKod") = cbHesaplar.SelectedItem(2).ToString
            dvTableCek(0)("BankaAd") = cbHesaplar.SelectedItem(3).ToString
            dvTableCek(0)("SubeKod") = cbHesaplar.SelectedItem(4).ToString
            dvTableCek(0)("SubeAd") = cbHesaplar.SelectedItem(5).ToString
            dvTableCek(0)("HesapTip") = cbHesaplar.SelectedItem(1).ToString
            dvTableCek(0)("DovizRef") = cbHesaplar.SelectedItem(6).ToString
            dvTableCek(0)("DovizAd") = cbHesaplar.SelectedItem(7).ToString
            dvTableCek(0)("Hesap") = cbHesaplar.SelectedItem(0).ToString

            ' Both account columns are written here, so switching between account types clears the
            ' value that no longer applies.
            If cbHesaplar.SelectedItem(1).ToString = 0 Then
                dvTableCek(0)("HesapNo") = cbHesaplar.SelectedItem(0).ToString
                dvTableCek(0)("IbanNo") = ""
            Else
                dvTableCek(0)("HesapNo") = ""
                dvTableCek(0)("IbanNo") = cbHesaplar.SelectedItem(0).ToString
            End If


            ' In VB a checked box converts to -1, so multiplying by -1 gives 1 when checked and 0
            ' when not. Math.Abs keeps the stored value at 0 or 1.
            dvTableCek(0)("Silindi") = Math.Abs((chkSilindiHesap.Checked) * -1)
            dvTableCek(0)("SilindiAd2") = silindiAd2Ver((chkSilindiHesap.Checked) * -1)
            Dim onay As Integer = 0

            onay = OnayYetki.onayKuralBak(AFirmaRef, 3, 1, txtTutarDetay.Text.ToString)
            onay = onay + OnayYetki.onayKuralBak(AFirmaRef, 3, 2, txtTutarDetay.Text.ToString)

            onay = Math.Sign(onay)

            dvTableCek(0)("Onay") = onay
            dvTableCek(0)("OnayDurumAd") = onayDurumAdVer(Math.Sign(onay))
            dvTableCek(0)("OnaySvySonHrk") = "0"

            Dim EFTpar As Boolean = parametreVer(AFirmaRef, "DT_SATIR_ACIKLAMA_EFT")
            If EFTpar = True Then
                dvTableCek(0)("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ") & " " & txtUnvan.Text
            Else
                dvTableCek(0)("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ")
            End If

            dvTableCek(0)("RefBilgi") = Replace(txtRefBilgi.Text.ToString, "'", " ")
            dvTableCek(0)("Akibet") = txtAkibet.Tag.ToString
            dvTableCek(0)("AkibetAd") = txtAkibet.Text.ToString

        End If

        ' The view is only a filtered window over dsDty. Disposing it leaves the added or edited
        ' rows in the table.
        dvTableCek.Dispose()

    End Sub

    ' DEGISMIS MI EKRANLAR ARASI KONTROL
    Private Function odemeDetayDegistimiEkran(ByVal pUKod As TextBox) As Boolean
        Dim dvTableCek As New DataView

        dvTableCek.Table = dsDty.Tables("OdemeDetayQuery")
        dvTableCek.RowFilter = "UKod = " & pUKod.Text

        ' The result is False only when a row with this UKod exists and every compared field
        ' equals the screen. A missing row or any one difference jumps to LblCik and returns True.
        If dvTableCek.Count <> 0 Then
            If dvTableCek(0)("SaticiRef") <> txtSaticiCode.Tag Then GoTo LblCik
            If dvTableCek(0)("OdemeTipi") <> cbOdemeTipi.SelectedValue.ToString Then GoTo LblCik

            ' Amounts are compared after n2d converts the text, so a formatting difference alone
            ' does not count as a change.
            If dvTableCek(0)("Tutar") <> n2d(txtTutarDetay.Text.ToString) Then GoTo LblCik

            If dvTableCek(0)("BankaKod") <> cbHesaplar.SelectedItem(2).ToString Then GoTo LblCik
            If dvTableCek(0)("SubeKod") <> cbHesaplar.SelectedItem(4).ToString Then GoTo LblCik
            If dvTableCek(0)("Hesap") <> cbHesaplar.SelectedItem(0).ToString Then GoTo LblCik

            If dvTableCek(0)("SatirAciklama").ToString <> txtSatirAciklama.Text.ToString Then GoTo LblCik

            If dvTableCek(0)("RefBilgi").ToString <> txtRefBilgi.Text.ToString Then GoTo LblCik

            Return False
        End If
LblCik:

        dvTableCek.Dispose()

        Return True
    End Function

    Private Sub toplamHesapla()
        Dim totAdet As Integer = 0
        Dim toptut As Double = 0
        ' Each list-view item counts once, and its amount is read from sub-item 5. For example,
        ' rows of 1500 and 250.5 give a count of 2 and a total shown as "1,750.50" in the current
        ' culture's format.
        For r As Integer = 0 To lvOdemeDetay.Items.Count - 1
            totAdet += 1
            toptut += n2d(lvOdemeDetay.Items(r).SubItems(5).Text.ToString)
        Next
        lblAdet.Text = totAdet
        lblTutar.Text = Format(toptut, "#,##0.00")
    End Sub

    ''' <summary>
    ''' The row count and total come from lblAdet and lblTutar, so toplamHesapla must run first or
    ''' stale totals are saved.
    ''' </summary>
    Private Sub kaydetOdeme()

        'SATIR SAYIMIZI LBLADET'den ALIYOR
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim cLog As New cls_Log
        Dim degistiMi As Boolean = False

        cLog.TabloAd = "Odeme"
        cLog.KulRef = AKulRef
        cLog.RefNoAd = "OdemeRef"

        cnn.ConnectionString = cnnStr
        Dim xIslemTip As Integer
        Try
        cnn.Open()

        cmd.Connection = cnn
        cmd.CommandType = CommandType.Text

        ' odemeDegistiMi is checked before anything is written. Its result later decides whether
        ' the log entry is loaded.
        degistiMi = odemeDegistiMi()

        ' A reference of 0 means the payment has not been saved yet. A new number is taken from
        ' SonnumVer and the row is inserted; otherwise the existing row is updated.
        If n2l(txtOdemeRef.Text) = 0 Then
            pOdemeRef = SonnumVer("Odeme")
            cLog.IslemTip = 1

            xIslemTip = 1

            Dim icmd As String = "INSERT INTO Odeme (OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, HesapTip, Hesap,"
            icmd += " KulRef, DosyaAd, Aciklama, SistemTarihi, Onay, Silindi, Adet, Tutar)"
            ' OleDb binds "?" placeholders by position, not by parameter name. The AddWithValue
            ' calls below must therefore keep exactly this column order. DosyaAd is inserted as an
            ' empty literal and has no parameter.
            icmd += " VALUES (?, CDate(?), ?, ?, ?, ?, ?, ?, '', ?, CDate(?), ?, ?, ?, ?)"

            cmd.CommandText = icmd
            cmd.Parameters.AddWithValue("@OdemeRef", pOdemeRef)
            ' Dates are passed as text, and CDate(?) in the SQL has the database convert them.
            cmd.Parameters.AddWithValue("@OdemeTarih", CStr(dtOdemeTarih.Value))
            cmd.Parameters.AddWithValue("@FirmaRef", AFirmaRef)
            cmd.Parameters.AddWithValue("@SubeKod", aktifSubeKodVer())
            cmd.Parameters.AddWithValue("@DovizRef", aktifDovizRefVer())
            cmd.Parameters.AddWithValue("@HesapTip", aktifHesapTipVer())
            cmd.Parameters.AddWithValue("@Hesap", CStr(aktifHesapVer()))
            cmd.Parameters.AddWithValue("@KulRef", txtKulRef.Tag)
            cmd.Parameters.AddWithValue("@Aciklama", Replace(txtAciklama.Text.ToString, "'", " "))
            cmd.Parameters.AddWithValue("@SistemTarihi", txtSistemTarihi.Text)
            cmd.Parameters.AddWithValue("@Onay", txtOnay.Tag)
            cmd.Parameters.AddWithValue("@Silindi", Math.Abs((chkSilindi.Checked) * -1))
            cmd.Parameters.AddWithValue("@Adet", n2l(lblAdet.Text))
            cmd.Parameters.AddWithValue("@Tutar", CStr(n2d(lblTutar.Text)))
            cmd.ExecuteNonQuery()
        Else
            pOdemeRef = n2l(txtOdemeRef.Text)
            ' On an existing payment, a ticked delete box selects approval action 2 and log type
            ' 3. Otherwise approval action 1 and log type 2 are used.
            If chkSilindi.Checked = True Then
                xIslemTip = 2
                cLog.IslemTip = 3
            Else
                xIslemTip = 1
                cLog.IslemTip = 2
            End If


            Dim ucmd As String = "UPDATE Odeme SET"
            ucmd = ucmd & " OdemeTarih = CDate(?),"
            ucmd = ucmd & " SubeKod = ?,"
            ucmd = ucmd & " DovizRef = ?,"
            ucmd = ucmd & " HesapTip = ?,"
            ucmd = ucmd & " Hesap = ?,"
            ucmd = ucmd & " Aciklama = ?,"
            ucmd = ucmd & " Adet = ?, Tutar = ?, Silindi = ?"
            ucmd = ucmd & " WHERE OdemeRef = ?"

            cmd.CommandText = ucmd
            cmd.Parameters.AddWithValue("@OdemeTarih", CStr(dtOdemeTarih.Value))
            cmd.Parameters.AddWithValue("@SubeKod", aktifSubeKodVer())
            cmd.Parameters.AddWithValue("@DovizRef", aktifDovizRefVer())
            cmd.Parameters.AddWithValue("@HesapTip", aktifHesapTipVer())
            cmd.Parameters.AddWithValue("@Hesap", CStr(aktifHesapVer()))
            cmd.Parameters.AddWithValue("@Aciklama", Replace(txtAciklama.Text.ToString, "'", " "))
            cmd.Parameters.AddWithValue("@Adet", n2l(lblAdet.Text))
            cmd.Parameters.AddWithValue("@Tutar", CStr(n2d(lblTutar.Text)))
            cmd.Parameters.AddWithValue("@Silindi", Math.Abs((chkSilindi.Checked) * -1))
            ' The key parameter is added last because its placeholder is the WHERE clause, the
            ' final "?" in the statement.
            cmd.Parameters.AddWithValue("@OdemeRef", pOdemeRef)
            cmd.ExecuteNonQuery()
        End If
        Finally
        ' The Finally block closes the connection even when the command fails. The exception still
        ' propagates, so the approval and log steps below are skipped.
        cmd.Dispose()
        cnn.Dispose()
        End Try
        cLog.RefNo = pOdemeRef

        ' The assigned reference is written back to the form, so saving again updates this payment
        ' instead of inserting a second one.
        txtOdemeRef.Text = pOdemeRef

        'ONAY HRK ISLE TEKLI
        Dim onaySvy As Integer

        ' Approval rules of kind 2 are looked up for the chosen action and total. The result is
        ' passed to onayHrkIsle_Tekli to record the approval movement for this single payment.
        onaySvy = OnayYetki.onayKuralBak(AFirmaRef, 2, xIslemTip, lblTutar.Text)

        OnayYetki.onayHrkIsle_Tekli(AKulRef, pOdemeRef, AFirmaRef, 2, xIslemTip, lblTutar.Text, onaySvy)

        ' A log entry is loaded only when odemeDegistiMi reported a change before the write.
        If degistiMi = True Then cLog.logYukle()

    End Sub

End Class
