' Loads one payment record and its detail rows through OleDb into form-level datasets and shows
' them in the form's controls. dsOdmYarat and dsDtyYarat rebuild their tables for a single
' OdemeRef. kayitGosterOdeme then fills the header fields, and kayitGosterDetayListe lists the
' filtered, sorted detail rows. Picking a detail by UKod in kayitGosterDetay fills the edit fields
' and rebuilds the StcHesap table that cbHesaplar is bound to, using cbHesaplarDoldur and then
' cbHesaplarDoldurSecili. dsHspYarat must run before anything reads StcHesap, and temizle_ds
' expects all three tables to exist already.
Imports System.Data.OleDb
Partial Public Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

#Region "Sub Rutinler"
    ''' <summary>
    ''' Admins get all nine edit buttons. Other users get two separate OnayYetki.yetkiIslemSor
    ''' checks that differ only in the last argument: one enables the create, copy, save, add and
    ''' clear buttons, the other the three delete buttons. The method only ever sets Enabled to
    ''' True, so a denied check only takes effect if the buttons start out disabled.
    ''' </summary>
    Private Sub yetkiIslem()
        If Globals.kulAdminMi(Globals.AKulRef) = True Then
            btnYeni.Enabled = True
            btnKopyala.Enabled = True
            btnKaydet.Enabled = True
            btnEkle.Enabled = True
            btnEkleHizli.Enabled = True
            btnTemizle.Enabled = True
            btnSil.Enabled = True
            btnSilDetay.Enabled = True
            btnSeciliSil.Enabled = True
        Else
            If OnayYetki.yetkiIslemSor(Globals.AFirmaRef, Globals.AKulRef, 3, 2) = True Then
                btnYeni.Enabled = True
                btnKopyala.Enabled = True
                btnKaydet.Enabled = True
                btnEkle.Enabled = True
                btnEkleHizli.Enabled = True
                btnTemizle.Enabled = True
            End If
            If OnayYetki.yetkiIslemSor(Globals.AFirmaRef, Globals.AKulRef, 3, 3) = True Then
                btnSil.Enabled = True
                btnSilDetay.Enabled = True
                btnSeciliSil.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drops and re-adds the Odeme table so a repeated call replaces the old rows instead of
    ''' appending to them. The table is added with no columns, so Fill builds the columns from the
    ''' query result. The Remove by name relies on Odeme being the only table in dsOdm.
    ''' </summary>
    Private Sub dsOdmYarat(ByVal pOdmRef As Long)
        Dim cnn As New OleDbConnection
        Dim stSql As String
        Dim da As OleDbDataAdapter
        cnn.ConnectionString = Globals.cnnStr
        cnn.Open()

        ' ilk önce eğer dataset varsa içindeki table'ı temizleyelim
        If dsOdm.Tables.Count > 0 Then
            dsOdm.Tables.Remove("Odeme")
        End If
        'sonra dataset'i tekrar oluşturalım
        dsOdm.Tables.Add("Odeme")

        ' If no payment has this OdemeRef, the table stays empty and kayitGosterOdeme leaves the
        ' controls unchanged.
        stSql = "SELECT * FROM Odeme WHERE OdemeRef = " & pOdmRef

        da = New OleDbDataAdapter(stSql, cnn)
        da.Fill(dsOdm.Tables("Odeme"))

        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same drop-and-rebuild pattern for detail rows, with two local columns added before
    ''' Fill runs. Because UKod already exists when the rows arrive, each loaded row gets the next
    ''' counter value in OdemeDetayRef order: three detail rows receive UKod 1, 2 and 3. UKod is the
    ''' in-memory key that kayitGosterDetay and cbHesaplarDoldurSecili filter on.
    ''' </summary>
    Private Sub dsDtyYarat(ByVal pOdmRef As Long)
        Dim cnn As New OleDbConnection
        Dim stSql As String
        Dim da As OleDbDataAdapter
        cnn.ConnectionString = Globals.cnnStr
        cnn.Open()

        ' ilk önce eğer dataset varsa içindeki table'ı temizleyelim
        If dsDty.Tables.Count > 0 Then
            dsDty.Tables.Remove("OdemeDetayQuery")
        End If
        'sonra dataset'i tekrar oluşturalım
        dsDty.Tables.Add("OdemeDetayQuery")

        stSql = "SELECT * FROM OdemeDetayGirisSource " & _
        "WHERE OdemeRef = " & pOdmRef & " ORDER BY OdemeDetayRef"

        da = New OleDbDataAdapter(stSql, cnn)
        ' FillSchema takes column types and constraints from the source query, so the local
        ' columns added next sit after the source columns.
        da.FillSchema(dsDty.Tables("OdemeDetayQuery"), SchemaType.Source)
        dsDty.Tables("OdemeDetayQuery").Columns.Add("yenimi", GetType(System.Byte))
        dsDty.Tables("OdemeDetayQuery").Columns.Add("UKod", GetType(System.Int32))
        ' The counter restarts at 1 only when dsDtyYarat recreates the table; within one table the
        ' values keep rising.
        dsDty.Tables("OdemeDetayQuery").Columns("UKod").AutoIncrement = True
        dsDty.Tables("OdemeDetayQuery").Columns("UKod").AutoIncrementSeed = 1
        dsDty.Tables("OdemeDetayQuery").Columns("UKod").AutoIncrementStep = 1
        da.Fill(dsDty.Tables("OdemeDetayQuery"))

        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Builds the account table by hand, with no database schema, using the columns that
    ''' cbHesaplarDoldur and cbHesaplarDoldurSecili write.
    ''' </summary>
    Private Sub dsHspYarat()
        If dsHsp.Tables.Count > 0 Then
            dsHsp.Tables.Remove("StcHesap")
        End If
        dsHsp.Tables.Add("StcHesap")
        dsHsp.Tables("StcHesap").Columns.Add("Hesap", GetType(System.String))
        dsHsp.Tables("StcHesap").Columns.Add("HesapTip", GetType(System.Byte))
        dsHsp.Tables("StcHesap").Columns.Add("BankaKod", GetType(System.Int32))
        dsHsp.Tables("StcHesap").Columns.Add("BankaAd", GetType(System.String))
        dsHsp.Tables("StcHesap").Columns.Add("SubeKod", GetType(System.Int32))
        dsHsp.Tables("StcHesap").Columns.Add("SubeAd", GetType(System.String))
        dsHsp.Tables("StcHesap").Columns.Add("DovizRef", GetType(System.Int16))
        dsHsp.Tables("StcHesap").Columns.Add("DovizAd", GetType(System.String))
        dsHsp.Tables("StcHesap").Columns.Add("Silindi", GetType(System.Byte))
        dsHsp.Tables("StcHesap").Columns.Add("Onay", GetType(System.Byte))
        dsHsp.Tables("StcHesap").Columns.Add("OnayDurumAd", GetType(System.String))
        dsHsp.Tables("StcHesap").Columns.Add("HesapAdUzun", GetType(System.String))

        ' The combo shows the combined account text but returns the Hesap value, which
        ' kayitGosterDetay later sets through SelectedValue.
        cbHesaplar.DisplayMember = "HesapAdUzun"
        cbHesaplar.ValueMember = "Hesap"
        cbHesaplar.DataSource = dsHsp.Tables("StcHesap")
    End Sub

    ''' <summary>
    ''' Resets the header for a new record. The current user and the current time are shown. The
    ''' Tag/Text pairs hold the raw value and the display text, mirroring what kayitGosterOdeme
    ''' writes. Dataset rows are kept; temizle_ds clears those.
    ''' </summary>
    Private Sub temizle()
        txtOdemeRef.Text = ""
        dtOdemeTarih.Value = Date.Today
        txtOnay.Text = ""
        txtOnay.Tag = CByte(0)
        chkSilindi.Checked = False
        txtDosyaAd.Text = ""
        txtAciklama.Text = ""
        txtKulRef.Text = Globals.kulAdVer(Globals.AKulRef)
        txtKulRef.Tag = Globals.AKulRef
        txtSistemTarihi.Text = Date.Now
        lblAdet.Text = "0"
        lblTutar.Text = "0"

        lvOdemeDetay.Items.Clear()
    End Sub
    ''' <summary>
    ''' A txtUKod.Tag of -1 marks that no list row is being edited, since kayitGosterDetay stores
    ''' the list index there. cbHesaplarDoldur(0) reloads accounts for SaticiRef 0 with a database
    ''' query each time. The button caption is set back to the add text, replacing the update
    ''' caption that kayitGosterDetay sets.
    ''' </summary>
    Private Sub temizleDetay()
        txtUKod.Text = CInt(0)
        txtUKod.Tag = CInt(-1)
        txtOdemeDetayRef.Text = CInt(0)
        txtSaticiCode.Text = ""
        txtSaticiCode.Tag = ""
        txtUnvan.Text = ""
        cbOdemeTipi.SelectedIndex = 0
        txtTutarDetay.Text = CInt(0)
        cbHesaplarDoldur(0)
        cbHesaplar.SelectedIndex = -1
        cbHesaplar.SelectedIndex = -1
        txtAkibet.Tag = "0"
        txtAkibet.Text = ""
        txtRefBilgi.Text = ""
        txtSatirAciklama.Text = ""
        txtOnayHesap.Text = ""
        txtOnayHesap.Tag = "0"
        chkSilindiHesap.Checked = False
        btnEkle.Text = "Pakete Ekle"
    End Sub

    ''' <summary>
    ''' Empties rows but keeps columns. A name lookup for a table that was never created returns
    ''' Nothing, and Rows would then throw.
    ''' </summary>
    Private Sub temizle_ds()
        dsHsp.Tables("StcHesap").Rows.Clear()
        dsDty.Tables("OdemeDetayQuery").Rows.Clear()
        dsOdm.Tables("Odeme").Rows.Clear()
    End Sub

    ''' <summary>
    ''' Shows only the first Odeme row and does nothing when the table is empty.
    ''' </summary>
    Private Sub kayitGosterOdeme()
        If dsOdm.Tables("Odeme").Rows.Count <> 0 Then
            Dim drow As DataRow
            Dim i, lngPKod As Integer
            drow = dsOdm.Tables("Odeme").Rows(0)
            txtOdemeRef.Text = drow("OdemeRef").ToString
            dtOdemeTarih.Value = CDate(drow("OdemeTarih").ToString)
            txtOnay.Tag = Utility.n2b(drow("Onay").ToString)
            i = Utility.n2b(drow("Onay").ToString)
            ' An Onay of 1 means the record is waiting, and the text shows the next approval step.
            ' For example, when onayHrkSvySonSor returns 0, the text is "1. Onay bekliyor".
            If i = 1 Then
                lngPKod = OnayYetki.onayHrkSvySonSor(Utility.n2l(drow("OdemeRef").ToString), Globals.AFirmaRef, 2, 1)
                If lngPKod > -1 Then
                    txtOnay.Text = CStr(lngPKod + 1) & ". Onay bekliyor"
                Else
                    ' The lookup is retried with last argument 2 only when the call with 1 returns
                    ' below 0. If both return below 0, the text stays empty.
                    lngPKod = OnayYetki.onayHrkSvySonSor(Utility.n2l(drow("OdemeRef").ToString), Globals.AFirmaRef, 2, 2)
                    If lngPKod > -1 Then
                        txtOnay.Text = CStr(lngPKod + 1) & ". Onay bekliyor"
                    Else
                        txtOnay.Text = ""
                    End If
                End If
            Else
                txtOnay.Text = Globals.onayDurumAdVer(Utility.n2b(drow("Onay").ToString))
            End If
            chkSilindi.Checked = CBool(drow("Silindi"))
            txtDosyaAd.Text = drow("DosyaAd").ToString
            txtAciklama.Text = drow("Aciklama").ToString
            txtKulRef.Text = Globals.kulAdVer(Utility.n2i(drow("KulRef").ToString))
            txtKulRef.Tag = Utility.n2i(drow("KulRef").ToString)
            txtSistemTarihi.Text = drow("SistemTarihi").ToString
            ' Adet and Tutar are taken from the stored header row, not recomputed from the detail
            ' rows.
            lblAdet.Text = CStr(Utility.n2l(drow("Adet").ToString))
            lblTutar.Text = CStr(Utility.n2d(drow("Tutar").ToString))
            drow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds lvOdemeDetay from a DataView of the detail table. stSiralaKolon first holds the row
    ''' filter and is then reused for the sort text. Rows that are not deleted are shown, and
    ''' deleted rows appear only when Onay is 1 or 2. pSira values 0 to 18 match the order in which
    ''' subitems are added below, so a clicked column index maps to its own data column. The default
    ''' sorts by OdemeDetayRef ascending, and pSiraTip True sorts descending.
    ''' </summary>
    Public Sub kayitGosterDetayListe(Optional ByVal pSira As Integer = 2, Optional ByVal pSiraTip As Boolean = False)
        Dim dvSource As New DataView
        Dim stSiralaKolon As String
        Dim i As Integer
        stSiralaKolon = "(Silindi = 0 OR (Silindi = 1 AND (Onay = " & CByte(1) _
                   & " OR Onay = " & CByte(2) & ")))"
        dvSource.Table = dsDty.Tables("OdemeDetayQuery")
        dvSource.RowFilter = stSiralaKolon
        Select Case pSira
            Case 0 : stSiralaKolon = "SaticiCode"
            Case 1 : stSiralaKolon = "UKod"
            Case 2 : stSiralaKolon = "OdemeDetayRef"
            Case 3 : stSiralaKolon = "SaticiRef"
            Case 4 : stSiralaKolon = "Unvan"
            Case 5 : stSiralaKolon = "Tutar"
            Case 6 : stSiralaKolon = "BankaAd"
            Case 7 : stSiralaKolon = "SubeAd"
            Case 8 : stSiralaKolon = "DovizAd"
            Case 9 : stSiralaKolon = "Hesap"
            Case 10 : stSiralaKolon = "OdemeTipi"
            Case 11 : stSiralaKolon = "OdemeTipAd"
            Case 12 : stSiralaKolon = "Silindi"
            Case 13 : stSiralaKolon = "SilindiAd2"
            Case 14 : stSiralaKolon = "OnayDurumAd"
            Case 15 : stSiralaKolon = "OnaySvySonHrk"
            Case 16 : stSiralaKolon = "SatirAciklama"
            Case 17 : stSiralaKolon = "RefBilgi"
            Case 18 : stSiralaKolon = "AkibetAd"
        End Select
        If pSiraTip = True Then
            stSiralaKolon = stSiralaKolon & " DESC"
        Else
            stSiralaKolon = stSiralaKolon & " ASC"
        End If
        dvSource.Sort = stSiralaKolon
        lvOdemeDetay.Items.Clear()
        ' With no matching rows the list is left empty.
        If dvSource.Count = 0 Then Exit Sub
        For i = 0 To dvSource.Count - 1
            lvOdemeDetay.Items.Add(dvSource.Item(i).Item("SaticiCode"))
            ' Items(i) is the item just added, because the list was cleared and items are added in
            ' view order.
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("UKod"))
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("OdemeDetayRef"))
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("SaticiRef"))
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("Unvan"))
            ' Tutar is shown with group separators and two decimals. Under a comma-grouping,
            ' dot-decimal culture, 1234.5 becomes "1,234.50".
            lvOdemeDetay.Items(i).SubItems.Add(Format(Utility.n2d(dvSource.Item(i).Item("Tutar").ToString), "#,##0.00"))
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("BankaAd").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("SubeAd").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("DovizAd").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("Hesap").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("OdemeTipi").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("OdemeTipAd").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("Silindi").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("SilindiAd2").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("OnayDurumAd").ToString)
            ' Waiting rows show the next step number in column 15. For example, an OnaySvySonHrk
            ' of 1 becomes "2. Onay Bekliyor". Other rows repeat the status name.
            If dvSource.Item(i).Item("Onay") = CByte(1) Then
                lvOdemeDetay.Items(i).SubItems.Add(CStr(Utility.n2i(dvSource.Item(i).Item("OnaySvySonHrk").ToString) + 1) & ". Onay Bekliyor")
            Else
                lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("OnayDurumAd").ToString)
            End If
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("SatirAciklama").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("RefBilgi").ToString)
            lvOdemeDetay.Items(i).SubItems.Add(dvSource.Item(i).Item("AkibetAd").ToString)
        Next
        dvSource.Dispose()
    End Sub
    ''' <summary>
    ''' Copies the detail row with this UKod into the edit fields and stores pidx, the list
    ''' position, in txtUKod.Tag. If no row matches, nothing changes. The caption then switches to
    ''' "Güncelle" to mark an edit of an existing row.
    ''' </summary>
    Private Sub kayitGosterDetay(ByVal pUKod As Long, ByVal pidx As Integer)
        Dim dv As New DataView
        dv.Table = dsDty.Tables("OdemeDetayQuery")
        dv.RowFilter = "UKod = " & pUKod
        If dv.Count > 0 Then
            txtUKod.Text = pUKod
            txtUKod.Tag = pidx
            txtOdemeDetayRef.Text = dv.Item(0).Item("OdemeDetayRef")
            txtSaticiCode.Text = dv.Item(0).Item("SaticiCode").ToString
            txtSaticiCode.Tag = dv.Item(0).Item("SaticiRef").ToString
            txtUnvan.Text = dv.Item(0).Item("Unvan").ToString
            cbOdemeTipi.SelectedValue = dv.Item(0).Item("OdemeTipi").ToString
            txtTutarDetay.Text = dv.Item(0).Item("Tutar").ToString
            txtRefBilgi.Text = dv.Item(0).Item("RefBilgi").ToString
            txtAkibet.Tag = dv.Item(0).Item("Akibet").ToString
            txtAkibet.Text = dv.Item(0).Item("AkibetAd").ToString
            txtSatirAciklama.Text = dv.Item(0).Item("SatirAciklama").ToString
            If dv.Item(0).Item("Onay") = CByte(1) Then
                txtOnayHesap.Text = CStr(Utility.n2i(dv.Item(0).Item("OnaySvySonHrk").ToString) + 1) & ". Onay Bekliyor"
            Else
                txtOnayHesap.Text = dv.Item(0).Item("OnayDurumAd").ToString
            End If
            txtOnayHesap.Tag = dv.Item(0).Item("Onay").ToString
            chkSilindiHesap.Checked = CBool(dv.Item(0).Item("Silindi"))
            ' The order matters. cbHesaplarDoldur clears StcHesap and loads the vendor's accounts.
            ' Only after that can cbHesaplarDoldurSecili add the row's own account when the query
            ' left it out, so SelectedValue below can find it.
            cbHesaplarDoldur(CLng(dv.Item(0).Item("SaticiRef").ToString))
            cbHesaplarDoldurSecili(pUKod)
            lblBankaAd.Text = dv.Item(0).Item("BankaAd").ToString & vbCrLf & _
                                      dv.Item(0).Item("SubeAd").ToString
            ' The value is set only after both fills, so the bound table already holds this Hesap.
            cbHesaplar.SelectedValue = dv.Item(0).Item("Hesap")
            cbHesaplar.Refresh()
            btnEkle.Text = "Güncelle"
            AciklamaLimitGoster()
        End If
        dv.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the account columns of the chosen detail row into StcHesap, but only when no row with
    ''' the same Hesap is already there. This keeps the combo free of duplicates.
    ''' </summary>
    Private Sub cbHesaplarDoldurSecili(ByVal pUKod As Long)
        Dim drw As DataRow
        Dim dv As New DataView
        Dim dv1 As New DataView
        dv.Table = dsDty.Tables("OdemeDetayQuery")
        dv.RowFilter = "UKod = " & pUKod
        If dv.Count > 0 Then
            dv1.Table = dsHsp.Tables("StcHesap")
            dv1.RowFilter = "Hesap = '" & dv.Item(0).Item("Hesap").ToString & "'"
            If dv1.Count = 0 Then
                drw = dsHsp.Tables("StcHesap").NewRow
                drw("Hesap") = dv.Item(0).Item("Hesap").ToString
                drw("HesapTip") = dv.Item(0).Item("HesapTip").ToString
                drw("BankaKod") = dv.Item(0).Item("BankaKod").ToString
                drw("BankaAd") = dv.Item(0).Item("BankaAd").ToString
                drw("SubeKod") = dv.Item(0).Item("SubeKod").ToString
                drw("SubeAd") = dv.Item(0).Item("SubeAd").ToString
                drw("DovizRef") = dv.Item(0).Item("DovizRef").ToString
                drw("DovizAd") = dv.Item(0).Item("DovizAd").ToString
                drw("Silindi") = dv.Item(0).Item("Silindi").ToString
                drw("Onay") = dv.Item(0).Item("Onay").ToString
                drw("OnayDurumAd") = dv.Item(0).Item("OnayDurumAd").ToString
                ' The display text matches the format in cbHesaplarDoldur: Hesap "X" at bank "A",
                ' branch "B" becomes "X    <A / B>".
                drw("HesapAdUzun") = drw("Hesap") & "    <" & _
                                        drw("BankaAd") & " / " & drw("SubeAd") & ">"
                dsHsp.Tables("StcHesap").Rows.Add(drw)
            End If
        End If
        dv.Dispose()
        dv1.Dispose()
    End Sub


    ''' <summary>
    ''' Clears StcHesap and refills it from SaticiHesap rows for vendor pStcRef in the currency held
    ''' in Globals.ADovizRef. Each row's names are then looked up through Globals. The reader and
    ''' the connection are closed after the loop.
    ''' </summary>
    Public Sub cbHesaplarDoldur(ByVal pStcRef As Long)
        Dim cnn As New OleDbConnection
        Dim drw As DataRow
        Dim cmd As OleDbCommand
        Dim oculuk As OleDbDataReader
        Dim stSql As String
        cnn.ConnectionString = Globals.cnnStr
        cnn.Open()

        'dataset'i temizleyelim
        dsHsp.Tables("StcHesap").Clear()

        stSql = "SELECT * FROM SaticiHesap "
        stSql = stSql & " WHERE (SaticiRef = " & pStcRef & " AND DovizRef = " & Globals.ADovizRef & ")"

        ' When ADovizRef is nonzero, the list is further limited to BankaKod 46.
        If Globals.ADovizRef <> 0 Then
            stSql = stSql & " AND BankaKod = " & 46L
        End If

        ' The status condition is ANDed with the vendor and currency filter. A row qualifies when
        ' it is not deleted with Onay 0 or 3, or when it is deleted with Onay 2. A deleted row
        ' with Onay 3, for example, is left out.
        stSql = stSql & " AND ((Silindi = 0 AND (Onay = " & CByte(0) & " OR Onay = " & CByte(3) & "))"
        stSql = stSql & " OR (Silindi = 1 AND Onay = " & CByte(2) & "))"
        cmd = New OleDbCommand(stSql, cnn)
        oculuk = cmd.ExecuteReader
        While oculuk.Read
            drw = dsHsp.Tables("StcHesap").NewRow
            drw("Hesap") = oculuk("Hesap").ToString
            drw("HesapTip") = oculuk("HesapTip").ToString
            drw("BankaKod") = oculuk("BankaKod").ToString
            drw("BankaAd") = Globals.bankaAdVer(Utility.n2l(oculuk("BankaKod").ToString))
            drw("SubeKod") = oculuk("SubeKod").ToString
            ' The branch name lookup needs both the bank code and the branch code.
            drw("SubeAd") = Globals.subeAdVer(Utility.n2l(oculuk("BankaKod").ToString), Utility.n2l(oculuk("SubeKod").ToString))
            drw("DovizRef") = oculuk("DovizRef").ToString
            drw("DovizAd") = Globals.dovizAdVer(Utility.n2i(oculuk("DovizRef").ToString))
            drw("Silindi") = oculuk("Silindi").ToString
            drw("Onay") = oculuk("Onay").ToString
            drw("OnayDurumAd") = Globals.onayDurumAdVer(Utility.n2b(oculuk("Onay").ToString))
            drw("HesapAdUzun") = drw("Hesap") & "    <" & _
                                    drw("BankaAd") & " / " & drw("SubeAd") & ">"
            dsHsp.Tables("StcHesap").Rows.Add(drw)
        End While
        oculuk.Close()
        cmd.Dispose()
        cnn.Close()
        cnn = Nothing

    End Sub

    ''' <summary>
    ''' Loads payment types ordered by SiraNo into cbOdemeTipi, which returns OdemeTipi and shows
    ''' OdemeTipAd. Selecting index 0 requires at least one type row. temizleDetay relies on the
    ''' same index later.
    ''' </summary>
    Private Sub cbOdemeTipiDoldur()
        Dim cnn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim dsType As New DataSet
        Dim stSql As String

        cnn.ConnectionString = Globals.cnnStr
        cnn.Open()
        stSql = "SELECT OdemeTipi, OdemeTipAd FROM OdemeTipleri ORDER BY SiraNo"
        da = New OleDbDataAdapter(stSql, cnn)
        da.Fill(dsType, "OdemeTipleri")
        cbOdemeTipi.DisplayMember = "OdemeTipAd"
        cbOdemeTipi.ValueMember = "OdemeTipi"
        cbOdemeTipi.DataSource = dsType.Tables("OdemeTipleri")
        cbOdemeTipi.SelectedIndex = 0
        dsType.Dispose()
        da.Dispose()

        cnn.Close()
        cnn = Nothing

    End Sub

#End Region

End Class
