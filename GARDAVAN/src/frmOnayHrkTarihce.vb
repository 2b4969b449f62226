' Shows the approval history for one approval area as a filterable list and can send the same
' selection to a printed report. On load, the firm, approval-state, approval-area and
' approval-level combos are filled from the database. Each fill uses its own short-lived OleDb
' connection. lvOnayTrhFormat then builds a query for the chosen area, loads the result into
' lvOnayTrh and writes that same SQL into a saved DAO query. Changing the firm or the area reloads
' the dependent combos, while the search button rebuilds the list from the current date, state and
' level filters. btnListe_Click prints only once the list has rows, and it picks the report file
' by the same area codes 1 to 4 that the list uses.
Option Strict Off
Option Explicit On 

Imports System.Data
Imports System.Data.OleDb
Imports DAO

Public Class frmOnayHrkTarihce

    Public Sub New()
        MyBase.New()

        'Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()

        'InitializeComponent() çağrısından sonra ilk eklenen kodlar
        SendKeys.Send("%")
        SendKeys.Send("%")

    End Sub

#Region " Metodlar "

    ''' <summary>
    ''' Fills cbFirma and preselects the firm held in AFirmaRef, so the list and the reports start
    ''' on the current firm.
    ''' </summary>
    Private Sub cbFirmaDoldur()

        Dim cnn As New OleDbConnection
        Dim dadpCombo As OleDbDataAdapter
        Dim ds As New DataSet
        Dim str As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        ' Firms with FirmaRef 0 and deleted firms are left out, and no blank row is added. Every
        ' index in this combo is a real firm, which is why btnListe_Click tests SelectedIndex >= 0
        ' here and > 0 on the other combos.
        str = "SELECT FirmaRef, FirmaAd FROM Firma " & _
              "WHERE FirmaRef > 0 " & _
              "AND Silindi = 0 " & _
              "ORDER BY FirmaAd"
        dadpCombo = New OleDbDataAdapter(str, cnn)
        dadpCombo.Fill(ds, "Firma")

        cbFirma.DisplayMember = "FirmaAd"
        cbFirma.ValueMember = "FirmaRef"
        cbFirma.DataSource = ds.Tables("Firma")

        ' The guard skips the preselection when no firm rows came back.
        If cbFirma.Items.Count > 0 Then
            cbFirma.SelectedValue = AFirmaRef
        End If

        ds.Dispose()
        dadpCombo.Dispose()
        cnn.Close()

    End Sub
    ''' <summary>
    ''' Fills cbOnay with a blank "no filter" entry at index 0, followed by the states sorted by
    ''' OnayDurumRef.
    ''' </summary>
    Private Sub cbOnayDoldur()

        Dim cnn As New OleDbConnection
        Dim dadpCombo As OleDbDataAdapter
        Dim dr As DataRow
        Dim ds As New DataSet
        Dim str As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        str = "SELECT OnayDurumRef, OnayDurumAd FROM OnayDurumlari " & _
              "WHERE OnayDurumRef > 1 " & _
              "ORDER BY OnayDurumRef"
        dadpCombo = New OleDbDataAdapter(str, cnn)
        ' FillSchema creates the OnayDurumRef and OnayDurumAd columns first; without them the
        ' placeholder row below could not be filled in. The row is added before Fill appends the
        ' query rows, so it stays at index 0 even though the query is sorted.
        dadpCombo.FillSchema(ds, SchemaType.Source, "OnayDurumlari")

        dr = ds.Tables("OnayDurumlari").NewRow
        ' Value 0 at index 0 is the "all states" choice. lvOnayTrhFormat and btnListe_Click treat
        ' SelectedIndex 0 as no state filter.
        dr("OnayDurumRef") = 0
        dr("OnayDurumAd") = ""
        ds.Tables("OnayDurumlari").Rows.Add(dr)

        dadpCombo.Fill(ds.Tables("OnayDurumlari"))

        cbOnay.DisplayMember = "OnayDurumAd"
        cbOnay.ValueMember = "OnayDurumRef"
        cbOnay.DataSource = ds.Tables("OnayDurumlari")
        cbOnay.SelectedIndex = 0

        dadpCombo.Dispose()
        cnn.Close()

    End Sub
    ''' <summary>
    ''' Fills cbOnaySeviyeRef with a blank entry followed by the approval levels. pTip chooses the
    ''' source table: any non-zero value reads OnaySeviye and only 0 reads OnaySeviyeSabit. Callers
    ''' pass the area's FirmaRefOzel text, or -1 when it is empty. For example, "-1" becomes -1,
    ''' which is not 0, so OnaySeviye is read.
    ''' </summary>
    Private Sub cbOnaySeviyeDoldur(ByVal pFrmRef As Integer, ByVal pTip As Integer)

        Dim cnn As New OleDbConnection
        Dim dadpCombo As OleDbDataAdapter
        Dim dr As DataRow
        Dim ds As New DataSet
        Dim str As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        ' The local table is always named OnaySeviye whichever source is queried. Both source
        ' tables must therefore expose OnaySeviyeRef and OnaySeviyeAd, because the placeholder and
        ' the bindings use those names.
        ds.Tables.Add("OnaySeviye")

        If pTip <> 0 Then
            ' Veri tabanından onay seviyeleri getirilir
            str = "SELECT * FROM OnaySeviye"
        Else
            ' Veri tabanından sistem sabit degerler tablosundan onay seviyeleri getirilir
            str = "SELECT * FROM OnaySeviyeSabit"
        End If

        dadpCombo = New OleDbDataAdapter(str, cnn)
        dadpCombo.FillSchema(ds.Tables("OnaySeviye"), SchemaType.Source)

        dr = ds.Tables("OnaySeviye").NewRow
        ' This placeholder sits at index 0 ahead of the fetched levels, and lvOnayTrhFormat adds
        ' no level filter when index 0 is selected.
        dr("OnaySeviyeRef") = "0"
        dr("OnaySeviyeAd") = ""
        ds.Tables("OnaySeviye").Rows.Add(dr)

        dadpCombo.Fill(ds.Tables("OnaySeviye"))

        cbOnaySeviyeRef.DisplayMember = "OnaySeviyeAd"
        cbOnaySeviyeRef.ValueMember = "OnaySeviyeRef"
        cbOnaySeviyeRef.DataSource = ds.Tables("OnaySeviye")

        If cbOnaySeviyeRef.Items.Count > 0 Then
            cbOnaySeviyeRef.SelectedIndex = 0
        End If

        ds.Dispose()
        dadpCombo.Dispose()
        cnn.Close()
        cnn = Nothing

    End Sub
    ''' <summary>
    ''' Fills cbOnayAlanRef with the approval areas the current user may see, sorted by name
    ''' descending. The first area is selected when there is one, otherwise SelectedIndex stays -1
    ''' and the list is left empty.
    ''' </summary>
    Private Sub cbOnayAlanRefDoldur(ByVal pFrmRef As Integer)

        Dim cnn As New OleDbConnection
        Dim dadpCombo As OleDbDataAdapter
        Dim ds As New DataSet
        Dim str As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        ' Onaylamanin yapılacağı sistem alanları doldurulur
        If KulAdminMi(AKulRef) Then
            ' Kullanıcı Admin Ise, Tüm Onay Alanları Gösterilir
            str = "SELECT OnayAlanRef, OnayAlanAd, FirmaRefOzel FROM OnayAlanlari ORDER BY OnayAlanAd DESC"  ' sonraki GUI için Desc yapıldı
        Else
            ' Kullanıcı Normal Ise, Sadece Yetkili Olduğu Onay Alanları Gösterilir
            str = "SELECT DISTINCT OnayAlanlari.OnayAlanRef, OnayAlanlari.OnayAlanAd, OnayAlanlari.FirmaRefOzel"
            ' A non-admin user gets only the areas joined through their own KullaniciOnay rows.
            str = str & " FROM KullaniciOnay INNER JOIN OnayAlanlari ON KullaniciOnay.OnayAlanRef = OnayAlanlari.OnayAlanRef"
            str = str & " WHERE KullaniciOnay.KulRef = " & AKulRef
            If pFrmRef > 0 Then
                ' With pFrmRef 5, rights granted for firm 5 and rights with FirmaRef 0 are both
                ' kept. A value of 0 or less adds no firm condition. DISTINCT lists an area once
                ' even when both kinds of row grant it.
                str = str & " AND (KullaniciOnay.FirmaRef = " & pFrmRef & " OR KullaniciOnay.FirmaRef = 0)"
            End If
            str = str & " ORDER BY OnayAlanlari.OnayAlanAd DESC"  ' sonraki GUI için Desc yapıldı
        End If
        dadpCombo = New OleDbDataAdapter(str, cnn)
        dadpCombo.Fill(ds, "OnayAlanlari")

        cbOnayAlanRef.DisplayMember = "OnayAlanAd"
        cbOnayAlanRef.ValueMember = "OnayAlanRef"
        ' FirmaRefOzel is not shown, but it stays in the bound table because the handlers read it
        ' from the selected item to decide which level table to load.
        cbOnayAlanRef.DataSource = ds.Tables("OnayAlanlari")

        If cbOnayAlanRef.Items.Count > 0 Then
            cbOnayAlanRef.SelectedIndex = 0
        End If

        dadpCombo.Dispose()
        cnn.Close()
        cnn = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds lvOnayTrh for approval area pAlanRef using the current firm, level, state and date
    ''' filters. It fills the list from an OleDb query, then stores the same SQL in the saved DAO
    ''' query named for that area. Passing -1 leaves the list cleared and empty.
    ''' </summary>
    Private Sub lvOnayTrhFormat(ByVal pAlanRef As Integer)

        Dim OleConLst As New OleDbConnection
        Dim dadp As OleDbDataAdapter
        Dim ds As New DataSet
        Dim strColWidth() As String
        Dim i, j As Integer
        Dim strBlkNotCode As String
        Dim strQrySql As String
        Dim strExcelWhere As String

        Dim Qdf As QueryDef
        Dim db As Database
        Dim Wrkspc As DBEngine
        Dim dtb As String

        lvOnayTrh.Clear()
        If pAlanRef = -1 Then
            ds.Dispose()
            OleConLst.Close()
            OleConLst = Nothing
            Exit Sub
        End If

        Dim strRptNm As String

        ' One WHERE clause is shared by all four area views. History rows with FirmaRef 0 are
        ' always included alongside the selected firm's rows.
        strExcelWhere = " WHERE (FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0)"
        If cbOnaySeviyeRef.SelectedIndex > 0 Then
            strExcelWhere += " AND OnaySvyIst = " & cbOnaySeviyeRef.SelectedValue
        End If
        If cbOnay.SelectedIndex > 0 Then
            ' Rows with Tip 1 pass whatever state is chosen; only Tip 0 rows must match the
            ' selected Onay value.
            strExcelWhere += " AND ((Tip = 1) OR (Tip = 0 AND Onay = " & cbOnay.SelectedValue & "))"
        End If
        strExcelWhere += " AND OnayIstekTarih >= CDate('" & dtOdemeTarih1.Value & "')"
        ' The upper bound is the day after the end date, taken with a strict "<". For an end date
        ' of the 15th, the test is OnayIstekTarih < the 16th, so the whole of the 15th is
        ' included.
        strExcelWhere += " AND OnayIstekTarih < CDate('" & DateAdd(DateInterval.Day, 1, dtOdemeTarih2.Value) & "')"

        ' Area codes 1 to 4 each pick a source view, a column list, a sort order, a column-width
        ' string and a saved query name. btnListe_Click maps the same codes to report files.
        Select Case pAlanRef

            Case 1

                strRptNm = "rpt_OnayList_Satici"
                strQrySql = "SELECT SaticiCode AS [Satıcı Kodu], Unvan, SaticiGrupAd AS Grup, SehirAd AS Sehir, VergiNo AS [Vergi No], VergiDairesi AS [Vergi Dairesi], OnayIslemAd AS Islem,"
                strQrySql += " OnayHrkTipAd AS Tipi, OnaySeviyeAd_Ist AS [Istenen Seviye], OnaySeviyeAd_Son AS [Verilen Seviye], OnayDurumAd AS [Onay Durumu], "
                strQrySql += " CStr(OnayHrkTarihceSource_Satici.OnayIstekTarih2) AS [Onayı Isteme Tarihi], KulAd AS Kullanıcı, CStr(OnayHrkTarihceSource_Satici.SistemTarihi) AS [Sistem Tarihi] "
                strQrySql += " FROM OnayHrkTarihceSource_Satici"
                strQrySql += strExcelWhere
                strQrySql += " ORDER BY SaticiCode, OnayIslemRef, Tip DESC, Tarih"
                ' There must be one width per selected column, in the same order; here that is 14
                ' widths for 14 columns. Adding or removing a column means editing this string
                ' too, or the width lookup below runs past the array.
                strBlkNotCode = "80;120;90;80;80;100;100;80;100;100;80;120;100;120"

            Case 4

                strRptNm = "rpt_OnayList_SaticiHesap"
                strQrySql = "SELECT SaticiCode AS [Satıcı Kodu], Unvan, SaticiGrupAd AS Grup, CStr(OnayHrkTarihceSource_SaticiHesap.BankaKod) AS BankaKod, BankaAd, CStr(OnayHrkTarihceSource_SaticiHesap.SubeKod) AS SubeKod, SubeAd, Hesap, DovizAd AS [Para Kodu], OnayIslemAd AS Islem,"
                strQrySql += " OnayHrkTipAd AS Tipi, OnaySeviyeAd_Ist AS [Istenen Seviye], OnaySeviyeAd_Son AS [Verilen Seviye], OnayDurumAd AS [Onay Durumu],"
                strQrySql += " CStr(OnayHrkTarihceSource_SaticiHesap.OnayIstekTarih2) AS [Onayı Isteme Tarihi], KulAd AS Kullanıcı, CStr(OnayHrkTarihceSource_SaticiHesap.SistemTarihi) AS [Sistem Tarihi]"
                strQrySql += " FROM OnayHrkTarihceSource_SaticiHesap"
                strQrySql += strExcelWhere
                strQrySql += " ORDER BY SaticiCode, OnayIslemRef, Tip DESC, Tarih"
                ' The 0 widths hide BankaKod and SubeKod in the list while they stay in the query
                ' and in the saved SQL.
                strBlkNotCode = "80;120;90;0;135;0;135;80;50;100;80;100;100;80;120;100;120"

            Case 2

                strRptNm = "rpt_OnayList_Odeme"
                strQrySql = "SELECT KayitRef AS [Odeme No], Format(OdemeTarih,'Short Date') AS [Odeme Tarihi], Adet, Format(OnayHrkTarihceSource_Odeme.Tutar,'#,##0.00') AS Tutar, DovizAd AS [Para Kodu], OnayIslemAd AS Islem, OnayHrkTipAd AS Tipi, OnaySeviyeAd_Ist AS [Istenen Seviye],"
                strQrySql += " OnaySeviyeAd_Son AS [Verilen Seviye], OnayDurumAd AS [Onay Durumu], CStr(OnayHrkTarihceSource_Odeme.OnayIstekTarih2) AS [Onayı Isteme Tarihi], KulAd AS Kullanıcı, CStr(OnayHrkTarihceSource_Odeme.SistemTarihi) AS [Sistem Tarihi]"
                strQrySql += " FROM OnayHrkTarihceSource_Odeme"
                strQrySql += strExcelWhere
                strQrySql += " ORDER BY KayitRef DESC, OnayIslemRef ASC, Tip DESC, Tarih ASC"
                strBlkNotCode = "70;100;50;90;40;100;80;100;100;80;120;100;120"

            Case 3

                strRptNm = "rpt_OnayList_OdemeDetay"
                strQrySql = "SELECT OdemeRef AS [Odeme No], Format(OdemeTarih,'Short Date') AS [Odeme Tarihi], SaticiCode AS [Satıcı Kodu], Unvan, CStr(OnayHrkTarihceSource_OdemeDetay.BankaKod) AS BankaKod, BankaAd, CStr(OnayHrkTarihceSource_OdemeDetay.SubeKod) AS SubeKod, SubeAd, Hesap, DovizAd AS [Para Kodu],"
                strQrySql += " Format(OnayHrkTarihceSource_OdemeDetay.Tutar,'#,##0.00') AS Tutar, OnayIslemAd AS Islem, OnayHrkTipAd AS Tipi, OnaySeviyeAd_Ist AS [Istenen Seviye], OnaySeviyeAd_Son AS [Verilen Seviye],"
                strQrySql += " OnayDurumAd AS [Onay Durumu], CStr(OnayHrkTarihceSource_OdemeDetay.OnayIstekTarih2) AS [Onayı Isteme Tarihi], KulAd AS Kullanıcı, CStr(OnayHrkTarihceSource_OdemeDetay.SistemTarihi) AS [Sistem Tarihi]"
                strQrySql += " FROM OnayHrkTarihceSource_OdemeDetay"
                strQrySql += strExcelWhere
                strQrySql += " ORDER BY KayitRef DESC, OnayIslemRef ASC, Tip DESC, Tarih ASC"
                strBlkNotCode = "70;100;80;120;0;120;0;120;100;50;80;100;80;100;100;80;120;100;120"

        End Select

        ' For example, "80;120;90" becomes the three strings "80", "120" and "90", which are
        ' converted to pixel widths per column index.
        strColWidth = Split(strBlkNotCode, ";", , CompareMethod.Binary)

        'Create a listview header 
        OleConLst.ConnectionString = cnnStr
        OleConLst.Open()

        ' Fill the dataset. 
        ds.Tables.Add("Tbl")
        dadp = New OleDbDataAdapter(strQrySql, OleConLst)
        dadp.Fill(ds.Tables("Tbl"))

        For i = 0 To ds.Tables("Tbl").Columns.Count - 1
            ' Column headers come from the query aliases, so the bracketed aliases above are what
            ' the user sees.
            lvOnayTrh.Columns.Add(ds.Tables("Tbl").Columns(i).ColumnName, Convert.ToInt32(strColWidth(i)), HorizontalAlignment.Left)
        Next

        For i = 0 To ds.Tables("Tbl").Rows.Count - 1
            ' The first column becomes the item text and the rest become sub-items. Items(i) lines
            ' up with row i only because Clear emptied the list at the start.
            lvOnayTrh.Items.Add(ds.Tables("Tbl").Rows(i)(0))
            For j = 1 To ds.Tables("Tbl").Columns.Count - 1
                lvOnayTrh.Items(i).SubItems.Add(ds.Tables("Tbl").Rows(i)(j).ToString)
            Next
        Next i

        ds.Dispose()
        dadp.Dispose()
        OleConLst.Close()
        OleConLst = Nothing

        ' After the list is filled, the database is opened through DAO and the SQL of saved query
        ' strRptNm is replaced with strQrySql. The saved query then returns the same filtered,
        ' ordered rows that the list shows. A query with that name must already exist, or
        ' QueryDefs fails.
        Wrkspc = New DBEngine
        ' The database path comes from the per-user registry settings under
        ' GARDAVAN/Parametre/db_Adres.
        dtb = GetSetting("GARDAVAN", "Parametre", "db_Adres", "")
        db = Wrkspc.OpenDatabase(dtb, False, False, ";PWD=YOUR_DB_PASSWORD")
        Qdf = db.QueryDefs(strRptNm)
        Qdf.SQL = strQrySql
        Qdf.Close()
        db.Close()

    End Sub
    ''' <summary>
    ''' The setup order matters here. The firm is filled first, then the states, then the areas for
    ''' AFirmaRef, and then the levels for the selected area. Only after that are the change
    ''' handlers attached, the default dates set and the first list built.
    ''' </summary>
    Private Sub frmOnayHrkTarihce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strOnaySeviyeKontrol As String

        Try

            ' Registers this instance in cls_Forms so other code can reach the open form; the
            ' Disposed handler clears it again.
            cls_Forms.fOnyHrkTrh = Me

            ' Firma combosunu doldurur
            cbFirmaDoldur()

            ' Onay combosunu doldurur
            cbOnayDoldur()

            ' İlgili onay alanlarını doldurur
            cbOnayAlanRefDoldur(AFirmaRef)

            ' Seçili Firmadaki Onay Seviyesi Doldurulur
            If cbOnayAlanRef.SelectedIndex > -1 Then
                ' A DBNull FirmaRefOzel becomes "" through ToString, so the "" test is what
                ' catches a null and turns it into "-1".
                strOnaySeviyeKontrol = cbOnayAlanRef.Items(cbOnayAlanRef.SelectedIndex)("FirmaRefOzel").ToString
                If strOnaySeviyeKontrol = "" OrElse IsNothing(strOnaySeviyeKontrol) OrElse IsDBNull(strOnaySeviyeKontrol) Then
                    strOnaySeviyeKontrol = "-1"
                End If
            Else
                strOnaySeviyeKontrol = "-1"
            End If

            ' Onay seviyeleri combosunu doldurur
            cbOnaySeviyeDoldur(AFirmaRef, strOnaySeviyeKontrol)

            ' Events
            AddHandler cbFirma.SelectedValueChanged, AddressOf cbFirma_SelectedValueChanged
            ' Both handlers are attached only after the initial fills. Populating the combos above
            ' therefore does not run the reload chain before the dates are set.
            AddHandler cbOnayAlanRef.SelectedValueChanged, AddressOf cbOnayAlanRef_SelectedValueChanged

            dtOdemeTarih1.Checked = True
            dtOdemeTarih2.Checked = True

            ' The default range covers the last ten days up to today. If today is the 20th, the
            ' list covers the 10th through the 20th inclusive.
            dtOdemeTarih1.Value = DateAdd(DateInterval.Day, -10, Date.Today)
            dtOdemeTarih2.Value = Date.Today

            If cbOnayAlanRef.SelectedIndex = -1 Then
                lvOnayTrhFormat(-1)
            Else
                lvOnayTrhFormat(cbOnayAlanRef.SelectedValue)
            End If

        Catch ex As Exception

            ' Every handler in this form reports errors the same way: a message box with the place
            ' and the exception, followed by a log entry. The form stays open after the message.
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : frmOnayHrkTarihce_Load()" & Chr(13) & "Hata oluştu" & Chr(13) & _
                            ex.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)

        End Try
    End Sub
    ''' <summary>
    ''' Clears the registration made in Load so cls_Forms does not keep a disposed form.
    ''' </summary>
    Private Sub frmOnayHrkTarihce_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cls_Forms.fOnyHrkTrh = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the list with the current filters. Date, state and level changes take effect only
    ''' here, unlike a change of area, which rebuilds the list at once.
    ''' </summary>
    Private Sub btnAra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAra.Click

        Try

            If cbOnayAlanRef.SelectedIndex = -1 Then
                lvOnayTrhFormat(-1)
            Else
                lvOnayTrhFormat(cbOnayAlanRef.SelectedValue)
            End If

        Catch ex As Exception

            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnAra_Click()" & Chr(13) & "Hata oluştu" & Chr(13) & _
                            ex.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)

        End Try

    End Sub
    ''' <summary>
    ''' Reloads the approval areas for the newly selected firm and then the levels for the area that
    ''' ends up selected.
    ''' </summary>
    Private Sub cbFirma_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim FirmaRefKontrol As String

        Try

            ' Seçili firmaya bağlı onay alanları ve onay seviyeleri combolarını doldurur
            cbOnayAlanRefDoldur(cbFirma.SelectedValue)
            ' SelectedIndex is -1 when the user has no area for this firm. In that case the levels
            ' are read with pTip -1, which selects OnaySeviye because only 0 reads
            ' OnaySeviyeSabit.
            If cbOnayAlanRef.SelectedIndex > -1 Then
                FirmaRefKontrol = cbOnayAlanRef.Items(cbOnayAlanRef.SelectedIndex)("FirmaRefOzel").ToString
                If FirmaRefKontrol = "" OrElse IsNothing(FirmaRefKontrol) OrElse IsDBNull(FirmaRefKontrol) Then
                    FirmaRefKontrol = "-1"
                End If
                cbOnaySeviyeDoldur(cbFirma.SelectedValue, FirmaRefKontrol)
            Else
                cbOnaySeviyeDoldur(cbFirma.SelectedValue, -1)
            End If

        Catch ex As Exception

            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : cbFirma_SelectedValueChanged()" & Chr(13) & "Hata oluştu" & Chr(13) & _
                            ex.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)

        End Try

    End Sub
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click

        Close()

    End Sub
    ''' <summary>
    ''' Reloads the levels for the selected area from its FirmaRefOzel and rebuilds the list
    ''' immediately. With no area selected, the list is emptied through lvOnayTrhFormat(-1).
    ''' </summary>
    Private Sub cbOnayAlanRef_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim FirmaRefKontrol As String

        Try

            'seçili onay alanına bağlı seviyelerin yüklenmesi (onay seviyesi sabitlerden yüklenecek "-1", dolu firmFirmaRefOzel gön-dermelidir) 
            If cbOnayAlanRef.SelectedIndex > -1 Then
                FirmaRefKontrol = cbOnayAlanRef.Items(cbOnayAlanRef.SelectedIndex)("FirmaRefOzel").ToString
                If FirmaRefKontrol = "" OrElse IsNothing(FirmaRefKontrol) OrElse IsDBNull(FirmaRefKontrol) Then
                    FirmaRefKontrol = "-1"
                End If
                cbOnaySeviyeDoldur(cbFirma.SelectedValue, FirmaRefKontrol)
                lvOnayTrhFormat(cbOnayAlanRef.SelectedValue)
            Else
                cbOnaySeviyeDoldur(cbFirma.SelectedValue, -1)
                lvOnayTrhFormat(-1)
            End If


        Catch ex As Exception

            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : cbOnayAlanRef_SelectedValueChanged()" & Chr(13) & "Hata oluştu" & Chr(13) & _
                            ex.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)

        End Try

    End Sub
    ''' <summary>
    ''' Prints the current area's history through the report control, with header formulas
    ''' describing the chosen filters.
    ''' </summary>
    Private Sub btnListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListe.Click

        Dim DosyaYolu As String

        Try

            ' There are three exits before printing: no area selected, a report folder that does
            ' not exist, or an empty list.
            If cbOnayAlanRef.SelectedIndex = -1 Then Exit Sub

            ' The report folder comes from the DT_DOSYA_DOC parameter of the current firm and must
            ' exist before a report file is chosen.
            DosyaYolu = parametreVer(AFirmaRef, "DT_DOSYA_DOC")
            If Not Utility.folderVarmi(DosyaYolu) Then
                MessageBox.Show("Onay İşlem Tarihçesi Liste Dosyası Adresi hatalı" & Chr(13) & "Lütfen Sistem Tanımları ekranından kontrol ediniz", "BANKA İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If lvOnayTrh.Items.Count = 0 Then
                MessageBox.Show("Listede gösterilecek kayıt yok", "BANKA İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The area codes here must match the cases in lvOnayTrhFormat; an area outside 1 to 4
            ' leaves the report file unchanged.
            Select Case cbOnayAlanRef.SelectedValue

                Case 1
                    AxCrystalReport1.ReportFileName = DosyaYolu & "\Onay_Liste_Satici.rpt"
                    AxCrystalReport1.WindowTitle = "Onay İşlem Tarihçesi - Satıcı"
                Case 4
                    AxCrystalReport1.ReportFileName = DosyaYolu & "\Onay_Liste_SaticiHesap.rpt"
                    AxCrystalReport1.WindowTitle = "Onay İşlem Tarihçesi - Satıcı Hesap"
                Case 2
                    AxCrystalReport1.ReportFileName = DosyaYolu & "\Onay_Liste_Odeme.rpt"
                    AxCrystalReport1.WindowTitle = "Onay İşlem Tarihçesi - Ödeme Toplu"
                Case 3
                    AxCrystalReport1.ReportFileName = DosyaYolu & "\Onay_Liste_OdemeDetay.rpt"
                    AxCrystalReport1.WindowTitle = "Onay İşlem Tarihçesi - Ödeme Detay"

            End Select

            ' Talimat kurum adı alınır
            AxCrystalReport1.Formulas(0) = "1TalimatUnvan='" & talimatAdVer(AFirmaRef) & "'"

            ' Firma
            If cbFirma.SelectedIndex >= 0 Then
                ' Formulas 0 to 4 set the report header text. Each filter without a selection is
                ' shown as "<Hepsi>".
                AxCrystalReport1.Formulas(1) = "2Firma='" & cbFirma.Text.ToString & "'"
            Else
                AxCrystalReport1.Formulas(1) = "2Firma='<Hepsi>'"
            End If

            ' Both dates use the "dd MMMM yyyy" format with the day, the full month name and the
            ' year, joined by a dash.
            AxCrystalReport1.Formulas(2) = "3TarihAraligi='" & Format(dtOdemeTarih1.Value, "dd MMMM yyyy") & "   -  " & Format(dtOdemeTarih2.Value, "dd MMMM yyyy") & "'"

            ' Onay Durum
            If cbOnay.SelectedIndex > 0 Then
                ' Index 0 is the blank placeholder row, so only a real state selection is printed;
                ' the level filter below follows the same rule.
                AxCrystalReport1.Formulas(3) = "4OnayDurumu='" & cbOnay.Text.ToString & "'"
            Else
                AxCrystalReport1.Formulas(3) = "4OnayDurumu='<Hepsi>'"
            End If
            ' Onay Seviyesi
            If cbOnaySeviyeRef.SelectedIndex > 0 Then
                AxCrystalReport1.Formulas(4) = "5OnaySeviyesi='" & cbOnaySeviyeRef.Text.ToString & "'"
            Else
                AxCrystalReport1.Formulas(4) = "5OnaySeviyesi='<Hepsi>'"
            End If

            ' A failure while running the report is shown and logged in this inner block, and Show
            ' still runs afterward. Only errors outside this block reach the outer handler.
            Try
                AxCrystalReport1.Action = 1
            Catch ex As Exception
                MessageBox.Show("Hata Yeri 1: " & Me.Name & Chr(13) & _
                                "Hata fonksiyonu : btnListe_Click()" & Chr(13) & "Hata oluştu" & Chr(13) & _
                                ex.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
            End Try

            AxCrystalReport1.Show()

        Catch ex As Exception

            MessageBox.Show("Hata Yeri 2: " & Me.Name & Chr(13) & _
                            "Hata fonksiyonu : btnListe_Click()" & Chr(13) & "Hata oluştu" & Chr(13) & _
                            ex.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)

        End Try

    End Sub
End Class
