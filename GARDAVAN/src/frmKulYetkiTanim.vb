Imports System.Data.OleDb

''' <summary>
''' Edits one user's rights per firm in memory and saves the net changes. The user and firm combo
''' boxes pick a slice of the matrix held in dsKY, and two trees show the operations not held and
''' held. Ekle and Çıkar flip Varmi on the ticked operations and rebuild both trees, and Kaydet
''' turns the differences from the loaded state into inserts and deletes. Changing the user reloads
''' the matrix, while changing the firm only refilters it. fLoad and nLock stop tick changes made by
''' the code from cascading through the check handlers.
''' </summary>
Public Class frmKulYetkiTanim

#Region "Değişken Tanımlamalar"
    ' The whole matrix of the chosen user, all firms: Varmi 0 not granted, otherwise granted.
    Private dsKY As New DataSet
    ''' <summary>
    ''' Set while tv_AfterCheck propagates ticks, so the AfterCheck events raised by its own Checked
    ''' assignments return at once instead of bouncing between a parent and its children.
    ''' </summary>
    Private nLock As Boolean = False
    ''' <summary>
    ''' Starts True so no check handler acts before Load has filled the trees the first time.
    ''' </summary>
    Private fLoad As Boolean = True
#End Region

#Region "Doldurma İşlemleri"
    Private Sub cbFirmaDoldur()
        Dim Cnn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Cnn.ConnectionString = cnnStr
        Cnn.Open()
        da = New OleDbDataAdapter("SELECT FirmaRef, FirmaAd FROM Firma WHERE FirmaRef > 0 AND Silindi = 0 ORDER BY FirmaAd", Cnn)
        da.Fill(ds, "Firma")
        cbFirma.DisplayMember = "FirmaAd"
        cbFirma.ValueMember = "FirmaRef"
        ' Binding selects the first row; the change handlers are attached only at the end of Load,
        ' so this triggers no reload.
        cbFirma.DataSource = ds.Tables("Firma")
        da.Dispose()
        Cnn.Close()
    End Sub

    Private Sub cbKulRefDoldur()
        Dim Cnn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Cnn.ConnectionString = cnnStr
        Cnn.Open()
        da = New OleDbDataAdapter("SELECT KulRef, KulAd FROM Kullanicilar WHERE KulRef > 0 AND Silindi = 0 ORDER BY KulAd", Cnn)
        da.Fill(ds, "Kullanicilar")
        cbKulRef.DisplayMember = "KulAd"
        cbKulRef.ValueMember = "KulRef"
        cbKulRef.DataSource = ds.Tables("Kullanicilar")
        da.Dispose()
        Cnn.Close()
    End Sub

    Private Sub dsKY_Yarat()
        Dim Cnn As New OleDbConnection
        Dim da As OleDbDataAdapter

        ' Reloading drops the adds and removes not yet saved.
        If dsKY.Tables.Count > 0 Then dsKY.Tables.Remove("KullaniciYetkiSorgu")
        Cnn.ConnectionString = cnnStr
        Cnn.Open()
        da = New OleDbDataAdapter("SELECT * FROM KullaniciYetkiSorgu WHERE KulRef = ?", Cnn)
        ' OleDb binds ? parameters by position, so the parameter name is not used.
        da.SelectCommand.Parameters.AddWithValue("@KulRef", n2i(cbKulRef.SelectedValue))
        ' Fill leaves the rows Unchanged, so the Original version of Varmi is the stored state
        ' that yetkiKaydet compares against.
        da.Fill(dsKY, "KullaniciYetkiSorgu")
        da.Dispose()
        Cnn.Close()
    End Sub

    ' pVarli False fills the tree of rights not held, True the tree of rights held, for the chosen
    ' firm: areas are root nodes, operations their children, all unticked.
    Private Sub tvDoldur(ByVal tv As TreeView, ByVal pVarli As Boolean)
        Dim dv As New DataView
        Dim myNode As TreeNode = Nothing
        Dim k As Integer
        Dim i As Integer = -1

        tv.BeginUpdate()
        tv.Nodes.Clear()
        dv.Table = dsKY.Tables("KullaniciYetkiSorgu")
        ' Sorting by area and then operation keeps each area's operations together, so one root
        ' node per area is enough.
        dv.RowFilter = "FirmaRef = " & n2i(cbFirma.SelectedValue).ToString
        dv.Sort = "YetkiAlanRef, YetkiIslemRef"
        For k = 0 To dv.Count - 1
            If (n2i(dv(k)("Varmi")) <> 0) = pVarli Then
                ' i starts at -1, so the first matching row opens a node. For example, rows (area
                ' 3, op 1), (3, 2), (5, 1) give area 3 with two children and area 5 with one. An
                ' area shows in a tree only if at least one of its operations is on that side.
                If i <> n2i(dv(k)("YetkiAlanRef")) Then
                    myNode = tv.Nodes.Add(dv(k)("YetkiAlanAd").ToString)
                    myNode.Tag = dv(k)("YetkiAlanRef")
                    i = n2i(dv(k)("YetkiAlanRef"))
                End If
                myNode.Nodes.Add(dv(k)("YetkiIslemAd").ToString).Tag = dv(k)("YetkiIslemRef")
            End If
        Next
        tv.ExpandAll()
        tv.EndUpdate()
        dv.Dispose()
    End Sub

    Private Sub agaclariDoldur()
        ' Rebuilding and unticking the select-all boxes fire AfterCheck and CheckedChanged; fLoad
        ' makes those handlers return without acting.
        fLoad = True
        tvDoldur(tvYetkiMatrix, False)
        tvDoldur(tvKulYetki, True)
        chkSecKaldirYM.Checked = False
        chkSecKaldirKY.Checked = False
        fLoad = False
    End Sub

    ' The ticked operations of tv get Varmi pVarmi; nothing is written until Kaydet.
    Private Sub yetkiIsaretle(ByVal tv As TreeView, ByVal pVarmi As Integer)
        Dim dv As New DataView
        Dim alan, islem As TreeNode

        dv.Table = dsKY.Tables("KullaniciYetkiSorgu")
        For Each alan In tv.Nodes
            For Each islem In alan.Nodes
                If islem.Checked Then
                    dv.RowFilter = "FirmaRef = " & n2i(cbFirma.SelectedValue).ToString & _
                                   " AND YetkiAlanRef = " & n2i(alan.Tag).ToString & _
                                   " AND YetkiIslemRef = " & n2i(islem.Tag).ToString
                    ' The edit marks the row Modified. A row switched and then switched back stays
                    ' Modified but equals its Original value, which yetkiKaydet skips.
                    If dv.Count > 0 Then dv(0)("Varmi") = pVarmi
                End If
            Next
        Next
        dv.Dispose()
        ' Rebuilding moves the changed operations to the other tree and clears all ticks.
        agaclariDoldur()
    End Sub

    ' Writes only the rights whose state differs from what was read: an added one is inserted,
    ' a removed one deleted, in one transaction.
    Private Sub yetkiKaydet()
        Dim Cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim trn As OleDbTransaction
        Dim dr As DataRow

        Cnn.ConnectionString = cnnStr
        Cnn.Open()
        trn = Cnn.BeginTransaction()
        Try
            cmd = New OleDbCommand("", Cnn)
            cmd.Transaction = trn
            For Each dr In dsKY.Tables("KullaniciYetkiSorgu").Rows
                ' Only the granted-or-not meaning is compared. For example, Varmi 2 read and 1
                ' written counts as no change and writes nothing.
                If dr.RowState = DataRowState.Modified AndAlso _
                   (n2i(dr("Varmi")) <> 0) <> (n2i(dr("Varmi", DataRowVersion.Original)) <> 0) Then
                    If n2i(dr("Varmi")) <> 0 Then
                        cmd.CommandText = "INSERT INTO KullaniciYetki (KulRef, FirmaRef, YetkiAlanRef, YetkiIslemRef) VALUES (?, ?, ?, ?)"
                    Else
                        cmd.CommandText = "DELETE FROM KullaniciYetki WHERE KulRef = ? AND FirmaRef = ? AND YetkiAlanRef = ? AND YetkiIslemRef = ?"
                    End If
                    ' The same command is reused for each row. The parameters are re-added in the
                    ' order of the ? marks, which is the same in both statements.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@KulRef", n2i(dr("KulRef")))
                    cmd.Parameters.AddWithValue("@FirmaRef", n2i(dr("FirmaRef")))
                    cmd.Parameters.AddWithValue("@YetkiAlanRef", n2i(dr("YetkiAlanRef")))
                    cmd.Parameters.AddWithValue("@YetkiIslemRef", n2i(dr("YetkiIslemRef")))
                    cmd.ExecuteNonQuery()
                End If
            Next
            trn.Commit()
            cmd.Dispose()
        Catch ex As Exception
            trn.Rollback()
            ' Rethrowing lets btnKaydet show the error instead of the success message.
            ' AcceptChanges is then skipped, so the pending edits remain and can be saved again.
            Throw
        Finally
            Cnn.Close()
        End Try
        ' The current values become the new Original values, so the next save writes only later
        ' changes.
        dsKY.AcceptChanges()
    End Sub

#End Region

#Region "Form  İşlemleri"
    Private Sub frmKulYetkiTanim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form registers itself in cls_Forms.fKYT here, and the Disposed handler clears it
            ' again.
            cls_Forms.fKYT = Me
            cbKulRefDoldur()
            cbFirmaDoldur()
            ' The preselection is made only when AKulRef or AFirmaRef is positive and the list is
            ' not empty.
            If cbKulRef.Items.Count > 0 And AKulRef > 0 Then cbKulRef.SelectedValue = AKulRef
            If cbFirma.Items.Count > 0 And AFirmaRef > 0 Then cbFirma.SelectedValue = AFirmaRef
            dsKY_Yarat()
            agaclariDoldur()
            ' The handlers are attached after the preselection, so dsKY_Yarat and agaclariDoldur
            ' run just once during Load.
            AddHandler cbKulRef.SelectedValueChanged, AddressOf cbKulRef_SelectedValueChanged
            AddHandler cbFirma.SelectedValueChanged, AddressOf cbFirma_SelectedValueChanged
        Catch ex As Exception
            hataGoster(Me, "frmKulYetkiTanim_Load", ex)
        End Try
    End Sub

    Private Sub frmKulYetkiTanim_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cls_Forms.fKYT = Nothing
    End Sub

    Private Sub cbKulRef_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            dsKY_Yarat()
            agaclariDoldur()
        Catch ex As Exception
            hataGoster(Me, "cbKulRef_SelectedValueChanged", ex)
        End Try
    End Sub

    Private Sub cbFirma_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only the in-memory matrix is refiltered, so edits made for other firms of the same
            ' user are kept until Kaydet.
            agaclariDoldur()
        Catch ex As Exception
            hataGoster(Me, "cbFirma_SelectedValueChanged", ex)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
#End Region

#Region "TREEVIEW, Ekle ve Çıkar Buton ve Eventleri"
    ' Ticking an area ticks its operations; an area is ticked when all of its operations are.
    Private Sub tv_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvYetkiMatrix.AfterCheck, tvKulYetki.AfterCheck
        Dim n As TreeNode
        Dim hepsi As Boolean = True
        If fLoad Or nLock Then Exit Sub
        nLock = True
        If e.Node.Parent Is Nothing Then
            ' nLock is set, so each child's AfterCheck returns at once and does not recompute the
            ' parent in the middle of the loop.
            For Each n In e.Node.Nodes
                n.Checked = e.Node.Checked
            Next
        Else
            For Each n In e.Node.Parent.Nodes
                hepsi = hepsi And n.Checked
            Next
            ' For example, with operation a ticked and b unticked, the area is unticked; ticking b
            ' ticks it. Unticking the area here does not cascade to its children, because nLock is
            ' set.
            e.Node.Parent.Checked = hepsi
        End If
        nLock = False
    End Sub

    Private Sub chkSecKaldir_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecKaldirYM.CheckedChanged, chkSecKaldirKY.CheckedChanged
        Dim tv As TreeView = If(sender Is chkSecKaldirYM, tvYetkiMatrix, tvKulYetki)
        Dim n As TreeNode
        If fLoad Then Exit Sub
        For Each n In tv.Nodes
            ' Only root nodes are set here. nLock is clear, so each root's AfterCheck then ticks
            ' or unticks its operations.
            n.Checked = CType(sender, CheckBox).Checked
        Next
    End Sub

    Private Sub btnEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEkle.Click
        Try
            ' Operations ticked in the tree of rights not held become granted.
            yetkiIsaretle(tvYetkiMatrix, 1)
        Catch ex As Exception
            hataGoster(Me, "btnEkle_Click", ex)
        End Try
    End Sub

    Private Sub btnCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikar.Click
        Try
            ' Operations ticked in the tree of rights held become not granted.
            yetkiIsaretle(tvKulYetki, 0)
        Catch ex As Exception
            hataGoster(Me, "btnCikar_Click", ex)
        End Try
    End Sub
#End Region

#Region "Kaydet Buton ve Eventleri"
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            ' No is the default button, so pressing Enter cancels the save.
            If MessageBox.Show("Yaptığınız Değişiklikler kaydedilecek." & Chr(13) & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
            yetkiKaydet()
            MessageBox.Show("İşlem başarıyla sonuçlandı!", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Catch ex As Exception
            hataGoster(Me, "btnKaydet_Click", ex)
        End Try
    End Sub
#End Region

End Class
