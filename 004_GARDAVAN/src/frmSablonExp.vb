Imports CysaRo

Public Class frmSablonExp
    Dim pSablonExpRef As Integer = 0 '- 0 default state yeni olusacak demek.
    Dim dsTmp As New DataSet
    Private Sub dsTmp_Yarat(ByVal pYerRef As Integer, Optional ByVal pSblExpRef As Integer = 0)
        ' pSablonExpRef 0 ise tum degerleri tempTabla koyar. 
        '   Eger 0 degil ise SablonExpTempSorgu tablosundaki degerleri dolduracak.
        Dim oReader As OleDb.OleDbDataReader
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim oComm As OleDb.OleDbCommand
        Dim str As String

        If pSblExpRef = 0 Then
            ' A new template starts with every column defined for the place. The detail fields
            ' start as 0 or empty, and the decimal separator is '.', matching txtAyirac's default.
            str = "SELECT 0 AS SablonExpRef, *, 0 AS Varmi, 0 AS BaslangicDetay, 0 AS UzunlukDetay, 0 AS SiraNoDetay,"
            str &= " '' AS VeriTipiDetay, '' AS FormatTipiDetay, '' AS BoslukDetay, 0 AS BoslukYeriDetay, '.' AS NVAyiracDetay"
            str &= " FROM SablonExpTemp WHERE SablonYeri = " & pYerRef & " ORDER BY SiraNo"
        Else
            str = "SELECT * FROM SablonExpTempSorgu WHERE SablonExpRef = " & pSblExpRef
        End If

        ' Fill appends rows to an existing table rather than replacing it, so the old table is
        ' dropped first. The Count check assumes SablonExpTemp is the only table dsTmp ever holds,
        ' because Remove by name throws if it is missing.
        If dsTmp.Tables.Count > 0 Then dsTmp.Tables.Remove("SablonExpTemp")

        oCon.ConnectionString = cnnStr
        oCon.Open()
        oAdapter = New OleDb.OleDbDataAdapter(str, oCon)
        ' Both queries must return the same column names, because the rows are read and written by
        ' column name.
        oAdapter.Fill(dsTmp, "SablonExpTemp")
        oAdapter.Dispose()
        oCon.Close()
        oCon = Nothing
    End Sub
    Private Sub dsTmp_DoldurOzel(ByVal pSblExpRef As Integer)
        Dim oCon As New OleDb.OleDbConnection
        Dim oReader As OleDb.OleDbDataReader
        Dim oComm As OleDb.OleDbCommand
        Dim str As String
        Dim dr As DataRow
        str = "SELECT * FROM SablonExpDetay WHERE SablonExp = " & pSblExpRef & " AND KolonOzel =1"
        oComm = New OleDb.OleDbCommand(str, oCon)
        oReader = oComm.ExecuteReader

        While oReader.Read
            dr = dsTmp.Tables("SablonExpTemp").NewRow
            dr("SablonExpRef") = oReader("SablonExpRef").ToString
            dr("KolonAdi") = "KolonAdi"
            dr("KolonAciklama") = "KolonAciklama"
            dr("KolonYeriRef") = "KolonYeriRef"
            dr("KolonOzel") = "KolonOzel"
            dr("BaslangicDetay") = "BaslangicDetay"
            dr("UzunlukDetay") = "UzunlukDetay"
            dr("SiraNoDetay") = "SiraNoDetay"
            dr("VeriTipiDetay") = "VeriTipiDetay"
            dr("FormatTipiDetay") = "FormatTipiDetay"
            dr("BoslukDetay") = "BoslukDetay"
            dr("BoslukYeriDetay") = "BoslukYeriDetay"
            dr("NVAyiracDetay") = "NVAyiracDetay"
        End While
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oCon.Close()
        oCon = Nothing
    End Sub
    Private Sub cbSablonYeri_Doldur()
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim ds As New DataSet
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM SablonYeri", oCon)
        oAdapter.Fill(ds, "SablonYeri")
        cbSablonYeri.DisplayMember = "SablonYeriAd"
        cbSablonYeri.ValueMember = "SablonYeriRef"
        cbSablonYeri.DataSource = ds.Tables("SablonYeri")
        ' An empty SablonYeri table makes this throw. During Load, that error is shown and logged
        ' by the catch below.
        cbSablonYeri.SelectedIndex = 0
    End Sub
    Private Sub cbSablonTip_Doldur()
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim ds As New DataSet

        oCon.ConnectionString = cnnStr
        oCon.Open()
        oAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM SablonTip", oCon)
        oAdapter.Fill(ds, "SablonTip")
        cbSablonTip.DisplayMember = "SablonTipAd"
        cbSablonTip.ValueMember = "SablonTipRef"
        cbSablonTip.DataSource = ds.Tables("SablonTip")
        cbSablonTip.SelectedIndex = 0
    End Sub
    Private Sub cbSablonRef_Doldur(ByVal pYerRef As Integer, ByVal pTipRef As Integer)
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim ds As New DataSet
        Dim str As String
        oCon.ConnectionString = cnnStr
        oCon.Open()
        str = "SELECT * FROM SablonExp WHERE SablonYeri = " & pYerRef & " AND SablonTip = " & pTipRef & " ORDER BY SablonAdi"
        oAdapter = New OleDb.OleDbDataAdapter(str, oCon)
        oAdapter.Fill(ds, "Sablon")
        cbSablonRef.DisplayMember = "SablonAdi"
        cbSablonRef.ValueMember = "SablonRef"
        cbSablonRef.DataSource = ds.Tables("Sablon")
        ' SelectedIndex = 0 throws on an empty list. When no template matches, pSablonExpRef keeps
        ' whatever value it had before.
        If cbSablonRef.Items.Count > 0 Then
            cbSablonRef.SelectedIndex = 0
            pSablonExpRef = CInt(cbSablonRef.SelectedValue)
        End If
        oAdapter.Dispose()
        oCon.Close()
        oCon = Nothing
    End Sub
    Private Sub cbKolonYeriRef_Doldur()
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim ds As New DataSet

        oCon.ConnectionString = cnnStr
        oCon.Open()
        oAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM SablonExpKolonYeri", oCon)
        oAdapter.Fill(ds, "SablonExpKolonYeri")
        cbKolonYeriRef.DisplayMember = "KolonYeriAd"
        cbKolonYeriRef.ValueMember = "KolonYeriRef"
        cbKolonYeriRef.DataSource = ds.Tables("SablonExpKolonYeri")
        cbKolonYeriRef.SelectedIndex = 0
    End Sub
    Private Sub cbKolonAdi_Doldur()

    End Sub

    Private Sub frmSablonExp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This registers the open instance. It is cleared again in the Disposed handler.
            cls_Forms.fSablonExp = Me
            cbSablonYeri_Doldur()
            cbSablonTip_Doldur()
            ' SablonYeri and SablonTip must be filled before this call, because their selected
            ' values choose which templates are listed.
            cbSablonRef_Doldur(CInt(cbSablonYeri.SelectedValue), CInt(cbSablonTip.SelectedValue))
        Catch ex As Exception
            ' On any load failure, the form stays open with whatever lists were filled before the
            ' error.
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) _
                           & "Hata fonksiyonu : frmSablonExp_Load()" _
                           & Chr(13) & "Hata oluştu" _
                           & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub frmSablonExp_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fSablonExp = Nothing
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        ' btnCikis is also the form's CancelButton, so Esc closes the form the same way.
        Me.Close()
    End Sub

End Class
