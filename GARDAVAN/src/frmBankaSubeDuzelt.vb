' Lets a user correct the bank, branch and account details of supplier bank accounts (SaticiHesap)
' and recent payment lines (OdemeDetay), each on its own tab with matching controls. Load checks
' permissions, fills the bank, branch, city and currency combos for both tabs, then fills the two
' lists. Picking a list row clears the old-value labels and loads the record into the labels and
' edit controls. Save and delete write the change, record it through the approval routines and
' cls_Log, then remove the row from the list and clear both panels. The shared fLoad flag stops
' combo and textbox handlers from setting off one another.
Imports System.Data.oledb
Public Class frmBankaSubeDuzelt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guard flag shared by all combo and textbox change handlers. It starts True so that binding
    ''' events raised while Load fills the combos are ignored. Each handler sets it True while it
    ''' changes other controls, so the events those changes raise exit at once, and sets it back to
    ''' False at the end.
    ''' </summary>
    Dim fLoad As Boolean = True

    ''' <summary>
    ''' Builds the designer controls, then queues two Alt key presses to the active window.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' SendKeys.Send queues keystrokes for the active window; "%" is the Alt key, and it is
        ' sent twice.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    '################# SATICI SEKMESI FONKSIYONLARI ####################

    Private Sub yetkiIslem()
        ' Enables the save and delete buttons of both tabs. An admin (kulAdminMi) gets all four;
        ' other users get each button only if yetkiIslemSor approves it for the active firm.
        ' Supplier buttons use category 4 and payment buttons category 3, with 2 for update and 3
        ' for delete. This method only turns buttons on, so any button it skips keeps the state it
        ' had when the form was built.
        Try
            If kulAdminMi(AKulRef) Then
                btnKaydet.Enabled = True
                btnSil.Enabled = True
                btnKaydetOdm.Enabled = True
                btnSilOdm.Enabled = True
            Else
                If yetkiIslemSor(AFirmaRef, AKulRef, 4, 2) Then  'Satıcı düzeltme / güncelleme yetkisi var mı?
                    btnKaydet.Enabled = True
                End If
                If yetkiIslemSor(AFirmaRef, AKulRef, 4, 3) Then  'Satıcı düzeltme / silme yetkisi var mı?
                    btnSil.Enabled = True
                End If
                If yetkiIslemSor(AFirmaRef, AKulRef, 3, 2) Then  'Ödeme düzeltme / güncelleme yetkisi var mı?
                    btnKaydetOdm.Enabled = True
                End If
                If yetkiIslemSor(AFirmaRef, AKulRef, 3, 3) Then  'Ödeme düzeltme / silme yetkisi var mı?
                    btnSilOdm.Enabled = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                                   "Hata fonksiyonu : " & "yetkiIslem()" & vbCr & _
                                   "Hata oluştu" & vbCr & _
                                    ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    ''' <summary>
    ''' Fills lvSatici with one row per HesapTip 0 account from Satici_SilinenBnkSb_Kontrol. Columns
    ''' are SaticiRef, then SaticiCode, Unvan, SaticiHspRef and Hesap as subitems. The selection
    ''' handler later reads SubItems(3) as the account key and SubItems(1) and (2) for the caption.
    ''' Unlike the payment list, this query has no firm filter.
    ''' </summary>
    Private Sub lvSaticiDoldur()
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim i As Integer = 0
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            Dim sqlQ As String = "SELECT * FROM Satici_SilinenBnkSb_Kontrol WHERE HesapTip = 0"
            cmd = New OleDbCommand(sqlQ, conn)
            dr = cmd.ExecuteReader
            While dr.Read()
                ' i points at the item just added. That holds only while the list starts empty,
                ' which is true because Load calls this method once.
                lvSatici.Items.Add(dr("SaticiRef").ToString)
                lvSatici.Items(i).SubItems.Add(dr("SaticiCode").ToString)
                lvSatici.Items(i).SubItems.Add(dr("Unvan").ToString)
                lvSatici.Items(i).SubItems.Add(dr("SaticiHspRef").ToString)
                lvSatici.Items(i).SubItems.Add(dr("Hesap").ToString)
                i += 1
            End While
            dr.Close()
            cmd.Dispose()

            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                              "Hata fonksiyonu : " & "lvSaticiDoldur()" & vbCr & _
                              "Hata oluştu" & vbCr & _
                               ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    ''' <summary>
    ''' Fills lvOdeme with HesapTip 0 payment lines of the active firm (AFirmaRef) whose payment
    ''' date is no earlier than three days before today. The columns are OdemeRef, OdemeDetayRef,
    ''' SaticiCode, Unvan, Hesap and the amount. The selection handler uses SubItems(1) as the
    ''' detail key and SubItems(2) and (3) for the caption.
    ''' </summary>
    Private Sub lvOdemeDoldur()
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim i As Integer = 0
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            Dim sqlQ As String = "SELECT * FROM Odeme_SilinenBnkSb_Kontrol WHERE HesapTip = 0"
            ' The firm and date limits are joined onto the base query as text, so AFirmaRef must
            ' be numeric.
            sqlQ += " AND FirmaRef = " & AFirmaRef
            ' DateAdd moves today's date back three days, and the result becomes text inside CDate
            ' for the database to parse. A payment dated two days ago is listed; one dated four
            ' days ago is not.
            sqlQ += " AND OdemeTarih >= CDate('" & DateAdd(DateInterval.Day, -3, Date.Today) & "')"
            cmd = New OleDbCommand(sqlQ, conn)
            dr = cmd.ExecuteReader
            While dr.Read()
                lvOdeme.Items.Add(dr("OdemeRef").ToString)
                lvOdeme.Items(i).SubItems.Add(dr("OdemeDetayRef").ToString)
                lvOdeme.Items(i).SubItems.Add(dr("SaticiCode").ToString)
                lvOdeme.Items(i).SubItems.Add(dr("Unvan").ToString)
                lvOdeme.Items(i).SubItems.Add(dr("Hesap").ToString)
                ' The amount goes through Utility.n2d and is shown with thousand separators and
                ' two decimals, so 1234.5 is shown as 1,234.50.
                lvOdeme.Items(i).SubItems.Add(Format(Utility.n2d(dr("Tutar").ToString), "#,##0.00"))
                i += 1
            End While
            dr.Close()
            cmd.Dispose()

            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                              "Hata fonksiyonu : " & "lvOdemeDoldur()" & vbCr & _
                              "Hata oluştu" & vbCr & _
                               ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the old-value labels of the payment tab. Setting Tag to 0 matters: the payment save
    ''' and delete buttons treat a Tag of "0" as nothing selected.
    ''' </summary>
    Private Sub temizleOdm()
        lblOdemeRef.Text = ""
        ' lblOdemeRef.Tag holds the OdemeDetayRef used as the WHERE key when saving or deleting,
        ' so resetting it prevents a second write to the same row.
        lblOdemeRef.Tag = 0
        lblOdemeTarih.Text = ""
        lblSaticiRefOdm.Text = ""
        lblBankaOldOdm.Text = ""
        lblBankaOldOdmImg.Text = ""
        lblSubeOldOdm.Text = ""
        lblSubeOldOdmImg.Text = ""
        lblHesapOldOdm.Text = ""
        lblDovizAdOldOdm.Text = ""
        lblTutar.Text = "0.00"
    End Sub
    ''' <summary>
    ''' Resets the payment tab's edit controls to the blank bank row and the first city, then
    ''' reloads branches for bank 0. Because fLoad is False here, selecting index 0 may also raise
    ''' the combo handlers.
    ''' </summary>
    Private Sub temizleOdmYeni()
        cbBankaKodOdm.SelectedIndex = 0
        cbSehirOdm.SelectedIndex = 0
        subeDoldur(cbSubeAdOdm, 0, 0)
        txtSubeKodOdm.Text = ""
        rbHesapNoOdm.Checked = True
        txtHesapNoOdm.Text = ""
        txtIbanNoOdm.Text = ""
        cbDovizRefOdm.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Clears the supplier tab's old-value labels. Tag 0 makes btnKaydet_Click and btnSil_Click
    ''' refuse to run until another row is picked.
    ''' </summary>
    Private Sub temizleStc()
        lblSaticiRefStc.Text = ""
        lblSaticiRefStc.Tag = 0
        lblBankaOldStc.Text = ""
        lblBankaOldStcImg.Text = ""
        lblSubeOldStc.Text = ""
        lblSubeOldStcImg.Text = ""
        lblHesapOldStc.Text = ""
    End Sub
    ''' <summary>
    ''' Resets the supplier tab's edit controls to the blank bank, the first city, no branch,
    ''' account-number mode, empty numbers and currency value 0.
    ''' </summary>
    Private Sub temizleStcYeni()
        cbBankaKod.SelectedIndex = 0
        cbSehir.SelectedIndex = 0
        subeDoldur(cbSubeAd, 0, 0)
        ' Clears any branch selection left over from subeDoldur or from the combo events raised by
        ' the lines above.
        cbSubeAd.SelectedIndex = -1
        txtSubeKod.Text = ""
        rbHesapNo.Checked = True
        txtHesapNo.Text = ""
        txtIbanNo.Text = ""
        cbDovizRef.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Loads one supplier account (pHspRef, a SaticiHspRef) into the supplier tab. The old bank,
    ''' branch, account and currency go into the labels. The bank and branch combos are set only
    ''' when those records are not deleted; a deleted one is marked with "X" and its combo is left
    ''' unselected. idx is the list index used to build the caption from SaticiCode and Unvan.
    ''' </summary>
    Private Sub kayitGetir(ByVal pHspRef As Long, ByVal idx As Integer)
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            ' Silindi of the bank and of the branch are returned under aliases. Because of the
            ' LEFT JOINs, a missing branch or bank gives empty values rather than dropping the
            ' row, while the INNER JOIN to DovizTurleri needs a matching currency.
            Dim sqlQ As String = "SELECT B.BankaKod, B.BankaAd, S.SubeKod, S.SubeAd, SH.HesapTip, SH.HesapNo, SH.IbanNo, SH.Hesap, D.DovizAd, B.Silindi AS SilindiBanka, S.Silindi AS SilindiSube"
            sqlQ &= " FROM ((SaticiHesap AS SH LEFT JOIN Subeler AS S ON (SH.BankaKod = S.BankaKod) AND (SH.SubeKod = S.SubeKod))"
            sqlQ &= " LEFT JOIN Bankalar AS B ON S.BankaKod = B.BankaKod) INNER JOIN DovizTurleri AS D ON SH.DovizRef = D.DovizRef"
            ' HesapTip = 0 matches the list filter. A row whose type was changed is not found, and
            ' only the caption is filled.
            sqlQ &= " WHERE SH.SaticiHspRef = " & pHspRef & " AND SH.HesapTip = 0"
            cmd = New OleDbCommand(sqlQ, conn)
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            ' The account key is set before reading, so the save and delete buttons can act even
            ' if no row comes back.
            lblSaticiRefStc.Tag = pHspRef
            lblSaticiRefStc.Text = lvSatici.Items(idx).SubItems(1).Text.ToString & " - " & lvSatici.Items(idx).SubItems(2).Text.ToString
            If dr.Read() Then
                ' The city filter is cleared so that the branch lists filled below are not limited
                ' by city.
                cbSehir.SelectedIndex = -1 'sehirleri dikkate almaya gerek yok. ilk açılışta seçili olan geliyor
                lblBankaOldStc.Text = dr("BankaAd").ToString
                ' The deleted flag is compared as text. "0" means active, so the bank can be
                ' selected again; anything else, including an empty value from the LEFT JOIN,
                ' marks it with "X".
                If dr("SilindiBanka").ToString = "0" Then 'banka kaydı silinmemişse tekrar gelecek.
                    lblBankaOldStcImg.Text = ""
                    ' fLoad is False here, so this also raises cbBankaKod_SelectedValueChanged.
                    ' That handler refills cbSubeAd and sets the account length limit before the
                    ' explicit refill below.
                    cbBankaKod.SelectedValue = dr("BankaKod")
                Else
                    lblBankaOldStcImg.Text = "X"
                    cbBankaKod.SelectedIndex = -1 'bankanın durumuna göre şube filtersiz gelecek.
                End If
                'şube dolduruluyor
                If (cbBankaKod.SelectedIndex > 0) Then
                    ' Index 0 is the blank row that bankaDoldur adds, so only an index above 0 is
                    ' a real bank whose branches are loaded. Otherwise the branches of bank code 0
                    ' are listed.
                    subeDoldur(cbSubeAd, cbBankaKod.SelectedValue, 0)
                Else
                    subeDoldur(cbSubeAd, 0, 0) '0 dan dolduruluyor seçim boş geliyor
                End If

                lblSubeOldStc.Text = dr("SubeAd").ToString
                If dr("SilindiSube").ToString = "0" Then
                    lblSubeOldStcImg.Text = ""
                    ' The branch is looked up by SubeKod in a list that holds only the chosen
                    ' bank's active branches, so it is found only when the bank was selected
                    ' above.
                    cbSubeAd.SelectedValue = dr("SubeKod")
                Else
                    lblSubeOldStcImg.Text = "X"
                    cbSubeAd.SelectedIndex = -1 'sube filtersiz geliyor
                End If

                lblHesapOldStc.Text = dr("Hesap").ToString
                lblDovizAdOldStc.Text = dr("DovizAd").ToString
                ' HesapTip "0" means an account number; any other value selects the IBAN radio,
                ' and both text boxes are filled anyway.
                If dr("HesapTip").ToString = "0" Then
                    rbHesapNo.Checked = True
                Else
                    rbIbanNo.Checked = True
                End If
                txtHesapNo.Text = dr("HesapNo").ToString
                txtIbanNo.Text = dr("IbanNo").ToString
            End If
            dr.Close()
            cmd.Dispose()

            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                                "Hata fonksiyonu : " & "kayitGetir()" & vbCr & _
                                "Hata oluştu" & vbCr & _
                                ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
            ' Closes the connection if a failure left it open. The catch blocks in the other fill
            ' methods do not do this.
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Payment-tab counterpart of kayitGetir. pOdmHspRef is an OdemeDetayRef. It joins the payment
    ''' header for its number and date and also loads the amount into lblTutar, which the approval
    ''' calls later read back through n2d.
    ''' </summary>
    Private Sub kayitGetirOdm(ByVal pOdmHspRef As Long, ByVal idx As Integer)
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            Dim sqlQ As String = "SELECT O.OdemeRef, O.OdemeTarih, OD.OdemeDetayRef, OD.BankaKod, OD.SubeKod, B.BankaAd, S.SubeAd,"
            sqlQ &= " OD.HesapTip, OD.HesapNo, OD.Hesap, OD.IbanNo, OD.Tutar, B.Silindi AS SilindiBanka, S.Silindi AS SilindiSube, D.DovizAd"
            sqlQ &= " FROM (((OdemeDetay AS OD INNER JOIN Odeme AS O ON OD.OdemeRef = O.OdemeRef)"
            sqlQ &= " INNER JOIN DovizTurleri AS D ON OD.DovizRef = D.DovizRef)"
            sqlQ &= " LEFT JOIN Subeler AS S ON (OD.BankaKod = S.BankaKod) AND (OD.SubeKod = S.SubeKod))"
            sqlQ &= " LEFT JOIN Bankalar AS B ON S.BankaKod = B.BankaKod"
            ' Only HesapTip 0 lines are read, matching the filter of lvOdemeDoldur.
            sqlQ &= " WHERE OD.OdemeDetayRef = " & pOdmHspRef & " AND OD.HesapTip = 0"
            cmd = New OleDbCommand(sqlQ, conn)
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            ' The caption uses SaticiCode and Unvan from the list row, so idx must still be a
            ' valid index of lvOdeme.
            lblSaticiRefOdm.Text = lvOdeme.Items(idx).SubItems(2).Text.ToString & " - " & lvOdeme.Items(idx).SubItems(3).Text.ToString
            If dr.Read() Then
                cbSehirOdm.SelectedIndex = -1
                lblOdemeRef.Text = dr("OdemeRef").ToString
                ' Tag keeps the detail key, which is the row that gets updated, and Text keeps the
                ' header OdemeRef, which btnSilOdm_Click passes to odemeAdetTutarGuncelle.
                lblOdemeRef.Tag = dr("OdemeDetayRef").ToString
                ' The date is shown as day, month and four-digit year with no separators.
                lblOdemeTarih.Text = Format(dr("OdemeTarih"), "ddMMyyyy")
                lblBankaOldOdm.Text = dr("BankaAd").ToString
                If dr("SilindiBanka").ToString = "0" Then
                    lblBankaOldOdmImg.Text = ""
                    cbBankaKodOdm.SelectedValue = dr("BankaKod")
                Else
                    lblBankaOldOdmImg.Text = "X"
                    cbBankaKodOdm.SelectedIndex = -1
                End If
                'şube dolduruluyor
                If (cbBankaKodOdm.SelectedIndex > 0) Then
                    subeDoldur(cbSubeAdOdm, cbBankaKodOdm.SelectedValue, 0)
                Else
                    subeDoldur(cbSubeAdOdm, 0, 0) '0 dan dolduruluyor seçim boş geliyor
                End If

                lblSubeOldOdm.Text = dr("SubeAd").ToString
                If dr("SilindiSube").ToString = "0" Then
                    lblSubeOldOdmImg.Text = ""
                    cbSubeAdOdm.SelectedValue = dr("SubeKod")
                Else
                    lblSubeOldOdmImg.Text = "X"
                    cbSubeAdOdm.SelectedIndex = -1
                End If

                lblHesapOldOdm.Text = dr("Hesap").ToString
                lblDovizAdOldOdm.Text = dr("DovizAd").ToString
                lblTutar.Text = Format(Utility.n2d(dr("Tutar").ToString), "#,##0.00")
                If dr("HesapTip").ToString = "0" Then
                    rbHesapNoOdm.Checked = True
                Else
                    rbIbanNoOdm.Checked = True
                End If
                txtHesapNoOdm.Text = dr("HesapNo").ToString
                txtIbanNoOdm.Text = dr("IbanNo").ToString
            End If
            dr.Close()
            cmd.Dispose()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                                  "Hata fonksiyonu : " & "kayitGetirOdm()" & vbCr & _
                                  "Hata oluştu" & vbCr & _
                                  ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Sub

    '################# GENEL FONKSIYONLAR ####################

    '=== banka doldur ===
    Private Sub bankaDoldur(ByVal pcb As ComboBox)
        ' Binds pcb to the active banks sorted by name, with a blank first row whose BankaKod is
        ' 0. Callers and validators rely on that row being index 0: SelectedIndex > 0 means a real
        ' bank was chosen.
        Dim conn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim myRow As DataRow
        Dim ds As New DataSet
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            ds.Tables.Add("Bankalar") 'daha sonra buraya bos deger yerlestiriliyor.
            Dim sqlQ As String = "SELECT * FROM Bankalar WHERE Silindi = 0 ORDER BY BankaAd"
            da = New OleDbDataAdapter(sqlQ, conn)
            ' FillSchema creates the columns and the primary key first, so the blank row can be
            ' built with NewRow and added before any data arrives.
            da.FillSchema(ds.Tables("Bankalar"), SchemaType.Source) 'Önce sadece şema (primary key) bilgisi geliyor.
            myRow = ds.Tables("Bankalar").NewRow
            ' The blank row's BankaKod is 0, so SelectedValue reads 0 when it is selected.
            myRow("BankaKod") = "0"
            myRow("BankaAd") = ""
            myRow("Silindi") = "0"
            ds.Tables("Bankalar").Rows.Add(myRow)
            ' Fill appends the query rows after the blank row, which keeps it at index 0. With a
            ' primary key present, a fetched row with the same key would update an existing row
            ' rather than add a copy.
            da.Fill(ds.Tables("Bankalar"))
            pcb.DisplayMember = "BankaAd"
            pcb.ValueMember = "BankaKod"
            pcb.DataSource = ds.Tables("Bankalar")
            ' Selecting the blank row raises SelectedValueChanged; during Load fLoad is True, so
            ' the handler exits at once.
            pcb.SelectedIndex = 0
            ds.Dispose()
            da.Dispose()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : " & "bankaDoldur()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                             ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    '=== sube doldur ===
    Private Sub subeDoldur(ByVal pcb As ComboBox, ByVal pBankaRef As Long, ByVal pShrKod As Integer)
        ' Binds pcb to the active branches of bank pBankaRef, sorted by name and limited to city
        ' pShrKod when it is above 0. It leaves nothing selected. Passing bank 0 lists only
        ' branches stored under BankaKod 0, which callers use as the empty state.
        Dim conn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            '= sube listeleme =
            Dim sqlQ As String = "SELECT * FROM Subeler"
            ' The bank code is joined into the SQL as a number, so callers must pass a numeric
            ' SelectedValue.
            sqlQ &= " WHERE BankaKod = " & pBankaRef & " AND Silindi = 0"
            ' A city code of 0 or less means no city filter.
            If pShrKod > 0 Then
                sqlQ = sqlQ & " AND SehirKod = " & pShrKod
            End If
            sqlQ &= " ORDER BY SubeAd"
            da = New OleDbDataAdapter(sqlQ, conn)
            da.Fill(ds, "Subeler")
            pcb.DisplayMember = "SubeAd"
            pcb.ValueMember = "SubeKod"
            pcb.DataSource = ds.Tables("Subeler")
            ' Setting the index to -1 leaves the branch unselected, so txtSubeKod stays as it is
            ' until the user picks a branch or types a code.
            pcb.SelectedIndex = -1
            ds.Dispose()
            da.Dispose()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                             "Hata fonksiyonu : " & "subeDoldur()" & vbCr & _
                             "Hata oluştu" & vbCr & _
                              ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    '=== sehir doldur ===
    Private Sub sehirDoldur(ByVal pcb As ComboBox)
        ' Binds pcb to every city, sorted by name, with nothing selected. There is no blank row
        ' here, unlike the bank combo.
        Dim conn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            '= sehir
            Dim sqlQ As String = "SELECT * FROM Sehirler ORDER BY SehirAd"
            da = New OleDbDataAdapter(sqlQ, conn)
            da.Fill(ds, "Sehirler")
            pcb.DisplayMember = "SehirAd"
            pcb.ValueMember = "SehirKod"
            pcb.DataSource = ds.Tables("Sehirler")
            ' The city handlers treat only SelectedIndex > 0 as a filter, so index -1 and index 0
            ' both list all of a bank's branches.
            pcb.SelectedIndex = -1
            ds.Dispose()
            da.Dispose()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                               "Hata fonksiyonu : " & "sehirDoldur()" & vbCr & _
                               "Hata oluştu" & vbCr & _
                                ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    '=== doviz turu doldur ===
    Private Sub dovizDoldur(ByVal pcb As ComboBox)
        ' Binds pcb to every currency, sorted by name, and tries to select DovizRef 0.
        Dim conn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Try
            conn.ConnectionString = cnnStr
            conn.Open()
            da = New OleDbDataAdapter("SELECT * FROM DovizTurleri ORDER BY DovizAd", conn)
            da.Fill(ds, "DovizTurleri")
            pcb.DisplayMember = "DovizAd"
            pcb.ValueMember = "DovizRef"
            pcb.DataSource = ds.Tables("DovizTurleri")
            ' If no currency has DovizRef 0, the selection does not change.
            pcb.SelectedValue = 0

            ds.Dispose()
            da.Dispose()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                              "Hata fonksiyonu : " & "dovizDoldur()" & vbCr & _
                              "Hata oluştu" & vbCr & _
                               ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    '=== sube kod kontrolu ===
    Private Function subeKodKontrol(ByVal pBankaKod As String, ByVal pSubeKod As String, ByRef pShrKod As Integer) As Long
        ' Returns the SubeKod of an active branch that matches the bank and branch codes, and the
        ' city when pShrKod > 0, under an active bank. Otherwise it returns 0. On an exception the
        ' message is shown and the function returns its default of 0, which callers also read as
        ' not found.
        Try
            ' A bank or branch code that n2l turns into 0 is rejected before any database call. An
            ' empty branch code typed by the user ends here.
            If n2l(pBankaKod) = 0 Then
                subeKodKontrol = 0
                Exit Function
            End If
            If n2l(pSubeKod) = 0 Then
                subeKodKontrol = 0
                Exit Function
            End If
            Dim conn As New OleDbConnection
            conn.ConnectionString = cnnStr
            conn.Open()
            ' Both the branch and its bank must have Silindi = 0, so a branch of a deleted bank is
            ' never accepted.
            Dim sqlQ As String = "SELECT Subeler.SubeKod FROM Subeler INNER JOIN Bankalar ON Subeler.BankaKod = Bankalar.BankaKod"
            sqlQ &= " WHERE Subeler.Silindi = 0 AND Bankalar.Silindi = 0"
            sqlQ &= " AND Subeler.BankaKod = " & n2l(pBankaKod) & " AND Subeler.SubeKod = " & n2l(pSubeKod)
            If pShrKod > 0 Then
                sqlQ = sqlQ & " AND SehirKod = " & pShrKod
            End If
            Dim cmd As New OleDbCommand(sqlQ, conn)
            ' ExecuteScalar returns the first column of the first row; when no row matches, the
            ' conversion to Long leaves sbKod as 0.
            Dim sbKod As Long = cmd.ExecuteScalar
            If IsNothing(sbKod) OrElse IsDBNull(sbKod) Then
                sbKod = 0
            End If
            cmd.Dispose()

            conn.Close()
            conn = Nothing
            ' The branch code is returned as found, so a match on code 12 returns 12.
            subeKodKontrol = sbKod
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                             "Hata fonksiyonu : " & "subeKodKontrol()" & vbCr & _
                             "Hata oluştu" & vbCr & _
                              ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Function
    '################# FORM ILE ILGILI KODLAR ####################

    Private Sub frmBankaSubeDuzelt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: permissions first, then the combos of both tabs, then the two lists.
        ' fLoad is cleared only at the end. If an exception stops Load early, fLoad stays True and
        ' every guarded handler keeps exiting.
        Try
            ' Registers this instance in cls_Forms.fBnkDzlt; the Disposed handler clears it again.
            cls_Forms.fBnkDzlt = Me
            Call yetkiIslem()

            '### SATICI SEKMESI ####
            bankaDoldur(cbBankaKod)
            ' Bank 0 gives the empty branch list until a bank is chosen.
            subeDoldur(cbSubeAd, 0, 0)
            sehirDoldur(cbSehir)
            dovizDoldur(cbDovizRef)
            '### SATICI SEKMESI SONU ####

            '### ODEME SEKMESI ####
            bankaDoldur(cbBankaKodOdm)
            subeDoldur(cbSubeAdOdm, 0, 0)
            sehirDoldur(cbSehirOdm)
            dovizDoldur(cbDovizRefOdm)
            '### ODEME SEKMESI SONU ####

            Call lvSaticiDoldur()
            ' Both lists are filled after the combos, so a row picked later always finds bound
            ' combos to fill.
            Call lvOdemeDoldur()
            ' From here on, the change handlers react to the user.
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                          "Hata fonksiyonu : " & "frmBankaSubeDuzelt_Load()" & vbCr & _
                          "Hata oluştu" & vbCr & _
                           ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the reference that Load stored, so cls_Forms no longer points at a disposed form.
    ''' </summary>
    Private Sub frmBankaSubeDuzelt_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cls_Forms.fBnkDzlt = Nothing
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged is also raised when the selection is cleared, so an empty selection is
    ''' ignored. Otherwise the old labels are cleared and the row's SaticiHspRef (SubItems(3)) is
    ''' loaded.
    ''' </summary>
    Private Sub lvSatici_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSatici.SelectedIndexChanged
        If lvSatici.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Call temizleStc()
        ' The subitem text is converted to the Long parameter implicitly, so it must be numeric.
        kayitGetir(lvSatici.SelectedItems(0).SubItems(3).Text.ToString, lvSatici.SelectedItems(0).Index)
    End Sub

    ''' <summary>
    ''' Refills the branch list for the new bank and sets the account-number length: 8 characters
    ''' for bank code 46 and 18 for any other.
    ''' </summary>
    Private Sub cbBankaKod_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBankaKod.SelectedValueChanged
        If fLoad Then Exit Sub
        ' Set to True so that the branch refill below does not run cbSubeAd_SelectedValueChanged
        ' or txtSubeKod_TextChanged.
        fLoad = True
        If cbBankaKod.SelectedIndex <> -1 Then
            ' For bank 46 an account number that is not numeric is cleared. Other banks keep
            ' whatever was typed.
            If cbBankaKod.SelectedValue = 46 AndAlso Not IsNumeric(txtHesapNo.Text) Then
                txtHesapNo.Text = ""
            End If
            subeDoldur(cbSubeAd, cbBankaKod.SelectedValue, 0)
        Else
            subeDoldur(cbSubeAd, 0, 0) '0 dan dolduruluyor seçim boş geliyor
        End If
        ' When no bank is selected, SelectedValue is Nothing, the test is False and the limit is
        ' 18.
        If cbBankaKod.SelectedValue = 46 Then
            txtHesapNo.MaxLength = 8
        Else
            txtHesapNo.MaxLength = 18
        End If
        fLoad = False
    End Sub

    ''' <summary>
    ''' Copies the chosen branch's SubeKod into txtSubeKod. fLoad stops txtSubeKod_TextChanged from
    ''' looking that code up again.
    ''' </summary>
    Private Sub cbSubeAd_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubeAd.SelectedValueChanged
        If fLoad Then Exit Sub
        fLoad = True
        ' With no branch selected, SelectedValue is Nothing and the text becomes empty.
        txtSubeKod.Text = cbSubeAd.SelectedValue
        fLoad = False
    End Sub

    ''' <summary>
    ''' Looks up each typed branch code and selects the matching branch in cbSubeAd, using the city
    ''' filter when one is chosen. It does nothing while no bank is selected, including the blank
    ''' row at index 0.
    ''' </summary>
    Private Sub txtSubeKod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubeKod.TextChanged
        If fLoad Then Exit Sub
        If cbBankaKod.SelectedIndex = -1 Then Exit Sub
        fLoad = True
        ' The caret is saved because the no-match path writes Text again, which would otherwise
        ' move the caret.
        Dim txtSrc As Integer = txtSubeKod.SelectionStart
        Dim sbKod As Long
        Dim subeKod As String = txtSubeKod.Text
        ' The city SelectedValue is passed as the city code; index 0 and -1 mean no city.
        If cbSehir.SelectedIndex > 0 Then
            sbKod = subeKodKontrol(cbBankaKod.SelectedValue.ToString, subeKod, cbSehir.SelectedValue)
        Else
            sbKod = subeKodKontrol(cbBankaKod.SelectedValue.ToString, subeKod, 0)
        End If
        ' No match: the combo is cleared while fLoad blocks its handler. For example, typing "12"
        ' with the caret at 2 leaves "12" with the caret still at 2, so the next key is added at
        ' the end.
        If sbKod = 0 Then
            cbSubeAd.Text = ""
            cbSubeAd.SelectedValue = 0
            cbSubeAd.SelectedIndex = -1
            ' Puts the typed text back in case a control change above altered it.
            txtSubeKod.Text = subeKod
            txtSubeKod.SelectionStart = txtSrc
        Else
            ' Match: the branch is selected. Its handler exits because fLoad is True, so the text
            ' the user typed is kept.
            cbSubeAd.SelectedValue = CInt(sbKod)
        End If
        fLoad = False
    End Sub

    ''' <summary>
    ''' Refills the branch list for the selected bank, limited to the chosen city when the index is
    ''' above 0.
    ''' </summary>
    Private Sub cbSehir_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSehir.SelectedValueChanged
        If fLoad Then Exit Sub
        fLoad = True
        ' With no bank selected, SelectedValue is Nothing, so the list filter relies on how
        ' subeDoldur converts it.
        If cbSehir.SelectedIndex > 0 Then
            subeDoldur(cbSubeAd, cbBankaKod.SelectedValue, cbSehir.SelectedValue)
        Else
            subeDoldur(cbSubeAd, cbBankaKod.SelectedValue, 0)
        End If
        fLoad = False
    End Sub

    ''' <summary>
    ''' CheckedChanged is raised both when this radio is checked and when it is unchecked. The
    ''' handler does not read Checked; it always enables the account-number box and moves the focus
    ''' to it.
    ''' </summary>
    Private Sub rbHesapNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHesapNo.CheckedChanged
        txtHesapNo.Enabled = True
        txtIbanNo.Enabled = False
        txtHesapNo.Focus()
    End Sub

    ''' <summary>
    ''' The IBAN twin of rbHesapNo_CheckedChanged, raised on both checking and unchecking.
    ''' </summary>
    Private Sub rbIbanNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIbanNo.CheckedChanged
        txtIbanNo.Enabled = True
        txtHesapNo.Enabled = False
        txtIbanNo.Focus()
    End Sub

    ''' <summary>
    ''' Saves the edited supplier account. The checks run in this order: a row is picked, a real
    ''' bank, a branch that subeKodKontrol confirms, then a non-empty account number or a valid IBAN
    ''' whose bank part matches the bank. After confirmation it updates SaticiHesap, calls the
    ''' approval routines, writes a cls_Log entry with IslemTip 2, and removes the row from the
    ''' list.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim logSinif As cls_Log
        Dim sqlQ As String
        Dim msgC As String
        Dim hesap As String

        '== eski bilgi kontrolu ==
        Try
            ' A Tag of "" or "0" means no row has been loaded since the last clear. If Tag is
            ' Nothing, ToString throws and the catch quietly exits.
            If lblSaticiRefStc.Tag.ToString = "" Or lblSaticiRefStc.Tag.ToString = "0" Then
                MessageBox.Show("Önce listeden kayıt seçmelisiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        '== banka ==
        If cbBankaKod.SelectedIndex <= 0 Then
            ' SelectedIndex 0 is the blank row, so it counts as no bank.
            MessageBox.Show("Lütfen Banka seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '== sube ==
        If cbSubeAd.SelectedIndex = -1 Then
            MessageBox.Show("Lütfen Şube seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' Checks the typed branch code again against the database without a city filter, so a
            ' branch that was deleted after it was listed is caught here.
            Dim sbKod As Long = subeKodKontrol(cbBankaKod.SelectedValue, txtSubeKod.Text, 0)
            If sbKod = 0 Then
                MessageBox.Show("Lütfen Şube Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        '== hesap no kontrolu == 
        If rbHesapNo.Checked Then
            If txtHesapNo.Text = "" Then
                MessageBox.Show("Lütfen Hesap No giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If txtIbanNo.Text = "" Then
                MessageBox.Show("Lütfen Iban No giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf Not IbanKontrol(txtIbanNo.Text) Then
                MessageBox.Show("Lütfen Iban Numarasını kontrol ediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf CLng(Mid(txtIbanNo.Text.ToString, 5, 5)) <> cbBankaKod.SelectedValue Then
                MessageBox.Show("Lütfen Iban Numarasını kontrol ediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        '== guncelleme ==
        msgC = "Yaptığınız Değişiklikler Kaydedilecek!" & vbCr & _
               "Devam etmek istiyor musunuz?"
        ' No is the default button, so pressing Enter cancels the save.
        If MessageBox.Show(msgC, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
        conn = New OleDbConnection
        logSinif = New cls_Log
        conn.ConnectionString = cnnStr
        conn.Open()

        sqlQ = "UPDATE SaticiHesap SET"

        sqlQ += " BankaKod = " & cbBankaKod.SelectedValue & ","
        sqlQ += " SubeKod = " & cbSubeAd.SelectedValue & ","
        ' OleDb binds ? markers by position, not by name, so the AddWithValue calls below must
        ' stay in the order HesapNo, IbanNo, Hesap.
        sqlQ += " HesapNo = ?,"
        sqlQ += " IbanNo = ?,"
        ' The Boolean is joined in as True or False. The lists and kayitGetir treat a stored 0 as
        ' account-number type, so an account saved with IBAN no longer matches their HesapTip = 0
        ' filters.
        sqlQ += " HesapTip = " & rbIbanNo.Checked & ","
        If rbHesapNo.Checked Then
            hesap = txtHesapNo.Text.ToString
        Else
            hesap = txtIbanNo.Text.ToString
        End If
        ' Hesap stores whichever number the radio chose, while HesapNo and IbanNo are both written
        ' from their text boxes.
        sqlQ += " Hesap = ?,"

        sqlQ += " DovizRef = " & cbDovizRef.SelectedValue
        sqlQ += " WHERE SaticiHspRef = " & lblSaticiRefStc.Tag.ToString

        cmd = New OleDbCommand(sqlQ, conn)
        ' The parameter names are labels only; the position is what matches each value to its ?.
        cmd.Parameters.AddWithValue("@HesapNo", txtHesapNo.Text.ToString)
        cmd.Parameters.AddWithValue("@IbanNo", txtIbanNo.Text.ToString)
        cmd.Parameters.AddWithValue("@Hesap", hesap)
        cmd.ExecuteNonQuery()
        ' The approval calls use 4 as the category and 1 for this update; btnSil_Click passes 2.
        ' The firm and amount are 0 here.
        Dim onayId As Integer = onayKuralBak(0, 4, 1, 0)
        onayHrkIsle_Tekli(AKulRef, lblSaticiRefStc.Tag.ToString, 0, 4, 1, 0, onayId)

        cmd.Dispose()
        conn.Close()
        conn = Nothing
        ' The log entry names the table, key column, user and key. IslemTip is 2 here and 3 in
        ' btnSil_Click.
        logSinif.TabloAd = "SaticiHesap"
        logSinif.KulRef = AKulRef
        logSinif.RefNoAd = "SaticiHspRef"
        logSinif.IslemTip = 2
        logSinif.RefNo = CLng(lblSaticiRefStc.Tag.ToString)
        logSinif.logYukle()
        MessageBox.Show("Değişiklikler kaydedildi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The saved row leaves the list and both panels are cleared. The Tag returns to 0, so a
        ' second save is refused until another row is picked.
        lvSatici.Items(lvSatici.SelectedItems(0).Index).Remove()
        Call temizleStc()
        Call temizleStcYeni()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                              "Hata fonksiyonu : " & "btnKaydet_Click()" & vbCr & _
                              "Hata oluştu" & vbCr & _
                               ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.DB)
        Finally
            If conn IsNot Nothing Then conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Marks the loaded supplier account deleted by setting Silindi = 1. The row is not removed
    ''' from the table. It then runs the approval routines with 4 and 2, logs IslemTip 3, and
    ''' removes the row from the list. No bank or account checks apply.
    ''' </summary>
    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim logSinif As cls_Log
        Dim sqlQ As String
        Dim msgC As String

        '== eski bilgi kontrolu ==
        Try
            If lblSaticiRefStc.Tag.ToString = "" Or lblSaticiRefStc.Tag.ToString = "0" Then
                MessageBox.Show("Önce listeden kayıt seçmelisiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        '== guncelleme ==
        msgC = "Kayıt silinecek!" & vbCr & _
               "Devam etmek istiyor musunuz?"
        If MessageBox.Show(msgC, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        conn = New OleDbConnection
        logSinif = New cls_Log
        conn.ConnectionString = cnnStr
        conn.Open()
        ' The key comes from the label Tag, which kayitGetir set from the list row.
        sqlQ = "UPDATE SaticiHesap SET Silindi = 1 WHERE SaticiHspRef = " & lblSaticiRefStc.Tag.ToString
        cmd = New OleDbCommand(sqlQ, conn)
        cmd.ExecuteNonQuery()
        ' The same approval pair as btnKaydet_Click, with 2 as the action.
        Dim onayId As Integer = onayKuralBak(0, 4, 2, 0)
        onayHrkIsle_Tekli(AKulRef, lblSaticiRefStc.Tag.ToString, 0, 4, 2, 0, onayId)
        cmd.Dispose()
        conn.Close()

        conn = Nothing
        logSinif.TabloAd = "SaticiHesap"
        logSinif.KulRef = AKulRef
        logSinif.RefNoAd = "SaticiHspRef"
        logSinif.IslemTip = 3
        logSinif.RefNo = CLng(lblSaticiRefStc.Tag.ToString)
        logSinif.logYukle()
        MessageBox.Show("Kayıt Silindi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' SelectedItems(0) still refers to the loaded row, because the message boxes do not change
        ' the list selection.
        lvSatici.Items(lvSatici.SelectedItems(0).Index).Remove()
        Call temizleStc()
        Call temizleStcYeni()

    End Sub

#Region "tpOdeme"

    ''' <summary>
    ''' Loads the selected payment line by its OdemeDetayRef (SubItems(1)); an empty selection is
    ''' ignored.
    ''' </summary>
    Private Sub lvOdeme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvOdeme.SelectedIndexChanged
        If lvOdeme.SelectedItems.Count = 0 Then Exit Sub
        Call temizleOdm()
        ' The subitem text is converted to the Long parameter implicitly.
        kayitGetirOdm(lvOdeme.SelectedItems(0).SubItems(1).Text.ToString, lvOdeme.SelectedItems(0).Index)
    End Sub

    ''' <summary>
    ''' Payment-tab version of the bank handler. It refills branches even when no bank is selected,
    ''' then applies the same rules for bank 46: clear a non-numeric account number and set an
    ''' 8-character limit, or 18 for other banks.
    ''' </summary>
    Private Sub cbBankaKodOdm_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBankaKodOdm.SelectedValueChanged
        If fLoad Then Exit Sub
        fLoad = True
        ' The branch refill runs while fLoad is True, so its events do not update txtSubeKodOdm.
        subeDoldur(cbSubeAdOdm, cbBankaKodOdm.SelectedValue, 0)
        If cbBankaKodOdm.SelectedIndex <> -1 Then
            If cbBankaKodOdm.SelectedValue = 46 AndAlso Not IsNumeric(txtHesapNoOdm.Text) Then
                txtHesapNoOdm.Text = ""
            End If
        End If
        If cbBankaKodOdm.SelectedValue = 46 Then
            txtHesapNoOdm.MaxLength = 8
        Else
            txtHesapNoOdm.MaxLength = 18
        End If
        fLoad = False
    End Sub

    ''' <summary>
    ''' Copies the chosen branch code into txtSubeKodOdm; fLoad stops the text handler from looking
    ''' it up again.
    ''' </summary>
    Private Sub cbSubeAdOdm_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubeAdOdm.SelectedValueChanged
        If fLoad Then Exit Sub
        fLoad = True
        txtSubeKodOdm.Text = cbSubeAdOdm.SelectedValue
        fLoad = False
    End Sub

    ''' <summary>
    ''' Payment-tab version of txtSubeKod_TextChanged, with the same lookup, caret restore and
    ''' no-match clearing of the branch combo.
    ''' </summary>
    Private Sub txtSubeKodOdm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubeKodOdm.TextChanged
        If fLoad Then Exit Sub
        If cbBankaKodOdm.SelectedIndex = -1 Then Exit Sub
        fLoad = True
        Dim txtSrc As Integer = txtSubeKodOdm.SelectionStart
        Dim sbKod As Long
        Dim subeKod As String = txtSubeKodOdm.Text
        If cbSehirOdm.SelectedIndex > 0 Then
            sbKod = subeKodKontrol(cbBankaKodOdm.SelectedValue.ToString, subeKod, cbSehirOdm.SelectedValue)
        Else
            sbKod = subeKodKontrol(cbBankaKodOdm.SelectedValue.ToString, subeKod, 0)
        End If
        If sbKod = 0 Then
            cbSubeAdOdm.Text = ""
            cbSubeAdOdm.SelectedValue = 0
            cbSubeAdOdm.SelectedIndex = -1
            txtSubeKodOdm.Text = subeKod
            txtSubeKodOdm.SelectionStart = txtSrc
        Else
            cbSubeAdOdm.SelectedValue = CInt(sbKod)
        End If
        fLoad = False
    End Sub

    ''' <summary>
    ''' Refills the payment branch list for the chosen bank, limited by city only when the city
    ''' index is above 0.
    ''' </summary>
    Private Sub cbSehirOdm_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSehirOdm.SelectedValueChanged
        If fLoad Then Exit Sub
        fLoad = True
        If cbSehirOdm.SelectedIndex > 0 Then
            subeDoldur(cbSubeAdOdm, cbBankaKodOdm.SelectedValue, cbSehirOdm.SelectedValue)
        Else
            subeDoldur(cbSubeAdOdm, cbBankaKodOdm.SelectedValue, 0)
        End If
        fLoad = False
    End Sub

    ''' <summary>
    ''' Raised on both checking and unchecking; it always enables the account-number box.
    ''' </summary>
    Private Sub rbHesapNoOdm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHesapNoOdm.CheckedChanged
        txtHesapNoOdm.Enabled = True
        txtIbanNoOdm.Enabled = False
        txtHesapNoOdm.Focus()
    End Sub

    ''' <summary>
    ''' Raised on both checking and unchecking; it always enables the IBAN box.
    ''' </summary>
    Private Sub rbIbanNoOdm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIbanNoOdm.CheckedChanged
        txtIbanNoOdm.Enabled = True
        txtHesapNoOdm.Enabled = False
        txtIbanNoOdm.Focus()
    End Sub


    ''' <summary>
    ''' Saves the edited payment line with the same checks as btnKaydet_Click, plus currency rules.
    ''' The currency must equal the active firm's ADovizRef, and a non-zero ADovizRef also requires
    ''' bank code 46. It then updates OdemeDetay, runs approvals with the firm and the amount from
    ''' lblTutar, logs the change, and removes the row.
    ''' </summary>
    Private Sub btnKaydetOdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydetOdm.Click
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim logSinif As cls_Log
        Dim sqlQ As String
        Dim msgC As String
        Dim hesap As String

        '== eski bilgi kontrolu ==
        Try
            If lblOdemeRef.Tag.ToString = "" Or lblOdemeRef.Tag.ToString = "0" Then
                MessageBox.Show("Önce listeden kayıt seçmelisiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        '== banka ==
        If cbBankaKodOdm.SelectedIndex <= 0 Then
            MessageBox.Show("Lütfen Banka seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '== sube ==
        If cbSubeAdOdm.SelectedIndex = -1 Then
            MessageBox.Show("Lütfen Şube seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' Checks the branch code again against active records, without the city filter.
            Dim sbKod As Long = subeKodKontrol(cbBankaKodOdm.SelectedValue, txtSubeKodOdm.Text, 0)
            If sbKod = 0 Then
                MessageBox.Show("Lütfen Şube Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        '== hesap no kontrolu == 
        If rbHesapNoOdm.Checked Then
            If txtHesapNoOdm.Text = "" Then
                MessageBox.Show("Lütfen Hesap No giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            If txtIbanNoOdm.Text = "" Then
                MessageBox.Show("Lütfen Iban No giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf Not IbanKontrol(txtIbanNoOdm.Text) Then
                MessageBox.Show("Lütfen Iban Numarasını kontrol ediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf CLng(Mid(txtIbanNoOdm.Text.ToString, 5, 5)) <> cbBankaKodOdm.SelectedValue Then
                MessageBox.Show("Lütfen Iban Numarasını kontrol ediniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        '== ekrandaki doviz de aktif sirketin dovizi olmali ve banka welveto olmali.
        Dim onayId As Integer
        ' The selected currency must be the active firm's currency. Any other currency stops the
        ' save before the bank rule is checked.
        If ADovizRef <> cbDovizRefOdm.SelectedValue Then
            MessageBox.Show("Aktif firmanın Döviz Cinsini seçmelisiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' Only a non-zero firm currency adds the bank limit; with currency 0 any validated
            ' bank is accepted.
            If ADovizRef <> 0 Then '<> TL
                If cbBankaKodOdm.SelectedValue <> 46 Then 'welveto
                    MessageBox.Show("Sadece Welveto taki hesaplara yapancı para transferi yapılabilir", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If


        '== guncelleme ==
        msgC = "Yaptığınız Değişiklikler Kaydedilecek!" & vbCr & _
               "Devam etmek istiyor musunuz?"
        If MessageBox.Show(msgC, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        conn = New OleDbConnection
        logSinif = New cls_Log
        conn.ConnectionString = cnnStr
        conn.Open()

        sqlQ = "UPDATE OdemeDetay SET"

        sqlQ += " BankaKod = " & cbBankaKodOdm.SelectedValue & ","
        sqlQ += " SubeKod = " & cbSubeAdOdm.SelectedValue & ","
        sqlQ += " HesapNo = ?,"
        sqlQ += " IbanNo = ?,"
        ' Joined in as True or False. Saving with IBAN moves the line out of the HesapTip = 0
        ' filter used by lvOdemeDoldur and kayitGetirOdm.
        sqlQ += " HesapTip = " & rbIbanNoOdm.Checked & ","
        If rbHesapNoOdm.Checked Then
            hesap = txtHesapNoOdm.Text.ToString
        Else
            hesap = txtIbanNoOdm.Text.ToString
        End If
        sqlQ += " Hesap = ?,"

        sqlQ += " DovizRef = " & cbDovizRefOdm.SelectedValue
        sqlQ += " WHERE OdemeDetayRef = " & lblOdemeRef.Tag.ToString

        cmd = New OleDbCommand(sqlQ, conn)
        ' Keep this order: OleDb matches values to the ? markers by position.
        cmd.Parameters.AddWithValue("@HesapNo", txtHesapNoOdm.Text.ToString)
        cmd.Parameters.AddWithValue("@IbanNo", txtIbanNoOdm.Text.ToString)
        cmd.Parameters.AddWithValue("@Hesap", hesap)
        cmd.ExecuteNonQuery()
        ' Payments pass the firm, category 3, action 1 and the amount read back from lblTutar. For
        ' example, "1,234.50" is passed through n2d to the rule lookup and the approval record.
        onayId = OnayYetki.onayKuralBak(AFirmaRef, 3, 1, n2d(lblTutar.Text.ToString))

        OnayYetki.onayHrkIsle_Tekli(AKulRef, CLng(lblOdemeRef.Tag.ToString), AFirmaRef, 3, 1, n2d(lblTutar.Text.ToString), onayId)
        cmd.Dispose()
        conn.Close()
        conn = Nothing
        logSinif.TabloAd = "OdemeDetay"
        logSinif.KulRef = AKulRef
        logSinif.RefNoAd = "OdemeDetayRef"
        logSinif.IslemTip = 2
        logSinif.RefNo = CLng(lblOdemeRef.Tag.ToString)
        logSinif.logYukle()

        MessageBox.Show("Değişiklikler kaydedildi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The updated line leaves the list and the payment panels are cleared, so Tag is 0 again.
        lvOdeme.Items(lvOdeme.SelectedItems(0).Index).Remove()
        Call temizleOdm()
        Call temizleOdmYeni()
    End Sub

    ''' <summary>
    ''' Marks the loaded payment line deleted by setting Silindi = 1, then runs approvals with 3 and
    ''' 2 and the amount, and logs IslemTip 3. It then updates the parent payment's count and total
    ''' through odemeAdetTutarGuncelle before removing the row.
    ''' </summary>
    Private Sub btnSilOdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSilOdm.Click
        Dim cmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim logSinif As cls_Log
        Dim sqlQ As String
        Dim msgC As String

        '== eski bilgi kontrolu ==
        Try
            If lblOdemeRef.Tag.ToString = "" Or lblOdemeRef.Tag.ToString = "0" Then
                MessageBox.Show("Önce listeden kayıt seçmelisiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        '== guncelleme ==
        msgC = "Kayıt silinecek!" & vbCr & _
               "Devam etmek istiyor musunuz?"
        If MessageBox.Show(msgC, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        conn = New OleDbConnection
        logSinif = New cls_Log
        conn.ConnectionString = cnnStr
        conn.Open()
        ' Only the detail line is marked; the header in Odeme keeps its row.
        sqlQ = "UPDATE OdemeDetay SET Silindi = 1 WHERE OdemeDetayRef = " & lblOdemeRef.Tag.ToString
        cmd = New OleDbCommand(sqlQ, conn)
        cmd.ExecuteNonQuery()

        ' The amount goes through n2d from the displayed text, as in btnKaydetOdm_Click.
        Dim onayId As Integer = OnayYetki.onayKuralBak(AFirmaRef, 3, 2, n2d(lblTutar.Text.ToString))
        OnayYetki.onayHrkIsle_Tekli(AKulRef, CLng(lblOdemeRef.Tag.ToString), AFirmaRef, 3, 2, n2d(lblTutar.Text.ToString), onayId)
        cmd.Dispose()
        conn.Close()
        conn = Nothing
        logSinif.TabloAd = "OdemeDetay"
        logSinif.KulRef = AKulRef
        logSinif.RefNoAd = "OdemeDetayRef"
        logSinif.IslemTip = 3
        logSinif.RefNo = CLng(lblOdemeRef.Tag.ToString)
        logSinif.logYukle()
        '== odeme toplam ve tutar (ds degeri icin)
        odemeAdetTutarGuncelle(n2l(lblOdemeRef.Text.ToString))
        ' odemeAdetTutarGuncelle, called just above, gets the header OdemeRef from
        ' lblOdemeRef.Text, not the detail key in Tag. This order matters, because temizleOdm
        ' below clears that label.
        MessageBox.Show("Kayıt Silindi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        lvOdeme.Items(lvOdeme.SelectedItems(0).Index).Remove()
        Call temizleOdm()
        Call temizleOdmYeni()
    End Sub
#End Region

End Class
