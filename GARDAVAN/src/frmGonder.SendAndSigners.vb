' Builds a fixed-width payment file for the current payment (pOdemeRef), stores its name on the
' Odeme row, offers three ways to send that file, and keeps the signer order of the instruction in
' step with the TalimatImza table. The file handler writes a header line, a company line, one "D"
' line per row of OdemeDetayGirisSource_Dosya, and a "T" trailer holding the row count; it can
' also encrypt the result. The three send handlers read the stored DosyaAd back with odemeAlanVer
' and join it to the DT_DOSYA_GIDEN folder, so they only find a file after it has been created.
' The lbTalimat list holds unordered signers and lbTalimatSon holds ordered ones; moves between
' them write SiraNo before the lists are changed.
Option Explicit On
Imports System
Imports System.IO
Imports System.Text
Imports CysaRo.LogManager
Imports System.Data.OleDb

Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs its guards in order and stops at the first one that fails: kontrol(3), then the URF,
    ''' the branch and the account. An empty value and "0" are both rejected.
    ''' </summary>
    Private Sub lblDosyaYarat_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDosyaYarat.LinkClicked
        Try
            If Not kontrol(3) Then
                Exit Sub
            End If

            ' The URF value is later used in the file name, in the company line and as the
            ' encryption key, so it must be present and non-zero before anything is written.
            If aktifURFVer() = "" Or aktifURFVer() = "0" Then
                MessageBox.Show("Lütfen Aktif firmanın URF-Ürün Referans Numarasını giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' The branch and account checked here fill the payer block of each detail line when
            ' aktifHesapTipVer() returns 0.
            If aktifSubeKodVer() = "" Or aktifSubeKodVer() = "0" Then
                MessageBox.Show("Lütfen Aktif firmanın Şubesini giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If aktifHesapVer() = "" Or aktifHesapVer() = "0" Then
                MessageBox.Show("Lütfen Aktif firmanın Hesap Numarasını giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim cnn As New OleDb.OleDbConnection
            Dim dset As New DataSet
            Dim dadapter As OleDb.OleDbDataAdapter = Nothing
            Dim sqlStr, dosyaAd, satir, dosyaIsim As String
            Dim index As Integer
            Dim odemeTarihi As Date
            Dim skSatirAciklama As Boolean
            Dim intUzunluk As Integer
            ' kParam is the width of the company-name prefix in the 100-character description
            ' field; the default of 5 remains if reading DT_DEKONT_KARAKTER throws.
            Dim kParam As Integer = 5
            Dim fs As StreamWriter
            Dim satirAciklamaUzunluk As Integer

            ' The inner Try/Finally releases the writer, adapter, dataset and connection even when
            ' writing fails; the outer Catch then shows and logs the error.
            Try
            skSatirAciklama = False
            dosyaAd = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")
            satirAciklamaUzunluk = n2i(parametreVer(AFirmaRef, "DT_SATIR_ACIKLAMA_UZUN"))
            ' If the folder is missing, only the warning is shown and no file is created, but the
            ' Finally block below still runs.
            If Not folderVarmi(dosyaAd) Then
                MessageBox.Show("Giden Dosya Adresi uygun değil." & vbCr & dosyaAd & vbCr & "Lütfen Sistem Tanımları ekranından tanımlama yapınız", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Try
                    kParam = n2i(parametreVer(AFirmaRef, "DT_DEKONT_KARAKTER"))
                Catch ex As Exception
                End Try
                Try
                    ' Any non-zero parameter value lets a non-blank per-row SatirAciklama replace
                    ' Unvan in the description field.
                    skSatirAciklama = (n2i(parametreVer(AFirmaRef, "DT_SATIR_ACIKLAMA")) <> 0)
                Catch ex As Exception
                End Try
                ' For URF "123" the name starts "OD00460000123", followed by the timestamp in the
                ' _yyyyMMdd_HHmmss pattern, so two runs within the same second would produce the
                ' same name.
                dosyaIsim = "OD" & Format(CLng(46), "0000") & Format(n2l(aktifURFVer()), "0000000") & Format(DateTime.Now, "_yyyyMMdd_HHmmss")
                ' When DT_DOSYA_SIFRE is non-zero, the plain text goes to "<name>Pre.txt" and is
                ' encrypted into "<name>.txt" later, so the ".txt" name stored on Odeme is correct
                ' in both cases.
                If n2i(parametreVer(AFirmaRef, "DT_DOSYA_SIFRE")) <> 0 Then
                    ' False makes the writer overwrite an existing file; Encoding.Default writes
                    ' in the system ANSI code page.
                    fs = New StreamWriter(dosyaAd & "\" & dosyaIsim & "Pre.txt", False, Encoding.Default)
                Else
                    fs = New StreamWriter(dosyaAd & "\" & dosyaIsim & ".txt", False, Encoding.Default)
                End If
                ' The payment date is read once and written into every detail line.
                odemeTarihi = odemeTarihVer(pOdemeRef)
                '1.Satırı yaz
                satir = "X" & ";"
                ' String.Format with {0,-n} left-aligns and pads to n characters but never cuts,
                ' so each fixed text here must fit its width.
                satir &= String.Format("{0,-15}", "E-GARDAVAN") & ";"
                satir &= String.Format("{0,-10}", "3.7.0") & ";"
                satir &= String.Format("{0,-20}", "STANDART") & ";"
                satir &= String.Format("{0,-20}", " ")
                fs.WriteLine(satir)
                '2.Satırı yaz
                satir = "B" & Format(CLng(aktifURFVer()), "0000000")
                ' The company line is "B", the 7-digit URF, 8 spaces and today's date as ddMMyyyy,
                ' 24 characters in all; a non-numeric URF makes CLng on the line above throw.
                satir &= (String.Format("{0,-8}", " "))
                satir &= Format(Date.Today, "ddMMyyyy")
                fs.WriteLine(satir)

                ' The connection is opened only after the two header lines have been written.
                cnn.ConnectionString = cnnStr
                cnn.Open()

                Dim ibanStr As String
                ' Ordering by OdemeDetayRef fixes the order of the detail lines, and the same key
                ' is written into each line at positions 186-200.
                sqlStr = "SELECT * FROM OdemeDetayGirisSource_Dosya WHERE OdemeRef = " & pOdemeRef & " ORDER BY OdemeDetayRef"

                ' The table is added by name before Fill so that the With block below can find it
                ' under that name.
                dset.Tables.Add("OdemeDetayQuery_Dosya")
                dadapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
                dadapter.Fill(dset.Tables("OdemeDetayQuery_Dosya"))

                With dset.Tables("OdemeDetayQuery_Dosya")
                    ' Each field is appended by position with no separator, so changing any width
                    ' moves every later column of the line.
                    For index = 0 To .Rows.Count - 1
                        satir = "D" '1 Odeme Kolon d indexi
                        ' Both branches produce a 39-character payer block: 4+5+7+11+5+7 in the
                        ' first, and 27+5+7 in the IBAN branch. An IBAN longer than 27 characters
                        ' is not cut and would push later fields to the right.
                        If aktifHesapTipVer() = 0 Then
                            satir &= Format(CLng(46), "0000") '2-5 bankaKodu
                            satir &= Format(CLng(aktifSubeKodVer()), "00000") '6-10 subeKodu
                            satir &= Format(CLng(fnc_Leftim(aktifHesapVer, 7)), "0000000") '11-17 Hesap no

                            satir &= String.Format("{0,-11}", " ") '18-28 bos

                            satir &= Format(CLng(aktifSubeKodVer()), "00000") '29-33 subeKodu
                            satir &= Format(CLng(fnc_Leftim(aktifHesapVer, 7)), "0000000") '34-40 alici Hesap no
                        Else
                            ibanStr = aktifIbanVer()
                            satir &= String.Format("{0,-27}", ibanStr)
                            satir &= "00000"
                            satir &= "0000000"
                        End If

                        ' The ID block is always 11 characters. A zero TCKimlikNo falls back to
                        ' VergiNo with 10 digits plus a space, so VergiNo 1234567 gives
                        ' "0001234567 ".
                        If n2d(.Rows(index)("TCKimlikNo").ToString) = 0 Then
                            satir &= String.Format("{0,10:0000000000}", n2d(.Rows(index)("VergiNo").ToString)) '41-51 TC kimlik No
                            satir &= " " '51 Vergi No ile taşmayı engellemek için.
                        Else
                            satir &= String.Format("{0,11:00000000000}", n2d(.Rows(index)("TCKimlikNo").ToString)) '41-51 TC kimlik No
                        End If
                        ' Both recipient branches aim at 27 characters: 4 for the bank, 5 for the
                        ' branch and 18 for the account.
                        If .Rows(index)("HesapTip") = 0 Then ' Hesapta Banka Kodu
                            satir &= Format((.Rows(index)("BankaKod")), "0000") & Format((.Rows(index)("SubeKod")), "00000") '52-56 Sube Kodu 57-63 Hesap Numarası
                            ' For this bank value the account is zero-padded to 7 digits and
                            ' followed by 11 spaces, which fills the same 18 characters as the
                            ' other branch.
                            If CLng(.Rows(index)("BankaKod")) = 46 Then
                                satir &= Format(CLng(fnc_Leftim(.Rows(index)("Hesap").ToString, 7)), "0000000")
                                satir &= String.Format("{0,-11}", " ")
                            Else
                                satir &= String.Format("{0,-18}", fnc_Leftim(.Rows(index)("Hesap").ToString, 18))
                                'Çift alan kullanılıyor(kullanılmayan alan boş gidiyor
                            End If
                        Else
                            ' Here Hesap carries bank, branch and account in one string, read as
                            ' characters 1-4, 5-9 and 10-27. A Hesap shorter than 9 characters
                            ' returns shorter pieces and shifts the columns after it.
                            satir &= Mid(CStr(.Rows(index)("Hesap")), 1, 4) 'Banka Kodu
                            satir &= Mid(CStr(.Rows(index)("Hesap")), 5, 5) 'Şube Kodu
                            satir &= String.Format("{0,-18}", (Mid(.Rows(index)("Hesap").ToString, 10, 18))) 'saat 1-9 hesaptaki "0" bosltuk.  ' 52-69 Hesap no (18 Karakter)
                        End If

                        ' This is a 10-character reference field followed by a 40-character title
                        ' field.
                        satir &= String.Format("{0,-10}", fnc_Leftim(.Rows(index)("SaticiCode").ToString, 10))  ' 70-79 referans no (Kurumun kendi takip numarasi)

                        '80-119 unvan yazdıktan(SatıcıCode) sonra sıradaki 80 karaktere yaz. 40 karakterden fazla yazılırsa kesrek yazar
                        satir &= String.Format("{0,-40}", fnc_Leftim(.Rows(index)("Unvan").ToString, 40))

                        '120-150 mail adresi ve telefon numarasını ; ile ayrarak yaz.(max 40 karakter)
                        If .Rows(index)("EmailAdres").ToString <> "" Then
                            ' The contact block is 40 characters in every case: email 29 + ";" +
                            ' phone 10, email 40, phone 10 + 30 spaces, or 40 spaces. sqlStr is
                            ' reused here only as a scratch string.
                            If .Rows(index)("Tel").ToString <> "" Then
                                sqlStr = String.Format("{0,-29}", fnc_Leftim(.Rows(index)("EmailAdres").ToString, 29))
                                sqlStr &= ";" & String.Format("{0,-10}", fnc_Leftim(.Rows(index)("Tel").ToString, 10))
                            Else
                                sqlStr = String.Format("{0,-40}", fnc_Leftim(.Rows(index)("EmailAdres").ToString, 40))
                            End If
                        Else
                            If .Rows(index)("Tel").ToString <> "" Then
                                sqlStr = String.Format("{0,-10}", fnc_Leftim(.Rows(index)("Tel").ToString, 10))
                                sqlStr &= String.Format("{0,-30}", " ")
                            Else
                                sqlStr = String.Format("{0,-40}", " ")
                            End If
                        End If
                        satir &= sqlStr

                        ' The phone number is written again in its own 20-character field, so it
                        ' can appear twice in the line.
                        satir &= String.Format("{0,-20}", fnc_Leftim(.Rows(index)("Tel").ToString, 20)) ' 151-170 tel ,zorunlu değil
                        satir &= String.Format("{0,-15}", fnc_Leftim(.Rows(index)("VergiDairesi").ToString, 15)) ' 171-185 vd adi , zorunlu değil

                        satir &= String.Format("{0,-15}", fnc_Leftim(.Rows(index)("OdemeDetayRef").ToString, 15)) ' 186-200 ObjRef

                        ' The description field always totals 100 characters. With kParam 5 and a
                        ' 4-letter payment type name, the prefix is 5 + "-" + 4 + "-" = 11
                        ' characters, which leaves intUzunluk = 89 for the text. With kParam 0 no
                        ' name and no dash are added.
                        sqlStr = String.Format("{0,-" & kParam & "}", fnc_Leftim(firmaAdVer(AFirmaRef).ToString(), kParam))
                        If kParam > 0 Then
                            sqlStr &= "-"
                        End If
                        ' Payment types 0 and 99 add no name; any other type looks up OdemeTipAd
                        ' by its two-digit text, so type 7 is looked up as '07'.
                        If n2d(.Rows(index)("OdemeTipi").ToString) <> 0 Then
                            Select Case n2d(.Rows(index)("OdemeTipi").ToString).ToString
                                Case "99"
                                Case Else
                                    sqlStr &= fnc_DLookUp("OdemeTipAd", "OdemeTipleri", "OdemeTipi = '" & Format(n2d(.Rows(index)("OdemeTipi").ToString), "00") & "'") & "-"
                            End Select
                        End If

                        ' Whatever the prefix leaves over is filled with the row text, padded so
                        ' the field ends at exactly 100 characters.
                        intUzunluk = 100 - sqlStr.Length
                        ' SatirAciklama is used only when the parameter is on and the text is not
                        ' blank after trimming; otherwise Unvan fills the rest.
                        If skSatirAciklama Then

                            If Trim(.Rows(index)("SatirAciklama").ToString) <> "" Then
                                sqlStr &= String.Format("{0,-" & intUzunluk & "}", fnc_Leftim(.Rows(index)("SatirAciklama").ToString, intUzunluk))
                            Else
                                sqlStr &= String.Format("{0,-" & intUzunluk & "}", fnc_Leftim(.Rows(index)("Unvan").ToString, intUzunluk))
                            End If
                        Else
                            sqlStr &= String.Format("{0,-" & intUzunluk & "}", fnc_Leftim(.Rows(index)("Unvan").ToString, intUzunluk))
                        End If

                        satir &= sqlStr

                        ' RefBilgi takes 16 characters and EmailAdres is repeated in a further
                        ' 40-character field.
                        satir &= String.Format("{0,-16}", fnc_Leftim(.Rows(index)("RefBilgi").ToString, 16)) ' 201-217 , zorunlu değil
                        satir &= String.Format("{0,-40}", fnc_Leftim(.Rows(index)("EmailAdres").ToString, 40)) ' yukarıdakilerle aynı. burada bilgi alanı tekrar kullanılıyor, ayrı alan aktarımı yoksa kullanılabilinir,

                        'Dekont üzerinde yukarıdaki 2 alanda mail adresi ve referans no gözükmekle beraber, dekont üzerindeki mail adresi sistemimizdeki mail adresine değil yukarıdaki alana
                        'Sabit uzunlukta kolonlara sütunların verilerini atıyoruz,aktarılmayan alanları boş bırakıyoruz,
                        'Kolonlar arasındaki boşlukları azaltarak yeni ödeme dekontlarında olan ilave alan ihtiyacını giderebiliriz.
                        '2 alandan birini kullanarak yaparız.Ör, 209-232 Referans Bilgi.Yani başına bir alt limit belirterek boşlukları azaltırız
                        '81-119 alanı satırlar arasında açıklamadan ayırmak için kullandık. Bunun yerini değiştirirsek(Transfer Amacı >>118-119 gibi)
                        'daha çok bilgi alanı kullanabiliriz.

                        'Dekont üzerindeki bazı alanların kısıtlamaları var.Ör IBB kısıtı gurup vergi levhası bilgileri (25 kr ). Ek bir alanla taşırılarak kısıtlama kaldırılabilir

                        satir &= Replace(Format(n2d(.Rows(index)("Tutar")), "000000000000000.00"), ".", ",") 'nokta kaldırıldı 218-234 artik Tutar 17.Karakter
                        ' After the 18-character amount, where 1234.5 becomes
                        ' "000000000001234,50", comes the active currency name padded to 5
                        ' characters.
                        satir &= String.Format("{0,-5}", dovizAdIntVer(aktifDovizRefVer()))

                        ' The same payment date, read once before the loop, is written into every
                        ' line.
                        satir &= Format(odemeTarihi, "ddMMyyyy")

                        ' Type 0 is written as "99", any other type as two digits, and a fixed
                        ' "00" closes the line.
                        If n2d(.Rows(index)("OdemeTipi").ToString) = 0 Then
                            satir &= "99"
                        Else
                            satir &= Format(n2d(.Rows(index)("OdemeTipi").ToString), "00")
                        End If
                        satir &= "00"
                        ' fnc_temizleStr is applied to the whole assembled line just before it is
                        ' written.
                        satir = fnc_temizleStr(satir)
                        ''S A T I R L A Rİ yaz 
                        fs.WriteLine(satir)
                    Next
                End With
                ''T O T A L    S A T I R

                satir = "T"
                ' After a completed For loop the counter equals Rows.Count, so 3 rows give
                ' "T00003". With no rows the loop never runs, index stays 0 and the trailer is
                ' "T00000".
                satir &= String.Format("{0,5:00000}", index)
                fs.WriteLine(satir)
                ' The writer is closed here so the file is complete before encryption reads it and
                ' before the user is offered a preview.
                fs.Close()
                If n2i(parametreVer(AFirmaRef, "DT_DOSYA_SIFRE")) <> 0 Then
                    ' The 7-digit URF is the key; the "Pre.txt" file is read and "<name>.txt" is
                    ' written, and the Pre file is left in place.
                    Sifrele.sifreleTxt(Format(CLng(aktifURFVer()), "0000000"), dosyaAd & "\" & dosyaIsim & "Pre.txt", dosyaAd & "\" & dosyaIsim & ".txt")
                End If
                ' Only the file name is stored, without the folder; the send handlers rebuild the
                ' full path from DT_DOSYA_GIDEN.
                sqlStr = "UPDATE Odeme SET DosyaAd = " & "'" & dosyaIsim & ".txt' WHERE OdemeRef = " & pOdemeRef
                Dim cmd As New OleDb.OleDbCommand(sqlStr, cnn)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                ' Button2 makes "No" the default answer, so pressing Enter does not open the file.
                If MessageBox.Show("Dosyanız aşağıdaki adreste oluşturulmuştur." & vbCr & dosyaAd & "\" & dosyaIsim & ".txt " & vbCr & "Dosya önizleme açılsın mı?", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ' Process.Start with a file path opens the file with the program associated to
                    ' .txt in the shell.
                    System.Diagnostics.Process.Start(dosyaAd & "\" & dosyaIsim & ".txt")
                End If
                ' A log entry is recorded for the Odeme row identified by OdemeRef.
                Dim log As New cls_Log
                log.TabloAd = "Odeme"
                log.KulRef = AKulRef
                log.RefNoAd = "OdemeRef"
                log.IslemTip = 4
                log.RefNo = pOdemeRef
                log.logYukle()
            End If
            Finally
            ' Each cleanup step has its own Try, so a writer or adapter that was never created, as
            ' on the missing-folder path, does not stop the later steps.
            Try
                fs.Close()
            Catch ex As Exception
            End Try
            Try
                dadapter.Dispose()
            Catch ex As Exception
            Finally
                ' These run in the Finally block, so the dataset and connection are released even
                ' when disposing the adapter throws.
                dset.Dispose()
                cnn.Close()
                cnn = Nothing
            End Try
            End Try
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lblDosyaYarat_LinkClicked()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Mail sending requires kontrol(5) and kontrolDosya() to pass and a payment date that is not
    ''' earlier than today; a payment due today is still allowed.
    ''' </summary>
    Private Sub lblDosyaEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDosyaEmail.LinkClicked
        Try
            If Not kontrol(5) Then
                Exit Sub
            End If
            If Not kontrolDosya() Then
                Exit Sub
            End If
            ' Date.Today carries no time part, so the check compares whole days against the stored
            ' payment date.
            If Date.Today > odemeTarihVer(pOdemeRef) Then
                MessageBox.Show("Geçmiş tarihli ödemeye ait dosya gönderemezsiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim frmMailGonder_ As New frmMailGonder()
            frmMailGonder_.pOdemeRef = pOdemeRef
            ' The subject is the company name and the URF joined by "-".
            frmMailGonder_.subject = firmaAdVer(AFirmaRef) & "-" & aktifURFVer()
            frmMailGonder_.attach_path = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")
            frmMailGonder_.body = "WELVETO IBB"
            ' attach_file is only the stored name, and attach_path supplies the folder it is
            ' combined with.
            frmMailGonder_.attach_file = odemeAlanVer(pOdemeRef, "DosyaAd")

            ' The form is opened as a maximized MDI child of the main form; setting the variable
            ' to Nothing only clears the local reference.
            frmMailGonder_.MdiParent = cls_Forms.fAna
            frmMailGonder_.WindowState = FormWindowState.Maximized
            frmMailGonder_.Show()
            frmMailGonder_ = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lblDosyaEmail_LinkClicked()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This handler uses the same guards as the mail handler, then passes the full path of the
    ''' stored file to the transfer form.
    ''' </summary>
    Private Sub lblDosyaFTP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDosyaFTP.LinkClicked
        Try
            If Not kontrol(5) Then Exit Sub
            If Not kontrolDosya() Then Exit Sub

            If Date.Today > odemeTarihVer(pOdemeRef) Then
                MessageBox.Show("Geçmiş tarihli ödemeye ait dosya gönderemezsiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim frmFTP2Welveto_ As New frmFTP2Welveto()
            frmFTP2Welveto_.f_GidenAdres = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")
            Dim dsyAd As String
            dsyAd = odemeAlanVer(pOdemeRef, "DosyaAd")
            dsyAd = frmFTP2Welveto_.f_GidenAdres & "\" & dsyAd
            ' When the file does not exist, the form receives an empty string instead of a path
            ' that cannot be found.
            If Not dosyaVarmi(dsyAd) Then
                frmFTP2Welveto_.f_GidenDosya = ""
            Else
                frmFTP2Welveto_.f_GidenDosya = dsyAd
            End If
            frmFTP2Welveto_.pOdemeRef = pOdemeRef

            frmFTP2Welveto_.MdiParent = cls_Forms.fAna
            frmFTP2Welveto_.WindowState = FormWindowState.Maximized
            frmFTP2Welveto_.Show()
            frmFTP2Welveto_ = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lblDosyaFTP_LinkClicked()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The flow matches lblDosyaFTP_LinkClicked step for step but opens frmsFtp instead.
    ''' </summary>
    Private Sub lblDosyasFtp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDosyasFtp.LinkClicked
        Try
            If Not kontrol(5) Then Exit Sub
            If Not kontrolDosya() Then Exit Sub
            If Date.Today > odemeTarihVer(pOdemeRef) Then
                MessageBox.Show("Geçmiş tarihli ödemeye ait dosya gönderemezsiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim frmsFtp_ As New frmsFtp()
            frmsFtp_.f_GidenAdres = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")
            Dim dsyAd As String
            dsyAd = odemeAlanVer(pOdemeRef, "DosyaAd")
            dsyAd = frmsFtp_.f_GidenAdres & "\" & dsyAd
            If Not dosyaVarmi(dsyAd) Then
                frmsFtp_.f_GidenDosya = ""
            Else
                frmsFtp_.f_GidenDosya = dsyAd
            End If
            frmsFtp_.pOdemeRef = pOdemeRef
            frmsFtp_.MdiParent = cls_Forms.fAna
            frmsFtp_.WindowState = FormWindowState.Maximized
            frmsFtp_.Show()
            frmsFtp_ = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lblDosyasFtp_LinkClicked()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub


    ''' <summary>
    ''' The link simply delegates to the double-click handler, so both routes apply the same
    ''' selection and permission checks.
    ''' </summary>
    Private Sub lblEkleKul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEkleKul.Click
        Try
            lbTalimat_DoubleClick(sender, e)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lblEkleKul_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected unordered signer to the end of the ordered list and stores its new
    ''' position in SiraNo.
    ''' </summary>
    Private Sub lbTalimat_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTalimat.DoubleClick
        Try
            ' With an empty list or no selection there is nothing to move.
            If lbTalimat.Items.Count = 0 Then Exit Sub
            If lbTalimat.SelectedIndex = -1 Then Exit Sub
            ''yönetim modülüne bak
            If Not (kulAdminMi(AKulRef)) Then
                If Not OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 6) Then Exit Sub
            End If

            Using cnn As New OleDb.OleDbConnection
            cnn.ConnectionString = cnnStr
            cnn.Open()
            ' BU FONKSIYON DA lbtalimat_cnn((ISLEMREF))  KULLANILABILINIR.

            'son satır üzerine taşı talimat sıralarını yeniden ver
            Dim sira As Short

            ' Both branches give Count + 1, so an empty list yields 1 and two ordered signers make
            ' the new one 3.
            If lbTalimatSon.Items.Count = 0 Then
                sira = 1
            Else
                sira = lbTalimatSon.Items.Count + 1
            End If

            ' GetItemData returns the TlmImzaRef kept with the list item, which identifies the row
            ' to update.
            Dim sqlStr As String = "UPDATE TalimatImza SET SiraNo = " & sira & _
            " WHERE TlmImzaRef = " & Microsoft.VisualBasic.Compatibility.VB6.GetItemData(lbTalimat, lbTalimat.SelectedIndex)

            Using cmd As New OleDb.OleDbCommand(sqlStr, cnn)
            cmd.ExecuteNonQuery()
            ' The database is updated before the lists change, so if the update throws, both lists
            ' stay as they were. The item is copied while SelectedIndex still points at it.
            lbTalimatSon.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lbTalimat, lbTalimat.SelectedIndex), Microsoft.VisualBasic.Compatibility.VB6.GetItemData(lbTalimat, lbTalimat.SelectedIndex)))

            ' The item is removed only after it has been copied, because the copy reads
            ' lbTalimat.SelectedIndex.
            lbTalimat.Items.RemoveAt(lbTalimat.SelectedIndex)
            cmd.Dispose()
            End Using

            cnn.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lbTalimat_DoubleClick()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub

    Private Sub lblCikarKul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCikarKul.Click
        Try
            lbTalimatSon_DoubleClick(sender, e)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lblCikarKul_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the selected ordered signer to the unordered list with SiraNo 0, then renumbers the
    ''' remaining ordered signers with no gaps.
    ''' </summary>
    Private Sub lbTalimatSon_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTalimatSon.DoubleClick
        Try
            If lbTalimatSon.Items.Count = 0 Then Exit Sub
            If lbTalimatSon.SelectedIndex = -1 Then Exit Sub

            ''yönetim modülüne bak
            If Not (kulAdminMi(AKulRef)) Then
                If Not OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 6) Then Exit Sub
            End If

            Using cnn As New OleDb.OleDbConnection
            cnn.ConnectionString = cnnStr
            cnn.Open()

            ' BU FONKSIYON DA lbtalimat_cnn((ISLEMREF))  KULLANILABILINIR.
            ' SiraNo 0 puts the signer back among the unordered ones.
            Dim sqlStr As String = "UPDATE TalimatImza SET SiraNo = 0 WHERE TlmImzaRef = " & Microsoft.VisualBasic.Compatibility.VB6.GetItemData(lbTalimatSon, lbTalimatSon.SelectedIndex)
            ' The same command object is reused: first for the single reset, then, with new
            ' CommandText, for the renumbering loop.
            Using cmd As New OleDb.OleDbCommand(sqlStr, cnn)

            cmd.ExecuteNonQuery()
            lbTalimat.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(lbTalimatSon, lbTalimatSon.SelectedIndex), Microsoft.VisualBasic.Compatibility.VB6.GetItemData(lbTalimatSon, lbTalimatSon.SelectedIndex)))

            lbTalimatSon.Items.RemoveAt(lbTalimatSon.SelectedIndex)
            ' OleDb binds "?" placeholders by position, not by name, so the parameters must be
            ' added in the same order as the placeholders.
            cmd.CommandText = "UPDATE TalimatImza SET SiraNo = ? WHERE TlmImzaRef = ?"
            ' Positions follow the order of the list. For example, removing B from [A, B, C]
            ' leaves A at 1 and C at 2.
            For i As Integer = 0 To lbTalimatSon.Items.Count - 1
                ' The parameters are cleared on each pass; otherwise they would pile up from
                ' earlier iterations.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@SiraNo", i + 1)
                cmd.Parameters.AddWithValue("@TlmImzaRef", Microsoft.VisualBasic.Compatibility.VB6.GetItemData(lbTalimatSon, i))
                cmd.ExecuteNonQuery()
            Next
            cmd.Dispose()
            End Using

            cnn.Dispose()
            End Using

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "lbTalimatSon_DoubleClick()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, LogType.Error)
        End Try
    End Sub

End Class
