' Edits three kinds of settings: per-company values in FirmaParametre, shared Transfer/Onay values
' in Parametre, and the TalimatImza list. On load, every company's FirmaParametreSorgu rows go
' into dsPrm, and the controls show the company picked in cbFirma. Switching company first writes
' the controls back into the previous company's rows, so edits to several companies build up in
' memory until Kaydet. Saving rewrites FirmaParametre from dsPrm in one transaction, then updates
' the Parametre rows and runs the three _Sabit routines. TalimatImza rows are inserted, updated or
' deleted one click at a time, and txtTlmImzaRef.Tag tracks the list index being edited.
Imports System.Data.OleDb
Imports CysaRo


Public Class frmParametre
    ''' <summary>
    ''' Working copy of every company's parameter rows in one table, "FirmaPrm", filled once by
    ''' dsPrmYarat. kayitGetir and dsPrmGuncelle read and write it through a filtered view, and
    ''' kaydet copies all of it back to the database.
    ''' </summary>
    Dim dsPrm As New DataSet
    Dim dsPrmTr As New DataSet
    ''' <summary>
    ''' FirmaRef whose values the controls currently show, set by kayitGetir. 0 means none has been
    ''' shown yet, so the combo handler has nothing to write back.
    ''' </summary>
    Dim pFrmRefYedek As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        System.Windows.Forms.SendKeys.Send("%")
        System.Windows.Forms.SendKeys.Send("%")
    End Sub

#Region "Özel Fonksiyonlar"
    ''' <summary>
    ''' btnKaydet is enabled for admin users, or when yetkiIslemSor grants the right for the current
    ''' company and user with arguments 6 and 2. Otherwise it keeps its designer state.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) = True Then
            btnKaydet.Enabled = True
        Else
            If yetkiIslemSor(AFirmaRef, AKulRef, 6, 2) = True Then btnKaydet.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Binds cbFirma to the companies with FirmaRef above 0 and Silindi = 0, sorted by name, and
    ''' preselects AFirmaRef. Load calls this before the SelectedValueChanged handler is attached,
    ''' so the binding's own selection changes do not reach kayitGetir before dsPrm exists.
    ''' </summary>
    Private Sub cbFirmaDoldur()
        Dim myconnect As New OleDbConnection
        Dim dsFirmaAdi As New DataSet
        myconnect.ConnectionString = cnnStr
        myconnect.Open()

        Dim sqlOku As String = "SELECT FirmaRef, FirmaAd FROM Firma " & _
                                "WHERE FirmaRef > 0 AND Silindi = 0 " & _
                                "ORDER BY FirmaAd"

        Dim dta As New OleDbDataAdapter(sqlOku, myconnect)
        dta.Fill(dsFirmaAdi, "Firma")
        cbFirma.DisplayMember = "FirmaAd"
        cbFirma.ValueMember = "FirmaRef"
        cbFirma.DataSource = dsFirmaAdi.Tables("Firma")
        cbFirma.SelectedValue = AFirmaRef
        ' DataSet.Dispose does not clear its tables, and the combo keeps its reference to the
        ' DataTable, so the list stays filled.
        dsFirmaAdi.Dispose()
        dta.Dispose()

        myconnect.Close()
        myconnect = Nothing
    End Sub

    Private Sub temizle()
        txtVeriTabani.Text = ""
        txtGidenDosyaAdr.Text = ""
        txtGelenDosyaAdr.Text = ""
        txtDT_DOSYA_DOC.Text = ""

        txtftpUserName.Text = ""
        txtftpPassword.Text = ""
        txtftpIP.Text = ""

        txtodeme_mail.Text = ""
        txtCCMail.Text = ""
        txtBCCMail.Text = ""
    End Sub

    ''' <summary>
    ''' Filters the FirmaPrm rows to one company and copies each recognised ParametreRef's Deger
    ''' into its control. Other ParametreRef values are ignored. When the company has no rows,
    ''' nothing is written, so the controls keep what they showed before. pFrmRefYedek is still
    ''' updated in that case.
    ''' </summary>
    Private Sub kayitGetir(ByVal pFrmRef As Integer)
        Dim dvPrm As New DataView
        With dvPrm
            .Table = dsPrm.Tables("FirmaPrm")
            .RowFilter = "FirmaRef = " & pFrmRef
            ' Recorded here so the next combo change knows which company's rows dsPrmGuncelle must
            ' write back to.
            pFrmRefYedek = pFrmRef
            If .Count > 0 Then
                For j = 0 To .Count - 1
                    Select Case .Item(j).Item("ParametreRef").ToString
                        Case "DT_DOSYA_GELEN"       'dosya adresi
                            txtGelenDosyaAdr.Text = .Item(j).Item("Deger").ToString

                        Case "DT_DOSYA_GIDEN"       'dosya adresi
                            txtGidenDosyaAdr.Text = .Item(j).Item("Deger").ToString

                        Case "DT_DOSYA_DOC"         'dok.dosya adresi
                            txtDT_DOSYA_DOC.Text = .Item(j).Item("Deger").ToString

                        Case "DT_DEKONT_KARAKTER"
                            txtDekontKarakter.Text = n2l(.Item(j).Item("Deger").ToString)

                        Case "DT_SATIR_ACIKLAMA"
                            ' Stored flags are numbers. Any nonzero value becomes checked and 0
                            ' becomes unchecked, so "1" and "-1" both give True. The Abs makes the
                            ' sign irrelevant.
                            chkSatirAciklama.Checked = CBool(Math.Abs(n2i(.Item(j).Item("Deger").ToString)))

                        Case "DT_SATIR_ACIKLAMA_UZUN"
                            txtDekontAciklamaUzun.Text = n2l(.Item(j).Item("Deger").ToString)

                        Case "DT_DEKONTUNVAN_KARAKTER_LIMIT"
                            txtDekontUnvanKarakterLimit.Text = n2l(.Item(j).Item("Deger").ToString)

                        Case "DT_DOSYA_SIFRE"
                            chkSifre.Checked = CBool(Math.Abs(n2i(.Item(j).Item("Deger").ToString)))

                        Case "DT_SATIR_ACIKLAMA_EFT"
                            chkSatirAciklamaEFT.Checked = CBool(Math.Abs(n2i(.Item(j).Item("Deger").ToString)))
                    End Select
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the Parametre rows whose Grup is Transfer or Onay, using the same filter that kaydetTR
    ''' uses when writing them back. Each known ParametreRef fills one control from Ondeger.
    ''' </summary>
    Private Sub kayitGetirTR()
        Dim myconnect As New OleDbConnection
        myconnect.ConnectionString = cnnStr
        myconnect.Open()

        Dim sqlOku As String = "SELECT ParametreRef, Ondeger FROM Parametre " & _
                                "WHERE Grup = 'Transfer' OR Grup = 'Onay'"

        Dim cmd As New OleDbCommand(sqlOku, myconnect)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader
        While rdr.Read
            Select Case rdr.Item("ParametreRef").ToString
                Case "TR_FTP_IP"
                    txtftpIP.Text = rdr.Item("Ondeger").ToString

                Case "TR_FTP_SIFRE"
                    ' The stored password goes through Decrypt_Stream here, and kaydetTR stores it
                    ' with Encrypt_Stream, so the column always holds the encrypted form.
                    txtftpPassword.Text = EncrAK1.Decrypt_Stream(rdr.Item("Ondeger").ToString)

                Case "TR_FTP_KULAD"
                    txtftpUserName.Text = rdr.Item("Ondeger").ToString

                Case "TR_EMAIL_ODM"
                    txtodeme_mail.Text = rdr.Item("Ondeger").ToString

                Case "TR_EMAILCC_ODM"
                    txtCCMail.Text = rdr.Item("Ondeger").ToString

                Case "TR_EMAILBCC_ODM"
                    txtBCCMail.Text = rdr.Item("Ondeger").ToString

                Case "ONY_SATICI"
                    txtSaticiOnayRef.Text = n2l(rdr.Item("Ondeger").ToString)
            End Select
        End While
        rdr.Close()
        cmd.Dispose()

        myconnect.Close()
        myconnect = Nothing
    End Sub

    ''' <summary>
    ''' Adds the "FirmaPrm" table to the form-level dsPrm and fills it with every row of
    ''' FirmaParametreSorgu, covering all companies. It must run only once, because adding a table
    ''' with an existing name throws. It must also run before the first kayitGetir.
    ''' </summary>
    Private Sub dsPrmYarat()
        Dim myconnect As New OleDbConnection
        Dim sqlQ As String 'sql sorgu deyimi
        myconnect.ConnectionString = cnnStr
        myconnect.Open()

        'veriler
        sqlQ = "SELECT * FROM FirmaParametreSorgu"
        dsPrm.Tables.Add("FirmaPrm")

        Dim dta As New OleDbDataAdapter(sqlQ, myconnect)
        dta.Fill(dsPrm.Tables("FirmaPrm"))
        dta.Dispose()

        myconnect.Close()
        myconnect = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds FirmaParametre from dsPrm. A table with the FirmaParametre schema receives a copy
    ''' of every in-memory row, including companies edited but no longer shown. Then, in one
    ''' transaction, all existing rows are deleted and the copies are inserted. On failure the
    ''' transaction is rolled back and the exception is rethrown, so kaydetTR is reached only after
    ''' a successful commit.
    ''' </summary>
    Private Sub kaydet()
        Dim sorgu As String
        Dim cmdInsert As OleDbCommand
        Dim myconnect As New OleDbConnection
        Dim dta As OleDbDataAdapter
        Dim drFrmPrm As DataRow

        Dim dsFrmPrm As New DataSet
        myconnect.ConnectionString = cnnStr
        myconnect.Open()

        ' The DELETE removes every company's rows, not one company's. That is acceptable only
        ' because the loop below re-inserts all rows held in dsPrm.
        cmdInsert = New OleDbCommand("DELETE * FROM FirmaParametre", myconnect)

        dsFrmPrm.Tables.Add("FirmaPrm")

        'tabloyu sema ile birlikte doldur
        sorgu = "SELECT * FROM FirmaParametre"
        dta = New OleDbDataAdapter(sorgu, myconnect)
        ' Only the schema is loaded, no data, so each row added below is in the Added state and
        ' Update sends only INSERTs.
        dta.FillSchema(dsFrmPrm.Tables("FirmaPrm"), SchemaType.Source)

        With dsPrm.Tables("FirmaPrm")
            For j = 0 To .Rows.Count - 1
                'New row oluştur
                drFrmPrm = dsFrmPrm.Tables("FirmaPrm").NewRow

                'satırı doldur
                drFrmPrm.Item("FirmaRef") = .Rows(j).Item("FirmaRef").ToString
                drFrmPrm.Item("ParametreRef") = .Rows(j).Item("ParametreRef").ToString

                ' For these two flags the text is parsed as a number and its absolute value is
                ' stored, so "-1" and "1" both become 1. If parsing fails, for example on empty
                ' text, the exception is swallowed and Deger is not assigned for that row.
                ' DT_SATIR_ACIKLAMA_EFT takes the Else branch and is stored as text.
                If .Rows(j).Item("ParametreRef").ToString = "DT_SATIR_ACIKLAMA" OrElse .Rows(j).Item("ParametreRef").ToString = "DT_DOSYA_SIFRE" Then
                    Try
                        drFrmPrm.Item("Deger") = System.Math.Abs(CDbl(.Rows(j).Item("Deger").ToString) * -1)
                    Catch ex As Exception
                    End Try
                Else
                    drFrmPrm.Item("Deger") = .Rows(j).Item("Deger").ToString
                End If

                'satırı ekle
                dsFrmPrm.Tables("FirmaPrm").Rows.Add(drFrmPrm)
            Next
        End With

        'insert komutu
        Dim cb As New OleDbCommandBuilder(dta)

        ' The builder derives the INSERT from the single-table SELECT above, with one positional
        ' parameter per column.
        dta.InsertCommand = cb.GetInsertCommand

        Dim myTran As OleDbTransaction
        myTran = myconnect.BeginTransaction

        ' OleDb refuses to execute a command on a connection with a pending local transaction
        ' unless the command's Transaction is set. Both the DELETE and the generated INSERT are
        ' therefore enlisted before use.
        cmdInsert.Transaction = myTran
        dta.InsertCommand.Transaction = myTran

        Try
            'Gerekli satırları kaydet
            cmdInsert.ExecuteNonQuery()
            dta.Update(dsFrmPrm.Tables("FirmaPrm"))

            myTran.Commit()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : frmParametre" & Chr(13) & _
                            "Hata fonksiyonu : kaydet()" & Chr(13) & _
                            "Hata Oluştu" & Chr(13) & _
                            ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            ' The rollback undoes the DELETE as well, so the table keeps its old rows. Throw
            ' passes the error to btnKaydet_Click, which reports it again and logs it.
            myTran.Rollback()
            Throw
        Finally
            ' Runs on both paths, so the connection is closed whether the commit succeeded or not.
            dsFrmPrm.Dispose()
            cb.Dispose()
            dta.Dispose()
            myconnect.Close()
            myconnect = Nothing
        End Try

        'transfer parametreleri kaydedilir
        kaydetTR()
    End Sub

    ''' <summary>
    ''' Loads the Transfer/Onay rows of Parametre, overwrites Ondeger from the controls, and writes
    ''' them back. Only rows that already exist are changed; a missing ParametreRef is never
    ''' created. This runs outside kaydet's transaction, so if it fails, FirmaParametre stays saved.
    ''' </summary>
    Private Sub kaydetTR()   'transfer parametreleri
        Dim myconnect As New OleDbConnection
        Dim cb As OleDbCommandBuilder
        Dim ds As New DataSet

        myconnect.ConnectionString = cnnStr
        myconnect.Open()

        'verilerin daha önce oluşturulmuş Dataset e aktarılması
        Dim da As New OleDbDataAdapter("SELECT * FROM Parametre WHERE Grup = 'Transfer' OR Grup = 'Onay' ", myconnect)
        da.Fill(ds, "Parametre")

        With ds.Tables("Parametre")
            For I = 0 To .Rows.Count - 1
                Select Case .Rows(I).Item("ParametreRef").ToString
                    Case "TR_FTP_IP"
                        .Rows(I).Item("Ondeger") = txtftpIP.Text.ToString
                    Case "TR_FTP_SIFRE"
                        ' Encrypted before storing, the counterpart of the Decrypt_Stream call in
                        ' kayitGetirTR.
                        .Rows(I).Item("Ondeger") = EncrAK1.Encrypt_Stream(txtftpPassword.Text.ToString)
                    Case "TR_FTP_KULAD"
                        .Rows(I).Item("Ondeger") = txtftpUserName.Text.ToString

                    Case "TR_EMAIL_ODM"
                        .Rows(I).Item("Ondeger") = txtodeme_mail.Text.ToString
                    Case "TR_EMAILCC_ODM"
                        .Rows(I).Item("Ondeger") = txtCCMail.Text.ToString
                    Case "TR_EMAILBCC_ODM"
                        .Rows(I).Item("Ondeger") = txtBCCMail.Text.ToString

                    Case "ONY_SATICI"
                        .Rows(I).Item("Ondeger") = n2l(txtSaticiOnayRef.Text.ToString)
                End Select
            Next
        End With

        'insert komutu
        cb = New OleDbCommandBuilder(da)
        ' Only the INSERT is assigned explicitly. Modified rows are written through the UPDATE
        ' that the builder supplies automatically when Update runs.
        da.InsertCommand = cb.GetInsertCommand

        Try
            'Gerekli satırları kaydet
            da.Update(ds.Tables("Parametre"))
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : frmParametre" & Chr(13) & _
                            "Hata fonksiyonu : kaydetTR()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            Throw
        Finally
            ds.Dispose()
            cb.Dispose()
            da.Dispose()
            myconnect.Close()
            myconnect = Nothing
            ' These three calls sit in Finally, so they run after a successful save and also after
            ' a failed one, before the exception continues to the caller.
            OnaySeviyeHazirla_Sabit()
            onayHrkGuncelle_Sabit()
            onayKuralGuncelle_Sabit()
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of kayitGetir. It writes the controls back into the in-memory rows of one
    ''' company, and the edits through the DataRowView land in dsPrm's table, which kaydet later
    ''' copies. Only rows that already exist for that company are updated; none are added.
    ''' </summary>
    Private Sub dsPrmGuncelle(ByVal pFrmRef As Integer)
        Dim dvPrm As New DataView
        With dvPrm
            .Table = dsPrm.Tables("FirmaPrm")
            .RowFilter = "FirmaRef = " & pFrmRef
            If .Count > 0 Then
                For j = 0 To .Count - 1
                    Select Case .Item(j).Item("ParametreRef").ToString
                        Case "DT_DOSYA_GELEN"       'dosya adresi
                            .Item(j).Item("Deger") = txtGelenDosyaAdr.Text.ToString

                        Case "DT_DOSYA_GIDEN"       'dosya adresi
                            .Item(j).Item("Deger") = txtGidenDosyaAdr.Text.ToString

                        Case "DT_DOSYA_DOC"         'dok.dosya adresi
                            .Item(j).Item("Deger") = txtDT_DOSYA_DOC.Text.ToString

                        Case "DT_DEKONT_KARAKTER"
                            .Item(j).Item("Deger") = n2l(txtDekontKarakter.Text)

                        Case "DT_SATIR_ACIKLAMA"
                            ' CInt(True) is -1 in Visual Basic, so a checked box gives Abs(-1 *
                            ' -1) = 1 and an unchecked one gives Abs(0) = 0. This matches the 1/0
                            ' numbers that kayitGetir turns back into check states.
                            .Item(j).Item("Deger") = System.Math.Abs(CInt(chkSatirAciklama.Checked) * -1)

                        Case "DT_SATIR_ACIKLAMA_UZUN"
                            .Item(j).Item("Deger") = txtDekontAciklamaUzun.Text

                        Case "DT_DEKONTUNVAN_KARAKTER_LIMIT"
                            ' Stored as raw text, while DT_DEKONT_KARAKTER above goes through n2l
                            ' first.
                            .Item(j).Item("Deger") = txtDekontUnvanKarakterLimit.Text

                        Case "DT_DOSYA_SIFRE"
                            .Item(j).Item("Deger") = System.Math.Abs(CInt(chkSifre.Checked) * -1)

                        Case "DT_SATIR_ACIKLAMA_EFT"
                            .Item(j).Item("Deger") = System.Math.Abs(CInt(chkSatirAciklamaEFT.Checked) * -1)
                    End Select
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Puts the TalimatImza editor into its "new" state. The empty txtTlmImzaRef.Text is what
    ''' btnKaydetTlm_Click tests to choose the INSERT branch, and the Tag is reset because it holds
    ''' the list index of the item being edited.
    ''' </summary>
    Private Sub temizleTalimat()
        txtTlmImzaRef.Tag = "0"
        txtTlmImzaRef.Text = ""
        txtTlmImzaKisaAd.Text = ""
        txtAciklama.Text = ""
        txtSiraNo.Text = "0"

        btnKaydetTlm.Text = "Ekle"
    End Sub

    ''' <summary>
    ''' Appends one list item per TalimatImza row, ordered by TlmImzaKisaAd, without clearing the
    ''' list first. Column 0 holds TlmImzaRef, then TlmImzaKisaAd, Aciklama and SiraNo.
    ''' lvTalimat_Click and btnKaydetTlm_Click rely on that column order by index.
    ''' </summary>
    Private Sub lvTalimat_Doldur()
        On Error GoTo L1

        Dim myconnect As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim lvi As ListViewItem

        myconnect.ConnectionString = cnnStr
        myconnect.Open()

        Dim sqlQ As String = "SELECT * FROM TalimatImza ORDER BY TlmImzaKisaAd"

        cmd = New OleDbCommand(sqlQ, myconnect)
        rdr = cmd.ExecuteReader
        While rdr.Read
            lvi = Me.lvTalimat.Items.Add(rdr.Item("TlmImzaRef").ToString)
            lvi.SubItems.Add(rdr.Item("TlmImzaKisaAd").ToString)
            lvi.SubItems.Add(rdr.Item("Aciklama").ToString)
            lvi.SubItems.Add(n2d(rdr.Item("SiraNo").ToString).ToString)
        End While
' Cleanup point, reached both after a normal read and via GoTo L0 after the error message.
L0:
        rdr.Close()
        cmd.Dispose()
        myconnect.Dispose()

        Exit Sub
L1:
        ' sqlQ is reused here only to hold the message text.
        sqlQ = "Hata Yeri : frmParametreler" & Chr(13) & _
                    "Hata fonksiyonu : lvTalimat_Doldur()" & Chr(13) & _
                    "Hata Kodu : " & Err.Number & Chr(13) & _
                    Err.Description
        MessageBox.Show(sqlQ, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        GoTo L0
    End Sub
#End Region

#Region "Form Olayları"
    ''' <summary>
    ''' The order matters. Permissions come first. The combo is bound before dsPrm is filled, and
    ''' the change handler is attached only after both, so no kayitGetir runs on an empty dataset.
    ''' The first company is then loaded explicitly. Any exception is shown and logged, and the form
    ''' stays open.
    ''' </summary>
    Private Sub frmParametre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Global reference to the open instance, cleared again in the Disposed handler.
            fPrm = Me
            yetkiIslem()
            cbFirmaDoldur()
            dsPrmYarat()
            ' Attached here instead of with Handles, so the selection changes caused by binding in
            ' cbFirmaDoldur do not reach kayitGetir.
            AddHandler cbFirma.SelectedValueChanged, AddressOf cbFirma_SelectedValueChanged

            ' The database path comes from the user's registry settings and defaults to an empty
            ' string, not from the database.
            txtVeriTabani.Text = GetSetting("GARDAVAN", "Parametre", "db_Adres", "")
            kayitGetir(cbFirma.SelectedValue)
            kayitGetirTR()
            lvTalimat_Doldur()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : frmParametre_Load()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub frmParametre_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        fPrm = Nothing
    End Sub

    ''' <summary>
    ''' Saves the controls into the previous company's rows before showing the new one. For example,
    ''' with company 3 shown and edited, picking 5 runs dsPrmGuncelle(3), and then kayitGetir(5)
    ''' sets pFrmRefYedek to 5. The -1 index seen during rebinding is skipped.
    ''' </summary>
    Private Sub cbFirma_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If cbFirma.SelectedIndex = -1 Then Exit Sub

            If pFrmRefYedek <> 0 Then
                dsPrmGuncelle(pFrmRefYedek)
            End If
            kayitGetir(cbFirma.SelectedValue)

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : cbFirma_SelectedValueChanged()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                            Handles btnCikis.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in this order: the database path must be non-empty and point to an existing
    ''' file, then the three mail addresses must pass emailKontrol, then the user must confirm.
    ''' After that the shown company is flushed into dsPrm and everything is saved.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                            Handles btnKaydet.Click
        Try

            If cbFirma.SelectedIndex = -1 Then Exit Sub

            ' Dir returns an empty string when no file matches, which rejects a path to a missing
            ' database.
            If txtVeriTabani.Text = "" Or Dir(txtVeriTabani.Text) = "" Then
                MessageBox.Show("Veritabanı Adresini hatalı girdiniz" & Chr(13) & _
                                "Lütfen kontrol ediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim HataYeri As String
            If emailKontrol(txtodeme_mail.Text.ToString) = False Then
                HataYeri = "Lütfen E-mail adresini kontrol ediniz"
                MessageBox.Show(HataYeri, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                Exit Sub
            End If

            If emailKontrol(txtCCMail.Text.ToString) = False Then
                HataYeri = "Lütfen E-mail (CC) adresini kontrol ediniz"
                MessageBox.Show(HataYeri, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                Exit Sub
            End If

            If emailKontrol(txtBCCMail.Text.ToString) = False Then
                HataYeri = "Lütfen E-mail (BCC) adresini kontrol ediniz"
                MessageBox.Show(HataYeri, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                Exit Sub
            End If

            HataYeri = "Yaptığınız değişiklikler kaydedilecektir!" & Chr(13) & _
                        "Devam etmek istiyor musunuz?"

            ' Button2, "No", is the default, so pressing Enter does not save.
            If MessageBox.Show(HataYeri, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            If cbFirma.SelectedIndex <> -1 Then
                ' Needed because the combo handler writes back only when the company changes.
                ' Edits to the currently shown company would otherwise be missing from dsPrm when
                ' kaydet copies it.
                dsPrmGuncelle(cbFirma.SelectedValue)
            End If

            ' Also runs kaydetTR. Errors from either are first shown in their own message box,
            ' then caught again below.
            kaydet()

            Dim db_Adres As String = GetSetting("GARDAVAN", "Parametre", "db_Adres", "")
            ' The address is kept in the user's registry settings under GARDAVAN/Parametre, not in the
            ' database. It is written only when it differs from the stored value.
            If txtVeriTabani.Text <> db_Adres Then
                SaveSetting("GARDAVAN", "Parametre", "db_Adres", txtVeriTabani.Text)

                MessageBox.Show("Değişiklikleriniz kaydedildi" & Chr(13) & _
                                "NOT: Veri tabanı adresi değiştiği için program kapanacak" & Chr(13) & _
                                "Lütfen tekrar giriş yapınız", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)

                ' A changed database path sets fAna.pCikisOk and closes fAna instead of just this
                ' form, matching the message that the program will close.
                fAna.pCikisOk = True
                fAna.Close()
            Else
                MessageBox.Show("Değişiklikleriniz kaydedildi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnKaydet_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog starts at the current folder, or at the startup folder when the box is empty. The
    ''' dialog result is not checked, so on Cancel SelectedPath still holds that starting folder and
    ''' is written back. An empty box then receives the startup folder.
    ''' </summary>
    Private Sub btnGidenDosyaAdr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles btnGidenDosyaAdr.Click
        Try
            Dim fbd As New FolderBrowserDialog
            If txtGidenDosyaAdr.Text <> "" Then
                fbd.SelectedPath = txtGidenDosyaAdr.Text
            Else
                fbd.SelectedPath = Application.StartupPath
            End If
            fbd.ShowDialog()
            If fbd.SelectedPath <> "" Then txtGidenDosyaAdr.Text = fbd.SelectedPath
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnGidenDosyaAdr_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as btnGidenDosyaAdr_Click, applied to txtGelenDosyaAdr.
    ''' </summary>
    Private Sub btnGelenDosyaAdr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles btnGelenDosyaAdr.Click
        Try
            Dim fbd As New FolderBrowserDialog
            If txtGelenDosyaAdr.Text <> "" Then
                fbd.SelectedPath = txtGelenDosyaAdr.Text
            Else
                fbd.SelectedPath = Application.StartupPath
            End If
            fbd.ShowDialog()
            If fbd.SelectedPath <> "" Then txtGelenDosyaAdr.Text = fbd.SelectedPath
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnGelenDosyaAdr_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as btnGidenDosyaAdr_Click, applied to txtDT_DOSYA_DOC.
    ''' </summary>
    Private Sub btnDT_DOSYA_DOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles btnDT_DOSYA_DOC.Click
        Try
            Dim fbd As New FolderBrowserDialog
            If txtDT_DOSYA_DOC.Text <> "" Then
                fbd.SelectedPath = txtDT_DOSYA_DOC.Text
            Else
                fbd.SelectedPath = Application.StartupPath
            End If
            fbd.ShowDialog()
            If fbd.SelectedPath <> "" Then txtDT_DOSYA_DOC.Text = fbd.SelectedPath
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnDT_DOSYA_DOC_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Offers only .mdb files. FileName stays empty when the dialog is cancelled without a choice,
    ''' so the text box keeps its value.
    ''' </summary>
    Private Sub btnVeriTabani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles btnVeriTabani.Click
        Try
            Dim dlg As New OpenFileDialog
            If txtVeriTabani.Text <> "" Then
                ' GetDirectoryName throws on a path with invalid characters. The Catch below
                ' reports that.
                dlg.InitialDirectory = System.IO.Path.GetDirectoryName(txtVeriTabani.Text)
            Else
                dlg.InitialDirectory = Application.StartupPath
            End If

            dlg.Filter = "(MS Access db Files *.mdb)|*.mdb"

            dlg.ShowDialog()

            If dlg.FileName <> "" Then
                txtVeriTabani.Text = dlg.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnVeriTabani_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnYeniTlm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles btnYeniTlm.Click

        Try
            temizleTalimat()

            txtTlmImzaKisaAd.Focus()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnYeniTlm_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Both text fields are required. A zero or empty ref inserts a new row with a ref from
    ''' SonnumVer and SiraNo 0; otherwise the row with that ref is updated, including SiraNo. The
    ''' list view is then changed to match, without re-reading the table, and the editor is reset.
    ''' </summary>
    Private Sub btnKaydetTlm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles btnKaydetTlm.Click
        Try

            Dim myconnect As OleDbConnection
            Dim cmd As OleDbCommand
            Dim lvi As ListViewItem
            Dim sqlQ As String  'sql sorgu deyimi
            ' Declared Short, so a ref above 32767 from SonnumVer or the text box makes the
            ' conversion throw. The outer Catch reports that.
            Dim pTlmImzaRef As Short
            Dim pEkleYada_Duzelt As Boolean

            If txtTlmImzaKisaAd.Text = "" Then
                MessageBox.Show("Kısa Adı nı giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                Exit Sub
            End If
            If txtAciklama.Text = "" Then
                MessageBox.Show("İmza Adı nı giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                Exit Sub
            End If

            myconnect = New OleDbConnection
            myconnect.ConnectionString = cnnStr
            myconnect.Open()

            If n2d(txtTlmImzaRef.Text) = 0 Then 'yeni kayıt
                pEkleYada_Duzelt = True

                pTlmImzaRef = SonnumVer("TalimatImza")

                'insert komutu oluştur
                sqlQ = "INSERT INTO TalimatImza (TlmImzaRef, TlmImzaKisaAd, Aciklama, SiraNo)"

                ' The ref is concatenated as a number, and the two "?" markers are filled by the
                ' parameters added below.
                sqlQ = sqlQ & " VALUES (" & CInt(pTlmImzaRef) & ", ?, ?, 0)"

            Else
                pEkleYada_Duzelt = False

                pTlmImzaRef = txtTlmImzaRef.Text
                'update komutu oluştur
                sqlQ = "UPDATE TalimatImza SET"

                sqlQ = sqlQ & " TlmImzaKisaAd = ?,"
                sqlQ = sqlQ & " Aciklama = ?,"
                sqlQ = sqlQ & " SiraNo = " & n2d(txtSiraNo.Text)
                sqlQ = sqlQ & " WHERE TlmImzaRef = " & CInt(pTlmImzaRef)
            End If

            Try
                cmd = New OleDbCommand(sqlQ, myconnect)
                ' OleDb binds "?" placeholders by position, not by name. The short name must be
                ' added first and Aciklama second, in both the INSERT and the UPDATE.
                cmd.Parameters.AddWithValue("?", txtTlmImzaKisaAd.Text)
                cmd.Parameters.AddWithValue("?", txtAciklama.Text)
                cmd.ExecuteNonQuery()
            Finally
                If cmd IsNot Nothing Then cmd.Dispose()
                myconnect.Dispose()
            End Try

            'eklenen kaydın ref inin aktarılması
            txtTlmImzaRef.Text = CInt(pTlmImzaRef)

            If pEkleYada_Duzelt = True Then
                ' A new record becomes a new list item at the end, not in sorted position.
                lvi = lvTalimat.Items.Add(CInt(pTlmImzaRef))
                lvi.SubItems.Add(txtTlmImzaKisaAd.Text)
                lvi.SubItems.Add(txtAciklama.Text)
                lvi.SubItems.Add(n2d(txtSiraNo.Text).ToString)
            Else
                ' The Tag holds the list index saved by lvTalimat_Click, so the same item is
                ' updated in place. The DB row was matched by ref, so the two must refer to the
                ' same record.
                lvi = lvTalimat.Items.Item(txtTlmImzaRef.Tag)
                lvi.SubItems(1).Text = txtTlmImzaKisaAd.Text
                lvi.SubItems(2).Text = txtAciklama.Text
                lvi.SubItems(3).Text = n2d(txtSiraNo.Text)
            End If
            ' Resets the editor through the same path as the "new" button, which clears the ref
            ' text and Tag set just above.
            btnYeniTlm_Click(btnYeniTlm, New System.EventArgs)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnKaydetTlm_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the TalimatImza row whose ref is in the text box, then removes the list item at the
    ''' index stored in Tag. After temizleTalimat the ref text is empty, so the delete is skipped
    ''' and only the editor is reset.
    ''' </summary>
    Private Sub btnSilTlm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles btnSilTlm.Click
        Try
            If txtTlmImzaRef.Text <> "" Then
                Dim Myconnect As OleDbConnection
                Dim cmdDelete As OleDbCommand

                Myconnect = New OleDbConnection
                Myconnect.ConnectionString = cnnStr
                Myconnect.Open()

                cmdDelete = New OleDbCommand("DELETE * FROM TalimatImza WHERE TlmImzaRef = ?", _
                                        Myconnect)
                Try
                    ' The ref is bound as a positional parameter instead of being concatenated
                    ' into the SQL text.
                    cmdDelete.Parameters.AddWithValue("?", CInt(txtTlmImzaRef.Text))
                    cmdDelete.ExecuteNonQuery()
                Finally
                    cmdDelete.Dispose()
                    Myconnect.Dispose()
                End Try
                lvTalimat.Items.RemoveAt(CInt(n2d(txtTlmImzaRef.Tag)))
            End If

            temizleTalimat()
            txtTlmImzaKisaAd.Focus()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnSilTlm_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked item's four columns into the editor and keeps its list index in
    ''' txtTlmImzaRef.Tag for the next update or delete. It also switches the save button to update
    ''' mode. Items with an empty ref are ignored.
    ''' </summary>
    Private Sub lvTalimat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                        Handles lvTalimat.Click
        Try
            If lvTalimat.Items.Count = 0 Then Exit Sub
            If lvTalimat.SelectedItems(0).Text = "" Then Exit Sub

            ' The index, not the ref, goes into the Tag, because the list view is addressed by
            ' position when the item is later updated or removed.
            txtTlmImzaRef.Tag = lvTalimat.SelectedItems(0).Index

            txtTlmImzaRef.Text = lvTalimat.SelectedItems(0).Text
            txtTlmImzaKisaAd.Text = lvTalimat.SelectedItems(0).SubItems(1).Text
            txtAciklama.Text = lvTalimat.SelectedItems(0).SubItems(2).Text
            txtSiraNo.Text = lvTalimat.SelectedItems(0).SubItems(3).Text

            btnKaydetTlm.Text = "Güncelle"

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : lvTalimat_Click()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

#End Region

End Class
