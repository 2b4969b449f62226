' Builds the confirmation checks and the instruction printouts that a payment goes through before
' it is sent. The two Boolean checks return True only when the caller may go on. kontrol asks the
' approval helpers about the payment's earlier approval history and its required approval level,
' and may register the payment for approval instead of letting it proceed. kontrolDosya warns when
' files for the payment were already sent. The three talimat routines read the payment identified
' by pOdemeRef, fill numbered Crystal Reports formula slots on AxCrystalReport1, and show the
' report. The first two of them also rewrite the shared OdemeRpt table so that it holds only this
' payment.
Imports System.Data.OleDb
Imports CysaRo


Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the payment may go ahead now. Any path that shows a Yes/No prompt
    ''' returns False on No. The prompts default to No (Button2), so a stray Enter cancels. Every
    ''' onayHrkSor call passes 2 as the third argument and pIslemRef as the operation, so the checks
    ''' are scoped to this kind of operation.
    ''' </summary>
    Private Function kontrol(ByVal pIslemRef As Int32) As Boolean

        Dim mesaj As String
        Dim mKur As Integer

        Try

            ' The first lookup uses a final argument of 0. A result of 1 leads to a second lookup
            ' with 1, -1 leaves the message empty, and -2 stops at once. Any other value falls
            ' through with mesaj unassigned.
            mKur = onayHrkSor(pOdemeRef, AFirmaRef, 2, pIslemRef, 0)
            Select Case mKur
                Case 1
                    'tekrar onaylatabiliriz -- bu kontrolü islemTamam 
                    'te yapabiliriz
                    mKur = onayHrkSor(pOdemeRef, AFirmaRef, 2, pIslemRef, 1)
                    'gelemez ama olsa bile buradan sonra tekrar onaylatabilir
                    If mKur <> -1 Then
                        ' Set only when the second lookup gives anything but -1. If it gives -1,
                        ' mesaj stays unassigned and the later-history check below runs.
                        mesaj = "Kayıt Onaylama İşlemine başlamış" & Chr(13) & _
                            "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & _
                            "Devam etmek istiyor musunuz?"
                    End If
                Case -1
                    mesaj = ""
                Case -2
                    Return False
            End Select

            'ilk kontrolzaten varsa yine yapmak gereksiz
            If mesaj = "" Then
                ' An unassigned String compares equal to "" in VB, so this branch runs both after
                ' an explicit "" and when the first Select set nothing. For a result of 3, the
                ' payment may skip everything else and return True, but only if
                ' onayHrkSor_SonUygun agrees. A result of 2 only warns when SonUygun agrees.
                mKur = onayHrkSor_SonIslem(pOdemeRef, AFirmaRef, 2, pIslemRef, 0)
                Select Case mKur
                    Case 3
                        If onayHrkSor_SonUygun(pOdemeRef, AFirmaRef, 2, pIslemRef, 0) Then
                            Return True
                        End If
                    Case 2
                        If onayHrkSor_SonUygun(pOdemeRef, AFirmaRef, 2, pIslemRef, 0) Then
                            mesaj = "Talebiniz daha önce REDDEDİLMİŞ " & Chr(13) & _
                                    "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & _
                                    "Devam etmek istiyor musunuz?"
                        End If
                    Case -1
                        mesaj = ""
                    Case -2
                        Return False
                End Select
            End If

            ' At most one warning is shown here, because mesaj is built either by the first Select
            ' or by the second, never by both.
            If mesaj <> "" Then
                If MessageBox.Show(mesaj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return False
            End If
            ' onay seviyesini bul
            Dim mOnay As Integer
            ' The required approval level comes from the company, the operation and the payment
            ' amount. For example, a rule giving mOnay = 2 shows "Bu işlem 2 seviyeli onay
            ' gerektiriyor". On Yes, it records the approval request and returns False, so the
            ' caller stops until the approvals are done.
            mOnay = onayKuralBak(AFirmaRef, 2, pIslemRef, odemeTutarVer(pOdemeRef))
            If mOnay > 0 Then
                Dim mMesaj As String
                mMesaj = "Bu işlem " & mOnay & " seviyeli onay gerektiriyor." & Chr(13) & "Devam etmek istiyor musunuz?"
                If MessageBox.Show(mMesaj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return False
                onayHrkIsle_Tekli(AKulRef, pOdemeRef, AFirmaRef, 2, pIslemRef, odemeTutarVer(pOdemeRef), mOnay)
                MessageBox.Show("Onaylama sonucunda İşleminizi gerçekleştirebilirsiniz", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Else
                ' With no approval level, the movement is still recorded, passing mOnay as it came
                ' back, and the payment may continue.
                onayHrkIsle_Tekli(AKulRef, pOdemeRef, AFirmaRef, 2, pIslemRef, odemeTutarVer(pOdemeRef), mOnay)
                Return True
            End If

        Catch ex As Exception
            ' Errors are both shown and logged, and they count as "do not proceed".
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & _
                "Hata fonksiyonu : kontrol()" & Chr(13) & _
                "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False only when the user answers No to the "already sent" warning, or when an error
    ''' occurs. Otherwise it returns True, including when nothing was ever sent.
    ''' </summary>
    Private Function kontrolDosya() As Boolean

        Dim cevap As Boolean = True
        Dim dosyaMesaj As String
        Dim dosyaAd As String
        Dim dosyaAdet As Long

        Try
            'Dosya Kontrol Yapılmadan Gönderilemez etki ile 
            'sadece text dosyan bulunduğu için sadece dosya kytAdeti kontrol ediliyor

            dosyaAd = odemeAlanVer(pOdemeRef, "DosyaAd")
            ' When the payment names a file, sends of that exact file name are counted first. Only
            ' if there are none is the total for the payment counted. For example, with DosyaAd
            ' "a.txt" never logged but three other files logged, the message reads "toplam 3
            ' defa".
            If dosyaAd <> "" Then
                dosyaAdet = logDosyaKytAdetVer("Odeme_Log", pOdemeRef, 6, "DosyaAd", "Text", dosyaAd)
                If dosyaAdet > 0 Then
                    dosyaMesaj = pOdemeRef & " nolu Ödeme için " & vbCr & _
                                dosyaAd & " isimli dosyayı " & vbCr & _
                                dosyaAdet & " defa FTP ve/veya Mail yolu ile dosya gönderilmiş"
                Else
                    dosyaAdet = logDosyaKytAdetVer("Odeme_Log", pOdemeRef, 6, "DosyaAd", "Text")
                    If dosyaAdet > 0 Then
                        dosyaMesaj = pOdemeRef & " nolu Ödeme için toplam " & vbCr & _
                                    dosyaAdet & " defa FTP ve/veya Mail yolu ile dosya gönderilmiş"
                    End If
                End If
                'ÇOK DİKKAT EDİLECEK BİR DAVRANIŞ
            Else
                ' Without a file name, only the total count of logged sends for the payment is
                ' available.
                dosyaAdet = logDosyaKytAdetVer("Odeme_Log", pOdemeRef, 6, "DosyaAd", "Text")
                If dosyaAdet > 0 Then
                    dosyaMesaj = pOdemeRef & " nolu Ödeme için toplam " & vbCr & _
                                dosyaAdet & " defa FTP ve/veya Mail yolu ile dosya gönderilmiş"
                End If

            End If

            ' dosyaAdet holds whichever count was taken last, so the prompt appears exactly when
            ' the message above was built.
            If dosyaAdet > 0 Then
                dosyaMesaj = dosyaMesaj & vbCr & "Devam etmek istiyor musunuz?"
                If MessageBox.Show(dosyaMesaj, "WELVETO - ÖDEME DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then cevap = False
            End If

            Return cevap

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & _
                "Hata fonksiyonu : kontrolDosya()" & Chr(13) & _
                "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints the cover-letter instruction for the current payment. OdemeRpt is emptied and then
    ''' refilled with the single pOdemeRef, so the report source sees only this payment. Reversing
    ''' the two statements would leave the table empty.
    ''' </summary>
    Private Sub talimat()

        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim cmd_str As String
        Dim rpt_dir As String

        Try

            cnn.ConnectionString = cnnStr
            cnn.Open()

            cmd_str = "DELETE OdemeRpt FROM OdemeRpt"
            cmd = New OleDbCommand(cmd_str, cnn)
            cmd.ExecuteNonQuery()

            ' pOdemeRef is concatenated into the SQL, so it must be a plain numeric value for the
            ' statement to parse.
            cmd_str = "INSERT INTO OdemeRpt VALUES (" & pOdemeRef & ")"
            cmd.CommandText = cmd_str
            cmd.ExecuteNonQuery()

            cmd.Dispose()
            ' The connection is closed before the report runs. The report reads OdemeRpt on its
            ' own, not through this connection.
            cnn.Close()
            cnn = Nothing

            ' The report folder is a company parameter. A missing folder stops the method before
            ' any report property is touched.
            rpt_dir = parametreVer(AFirmaRef, "DT_DOSYA_DOC")
            If Not folderVarmi(rpt_dir) Then
                MessageBox.Show("Talimat Adresi hatalı" & Chr(13) & _
                    "Lütfen Sistem Tanımları ekranından kontrol ediniz", _
                    "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            AxCrystalReport1.ReportFileName = rpt_dir & "\talimat.rpt"
            AxCrystalReport1.WindowTitle = "Welveto Toplu Ödeme Programı - Ön Yazılı Talimat"
            ' Slot 4 gets "account-branch" built from the payment's account and branch name. Slot
            ' 5 gets the company's instruction title. Values are wrapped in single quotes as
            ' string formulas.
            AxCrystalReport1.Formulas(4) = "SubeAdHesap='" & odemeHesapVer(pOdemeRef) & "-" & _
                odemeSubeAdVer(pOdemeRef) & "'"
            AxCrystalReport1.Formulas(5) = "TalimatUnvan='" & talimatAdVer(AFirmaRef) & "'"

            ' A failure while running the report is shown without logging, and execution still
            ' reaches Show below.
            Try
                AxCrystalReport1.Action = 1
            Catch ex As Exception
                MessageBox.Show("Hata Yeri : frmGonder" & Chr(13) & _
                        "Hata fonksiyonu : talimat()" & Chr(13) & _
                        "Hata Oluştu" & Chr(13) & ex.Message.ToString, _
                        "WELVETO İLETİ - HATA", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
            End Try

            AxCrystalReport1.Show()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & _
                "Hata fonksiyonu : talimat()" & Chr(13) & _
                "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Prints either the listed or the cover-letter instruction. pRptAd must be "talimat_detayli"
    ''' or "talimat_kapakli", without an extension. The connection stays open because the same
    ''' command object is reused for the OdemeTalimatSource reader after OdemeRpt is rewritten.
    ''' </summary>
    Private Sub talimatDetay(ByVal pRptAd As String)

        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim cmd_str As String
        Dim rpt_dir As String

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            cmd_str = "DELETE OdemeRpt FROM OdemeRpt"
            cmd = New OleDbCommand(cmd_str, cnn)
            cmd.ExecuteNonQuery()

            cmd_str = "INSERT INTO OdemeRpt VALUES (" & pOdemeRef & ")"
            cmd.CommandText = cmd_str
            cmd.ExecuteNonQuery()

            rpt_dir = parametreVer(AFirmaRef, "DT_DOSYA_DOC")

            ' On a bad folder, the command and connection are released here because this exit
            ' skips the Kapat cleanup.
            If Not folderVarmi(rpt_dir) Then
                MessageBox.Show("Talimat Adresi hatalı" & Chr(13) & _
                    "Lütfen Sistem Tanımları ekranından kontrol ediniz", _
                    "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cmd.Dispose()
                cnn.Close()
                Exit Sub
            End If


            ' Only the first row read is used. A payment with no row gets a warning, and the flow
            ' drops to Kapat without showing any report.
            cmd_str = "SELECT *  FROM OdemeTalimatSource WHERE OdemeRef = " & pOdemeRef
            cmd.CommandText = cmd_str
            rd = cmd.ExecuteReader
            If Not rd.Read Then
                MessageBox.Show("Talimat için Ödeme kaydına ulaşılamadı", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else

                ' Reset and Refresh clear state left by an earlier report before the file name and
                ' formulas are set again.
                AxCrystalReport1.Reset()
                AxCrystalReport1.Refresh()

                Select Case pRptAd
                    Case "talimat_detayli"
                        AxCrystalReport1.ReportFileName = rpt_dir & "\talimat_detayli.rpt"
                        AxCrystalReport1.WindowTitle = "Welveto Toplu Ödeme Programı - Listeli Talimat"
                    Case "talimat_kapakli"
                        AxCrystalReport1.ReportFileName = rpt_dir & "\talimat_kapakli.rpt"
                        AxCrystalReport1.WindowTitle = "Welveto Toplu Ödeme Programı - Ön Yazılı Talimat"
                    Case Else
                        MessageBox.Show("Talimat Adı hatalı" & Chr(13) & _
                            "Lütfen Sistem Yöneticinize başvurunuz", _
                            "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' An unknown report name skips the formulas and jumps to Kapat, so the
                        ' reader and connection are still closed.
                        GoTo Kapat
                End Select

                ' Slot numbers are positions in the report's formula list. They differ between
                ' routines; TalimatUnvan is slot 11 here and slot 9 in talimatDetayCari, so each
                ' must match its own .rpt file.
                AxCrystalReport1.Formulas(4) = "SubeAd='" & Trim(rd.Item("SubeAd").ToString) & "'"
                ' HesapTip "0" sends the account through hesap2IbanWelveto, and any other value
                ' prints Hesap as it is. The same rule is repeated for slot 16 below and must stay
                ' in step.
                If (rd.Item("HesapTip").ToString = "0") Then
                    AxCrystalReport1.Formulas(5) = "SubeAdHesap='" & hesap2IbanWelveto(rd.Item("SubeKod"), rd.Item("Hesap"), rd.Item("DovizRef")) & "-" & Trim(rd.Item("SubeAd").ToString) & "'"
                Else
                    AxCrystalReport1.Formulas(5) = "SubeAdHesap='" & _
                      Trim(rd.Item("Hesap").ToString) & "-" & Trim(rd.Item("SubeAd").ToString) & "'"
                End If
                AxCrystalReport1.Formulas(6) = "SubeSehirAd='" & Trim(rd.Item("SehirAd").ToString) & "'"
                AxCrystalReport1.Formulas(11) = "TalimatUnvan='" & talimatAdVer(AFirmaRef) & "'"
                ' The amount and count are converted through n2d and n2l and then grouped. For
                ' example, 1234567.5 gives "1,234,567.50" and 1500 gives "1,500" under a culture
                ' that uses comma grouping. Yazi_Cevir gets the raw text, with the currency for
                ' the amount and 0 for the count.
                AxCrystalReport1.Formulas(12) = "x1_Tutar='" & Format((n2d(rd.Item("Tutar").ToString)), "#,##0.00") & "'"
                AxCrystalReport1.Formulas(13) = "x2_TutarAd='" & Yazi_Cevir(rd.Item("Tutar").ToString, True, rd.Item("DovizRef").ToString) & "'"
                AxCrystalReport1.Formulas(14) = "x3_Adet='" & Format((n2l(rd.Item("Adet").ToString)), "#,##0") & "'"
                AxCrystalReport1.Formulas(15) = "x4_AdetAd='" & Yazi_Cevir(rd.Item("Adet").ToString, False, 0) & "'"
                If (rd.Item("HesapTip").ToString = "0") Then
                    AxCrystalReport1.Formulas(16) = "x5_Hesap='" & hesap2IbanWelveto(rd.Item("SubeKod"), rd.Item("Hesap"), rd.Item("DovizRef")) & "'"
                Else
                    AxCrystalReport1.Formulas(16) = "x5_Hesap='" & Trim(rd.Item("Hesap").ToString) & "'"
                End If
                ' CDate parses the text form of OdemeTarih, so the value must be a date the
                ' current culture can read. It is printed as dd.MM.yyyy.
                AxCrystalReport1.Formulas(17) = "x6_OdemeTarih='" & Format(CDate(rd.Item("OdemeTarih").ToString), "dd.MM.yyyy") & "'"
                AxCrystalReport1.Formulas(18) = "x7_TalimatAd='" & talimatAdVer(AFirmaRef) & "'"
                ' Counts rows in rpt_OdemeDetay with HesapTip = 0, across that whole source as
                ' filtered by fnc_DCount. This slot exists only in this routine.
                AxCrystalReport1.Formulas(19) = "x8_IbansizAdet='" & fnc_DCount("rpt_OdemeDetay", "HesapTip = 0").ToString & "'"


                ' A run failure jumps to Kapat, so the report is not shown after an error.
                Try
                    AxCrystalReport1.Action = 1
                Catch ex As Exception

                    MessageBox.Show("Hata Yeri : frmGonder" & Chr(13) & _
                            "Hata fonksiyonu : talimatDetay()" & Chr(13) & _
                            "Hata Oluştu" & Chr(13) & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
                    GoTo Kapat

                End Try

                AxCrystalReport1.Show()

            End If

' Reached by falling through after Show, after a missing row, after an unknown name, or after a
' failed run. In each case the reader, command and connection are closed.
Kapat:
            rd.Close()
            cmd.Dispose()
            cnn.Close()

            cnn = Nothing

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & _
                "Hata fonksiyonu : talimatDetay()" & Chr(13) & _
                "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
            ' The catch block closes whichever objects were created before the failure.
            If rd IsNot Nothing Then rd.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cnn IsNot Nothing Then cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Prints one of the per-supplier instruction layouts. pRptAd is the full file name with its
    ''' extension and is used directly as the report file. Unlike talimatDetay, it does not touch
    ''' OdemeRpt and opens its command only after the folder check.
    ''' </summary>
    Private Sub talimatDetayCari(ByVal pRptAd As String)

        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim cmd_str As String
        Dim rpt_dir As String


        Try

            cnn.ConnectionString = cnnStr
            cnn.Open()

            rpt_dir = parametreVer(AFirmaRef, "DT_DOSYA_DOC")

            If Not folderVarmi(rpt_dir) Then
                MessageBox.Show("Talimat Adresi hatalı" & Chr(13) & _
                    "Lütfen Sistem Tanımları ekranından kontrol ediniz", "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Only the connection exists at this point, so only it is closed.
                cnn.Close()
                Exit Sub
            End If


            cmd_str = "SELECT *  FROM OdemeTalimatSource WHERE OdemeRef = " & pOdemeRef
            cmd = New OleDbCommand(cmd_str, cnn)
            rd = cmd.ExecuteReader
            If Not rd.Read Then
                MessageBox.Show("Talimat için Ödeme kaydına ulaşılamadı", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else

                AxCrystalReport1.Reset()
                AxCrystalReport1.Refresh()

                ' The file is set before the title switch. A name other than the three listed
                ' still loads, but it gets no window title from this method.
                AxCrystalReport1.ReportFileName = rpt_dir & "\" & pRptAd
                Select Case pRptAd
                    Case "talimat_cari.rpt"
                        AxCrystalReport1.WindowTitle = "Welveto Toplu Ödeme Programı - Her Satıcı için ayrı talimat"
                    Case "talimat_cari_hesap.rpt"
                        AxCrystalReport1.WindowTitle = "Welveto Toplu Ödeme Programı - Her satıcı hesabı için ayrı talimat"
                    Case "talimat_cari_islem.rpt"
                        AxCrystalReport1.WindowTitle = "Welveto Toplu Ödeme Programı - Her işlem için ayrı talimat"
                End Select

                AxCrystalReport1.Formulas(4) = "SubeAd='" & Trim(rd.Item("SubeAd").ToString) & "'"
                ' The same HesapTip rule as in talimatDetay: "0" goes through hesap2IbanWelveto
                ' and any other value prints Hesap. Slots 5 and 16 here must also stay in step.
                If (rd.Item("HesapTip").ToString = "0") Then
                    AxCrystalReport1.Formulas(5) = "SubeAdHesap='" & hesap2IbanWelveto(rd.Item("SubeKod"), rd.Item("Hesap"), rd.Item("DovizRef")) & "-" & _
                      Trim(rd.Item("SubeAd").ToString) & "'"
                Else
                    AxCrystalReport1.Formulas(5) = "SubeAdHesap='" & _
                      Trim(rd.Item("Hesap").ToString) & "-" & Trim(rd.Item("SubeAd").ToString) & "'"
                End If
                AxCrystalReport1.Formulas(6) = "SubeSehirAd='" & Trim(rd.Item("SehirAd").ToString) & "'"
                AxCrystalReport1.Formulas(9) = "TalimatUnvan='" & talimatAdVer(AFirmaRef) & "'"
                ' Here the formatted amount is followed by the currency name from dovizAdVer. For
                ' example, 1500 with currency name "TL" gives "1,500.00 TL".
                AxCrystalReport1.Formulas(12) = "x1_Tutar='" & Format((n2d(rd.Item("Tutar").ToString)), "#,##0.00") & " " & _
                    dovizAdVer(rd.Item("DovizRef").ToString) & "'"
                AxCrystalReport1.Formulas(13) = "x2_TutarAd='" & Yazi_Cevir(rd.Item("Tutar").ToString, True, rd.Item("DovizRef").ToString) & "'"
                AxCrystalReport1.Formulas(14) = "x3_Adet='" & Format((n2l(rd.Item("Adet").ToString)), "#,##0") & "'"
                AxCrystalReport1.Formulas(15) = "x4_AdetAd='" & Yazi_Cevir(rd.Item("Adet").ToString, False, 0) & "'"
                If (rd.Item("HesapTip").ToString = "0") Then
                    AxCrystalReport1.Formulas(16) = "x5_Hesap='" & hesap2IbanWelveto(rd.Item("SubeKod"), rd.Item("Hesap"), rd.Item("DovizRef")) & "'"
                Else
                    AxCrystalReport1.Formulas(16) = "x5_Hesap='" & Trim(rd.Item("Hesap").ToString) & "'"
                End If
                AxCrystalReport1.Formulas(17) = "x6_OdemeTarih='" & Format(CDate(rd.Item("OdemeTarih").ToString), "dd.MM.yyyy") & "'"
                AxCrystalReport1.Formulas(18) = "x7_TalimatAd='" & talimatAdVer(AFirmaRef) & "'"

                Try
                    ' A failed run skips Show and goes to cleanup. This message omits the form
                    ' name that the outer handler includes.
                    AxCrystalReport1.Action = 1
                Catch ex As Exception
                    MessageBox.Show("Hata Yeri : " & Chr(13) & _
                        "Hata fonksiyonu : talimatDetayCari()" & Chr(13) & _
                        "Hata Oluştu" & Chr(13) & ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo Kapat
                End Try

                AxCrystalReport1.Show()

            End If

' Shared cleanup for the normal path, the missing-row path and a failed run.
Kapat:
            rd.Close()
            cmd.Dispose()
            cnn.Close()

            cnn = Nothing

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & _
                "Hata fonksiyonu : talimatDetayCari()" & Chr(13) & _
                "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
            If rd IsNot Nothing Then rd.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cnn IsNot Nothing Then cnn.Close()
        End Try

    End Sub

End Class
