' Builds a bank payment-instruction workbook for the payment pOdemeRef when the Excel-instruction
' link is clicked. The handler stores the payment reference in OdemeRpt, checks the instruction
' and outgoing folders, and reads the payment header from OdemeTalimatSource. It then copies the
' Excel template into the outgoing folder under a timestamped name and fills it through late-bound
' Excel automation. It writes the header text, signature blocks, a declaration about missing IBANs
' and one row per payment detail, borders the detail block, saves the workbook, leaves it open and
' writes a log record. The thread culture is set to en-US around the Excel work and restored on
' each exit after that point.
Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form

    Private Sub lblTalimatExcel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalimatExcel.LinkClicked
        Dim cultuser As System.Globalization.CultureInfo
        Try

            ' kontrol(4) gates the whole action; when it returns False nothing is opened or
            ' written.
            If Not kontrol(4) Then Exit Sub

            Dim cnn As OleDb.OleDbConnection
            Dim cmd As OleDb.OleDbCommand
            Dim dbAdapter As OleDb.OleDbDataAdapter
            Dim dbReader As OleDb.OleDbDataReader
            Dim ds As DataSet
            Dim strSQL As String

            cnn = New OleDb.OleDbConnection

            cnn.ConnectionString = cnnStr
            cnn.Open()

            ' OdemeRpt is emptied and then given only the current pOdemeRef; the rpt_OdemeDetay
            ' and rpt_TalimatImza queries further down carry no payment filter of their own and
            ' run only after this insert.
            cmd = New OleDb.OleDbCommand("DELETE OdemeRpt FROM OdemeRpt", cnn)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO OdemeRpt VALUES (" & pOdemeRef & ")"
            cmd.ExecuteNonQuery()
            Dim talimatAdres As String
            Dim gidenAdres As String
            ' Both folders come from company parameters for AFirmaRef; the template is read from
            ' the first and the generated file goes to the second. Each failed check closes the
            ' connection before leaving, with the OdemeRpt change already made.
            talimatAdres = Globals.parametreVer(AFirmaRef, "DT_DOSYA_DOC")
            If Not folderVarmi(talimatAdres) Then
                MessageBox.Show("Talimat Adresi hatalı" & Chr(13) & "Lütfen Sistem Tanımları ekranından kontrol ediniz", "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cnn.Close()
                Exit Sub
            End If

            gidenAdres = Globals.parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")
            If Not Utility.folderVarmi(gidenAdres) Then
                MessageBox.Show("Giden dosya Adresi hatalı" & Chr(13) & "Lütfen Sistem Tanımları ekranından kontrol ediniz", "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cnn.Close()
                Exit Sub
            End If

            ' Only the first row read is used for the letter text.
            strSQL = "SELECT *  FROM OdemeTalimatSource WHERE OdemeRef = " & pOdemeRef
            cmd.CommandText = strSQL
            dbReader = cmd.ExecuteReader()

            If Not dbReader.Read() Then
                MessageBox.Show("Talimat için Ödeme kaydına ulaşılamadı", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dbReader.Close()
                cmd.Dispose()
                cnn.Dispose()
                Exit Sub
            End If

            ' Sheet row of the first payment detail; detail i goes to row i + 14, so three details
            ' fill rows 14 to 16.
            Dim satirsayisi As Long = 14

            ' The user's culture is kept so it can be put back after the Excel work, both on the
            ' normal path and in the Catch block.
            cultuser = System.Threading.Thread.CurrentThread.CurrentCulture

            Dim xlsApp, xlsSht, xlsBook As Object
            xlsApp = CreateObject("Excel.Application")
            ' UserControl and the later Visible settings leave Excel running for the user once the
            ' handler ends; the workbook is not closed here.
            xlsApp.UserControl = True

            ' From here on Format output follows en-US: 1234.5 with "#,##0.00" becomes 1,234.50,
            ' and the "/" in "dd/MM/yyyy" stays a slash.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

            Dim gidenFileName As String
            ' The timestamp makes each generated name distinct down to the second, so a click at
            ' 14:05:09 gives a name ending in _140509.xls; two clicks in the same second target
            ' the same file name.
            gidenFileName = "ExcelTalimat_" & Format(Now, "yyyyMMdd_HHmmss") & ".xls"

            ' The template check happens only after Excel has started; this exit restores the
            ' culture and closes the reader and connection.
            If Not System.IO.File.Exists(talimatAdres & "\ExcelTalimatTemp.xls") Then
                MessageBox.Show("Excel Şablon dosyası <" & talimatAdres & "\ExcelTalimatTemp.xls> adresinde bulunamadı." & Chr(13) _
                                & "Lütfen Sistem yöneticinizle irtibata geçiniz.", _
                                "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                System.Threading.Thread.CurrentThread.CurrentCulture = cultuser
                dbReader.Close()
                cnn.Close()
                Exit Sub
            End If

            ' The template itself is never opened; edits go to the copy, which is what Save
            ' writes.
            FileCopy(talimatAdres & "\ExcelTalimatTemp.xls", gidenAdres & "\" & gidenFileName)

            xlsBook = xlsApp.Workbooks.Open(gidenAdres & "\" & gidenFileName)
            xlsSht = xlsBook.Sheets("Talimat")

            xlsApp.Visible = True

            ' The header cells come from the single OdemeTalimatSource row: branch and city names
            ' go in A3 and A4, and the instruction name for the company goes in A9.
            xlsSht.Range("A3").Value = dbReader("SubeAd").ToString

            xlsSht.Range("A4").Value = dbReader("SehirAd").ToString

            xlsSht.Range("A9").Value = talimatAdVer(AFirmaRef)

            ' strSQL is reused as a text buffer for the instruction paragraph placed in A6. Amount
            ' and count appear both as formatted numbers and spelled out via Yazi_Cevir; the
            ' amount call passes True with DovizRef, and the count call passes False with 0.
            strSQL = "Detay bilgileri ekte yeralan  ve ayrıca elektronik  ortamda tarafınıza gönderilen toplam"
            strSQL &= Format(Utility.n2d(dbReader("Tutar").ToString), "#,##0.00") & " "
            strSQL &= dbReader("DovizAd").ToString & " ("
            strSQL &= Utility.Yazi_Cevir(dbReader("Tutar").ToString, True, CInt(dbReader("DovizRef").ToString)) & ") "
            strSQL &= Format(Utility.n2l(dbReader("Adet").ToString), "#,##0") & " ("
            strSQL &= Utility.Yazi_Cevir(dbReader("Adet").ToString, False, 0) & ")"
            strSQL &= "  adet EFT/Havale talimatının WELVETO " & dbReader("SubeAd").ToString & " Şubesi nezdindeki "

            ' For HesapTip "0" the debit account is shown as an IBAN built by hesap2IbanWelveto
            ' from branch code, account and currency; any other type shows the stored account text
            ' trimmed.
            If dbReader("HesapTip").ToString = "0" Then
                strSQL &= hesap2IbanWelveto(dbReader("SubeKod"), dbReader("Hesap"), dbReader("DovizRef")) & " nolu cari hesabımız borçlandırılarak "
            Else
                strSQL &= Trim(dbReader("Hesap").ToString) & " nolu cari hesabımız borçlandırılarak "

            End If
            strSQL &= Format(CDate(dbReader("OdemeTarih").ToString), "dd/MM/yyyy") & " tarihinde gerçekleştirilmesini rica ederiz."

            xlsSht.Range("A6").Value = strSQL

            ' The reader is closed before the data adapters below reuse the same connection.
            dbReader.Close()
            cmd.Dispose()

            ds = New DataSet
            ds.Tables.Add("Odemeler")
            ds.Tables.Add("Imza")

            ' Detail rows are ordered by HesapTip, then SaticiCode, then OdemeDetayRef, and that
            ' order becomes the sheet row order.
            strSQL = "SELECT * FROM rpt_OdemeDetay ORDER BY HesapTip, SaticiCode, OdemeDetayRef"

            dbAdapter = New OleDb.OleDbDataAdapter(strSQL, cnn)
            dbAdapter.Fill(ds.Tables("Odemeler"))

            strSQL = "SELECT * FROM rpt_TalimatImza ORDER BY SiraNo DESC"

            dbAdapter = New OleDb.OleDbDataAdapter(strSQL, cnn)
            dbAdapter.Fill(ds.Tables("Imza"))

            ' Row 11 is made tall enough for multi-line signature text only when signature rows
            ' exist. Rows arrive in descending SiraNo order; the first five fill A11, C11, D11,
            ' F11 and H11, and any further rows are skipped. Carriage returns become line feeds,
            ' the character Excel uses for a line break inside a cell.
            With ds.Tables("Imza")
                If .Rows.Count > 0 Then
                    xlsSht.Rows("11:11").RowHeight = 50
                Else
                    xlsSht.Rows("11:11").RowHeight = 15
                End If

                For i As Long = 0 To .Rows.Count - 1
                    Select Case i
                        Case 0
                            xlsSht.Range("A11").Value = Replace(.Rows(i)("Aciklama").ToString, Chr(13), Chr(10))
                        Case 1
                            xlsSht.Range("C11").Value = Replace(.Rows(i)("Aciklama").ToString, Chr(13), Chr(10))
                        Case 2
                            xlsSht.Range("D11").Value = Replace(.Rows(i)("Aciklama").ToString, Chr(13), Chr(10))
                        Case 3
                            xlsSht.Range("F11").Value = Replace(.Rows(i)("Aciklama").ToString, Chr(13), Chr(10))
                        Case 4
                            xlsSht.Range("H11").Value = Replace(.Rows(i)("Aciklama").ToString, Chr(13), Chr(10))
                    End Select

                Next

            End With

            Dim kayitsayisi As Long

            ' The count of HesapTip 0 details decides the row-12 declaration and is embedded in
            ' its text, so 3 gives "sunulan 3 adet işlemde". With none, the row is shrunk to
            ' height 15 and left blank.
            kayitsayisi = fnc_DCount("rpt_OdemeDetay", "HesapTip = 0")

            If kayitsayisi > 0 Then
                xlsSht.Rows("12:12").RowHeight = 40

                strSQL = "Bankanız tarafından Havale/EFT lehtarı/lehtarlarının IBAN’ı/IBAN’ları talep edilmiş olmasına rağmen,"
                strSQL &= " ödeme dosyasında sunulan " & kayitsayisi & " adet işlemde Havale/EFT lehtarlarının IBAN numarasını bilmediğimizden"
                strSQL &= " transferlerin alıcıya ait IBAN numarası kullanılmadan yapılmasını beyan ve talep ederiz."

                xlsSht.Range("A12").Value = strSQL
            Else
                xlsSht.Rows("12:12").RowHeight = 15
            End If

            With ds.Tables("Odemeler")

                For i As Long = 0 To .Rows.Count - 1

                    ' Bank code 46 is labelled "Hvl." and any other code "Eft". Bank and branch
                    ' codes are zero-padded, so bank 12 shows as 0012 and branch 345 as 00345,
                    ' each followed by its name.
                    If Utility.n2l(.Rows(i)("BankaKod").ToString) = 46 Then
                        xlsSht.Range("A" & i + satirsayisi).Value = "Hvl."
                    Else
                        xlsSht.Range("A" & i + satirsayisi).Value = "Eft"
                    End If

                    xlsSht.Range("B" & i + satirsayisi).Value = .Rows(i)("SaticiCode").ToString
                    xlsSht.Range("C" & i + satirsayisi).Value = .Rows(i)("Unvan").ToString
                    xlsSht.Range("D" & i + satirsayisi).Value = Format(Utility.n2l(.Rows(i)("BankaKod").ToString), "0000") & " - " & .Rows(i)("BankaAd").ToString
                    xlsSht.Range("E" & i + satirsayisi).Value = Format(Utility.n2l(.Rows(i)("SubeKod").ToString), "00000") & " - " & .Rows(i)("SubeAd").ToString
                    xlsSht.Range("F" & i + satirsayisi).Value = .Rows(i)("Hesap").ToString
                    ' Column G shows TCKimlikNo when it parses to a nonzero number, otherwise
                    ' VergiNo, so an empty or zero identity number falls back to the tax number.
                    If n2d(.Rows(i)("TCKimlikNo").ToString) <> 0 Then
                        xlsSht.Range("G" & i + satirsayisi).Value = .Rows(i)("TCKimlikNo").ToString
                    Else
                        xlsSht.Range("G" & i + satirsayisi).Value = .Rows(i)("VergiNo").ToString
                    End If
                    ' The amount is written as a number rather than text, so Excel can format and
                    ' total it.
                    xlsSht.Range("H" & i + satirsayisi).Value = n2d(.Rows(i)("Tutar").ToString)
                    xlsSht.Range("I" & i + satirsayisi).Value = .Rows(i)("DovizAd").ToString
                Next
            End With

            ' Each statement styles the same range: columns A to I, from row 14 to row 13 plus the
            ' detail count. Border indices 5 and 6 get LineStyle -4142, and indices 7 to 12 get
            ' LineStyle 1 with weight 2, using colour index 48 on index 8 and 15 on the others.
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(5).LineStyle = -4142
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(6).LineStyle = -4142
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(7).LineStyle = 1
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(7).Weight = 2
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(7).ColorIndex = 15
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(8).LineStyle = 1
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(8).Weight = 2
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(8).ColorIndex = 48
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(9).LineStyle = 1
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(9).Weight = 2
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(9).ColorIndex = 15
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(10).LineStyle = 1
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(10).Weight = 2
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(10).ColorIndex = 15
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(11).LineStyle = 1
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(11).Weight = 2
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(11).ColorIndex = 15
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(12).LineStyle = 1
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(12).Weight = 2
            xlsSht.Range("A" & satirsayisi & ":I" & (satirsayisi + ds.Tables("Odemeler").Rows.Count - 1)).Borders(12).ColorIndex = 15

            ' Save writes to the copied file in the outgoing folder; on the normal path the
            ' culture is restored only after this.
            xlsBook.Save()

            xlsApp.Visible = True
            System.Threading.Thread.CurrentThread.CurrentCulture = cultuser

            ds.Dispose()
            dbAdapter.Dispose()

            cnn.Dispose()

            ' The log entry is written only after the workbook is saved; it records operation type
            ' 7 on the Odeme row pOdemeRef for user AKulRef.
            Dim logBilgi As New cls_Log

            logBilgi.TabloAd = "Odeme"
            logBilgi.KulRef = Globals.AKulRef
            logBilgi.RefNoAd = "OdemeRef"
            logBilgi.IslemTip = 7
            logBilgi.RefNo = pOdemeRef
            logBilgi.logYukle()

        Catch ex As Exception
            ' cultuser is Nothing when the failure happens before the culture was captured, and
            ' the restore is then skipped. The full exception text is shown to the user and the
            ' same text is logged through LogManager.
            If cultuser IsNot Nothing Then
                System.Threading.Thread.CurrentThread.CurrentCulture = cultuser
            End If
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : lblTalimatExcel_LinkClicked()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)

            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)

        End Try
    End Sub

End Class
