Imports CysaRo

''' <summary>
''' Edits the rows of SablonExp and their columns in SablonExpDetay. The user picks a place and a
''' type, and the template's columns are loaded into dsTmp. Columns are added or removed in memory
''' only, and sablonKaydet writes the whole set back in one transaction.
''' </summary>
Public Class frmSablonExp
    ''' <summary>
    ''' Holds the ref of the template being edited. sablonKaydet reads it to choose between INSERT
    ''' and UPDATE, sablonSil deletes by it, and sablonYukle uses it to choose which query fills
    ''' dsTmp.
    ''' </summary>
    Dim pSablonExpRef As Integer = 0 '- 0 default state yeni olusacak demek.
    ''' <summary>
    ''' Holds only the table SablonExpTemp. Rows with Varmi 1 are the template's columns and rows
    ''' with Varmi 0 are columns still free to add. Nothing reaches the database until sablonKaydet
    ''' runs.
    ''' </summary>
    Dim dsTmp As New DataSet
    ''' <summary>
    ''' Holds the current separator. ayiracGoster and rbAyirac_CheckedChanged keep it in step with
    ''' the radio buttons, and sablonKaydet stores it in SablonExp.Ayirac.
    ''' </summary>
    Dim ayirac As String = ";"
    ''' <summary>
    ''' While this is True, the SelectedIndexChanged handlers of the combos return at once, so
    ''' refilling a list from code does not start a reload. It starts True so that filling the lists
    ''' during Load raises nothing.
    ''' </summary>
    Dim fLoad As Boolean = True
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
            ' For a saved template only the template ref filters the rows, so pYerRef is not used
            ' on this path.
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
    ''' <summary>
    ''' Must run after dsTmp_Yarat, because it adds rows to the table that call creates.
    ''' </summary>
    Private Sub dsTmp_DoldurOzel(ByVal pSblExpRef As Integer)
        Dim oCon As New OleDb.OleDbConnection
        Dim oReader As OleDb.OleDbDataReader
        Dim oComm As OleDb.OleDbCommand
        Dim str As String
        Dim dr As DataRow
        ' The template's own columns (KolonOzel 1) are not in SablonExpTemp, so they are added to
        ' the table here, as part of the template (Varmi 1).
        str = "SELECT * FROM SablonExpDetay WHERE SablonExpRef = " & pSblExpRef & " AND KolonOzel =1"
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oComm = New OleDb.OleDbCommand(str, oCon)
        oReader = oComm.ExecuteReader

        While oReader.Read
            dr = dsTmp.Tables("SablonExpTemp").NewRow
            dr("SablonExpRef") = oReader("SablonExpRef").ToString
            dr("KolonAdi") = oReader("KolonAdi")
            dr("KolonAciklama") = oReader("KolonAciklama")
            dr("KolonYeriRef") = oReader("KolonYeriRef")
            dr("KolonOzel") = oReader("KolonOzel")
            dr("Varmi") = 1
            ' The stored Baslangic, Uzunluk and the other fields go into the same *Detay columns
            ' that sablonKaydet writes back, so the template's own columns survive a save and
            ' reload unchanged.
            dr("BaslangicDetay") = oReader("Baslangic")
            dr("UzunlukDetay") = oReader("Uzunluk")
            dr("SiraNoDetay") = oReader("SiraNo")
            dr("VeriTipiDetay") = oReader("VeriTipi")
            dr("FormatTipiDetay") = oReader("FormatTipi")
            dr("BoslukDetay") = oReader("Bosluk")
            dr("BoslukYeriDetay") = oReader("BoslukYeri")
            dr("NVAyiracDetay") = oReader("NVAyirac")
            dsTmp.Tables("SablonExpTemp").Rows.Add(dr)
        End While
        oReader.Close()
        oCon.Close()
        oCon = Nothing
    End Sub
    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so that the first binding already
    ''' uses them. Setting DataSource raises SelectedIndexChanged, which fLoad suppresses during
    ''' Load.
    ''' </summary>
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
        ' As with the place list, an empty SablonTip table makes this throw.
        cbSablonTip.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Besides filling the list, this makes the first matching template the current one. This is
    ''' how Load opens a template at the start.
    ''' </summary>
    Private Sub cbSablonRef_Doldur(ByVal pYerRef As Integer, ByVal pTipRef As Integer)
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim ds As New DataSet
        Dim str As String
        oCon.ConnectionString = cnnStr
        oCon.Open()
        ' For example, with place 2 and type 1, only templates having SablonYeri 2 and SablonTip 1
        ' are listed, sorted by name.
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
        ' Selecting the first column place here gives cbKolonAdi_Doldur a filter value before
        ' sablonYukle calls it.
        cbKolonYeriRef.SelectedIndex = 0
    End Sub
    ' The columns of the chosen column place that the template does not hold yet.
    Private Sub cbKolonAdi_Doldur()
        ' dsTmp_Yarat replaces the table on every reload, so the view is rebuilt each time instead
        ' of being kept. For example, with column place 3 selected, only rows having Varmi 0 and
        ' KolonYeriRef 3 are offered.
        Dim dv As New DataView(dsTmp.Tables("SablonExpTemp"))
        dv.RowFilter = "Varmi = 0 AND KolonYeriRef = " & n2i(cbKolonYeriRef.SelectedValue)
        cbKolonAdi.DisplayMember = "KolonAciklama"
        cbKolonAdi.ValueMember = "KolonAdi"
        cbKolonAdi.DataSource = dv
    End Sub

    ' The template's columns in SiraNoDetay order, numbered again from 1. In a fixed template each
    ' column starts where the previous one ends.
    Private Sub lvSablon_Doldur()
        Dim dr As DataRow
        Dim itm As ListViewItem
        Dim bas As Integer = 1
        Dim k As Integer = 0

        lvSablon.Items.Clear()
        ' The values are written back into the rows, and sablonKaydet relies on them, which is why
        ' it calls this first. Rows removed with Delete are left out, because Select returns only
        ' current rows. For example, with SiraNoDetay values 1, 3, 4 left after a removal, the
        ' rows become 1, 2, 3.
        For Each dr In dsTmp.Tables("SablonExpTemp").Select("Varmi = 1", "SiraNoDetay")
            k += 1
            dr("SiraNoDetay") = k
            itm = lvSablon.Items.Add(dr("KolonAdi").ToString)
            itm.SubItems.Add(dr("KolonAciklama").ToString)
            If n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_FIXED Then
                ' For example, fixed columns of length 5, 10 and 3 get the starts 1, 6 and 16.
                dr("BaslangicDetay") = bas
                itm.SubItems.Add(bas.ToString)
                bas += n2i(dr("UzunlukDetay"))
            Else
                ' A delimited template has no positions, so the start is stored as 0 and shown as
                ' blank.
                dr("BaslangicDetay") = 0
                itm.SubItems.Add("")
            End If
            itm.SubItems.Add(dr("UzunlukDetay").ToString)
        Next
    End Sub

    ' Reads the columns of the place; those of the chosen template (pSablonExpRef) come marked.
    Private Sub sablonYukle()
        dsTmp_Yarat(CInt(cbSablonYeri.SelectedValue), pSablonExpRef)
        If pSablonExpRef <> 0 Then
            dsTmp_DoldurOzel(pSablonExpRef)
            ' The selected item of cbSablonRef must be the row of pSablonExpRef.
            ' cbSablonRef_Doldur, sablonSec and cbSablonRef_SelectedIndexChanged set the two
            ' together.
            ayiracGoster(CType(cbSablonRef.SelectedItem, DataRowView).Row("Ayirac").ToString)
        Else
            ayiracGoster(";")
        End If
        lvSablon_Doldur()
        cbKolonAdi_Doldur()
    End Sub

    ' Lists the templates of the place and type again and shows pSelRef, or the first of them, or
    ' a new template when there is none.
    Private Sub sablonSec(ByVal pSelRef As Integer)
        Dim i As Integer
        ' Keeps cbSablonRef_SelectedIndexChanged from loading each template in turn while the list
        ' is rebuilt and reselected.
        fLoad = True
        pSablonExpRef = 0
        cbSablonRef_Doldur(CInt(cbSablonYeri.SelectedValue), CInt(cbSablonTip.SelectedValue))
        For i = 0 To cbSablonRef.Items.Count - 1
            If n2i(CType(cbSablonRef.Items(i), DataRowView)("SablonRef")) = pSelRef Then
                cbSablonRef.SelectedIndex = i
                pSablonExpRef = pSelRef
            End If
        Next
        If pSablonExpRef = 0 Then
            ' When no template exists, the name box is cleared so that the user can type the name
            ' of a new one.
            cbSablonRef.SelectedIndex = -1
            cbSablonRef.Text = ""
        End If
        fLoad = False
        ' The separator group is enabled only for delimited templates.
        gbAyirac.Enabled = (n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_DELIM)
        sablonYukle()
    End Sub

    ''' <summary>
    ''' Checking a radio button raises rbAyirac_CheckedChanged, and setting txtDiger raises it too.
    ''' The final assignment keeps the value shown here. For example, an empty or all-blank value
    ''' shows as ";" with rbDiger checked.
    ''' </summary>
    Private Sub ayiracGoster(ByVal pAyirac As String)
        If pAyirac = vbTab Then
            rbTab.Checked = True
        ElseIf pAyirac = "," Then
            rbVgul.Checked = True
        ElseIf pAyirac = " " Then
            rbBosluk.Checked = True
        Else
            If pAyirac.Trim = "" Then pAyirac = ";"
            txtDiger.Text = pAyirac
            rbDiger.Checked = True
        End If
        ayirac = pAyirac
    End Sub

    ' Writes the detail fields of the left panel into the row and puts it last in the template.
    Private Sub kolonDetayYaz(ByVal dr As DataRow)
        dr("Varmi") = 1
        ' For example, with 3 columns listed, the new one gets 4. lvSablon_Doldur then numbers all
        ' rows again and fills BaslangicDetay, which this method does not set.
        dr("SiraNoDetay") = lvSablon.Items.Count + 1
        dr("UzunlukDetay") = n2i(txtUzunluk.Text)
        dr("VeriTipiDetay") = cbVeriTipi.Text
        dr("FormatTipiDetay") = cbFormatTipi.Text
        dr("BoslukDetay") = txtBosluk.Text
        ' When no side is selected, the index -1 is stored as 0, the first entry.
        dr("BoslukYeriDetay") = Math.Max(cbBoslukYeri.SelectedIndex, 0)
        dr("NVAyiracDetay") = txtAyirac.Text
    End Sub

    ''' <summary>
    ''' Only fixed templates need a length, because their start positions are summed from the
    ''' lengths. A length below 1 is rejected with a message.
    ''' </summary>
    Private Function kolonDetayGecerli() As Boolean
        If n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_FIXED And n2i(txtUzunluk.Text) < 1 Then
            MessageBox.Show("Lütfen Uzunluk giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    Private Sub sablonKaydet()
        Dim oCon As New OleDb.OleDbConnection
        Dim oComm As OleDb.OleDbCommand
        Dim trn As OleDb.OleDbTransaction
        Dim dr As DataRow
        Dim sRef As Integer = pSablonExpRef

        ' Renumbers SiraNoDetay and recomputes BaslangicDetay from the current lengths before
        ' anything is written.
        lvSablon_Doldur()
        ' The new ref is obtained before the transaction starts, so it is taken even if the save
        ' later fails.
        If sRef = 0 Then sRef = CInt(SonnumVer("SablonExp"))
        oCon.ConnectionString = cnnStr
        oCon.Open()
        trn = oCon.BeginTransaction
        Try
            oComm = New OleDb.OleDbCommand("", oCon)
            oComm.Transaction = trn
            If pSablonExpRef = 0 Then
                ' OleDb binds the ? markers by position and ignores the parameter names, so the
                ' AddWithValue calls must follow the order of the markers. In the UPDATE,
                ' SablonRef comes last to match its WHERE marker.
                oComm.CommandText = "INSERT INTO SablonExp (SablonRef, SablonAdi, SablonYeri, SablonTip, Ayirac) VALUES (?, ?, ?, ?, ?)"
                oComm.Parameters.AddWithValue("@SablonRef", sRef)
                oComm.Parameters.AddWithValue("@SablonAdi", cbSablonRef.Text.Trim)
                oComm.Parameters.AddWithValue("@SablonYeri", n2i(cbSablonYeri.SelectedValue))
                oComm.Parameters.AddWithValue("@SablonTip", n2i(cbSablonTip.SelectedValue))
                oComm.Parameters.AddWithValue("@Ayirac", ayirac)
            Else
                oComm.CommandText = "UPDATE SablonExp SET SablonAdi = ?, Ayirac = ? WHERE SablonRef = ?"
                oComm.Parameters.AddWithValue("@SablonAdi", cbSablonRef.Text.Trim)
                oComm.Parameters.AddWithValue("@Ayirac", ayirac)
                oComm.Parameters.AddWithValue("@SablonRef", sRef)
            End If
            oComm.ExecuteNonQuery()

            ' The command is reused, so old parameters must be cleared, or they would shift the
            ' positions of the new ones.
            oComm.Parameters.Clear()
            ' The details are replaced as a whole: every old row of the template is deleted, and
            ' the current set is inserted in SiraNoDetay order.
            oComm.CommandText = "DELETE FROM SablonExpDetay WHERE SablonExpRef = ?"
            oComm.Parameters.AddWithValue("@SablonExpRef", sRef)
            oComm.ExecuteNonQuery()

            oComm.CommandText = "INSERT INTO SablonExpDetay (SablonExpRef, KolonAdi, KolonAciklama, KolonYeriRef, KolonOzel, Baslangic, Uzunluk, SiraNo, VeriTipi, FormatTipi, Bosluk, BoslukYeri, NVAyirac)"
            oComm.CommandText &= " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            For Each dr In dsTmp.Tables("SablonExpTemp").Select("Varmi = 1", "SiraNoDetay")
                oComm.Parameters.Clear()
                oComm.Parameters.AddWithValue("@SablonExpRef", sRef)
                oComm.Parameters.AddWithValue("@KolonAdi", dr("KolonAdi").ToString)
                oComm.Parameters.AddWithValue("@KolonAciklama", dr("KolonAciklama").ToString)
                oComm.Parameters.AddWithValue("@KolonYeriRef", n2i(dr("KolonYeriRef")))
                oComm.Parameters.AddWithValue("@KolonOzel", n2i(dr("KolonOzel")))
                oComm.Parameters.AddWithValue("@Baslangic", n2i(dr("BaslangicDetay")))
                oComm.Parameters.AddWithValue("@Uzunluk", n2i(dr("UzunlukDetay")))
                oComm.Parameters.AddWithValue("@SiraNo", n2i(dr("SiraNoDetay")))
                oComm.Parameters.AddWithValue("@VeriTipi", dr("VeriTipiDetay").ToString)
                oComm.Parameters.AddWithValue("@FormatTipi", dr("FormatTipiDetay").ToString)
                oComm.Parameters.AddWithValue("@Bosluk", dr("BoslukDetay").ToString)
                oComm.Parameters.AddWithValue("@BoslukYeri", n2i(dr("BoslukYeriDetay")))
                oComm.Parameters.AddWithValue("@NVAyirac", dr("NVAyiracDetay").ToString)
                oComm.ExecuteNonQuery()
            Next
            trn.Commit()
            oComm.Dispose()
        Catch ex As Exception
            ' A failure undoes the header change and the detail rows together. The error is then
            ' thrown on to the caller's handler, so the success message is not shown.
            trn.Rollback()
            Throw
        Finally
            oCon.Close()
        End Try
        ' Only reached after a commit. It reloads the lists and reselects the saved template by
        ' its ref, which covers a new one as well.
        sablonSec(sRef)
    End Sub

    ''' <summary>
    ''' Deletes the detail rows first and then the header row. The same parameter serves both
    ''' commands, because each has one marker for the same ref. Afterwards sablonSec(0) shows the
    ''' first remaining template of the place and type, or an empty new one.
    ''' </summary>
    Private Sub sablonSil()
        Dim oCon As New OleDb.OleDbConnection
        Dim oComm As OleDb.OleDbCommand
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oComm = New OleDb.OleDbCommand("DELETE FROM SablonExpDetay WHERE SablonExpRef = ?", oCon)
        oComm.Parameters.AddWithValue("@SablonExpRef", pSablonExpRef)
        oComm.ExecuteNonQuery()
        oComm.CommandText = "DELETE FROM SablonExp WHERE SablonRef = ?"
        oComm.ExecuteNonQuery()
        oComm.Dispose()
        oCon.Close()
        sablonSec(0)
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
            cbKolonYeriRef_Doldur()
            ' These strings must match the VeriTipi values of the place columns, because
            ' cbKolonAdi_SelectedIndexChanged selects the type by its text.
            cbVeriTipi.Items.AddRange(New String() {"System.String", "System.Double", "System.Int32", "System.DateTime"})
            cbBoslukYeri.Items.AddRange(New String() {"Sol", "Sağ"})
            cbBoslukYeri.SelectedIndex = 0
            ' From here on, changes the user makes to the combos reload the data.
            fLoad = False
            gbAyirac.Enabled = (n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_DELIM)
            sablonYukle()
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

    ''' <summary>
    ''' Serves both the place and the type combo. Either change lists the templates of the new pair
    ''' and opens the first one.
    ''' </summary>
    Private Sub cbSablonYeri_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSablonYeri.SelectedIndexChanged, cbSablonTip.SelectedIndexChanged
        If fLoad Then Exit Sub
        Try
            sablonSec(0)
        Catch ex As Exception
            hataGoster(Me, "cbSablonYeri_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cbSablonRef_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSablonRef.SelectedIndexChanged
        ' -1 also comes while a new template's name is typed; the columns are kept then.
        If fLoad Or cbSablonRef.SelectedIndex = -1 Then Exit Sub
        Try
            ' Only this handler and the list fills change the current template. The columns come
            ' from the database again, so unsaved changes are lost.
            pSablonExpRef = CInt(cbSablonRef.SelectedValue)
            sablonYukle()
        Catch ex As Exception
            hataGoster(Me, "cbSablonRef_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cbKolonYeriRef_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbKolonYeriRef.SelectedIndexChanged
        If fLoad Then Exit Sub
        cbKolonAdi_Doldur()
    End Sub

    ' A chosen column brings its type and length as the defaults of its detail fields.
    Private Sub cbKolonAdi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbKolonAdi.SelectedIndexChanged
        ' The list is empty, or has no selection, when the filter leaves no free column.
        If cbKolonAdi.SelectedIndex = -1 Then Exit Sub
        Dim drv As DataRowView = CType(cbKolonAdi.SelectedItem, DataRowView)
        ' Setting the type raises cbVeriTipi_SelectedIndexChanged, which refills the format list
        ' for that type.
        cbVeriTipi.SelectedItem = drv("VeriTipi").ToString
        txtUzunluk.Text = n2i(drv("Uzunluk")).ToString
    End Sub

    ''' <summary>
    ''' For example, System.Double offers "0.00", "#,##0.00" and "0", with the first one selected.
    ''' Any other type gets a single empty entry, so selecting index 0 never fails.
    ''' </summary>
    Private Sub cbVeriTipi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbVeriTipi.SelectedIndexChanged
        cbFormatTipi.Items.Clear()
        Select Case cbVeriTipi.Text
            Case "System.DateTime"
                cbFormatTipi.Items.AddRange(New String() {"dd.MM.yyyy", "dd/MM/yyyy", "yyyyMMdd", "ddMMyyyy"})
            Case "System.Double"
                cbFormatTipi.Items.AddRange(New String() {"0.00", "#,##0.00", "0"})
            Case Else
                cbFormatTipi.Items.Add("")
        End Select
        cbFormatTipi.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Unchecking a button raises this handler as well, but only the checked button sets the value.
    ''' Typing in txtDiger changes ayirac only while rbDiger is checked.
    ''' </summary>
    Private Sub rbAyirac_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTab.CheckedChanged, rbVgul.CheckedChanged, rbBosluk.CheckedChanged, rbDiger.CheckedChanged, txtDiger.TextChanged
        If rbTab.Checked Then ayirac = vbTab
        If rbVgul.Checked Then ayirac = ","
        If rbBosluk.Checked Then ayirac = " "
        If rbDiger.Checked Then ayirac = txtDiger.Text
    End Sub

    Private Sub btnEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEkle.Click
        Try
            If cbKolonAdi.SelectedIndex = -1 Or Not kolonDetayGecerli() Then Exit Sub
            ' The row shown in the combo is marked as part of the template. After the list is
            ' refilled it no longer appears among the free columns.
            kolonDetayYaz(CType(cbKolonAdi.SelectedItem, DataRowView).Row)
            lvSablon_Doldur()
            cbKolonAdi_Doldur()
        Catch ex As Exception
            hataGoster(Me, "btnEkle_Click", ex)
        End Try
    End Sub

    ' A column of the template's own is dropped; a column of the place goes back to the list.
    Private Sub btnCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikar.Click
        Dim dr As DataRow
        Try
            If lvSablon.SelectedItems.Count = 0 Then Exit Sub
            For Each dr In dsTmp.Tables("SablonExpTemp").Select("Varmi = 1")
                If dr("KolonAdi").ToString = lvSablon.SelectedItems(0).Text Then
                    ' Matching is by the text of the first selected item. A place column set to
                    ' Varmi 0 reappears in cbKolonAdi when its column place is the one shown.
                    If n2i(dr("KolonOzel")) = 1 Then dr.Delete() Else dr("Varmi") = 0
                End If
            Next
            lvSablon_Doldur()
            cbKolonAdi_Doldur()
        Catch ex As Exception
            hataGoster(Me, "btnCikar_Click", ex)
        End Try
    End Sub

    ' A column of the template's own, named in txtKolonAdi, with the detail fields of the panel.
    Private Sub btnYeniKolon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeniKolon.Click
        Dim dr As DataRow
        Try
            If txtKolonAdi.Text.Trim = "" Or Not kolonDetayGecerli() Then Exit Sub
            ' Every row is checked, including place columns not in the template, so a new column
            ' cannot take the name of any column of the place.
            For Each dr In dsTmp.Tables("SablonExpTemp").Select()
                If dr("KolonAdi").ToString = txtKolonAdi.Text.Trim Then
                    MessageBox.Show("Bu isimde bir kolon var", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Next
            dr = dsTmp.Tables("SablonExpTemp").NewRow
            dr("SablonExpRef") = pSablonExpRef
            dr("KolonAdi") = txtKolonAdi.Text.Trim
            dr("KolonAciklama") = txtKolonAdi.Text.Trim
            dr("KolonYeriRef") = n2i(cbKolonYeriRef.SelectedValue)
            ' KolonOzel 1 makes btnCikar delete this row instead of returning it to the free list.
            ' It also tells dsTmp_DoldurOzel to reload it from the details.
            dr("KolonOzel") = 1
            kolonDetayYaz(dr)
            dsTmp.Tables("SablonExpTemp").Rows.Add(dr)
            txtKolonAdi.Text = ""
            ' cbKolonAdi is not refilled, because the new row has Varmi 1 and would not appear
            ' there anyway.
            lvSablon_Doldur()
        Catch ex As Exception
            hataGoster(Me, "btnYeniKolon_Click", ex)
        End Try
    End Sub

    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            ' Clearing the selection would otherwise raise cbSablonRef_SelectedIndexChanged. With
            ' pSablonExpRef 0, sablonYukle loads every column of the place fresh with ";" as the
            ' separator, and a later save inserts a new template.
            fLoad = True
            pSablonExpRef = 0
            cbSablonRef.SelectedIndex = -1
            cbSablonRef.Text = ""
            fLoad = False
            sablonYukle()
            cbSablonRef.Focus()
        Catch ex As Exception
            hataGoster(Me, "btnYeni_Click", ex)
        End Try
    End Sub

    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            ' The name is taken from the text of the combo, so a typed name is used even when no
            ' item is selected.
            If cbSablonRef.Text.Trim = "" Then
                MessageBox.Show("Lütfen Şablon Adı giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If lvSablon.Items.Count = 0 Then
                MessageBox.Show("Lütfen şablona kolon ekleyiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Only delimited templates need a separator.
            If n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_DELIM And ayirac = "" Then
                MessageBox.Show("Lütfen Ayıraç belirtiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If MessageBox.Show("Şablon kaydedilecek" & Chr(13) & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            sablonKaydet()
            MessageBox.Show("İşlem başarıyla sonuçlandı!", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Catch ex As Exception
            hataGoster(Me, "btnKaydet_Click", ex)
        End Try
    End Sub

    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        Try
            ' A template that was never saved has nothing to delete. The confirmation defaults to
            ' its second button, No.
            If pSablonExpRef = 0 Then Exit Sub
            If MessageBox.Show("Şablon silinecek" & Chr(13) & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            sablonSil()
        Catch ex As Exception
            hataGoster(Me, "btnSil_Click", ex)
        End Try
    End Sub

End Class
