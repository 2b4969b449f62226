''' <summary>
''' Edits import templates. Each template belongs to a place (SablonYeri) and a type (SablonTip),
''' has a separator, and holds an ordered list of columns drawn from the place's candidate columns
''' in SablonTemp. It is stored as one Sablon row plus SablonDetay rows. Load fills the place and
''' type combos and then calls yerTipDegisti. That reloads the candidates and the template combo,
''' which either loads the chosen template through sablonYukle or clears the editor through
''' sablonYeni. The fLoad flag is raised around combo changes made in code, so their
''' SelectedIndexChanged handlers do not reload in the middle of a fill. pSablonRef decides whether
''' saving inserts or updates and whether delete runs.
''' </summary>
Public Class frmSablon
    Dim pSablonRef As Integer = 0 '- 0 ise yeni şablon kaydedilecek demek.
    ''' <summary>
    ''' The current separator. It is kept in step with the radio buttons by ayiracGoster and
    ''' rbAyirac_CheckedChanged, and it is written to Sablon.Ayirac on save.
    ''' </summary>
    Dim ayirac As String = ";"
    ''' <summary>
    ''' Holds only the SablonTemp table, which lists the candidate columns of the current place.
    ''' dsTmp_Yarat rebuilds it.
    ''' </summary>
    Dim dsTmp As New DataSet
    ''' <summary>
    ''' Starts True so that the SelectedIndexChanged events raised while Load fills the place and
    ''' type combos do not call yerTipDegisti before both combos hold data.
    ''' </summary>
    Dim fLoad As Boolean = True

    ''' <summary>
    ''' Binds the place combo to SablonYeri and selects its first row. SelectedIndex 0 needs the
    ''' table to have at least one row.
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
        cbSablonYeri.SelectedIndex = 0
        oAdapter.Dispose()
        oCon.Close()
    End Sub

    ''' <summary>
    ''' Binds the type combo to SablonTip. Its SelectedValue is compared with cSABLON_TIP_FIXED and
    ''' cSABLON_TIP_DELIM throughout the form.
    ''' </summary>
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
        oAdapter.Dispose()
        oCon.Close()
    End Sub

    ' Lists the templates of the chosen place and type, the way the import screens list them, and
    ' selects pSelRef when it is among them. An empty list leaves a new template (pSablonRef 0).
    Private Sub cbSablonRef_Doldur(Optional ByVal pSelRef As Integer = 0)
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        Dim ds As New DataSet
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oAdapter = New OleDb.OleDbDataAdapter("SELECT * FROM Sablon WHERE SablonYeri = ? AND SablonTip = ? ORDER BY SablonAdi", oCon)
        oAdapter.SelectCommand.Parameters.AddWithValue("@SablonYeri", n2i(cbSablonYeri.SelectedValue))
        oAdapter.SelectCommand.Parameters.AddWithValue("@SablonTip", n2i(cbSablonTip.SelectedValue))
        oAdapter.Fill(ds, "Sablon")
        oAdapter.Dispose()
        oCon.Close()

        ' The loop does not stop at a match, so with duplicate keys the last match wins. For
        ' example, if pSelRef matches row 2, sec becomes 2. If no row matches but rows exist, sec
        ' becomes 0, the first template by name. If there are no rows, sec stays -1.
        Dim i, sec As Integer
        sec = -1
        For i = 0 To ds.Tables("Sablon").Rows.Count - 1
            If n2i(ds.Tables("Sablon").Rows(i)("SablonRef")) = pSelRef Then sec = i
        Next
        If sec = -1 And ds.Tables("Sablon").Rows.Count > 0 Then sec = 0

        ' Binding the data and setting SelectedIndex raise cbSablonRef_SelectedIndexChanged. fLoad
        ' silences that handler, so the call below does the one load.
        fLoad = True
        cbSablonRef.DisplayMember = "SablonAdi"
        cbSablonRef.ValueMember = "SablonRef"
        cbSablonRef.DataSource = ds.Tables("Sablon")
        cbSablonRef.SelectedIndex = sec
        fLoad = False
        ' sablonYukle casts SelectedItem to a DataRowView, so it may only run when sec is at least
        ' 0.
        If sec = -1 Then sablonYeni() Else sablonYukle()
    End Sub

    ' The candidate columns of the place, as the import screens join them (SablonTemp.SablonYeri).
    Private Sub dsTmp_Yarat()
        Dim oAdapter As OleDb.OleDbDataAdapter
        Dim oCon As New OleDb.OleDbConnection
        ' Fill into an existing table would add rows to the old ones. The table is dropped so it
        ' holds only the current place's columns.
        If dsTmp.Tables.Count > 0 Then dsTmp.Tables.Remove("SablonTemp")
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oAdapter = New OleDb.OleDbDataAdapter("SELECT KolonAdi, KolonAciklama, Uzunluk FROM SablonTemp WHERE SablonYeri = ? ORDER BY SiraNo", oCon)
        oAdapter.SelectCommand.Parameters.AddWithValue("@SablonYeri", n2i(cbSablonYeri.SelectedValue))
        oAdapter.Fill(dsTmp, "SablonTemp")
        oAdapter.Dispose()
        oCon.Close()
    End Sub

    ' Fills the combo with the candidate columns that the template does not hold yet.
    Private Sub cbKolonAdi_Doldur()
        ' Clone copies only the schema. ImportRow then copies each candidate whose KolonAdi is not
        ' already an item in lvSablon, so a column can be added to a template only once.
        Dim dt As DataTable = dsTmp.Tables("SablonTemp").Clone
        Dim dr As DataRow
        For Each dr In dsTmp.Tables("SablonTemp").Rows
            If lvSablonBul(dr("KolonAdi").ToString) = -1 Then dt.ImportRow(dr)
        Next
        cbKolonAdi.DisplayMember = "KolonAciklama"
        cbKolonAdi.ValueMember = "KolonAdi"
        cbKolonAdi.DataSource = dt
    End Sub

    ''' <summary>
    ''' Finds a column by item Text, which holds KolonAdi. Returns the first matching index, or -1
    ''' if there is none.
    ''' </summary>
    Private Function lvSablonBul(ByVal pKolonAdi As String) As Integer
        Dim i As Integer
        For i = 0 To lvSablon.Items.Count - 1
            If lvSablon.Items(i).Text = pKolonAdi Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Every item gets four cells: name, description, start and length. Start and length are blank
    ''' unless the type is fixed, and SubItems(2) and (3) always exist for sablonKaydet to read.
    ''' </summary>
    Private Sub lvSablon_Ekle(ByVal pKolonAdi As String, ByVal pKolonAciklama As String, ByVal pBaslangic As Integer, ByVal pUzunluk As Integer)
        Dim itm As ListViewItem = lvSablon.Items.Add(pKolonAdi)
        itm.SubItems.Add(pKolonAciklama)
        If n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_FIXED Then
            itm.SubItems.Add(pBaslangic.ToString)
            itm.SubItems.Add(pUzunluk.ToString)
        Else
            itm.SubItems.Add("")
            itm.SubItems.Add("")
        End If
    End Sub

    ' Reads the chosen template: its separator and its columns in SiraNo order.
    Private Sub sablonYukle()
        Dim oCon As New OleDb.OleDbConnection
        Dim oComm As OleDb.OleDbCommand
        Dim oReader As OleDb.OleDbDataReader
        Dim str As String

        pSablonRef = n2i(cbSablonRef.SelectedValue)
        ' The separator comes from the Ayirac column of the row behind the selected combo item,
        ' not from a separate query.
        ayiracGoster(CType(cbSablonRef.SelectedItem, DataRowView).Row("Ayirac").ToString)

        lvSablon.Items.Clear()
        ' The inner join with SablonTemp, limited to the current place, supplies each column's
        ' description. A detail row whose KolonAdi has no candidate for this place is not listed.
        str = "SELECT SablonDetay.KolonAdi, SablonTemp.KolonAciklama, SablonDetay.Baslangic, SablonDetay.Uzunluk"
        str &= " FROM SablonDetay INNER JOIN SablonTemp ON SablonDetay.KolonAdi = SablonTemp.KolonAdi"
        str &= " WHERE SablonDetay.SablonRef = ? AND SablonTemp.SablonYeri = ? ORDER BY SablonDetay.SiraNo"
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oComm = New OleDb.OleDbCommand(str, oCon)
        oComm.Parameters.AddWithValue("@SablonRef", pSablonRef)
        oComm.Parameters.AddWithValue("@SablonYeri", n2i(cbSablonYeri.SelectedValue))
        oReader = oComm.ExecuteReader
        While oReader.Read
            lvSablon_Ekle(oReader("KolonAdi").ToString, oReader("KolonAciklama").ToString, n2i(oReader("Baslangic")), n2i(oReader("Uzunluk")))
        End While
        oReader.Close()
        oComm.Dispose()
        oCon.Close()
        ' Runs after the list is filled, so the loaded columns are left out of the add combo.
        cbKolonAdi_Doldur()
    End Sub

    Private Sub sablonYeni()
        pSablonRef = 0
        fLoad = True
        cbSablonRef.SelectedIndex = -1
        ' Clearing Text lets the user type the new template's name in the same combo.
        ' btnKaydet_Click and sablonKaydet read that name from cbSablonRef.Text.
        cbSablonRef.Text = ""
        fLoad = False
        lvSablon.Items.Clear()
        ayiracGoster(";")
        txtBaslangic.Text = "1"
        ' A length of 0 makes btnEkle_Click refuse a fixed column until the user enters a real
        ' length.
        txtUzunluk.Text = "0"
        cbKolonAdi_Doldur()
    End Sub

    Private Sub ayiracGoster(ByVal pAyirac As String)
        ' Tab and space are tested before the Trim check, because Trim would blank them and turn
        ' them into ";". For example, "|" checks rbDiger and puts "|" in txtDiger, and "" becomes
        ' ";".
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
        ' Checking a radio button above also sets ayirac through rbAyirac_CheckedChanged. This
        ' line sets it again to the normalized value.
        ayirac = pAyirac
    End Sub

    ' The place and type choose the candidate columns and which fields apply: the separator for
    ' delimited templates, start and length for fixed ones.
    Private Sub yerTipDegisti()
        Dim sabit As Boolean = (n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_FIXED)
        gbAyirac.Enabled = Not sabit
        txtBaslangic.Enabled = sabit
        txtUzunluk.Enabled = sabit
        ' dsTmp_Yarat must run before cbSablonRef_Doldur, because sablonYukle and sablonYeni both
        ' call cbKolonAdi_Doldur, which reads dsTmp.
        lvSablon.Items.Clear()
        dsTmp_Yarat()
        cbSablonRef_Doldur()
    End Sub

    Private Sub sablonKaydet()
        Dim oCon As New OleDb.OleDbConnection
        Dim oComm As OleDb.OleDbCommand
        Dim trn As OleDb.OleDbTransaction
        Dim yeni As Boolean = (pSablonRef = 0)
        Dim sRef As Integer = pSablonRef
        Dim i As Integer

        ' A new template takes its key from SonnumVer before the transaction opens. An existing
        ' one keeps pSablonRef.
        If yeni Then sRef = CInt(SonnumVer("Sablon"))
        oCon.ConnectionString = cnnStr
        oCon.Open()
        trn = oCon.BeginTransaction
        Try
            oComm = New OleDb.OleDbCommand("", oCon)
            oComm.Transaction = trn
            If yeni Then
                oComm.CommandText = "INSERT INTO Sablon (SablonRef, SablonAdi, SablonYeri, SablonTip, Ayirac) VALUES (?, ?, ?, ?, ?)"
                oComm.Parameters.AddWithValue("@SablonRef", sRef)
                oComm.Parameters.AddWithValue("@SablonAdi", cbSablonRef.Text.Trim)
                oComm.Parameters.AddWithValue("@SablonYeri", n2i(cbSablonYeri.SelectedValue))
                oComm.Parameters.AddWithValue("@SablonTip", n2i(cbSablonTip.SelectedValue))
                oComm.Parameters.AddWithValue("@Ayirac", ayirac)
            Else
                ' An update changes only the name and the separator. The place and type stored at
                ' insert stay as they were.
                oComm.CommandText = "UPDATE Sablon SET SablonAdi = ?, Ayirac = ? WHERE SablonRef = ?"
                oComm.Parameters.AddWithValue("@SablonAdi", cbSablonRef.Text.Trim)
                oComm.Parameters.AddWithValue("@Ayirac", ayirac)
                oComm.Parameters.AddWithValue("@SablonRef", sRef)
            End If
            oComm.ExecuteNonQuery()

            ' OleDb parameters are matched by position, so the list is cleared before each new
            ' statement. The details are deleted and rewritten, so removed or reordered columns
            ' leave no old rows behind.
            oComm.Parameters.Clear()
            oComm.CommandText = "DELETE FROM SablonDetay WHERE SablonRef = ?"
            oComm.Parameters.AddWithValue("@SablonRef", sRef)
            oComm.ExecuteNonQuery()

            ' SiraNo is the list order: the delimited screens map the file's fields by it.
            oComm.CommandText = "INSERT INTO SablonDetay (SablonRef, KolonAdi, SiraNo, Baslangic, Uzunluk) VALUES (?, ?, ?, ?, ?)"
            ' For example, three items are stored with SiraNo 1, 2 and 3, in the order they have
            ' in the list.
            For i = 0 To lvSablon.Items.Count - 1
                oComm.Parameters.Clear()
                oComm.Parameters.AddWithValue("@SablonRef", sRef)
                oComm.Parameters.AddWithValue("@KolonAdi", lvSablon.Items(i).Text)
                oComm.Parameters.AddWithValue("@SiraNo", i + 1)
                oComm.Parameters.AddWithValue("@Baslangic", n2i(lvSablon.Items(i).SubItems(2).Text))
                oComm.Parameters.AddWithValue("@Uzunluk", n2i(lvSablon.Items(i).SubItems(3).Text))
                oComm.ExecuteNonQuery()
            Next
            trn.Commit()
            oComm.Dispose()
        Catch ex As Exception
            ' The rollback undoes the header and detail changes together. The rethrow lets
            ' btnKaydet_Click report the error and skip its success message. Finally closes the
            ' connection in both cases.
            trn.Rollback()
            Throw
        Finally
            oCon.Close()
        End Try
        ' Runs only after a commit, and reselects the saved template by sRef.
        cbSablonRef_Doldur(sRef)
    End Sub

    Private Sub sablonSil()
        Dim oCon As New OleDb.OleDbConnection
        Dim oComm As OleDb.OleDbCommand
        oCon.ConnectionString = cnnStr
        oCon.Open()
        oComm = New OleDb.OleDbCommand("DELETE FROM SablonDetay WHERE SablonRef = ?", oCon)
        oComm.Parameters.AddWithValue("@SablonRef", pSablonRef)
        oComm.ExecuteNonQuery()
        oComm.CommandText = "DELETE FROM Sablon WHERE SablonRef = ?"
        oComm.ExecuteNonQuery()
        oComm.Dispose()
        oCon.Close()
        cbSablonRef_Doldur()
    End Sub


    Private Sub frmSablon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This registers the open instance. It is cleared again in the Disposed handler.
            cls_Forms.fSablon = Me
            cbSablonYeri_Doldur()
            cbSablonTip_Doldur()
            ' Lowered before yerTipDegisti so that later user changes of place or type reach their
            ' handler.
            fLoad = False
            yerTipDegisti()
        Catch ex As Exception
            hataGoster(Me, "frmSablon_Load", ex)
        End Try
    End Sub

    Private Sub frmSablon_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fSablon = Nothing
    End Sub

    ''' <summary>
    ''' One handler serves both combos, because a change of either one changes the candidate columns
    ''' and the template list.
    ''' </summary>
    Private Sub cbSablonYeri_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSablonYeri.SelectedIndexChanged, cbSablonTip.SelectedIndexChanged
        If fLoad Then Exit Sub
        Try
            yerTipDegisti()
        Catch ex As Exception
            hataGoster(Me, "cbSablonYeri_SelectedIndexChanged", ex)
        End Try
    End Sub

    Private Sub cbSablonRef_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSablonRef.SelectedIndexChanged
        ' -1 also comes while a new template's name is typed; the list is kept then.
        If fLoad Or cbSablonRef.SelectedIndex = -1 Then Exit Sub
        Try
            sablonYukle()
        Catch ex As Exception
            hataGoster(Me, "cbSablonRef_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Also handles txtDiger.TextChanged, so each keystroke in the "other" box updates ayirac while
    ''' rbDiger is checked. An empty box gives "", which btnKaydet_Click rejects for delimited
    ''' templates.
    ''' </summary>
    Private Sub rbAyirac_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTab.CheckedChanged, rbVgul.CheckedChanged, rbBosluk.CheckedChanged, rbDiger.CheckedChanged, txtDiger.TextChanged
        If rbTab.Checked Then ayirac = vbTab
        If rbVgul.Checked Then ayirac = ","
        If rbBosluk.Checked Then ayirac = " "
        If rbDiger.Checked Then ayirac = txtDiger.Text
    End Sub

    Private Sub btnEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEkle.Click
        Try
            If cbKolonAdi.SelectedIndex = -1 Then Exit Sub
            ' For fixed templates both start and length must be at least 1. Delimited templates
            ' ignore the two boxes.
            If n2i(cbSablonTip.SelectedValue) = cSABLON_TIP_FIXED And (n2i(txtBaslangic.Text) < 1 Or n2i(txtUzunluk.Text) < 1) Then
                MessageBox.Show("Lütfen Başlangıç ve Uzunluk giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            lvSablon_Ekle(cbKolonAdi.SelectedValue.ToString, cbKolonAdi.Text, n2i(txtBaslangic.Text), n2i(txtUzunluk.Text))
            ' The next field of a fixed line usually starts where this one ends.
            txtBaslangic.Text = CStr(n2i(txtBaslangic.Text) + n2i(txtUzunluk.Text))
            cbKolonAdi_Doldur()
        Catch ex As Exception
            hataGoster(Me, "btnEkle_Click", ex)
        End Try
    End Sub

    Private Sub btnCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikar.Click
        Try
            If lvSablon.SelectedItems.Count = 0 Then Exit Sub
            lvSablon.Items.Remove(lvSablon.SelectedItems(0))
            ' The removed column becomes a candidate in the add combo again.
            cbKolonAdi_Doldur()
        Catch ex As Exception
            hataGoster(Me, "btnCikar_Click", ex)
        End Try
    End Sub

    Private Sub btnYukari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYukari.Click, btnAsagi.Click
        If lvSablon.SelectedItems.Count = 0 Then Exit Sub
        Dim itm As ListViewItem = lvSablon.SelectedItems(0)
        ' One handler serves both buttons, and sender decides the direction. For example, moving
        ' up from index 0 gives -1, and the next line exits.
        Dim i As Integer = itm.Index + If(sender Is btnYukari, -1, 1)
        If i < 0 Or i > lvSablon.Items.Count - 1 Then Exit Sub
        lvSablon.Items.Remove(itm)
        lvSablon.Items.Insert(i, itm)
        ' Reselects the moved item, so repeated clicks keep moving the same column.
        itm.Selected = True
    End Sub

    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            sablonYeni()
            cbSablonRef.Focus()
        Catch ex As Exception
            hataGoster(Me, "btnYeni_Click", ex)
        End Try
    End Sub

    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            If cbSablonRef.Text.Trim = "" Then
                MessageBox.Show("Lütfen Şablon Adı giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If lvSablon.Items.Count = 0 Then
                MessageBox.Show("Lütfen şablona kolon ekleyiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Only delimited templates need a separator. Fixed ones are cut by start and length.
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
            ' A template that was never saved has nothing to delete. Button2 makes No the default
            ' answer in the confirmation.
            If pSablonRef = 0 Then Exit Sub
            If MessageBox.Show("Şablon silinecek" & Chr(13) & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            sablonSil()
        Catch ex As Exception
            hataGoster(Me, "btnSil_Click", ex)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        ' btnCikis is also the form's CancelButton, so Esc closes the form the same way.
        Me.Close()
    End Sub

End Class
