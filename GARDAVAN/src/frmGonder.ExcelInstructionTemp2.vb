' Builds an Excel payment instruction for the current payment reference pOdemeRef. It checks the
' template and outgoing folders, copies a template workbook to a new file, and fills it with a
' header paragraph from the payment source row, signature captions, an IBAN note and one line per
' payment detail. OdemeRpt is emptied and given the current reference before the rpt_ queries run;
' those queries carry no WHERE clause of their own. The thread culture is set to en-US while Excel
' is driven, and it is restored on the later exits and in the Catch block.
Imports System.Data.OleDb
Imports System.IO
Imports Rebex.Net
Imports Rebex.Security.Cryptography


Imports encryptSTR.encryptSTR
Imports System.Globalization



Imports System.Threading
Imports CysaRo
Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form


#Region "Metodlar Kısmı"
#Region "Excel Talimat olustur"
    Private Sub lblTalimatExcel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalimatExcel2.LinkClicked
        Dim oldCi As System.Globalization.CultureInfo
        Try

            ' Precondition check; when it fails the handler returns with no message and opens no
            ' connection.
            If Not kontrol(4) Then Exit Sub


            Dim cnn As New OleDb.OleDbConnection
            cnn.ConnectionString = cnnStr
            cnn.Open()

            ' Empties OdemeRpt so that after the insert below it holds exactly one row, the
            ' current reference.
            Dim cmd As New OleDb.OleDbCommand("DELETE OdemeRpt FROM OdemeRpt", cnn)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO OdemeRpt VALUES (?)"
            ' OleDb binds parameters by position, not by name, so this value fills the single ?
            ' placeholder.
            cmd.Parameters.AddWithValue("@OdemeRef", pOdemeRef)
            cmd.ExecuteNonQuery()
            Dim dtDosyaDoc As String = parametreVer(AFirmaRef, "DT_DOSYA_DOC")
            If Not folderVarmi(dtDosyaDoc) Then
                MessageBox.Show("Talimat Adresi hatalı" & vbCr &
               "Lütfen Sistem Tanımları ekranından kontrol ediniz",
               "WELVETO İLETİ - HATA",
               MessageBoxButtons.OK,
               MessageBoxIcon.Error
               )
                cnn.Close()
                Exit Sub
            End If


            Dim dtDosyaGiden As String = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")

            If Not folderVarmi(dtDosyaGiden) Then
                MessageBox.Show("Giden dosya Adresi hatalı" & vbCr &
               "Lütfen Sistem Tanımları ekranından kontrol ediniz",
               "WELVETO İLETİ - HATA",
               MessageBoxButtons.OK,
               MessageBoxIcon.Error
               )
                cnn.Close()
                Exit Sub
            End If


            ' The command is reused with its parameter collection intact, so this ? binds to the
            ' same pOdemeRef without adding it again.
            Dim sql As String = "SELECT *  FROM OdemeTalimatSource WHERE OdemeRef = ?"


            cmd.CommandText = sql
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader

            ' Only the first row is read; if none exists, the reader, command and connection are
            ' released before returning.
            If Not dr.Read Then
                MessageBox.Show("Talimat için Ödeme kaydına ulaşılamadı",
                "WELVETO İLETİ - UYARI",
                MessageBoxButtons.OK,
                MessageBoxIcon.Exclamation
                )
                dr.Close()
                cmd.Dispose()
                cnn.Dispose()
                Exit Sub
            End If

            ' First worksheet row that receives payment detail lines; everything above it is
            ' header text from the template.
            Dim row As Long = 14



            ' The original culture is captured before the switch so every later exit, including
            ' the Catch block, can put it back.
            oldCi = System.Threading.Thread.CurrentThread.CurrentCulture


            Dim objAppExcel As Object
            Dim objWorksheet As Object
            Dim objWorkbooks As Object

            objAppExcel = CreateObject("Excel.Application")
            objAppExcel.UserControl = True
            ' Number and date formatting below now follows en-US, so Format(1234.5, "#,##0.00")
            ' yields "1,234.50".
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")


            ' The timestamp in the name changes each second, so each run normally gets its own
            ' output file.
            Dim fileName As String = "ExcelTalimat_" & Format(Now, "yyyyMMdd_HHmmss") & ".xls"
            If Not File.Exists(dtDosyaDoc & "\" & "ExcelTalimatTemp2.xls") Then
                MessageBox.Show("Excel Şablon dosyası <" & dtDosyaDoc & "\" & "ExcelTalimatTemp2.xls> adresinde bulunamadı." & vbCr &
                "Lütfen Sistem yöneticinizle irtibata geçiniz.",
                "WELVETO İLETİ - HATA",
                MessageBoxButtons.OK,
                MessageBoxIcon.Error)
                Thread.CurrentThread.CurrentCulture = oldCi
                dr.Close()
                cnn.Close()
                Exit Sub
            End If
            ' The template itself is never opened; only this copy is edited and saved.
            FileCopy(dtDosyaDoc & "\" & "ExcelTalimatTemp2.xls", dtDosyaGiden & "\" & fileName)

            objWorkbooks = objAppExcel.Workbooks.Open(dtDosyaGiden & "\" & fileName)
            objWorksheet = objWorkbooks.Sheets("Talimat")

            objAppExcel.Visible = True

            objWorksheet.Range("A3").Value = dr.Item("SubeAd").ToString()
            objWorksheet.Range("A4").Value = dr.Item("SehirAd").ToString()
            objWorksheet.Range("A9").Value = talimatAdVer(AFirmaRef)
            ' sql is reused here as a text buffer for the instruction paragraph written to A6, not
            ' as a query.
            sql = "Detay bilgileri ekte yeralan  ve ayrıca elektronik  ortamda tarafınıza gönderilen toplam"


            ' The formatted amount is followed by the currency name and the Yazi_Cevir text in
            ' parentheses. The amount call passes True with DovizRef, while the count call below
            ' passes False with 0.
            sql &= Format(n2d(dr.Item("Tutar").ToString()), "#,##0.00") & " " & dr.Item("DovizAd").ToString() &
                " (" & Yazi_Cevir(dr.Item("Tutar").ToString(), True, CInt(dr.Item("DovizRef").ToString())) & ") "
            sql &= Format(n2l(dr.Item("Adet").ToString()), "#,##0") & " (" & Yazi_Cevir(dr.Item("Adet").ToString(), False, 0) & ")"

            sql &= "  adet EFT/Havale talimatının WELVETO " & dr.Item("SubeAd").ToString() & " Şubesi nezdindeki "
            ' For HesapTip "0" the account is built by hesap2IbanWelveto from branch code, account
            ' and currency. Any other type prints the raw trimmed account.
            If dr.Item("HesapTip").ToString() = "0" Then
                sql &= hesap2IbanWelveto(dr.Item("SubeKod"), dr.Item("Hesap"), dr.Item("DovizRef")) & " nolu cari hesabımız borçlandırılarak "
            Else
                sql &= Trim(dr.Item("Hesap").ToString()) & " nolu cari hesabımız borçlandırılarak "
            End If
            ' Both the DateTime-to-string conversion and CDate run under en-US, so the value
            ' round-trips before being shown as dd/MM/yyyy.
            sql &= Format(CDate(dr.Item("OdemeTarih").ToString()), "dd/MM/yyyy") & " tarihinde gerçekleştirilmesini rica ederiz."
            objWorksheet.Range("A6").Value = sql

            ' The reader is closed here so the data adapters below can use the same connection.
            dr.Close()
            cmd.Dispose()
            Dim ds As New DataSet
            Dim da As OleDbDataAdapter

            ds.Tables.Add("Odemeler")
            ds.Tables.Add("Imza")

            sql = "SELECT * FROM rpt_OdemeDetay ORDER BY HesapTip, SaticiCode, OdemeDetayRef"

            da = New OleDbDataAdapter(sql, cnn)
            da.Fill(ds.Tables("Odemeler"))


            ' SiraNo DESC decides which signature caption lands in which cell; only the first five
            ' rows are placed.
            sql = "SELECT * FROM rpt_TalimatImza ORDER BY SiraNo DESC"
            da = New OleDbDataAdapter(sql, cnn)
            da.Fill(ds.Tables("Imza"))

            With ds.Tables("Imza")
                ' Row 11 is made taller only when there are captions to show.
                If .Rows.Count > 0 Then
                    objWorksheet.Rows("11:11").RowHeight = 50
                Else
                    objWorksheet.Rows("11:11").RowHeight = 15
                End If
                Dim j As Long
                For j = 0 To .Rows.Count - 1
                    Select Case j
                        Case 0
                            ' Excel breaks lines inside a cell on line feed, so carriage returns
                            ' are turned into Chr(10).
                            objWorksheet.Range("A11").Value = Replace(.Rows(j).Item("Aciklama").ToString(), vbCr, Chr(10))

                        Case 1
                            objWorksheet.Range("C11").Value = Replace(.Rows(j).Item("Aciklama").ToString(), vbCr, Chr(10))

                        Case 2
                            objWorksheet.Range("D11").Value = Replace(.Rows(j).Item("Aciklama").ToString(), vbCr, Chr(10))
                        Case 3
                            objWorksheet.Range("F11").Value = Replace(.Rows(j).Item("Aciklama").ToString(), vbCr, Chr(10))
                        Case 4
                            objWorksheet.Range("H11").Value = Replace(.Rows(j).Item("Aciklama").ToString(), vbCr, Chr(10))
                    End Select


                Next
            End With


            ' Counts detail rows with HesapTip = 0. Despite its name, rowImzaSon is a count, for
            ' example 3, which appears as "3 adet işlem" in the note.
            Dim rowImzaSon As Long = fnc_DCount("rpt_OdemeDetay", "HesapTip = 0")


            ' The no-IBAN declaration and the taller row 12 appear only when at least one such row
            ' exists.
            If rowImzaSon > 0 Then
                objWorksheet.Rows("12:12").RowHeight = 40
                sql = "Bankanız tarafından Havale/EFT lehtarı/lehtarlarının IBAN’ı/IBAN’ları talep edilmiş olmasına rağmen,"
                sql &= " ödeme dosyasında sunulan " & rowImzaSon & " adet işlemde Havale/EFT lehtarlarının IBAN numarasını bilmediğimizden"
                sql &= " transferlerin alıcıya ait IBAN numarası kullanılmadan yapılmasını beyan ve talep ederiz."
                objWorksheet.Range("A12").Value = sql
            Else
                objWorksheet.Rows("12:12").RowHeight = 15
            End If

            With ds.Tables("Odemeler")

                Dim j As Long
                For j = 0 To .Rows.Count - 1
                    objWorksheet.Range("A" & row + j).Value = (j + 1).ToString()
                    ' Bank code 46 is labelled "Hvl."; every other code, including a non-numeric
                    ' one, is labelled "Eft".
                    If n2l(.Rows(j).Item("BankaKod").ToString()) = 46 Then
                        objWorksheet.Range("B" & row + j).Value = "Hvl."
                    Else
                        objWorksheet.Range("B" & row + j).Value = "Eft"
                    End If
                    objWorksheet.Range("C" & row + j).Value = .Rows(j).Item("Unvan").ToString()
                    ' Codes are zero-padded, so bank 12 shows as "0012 - name" and branch 345 as
                    ' "00345 - name".
                    objWorksheet.Range("D" & row + j).Value = Format(n2l(.Rows(j).Item("BankaKod").ToString()), "0000") & " - " & .Rows(j).Item("BankaAd").ToString()
                    objWorksheet.Range("E" & row + j).Value = Format(n2l(.Rows(j).Item("SubeKod").ToString()), "00000") & " - " & .Rows(j).Item("SubeAd").ToString()
                    objWorksheet.Range("F" & row + j).Value = .Rows(j).Item("Hesap").ToString()
                    ' The amount is written as a number rather than text, so Excel can format and
                    ' total it.
                    objWorksheet.Range("G" & row + j).Value = n2d(.Rows(j).Item("Tutar").ToString())

                    ' The leading apostrophe makes Excel keep the description as literal text.
                    objWorksheet.Range("H" & row + j).Value = "'" & .Rows(j).Item("SatirAciklama").ToString()

                Next
            End With


            ' Covers rows 14 through 13 plus the detail count; for example, five details give
            ' A14:H18.
            With objWorksheet.Range("A" & row & ":H" & row + ds.Tables("Odemeler").Rows.Count - 1)
                ' The indices are Excel XlBordersIndex values: 5 and 6 are the diagonals, cleared
                ' with -4142 (xlNone). 7 to 10 are the left, top, bottom and right edges, and 11
                ' and 12 are the inside lines; these get LineStyle 1 (continuous) and Weight 2
                ' (thin).
                .Borders(5).LineStyle = -4142
                .Borders(6).LineStyle = -4142
                .Borders(7).LineStyle = 1
                .Borders(7).Weight = 2
                .Borders(7).ColorIndex = 15
                .Borders(8).LineStyle = 1
                .Borders(8).Weight = 2
                .Borders(8).ColorIndex = 48
                .Borders(9).LineStyle = 1
                .Borders(9).Weight = 2
                .Borders(9).ColorIndex = 15
                .Borders(10).LineStyle = 1
                .Borders(10).Weight = 2
                .Borders(10).ColorIndex = 15
                .Borders(11).LineStyle = 1
                .Borders(11).Weight = 2
                .Borders(11).ColorIndex = 15
                .Borders(12).LineStyle = 1
                .Borders(12).Weight = 2
                .Borders(12).ColorIndex = 15
            End With


            ' Saves into the copied file and leaves the workbook open and visible for the user.
            objWorkbooks.Save()
            objAppExcel.Visible = True
            Thread.CurrentThread.CurrentCulture = oldCi

            ds.Dispose()

            da.Dispose()

            cnn.Dispose()
            ' The log entry is written only when every step above succeeded, since any exception
            ' jumps to Catch first.
            Dim lg As New cls_Log
            lg.TabloAd = "Odeme"
            lg.KulRef = AKulRef
            lg.RefNoAd = "OdemeRef"
            lg.IslemTip = 7 'rapor
            lg.RefNo = pOdemeRef
            lg.logYukle()

        Catch ex As Exception
            ' oldCi is Nothing if the failure came before it was captured, in which case the
            ' culture was never changed.
            If oldCi IsNot Nothing Then Thread.CurrentThread.CurrentCulture = oldCi
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr &
                "Hata fonksiyonu : lblTalimatExcel2_LinkClicked()" & vbCr &
                "Hata oluştu" & vbCr &
                ex.ToString(),
                "WELVETO İLETİ - HATA",
                MessageBoxButtons.OK,
                MessageBoxIcon.Error
                )
            LogManager.Log(Me.Name, ex.ToString(), LogManager.LogType.Err)
        End Try

    End Sub
#End Region
#End Region


End Class
