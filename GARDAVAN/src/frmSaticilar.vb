' Lists Satici records from the SaticiSorgu view in a filterable, sortable list view, and lets
' permitted users open, create, soft-delete or export them. On load the form applies permissions
' and fills four filter combo boxes from lookup tables. It then builds an empty SaticiSorgu schema
' in dsStc and runs filtre, which refills that table and rebuilds the list view row by row.
' Opening or creating a record shows frmSaticiGiris as an MDI child and stores this form in
' cls_Forms.fStc, which the Disposed handler clears. Deletion only sets Silindi = 1, records an
' approval movement and a log entry, and refreshes the list through filtre.
Imports CysaRo

Public Class frmSaticilar

#Region " Nested Types "

#End Region

#Region " Declarations "
    ''' <summary>
    ''' Holds the single SaticiSorgu table: dsStcYarat gives it its columns once, and filtre clears
    ''' and refills it on every search or sort.
    ''' </summary>
    Private dsStc As New DataSet
    ''' <summary>
    ''' Sort direction shared across column clicks: True means DESC. It flips on every click,
    ''' whichever column is clicked.
    ''' </summary>
    Private siraTip As Boolean = False

#End Region

#Region " Properties "

#End Region

#Region " Constructor "
    Public Sub New()
        InitializeComponent()
        ' Sends two Alt keystrokes to whatever window has focus while the form is being
        ' constructed.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' Only ever enables controls and never disables them. The list view's double-click handler is
    ''' attached here rather than through Handles, so users without the matching permission get no
    ''' double-click action at all.
    ''' </summary>
    Private Sub yetkiIslem()
        ' Admins skip the OnayYetki checks and get every button plus double-click.
        If kulAdminMi(AKulRef) Then
            btnYeni.Enabled = True
            btnDetay.Enabled = True
            btnSil.Enabled = True
            BtnTumuSil.Enabled = True
            AddHandler lvSatici.DoubleClick, AddressOf lvSatici_DoubleClick
        Else

            ' The (4, 2) and (4, 1) checks are exclusive: passing (4, 2) also grants what (4, 1)
            ' would, so the handler is attached at most once here.
            If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 4, 2) Then
                btnYeni.Enabled = True
                btnDetay.Enabled = True
                AddHandler lvSatici.DoubleClick, AddressOf lvSatici_DoubleClick
            ElseIf OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 4, 1) Then
                btnDetay.Enabled = True
                AddHandler lvSatici.DoubleClick, AddressOf lvSatici_DoubleClick
            End If
            ' The (4, 3) check is independent of the two above, so a user can hold the delete
            ' buttons without being able to open records.
            If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 4, 3) Then
                btnSil.Enabled = True
                BtnTumuSil.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds cbOnay to the OnayDurumlari lookup, ordered by reference. filtre treats the entry at
    ''' index 0 as no filter.
    ''' </summary>
    Private Sub cbOnayDoldur()
        Dim cnn As New OleDb.OleDbConnection
        Dim sqlStr As String
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim FsSet As New DataSet

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlStr = "SELECT OnayDurumRef, OnayDurumAd FROM OnayDurumlari " &
                "ORDER BY OnayDurumRef"
        myAdapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
        myAdapter.Fill(FsSet, "OnayDurumlari")
        cbOnay.DisplayMember = "OnayDurumAd"
        cbOnay.ValueMember = "OnayDurumRef"
        cbOnay.DataSource = FsSet.Tables("OnayDurumlari")
        ' Starts with nothing selected (-1), so filtre adds no Onay condition until the user picks
        ' an entry past index 0.
        cbOnay.SelectedIndex = -1

        myAdapter.Dispose()

        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Binds cbSaticiGrup to non-deleted groups sorted by name. As with cbOnay, filtre ignores
    ''' index 0 and any empty selection.
    ''' </summary>
    Private Sub cbSaticiGrupDoldur()
        Dim cnn As New OleDb.OleDbConnection
        Dim sqlStr As String
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim FsSet As New DataSet

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlStr = "SELECT SaticiGrupRef, SaticiGrupAd FROM SaticiGrup WHERE Silindi = 0" &
                " ORDER BY SaticiGrupAd"
        myAdapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
        myAdapter.Fill(FsSet, "SaticiGrup")
        cbSaticiGrup.DisplayMember = "SaticiGrupAd"
        cbSaticiGrup.ValueMember = "SaticiGrupRef"
        cbSaticiGrup.DataSource = FsSet.Tables("SaticiGrup")
        cbSaticiGrup.SelectedIndex = -1

        FsSet.Dispose()
        myAdapter.Dispose()

        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Binds cbOdemeTipi to the payment types ordered by SiraNo.
    ''' </summary>
    Private Sub cbOdemeTipiDoldur()
        Dim cnn As New OleDb.OleDbConnection
        Dim sqlStr As String
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim FsSet As New DataSet

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlStr = "SELECT OdemeTipi, OdemeTipAd FROM OdemeTipleri" &
                " ORDER BY SiraNo"
        myAdapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
        myAdapter.Fill(FsSet, "OdemeTipleri")
        cbOdemeTipi.DisplayMember = "OdemeTipAd"
        cbOdemeTipi.ValueMember = "OdemeTipi"
        cbOdemeTipi.DataSource = FsSet.Tables("OdemeTipleri")
        ' Unlike the other combos, this one starts on its first entry, and filtre filters on any
        ' index >= 0. As a result the first payment type by SiraNo is applied as a filter from the
        ' very first search.
        cbOdemeTipi.SelectedIndex = 0

        FsSet.Dispose()
        myAdapter.Dispose()

        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Binds cbSehir to the city list sorted by name. Its SehirKod value feeds the Sehir condition
    ''' in filtre.
    ''' </summary>
    Private Sub cbSehirDoldur()
        Dim cnn As New OleDb.OleDbConnection
        Dim sqlStr As String
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim FsSet As New DataSet

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlStr = "SELECT SehirKod, SehirAd FROM Sehirler ORDER BY SehirAd"
        myAdapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
        myAdapter.Fill(FsSet, "Sehirler")
        cbSehir.DisplayMember = "SehirAd"
        cbSehir.ValueMember = "SehirKod"
        cbSehir.DataSource = FsSet.Tables("Sehirler")
        cbSehir.SelectedIndex = -1

        myAdapter.Dispose()

        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Opens the detail form maximized inside the main MDI window. A pSaticiRef of 0 is what
    ''' btnYeni passes for a new record, while the other callers pass the Text of the selected
    ''' item's first column, which holds SaticiRef.
    ''' </summary>
    Private Sub saticiGirisCagir(ByVal pSaticiRef As Long)
        Dim frm As frmSaticiGiris = New frmSaticiGiris
        frm.WindowState = FormWindowState.Maximized
        frm.pSaticiRef = pSaticiRef
        frm.MdiParent = cls_Forms.fAna
        ' Re-stores this form in the shared cls_Forms.fStc slot each time a detail form is opened.
        cls_Forms.fStc = Me

        frm.Show()
    End Sub
    ''' <summary>
    ''' Must run before filtre, which clears and fills dsStc.Tables("SaticiSorgu") and would fail if
    ''' the table did not exist.
    ''' </summary>
    Private Sub dsStcYarat()
        Dim cnn As New OleDb.OleDbConnection
        Dim sqlStr As String
        Dim myAdapter As OleDb.OleDbDataAdapter

        cnn.ConnectionString = cnnStr
        cnn.Open()

        dsStc.Tables.Add("SaticiSorgu")

        ' SaticiRef = 0 is a condition used only to read the view's column layout; FillSchema
        ' copies columns and keys and loads no rows.
        sqlStr = "SELECT SaticiSorgu.* FROM SaticiSorgu WHERE SaticiRef = 0"
        myAdapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
        myAdapter.FillSchema(dsStc.Tables("SaticiSorgu"), SchemaType.Source)

        myAdapter.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' pSira is a zero-based column index and pSiraTip picks DESC when True. The default pSira of 2
    ''' sorts by the third selected column, Unvan, in ascending order.
    ''' </summary>
    Public Sub filtre(Optional ByVal pSira As Integer = 2, Optional ByVal pSiraTip As Boolean = False)
        Dim cnn As New OleDb.OleDbConnection
        Dim sqlStr As String
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim sI As Integer
        Dim prms As New List(Of OleDb.OleDbParameter)

        cnn.ConnectionString = cnnStr
        cnn.Open()
        Dim satirRenk As Color
        Try

        ' Both the list view and the table are emptied first, so the list item at index sI always
        ' matches the data row sI in the loop below.
        lvSatici.Items.Clear()
        dsStc.Tables("SaticiSorgu").Clear()

        ' The base condition keeps all live rows plus soft-deleted ones whose Onay is Beklemede or
        ' Reddedildi, so a record deleted in btnSil can still appear here.
        sqlStr = "SELECT SaticiRef, SaticiCode, Unvan, SaticiGrupAd, BankaAd, SubeAd, Hesap," &
                    " DovizAd, SehirAd, SilindiAd2, OnayDurumAd, OnaySvySonHrk, Onay, Silindi " &
                    " FROM SaticiSorgu" &
                    " WHERE (Silindi = 0 OR (Silindi = 1 AND (Onay = " & onayDurum.Beklemede &
                    " OR Onay = " & onayDurum.Reddedildi & ")))"

        ' OleDb binds '?' placeholders by position, not by name, so the parameters must be added
        ' to prms in the same order their '?' marks are appended to sqlStr.
        If txtSaticiCode.Text <> "" Then
            sqlStr = sqlStr & " AND SaticiCode LIKE ?"
            ' The text is wrapped in % on both sides, so "12" matches any code containing 12.
            prms.Add(New OleDb.OleDbParameter("@SaticiCode", "%" & txtSaticiCode.Text & "%"))
        End If
        If txtUnvan.Text <> "" Then
            sqlStr = sqlStr & " AND Unvan LIKE ?"
            prms.Add(New OleDb.OleDbParameter("@Unvan", "%" & txtUnvan.Text & "%"))
        End If
        ' Index 0 of cbOnay, cbSaticiGrup and cbSehir is treated as "no filter", and so is an
        ' empty selection (-1).
        If cbOnay.SelectedIndex > 0 Then sqlStr = sqlStr & " AND Onay = " & n2b(cbOnay.SelectedValue)
        If cbSaticiGrup.SelectedIndex > 0 Then sqlStr = sqlStr & " AND SaticiGrupRef = " & n2i(cbSaticiGrup.SelectedValue)
        ' SelectedValue is sent as a string parameter here, while the other combo values are
        ' concatenated into the SQL as numbers.
        If cbOdemeTipi.SelectedIndex >= 0 Then
            sqlStr = sqlStr & " AND OdemeTipi = ?"
            prms.Add(New OleDb.OleDbParameter("@OdemeTipi", cbOdemeTipi.SelectedValue.ToString))
        End If
        If cbSehir.SelectedIndex > 0 Then sqlStr = sqlStr & " AND Sehir = " & n2i(cbSehir.SelectedValue)

        ' Turns the list view column index into a one-based ordinal of the SELECT list. The first
        ' eleven list view columns follow the SELECT order, so clicking column 0 gives ORDER BY 1,
        ' which is SaticiRef. Clicking column 11 gives ORDER BY 12, which sorts by OnaySvySonHrk.
        sqlStr = sqlStr & " ORDER BY " & (pSira + 1)
        If pSiraTip = True Then sqlStr = sqlStr & " DESC" Else sqlStr = sqlStr & " ASC"
        myAdapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
        myAdapter.SelectCommand.Parameters.AddRange(prms.ToArray)
        myAdapter.Fill(dsStc.Tables("SaticiSorgu"))

        With dsStc.Tables("SaticiSorgu")
            ' An Onay of 1 colours the row yellow and an Onay of 2 colours it MistyRose; any other
            ' value stays white.
            For sI = 0 To .Rows.Count - 1
                satirRenk = Color.White
                If .Rows(sI)("Onay") = 1 Then satirRenk = Color.Yellow
                If .Rows(sI)("Onay") = 2 Then satirRenk = Color.MistyRose
                ' The item text is SaticiRef, which btnDetay, lvSatici_DoubleClick and btnSil read
                ' back through SelectedItems(0).Text.
                lvSatici.Items.Add(.Rows(sI)("SaticiRef"))
                lvSatici.Items(sI).BackColor = satirRenk
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("SaticiCode").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("Unvan").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("SaticiGrupAd").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("BankaAd").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("SubeAd").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("Hesap").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("DovizAd").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("SehirAd").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("SilindiAd2").ToString)
                lvSatici.Items(sI).SubItems.Add(.Rows(sI)("OnayDurumAd").ToString)
                ' The last column shows a pending approval step for Onay = 1. For example, an
                ' OnaySvySonHrk of 2 displays "3. Onay Bekliyor"; other rows repeat OnayDurumAd.
                If .Rows(sI)("Onay") = 1 Then
                    lvSatici.Items(sI).SubItems.Add(n2i(.Rows(sI)("OnaySvySonHrk").ToString) + 1 & ". Onay Bekliyor")
                Else
                    lvSatici.Items(sI).SubItems.Add(.Rows(sI)("OnayDurumAd").ToString)
                End If
            Next sI
        End With

        myAdapter.Dispose()
        Finally
        ' Closes the connection even when the query or the loop throws; the exception still
        ' reaches the caller's Catch.
        cnn.Close()

        cnn = Nothing
        End Try
    End Sub
#End Region

#Region " Event-Handlers "
#Region " Form "

    ''' <summary>
    ''' The combo boxes must be filled before filtre runs, because filtre reads their SelectedIndex
    ''' and SelectedValue. Any failure in this chain is shown and logged, and the steps after it are
    ''' skipped.
    ''' </summary>
    Private Sub frmSaticilar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cls_Forms.fStc = Me
            yetkiIslem()
            cbOnayDoldur()
            cbSaticiGrupDoldur()
            cbOdemeTipiDoldur()
            cbSehirDoldur()
            dsStcYarat()
            filtre()
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : frmSaticilar_Load()" & vbCr & _
            "Hata oluştu" & vbCr & Ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

#End Region

    Private Sub btnAra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAra.Click
        Try
            filtre()
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : btnAra_Click()" & vbCr & _
            "Hata oluştu" & vbCr & Ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
    Private Sub btnDetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetay.Click
        Try
            If lvSatici.SelectedItems.Count = 0 Then Exit Sub
            saticiGirisCagir(lvSatici.SelectedItems(0).Text)
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : btnDetay_Click()" & vbCr & _
            "Hata oluştu" & vbCr & Ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            saticiGirisCagir(0)
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : btnYeni_Click()" & vbCr & _
            "Hata oluştu" & vbCr & Ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub lvSatici_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If lvSatici.SelectedItems.Count = 0 Then Exit Sub
            saticiGirisCagir(lvSatici.SelectedItems(0).Text)
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : lvSatici_DoubleClick()" & vbCr & _
            "Hata oluştu" & vbCr & Ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' e.Column is converted to text and then back to Integer for pSira. Because siraTip flips on
    ''' every click, the first click on any column sorts descending and the next sorts ascending.
    ''' </summary>
    Private Sub lvSatici_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvSatici.ColumnClick
        Try
            siraTip = Not siraTip
            filtre(e.Column.ToString, siraTip)
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : lvSatici_ColumnClick()" & vbCr & _
            "Hata oluştu" & vbCr & Ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Soft-deletes the selected record after up to two confirmations. It writes an approval
    ''' movement and a log entry, then refreshes the list.
    ''' </summary>
    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        Try
            If lvSatici.SelectedItems.Count = 0 Then Exit Sub

            Dim cnn As New OleDb.OleDbConnection
            Dim cmd As New OleDb.OleDbCommand
            Dim Log As New cls_Log
            Log.TabloAd = "Satici"
            Log.KulRef = AKulRef
            Log.RefNoAd = "SaticiRef"
            Log.IslemTip = 3
            Log.RefNo = lvSatici.SelectedItems(0).Text

            Dim sqlStr As String
            Dim silindi As Integer
            Dim onayRef As Integer

            cnn.ConnectionString = cnnStr
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text

            ' Reads the current Silindi flag from the database rather than the list, since filtre
            ' also lists rows that are already soft-deleted.
            sqlStr = "SELECT Silindi FROM Satici WHERE SaticiRef = " & CLng(lvSatici.SelectedItems(0).Text)
            cmd.CommandText = sqlStr
            silindi = n2i(cmd.ExecuteScalar)

            If silindi = 1 Then
                MessageBox.Show("Kayıt zaten silinmiş!", _
                "ÖRNEKBANK İLETİ - UYARI", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)
            Else
                ' Any result other than -1 brings up the pending-approval prompt. Answering No
                ' jumps to Ao, which skips the deletion but still releases the command and
                ' connection.
                onayRef = OnayYetki.onayHrkSor(lvSatici.SelectedItems(0).Text, 0, 1, 1, 0)
                If onayRef <> -1 Then
                    sqlStr = "Bu Satıcı Ekle işlemi için Onay bekliyor!" & vbCr & _
                            "Devam etmek sitiyor musunuz?"
                    If MessageBox.Show(sqlStr, _
                            "ÖRNEKBANK İLETİ - DİKKAT", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) = DialogResult.No Then GoTo Ao
                End If
                ' Button2 (No) is the default, so pressing Enter cancels; only an explicit Yes
                ' goes on.
                sqlStr = "Kayıt Silinecek! Devam etmek istiyor musunuz?"
                If MessageBox.Show(sqlStr, _
                            "ÖRNEKBANK İLETİ - DİKKAT", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                    ' The row stays in Satici with Silindi = 1 and is not physically removed.
                    cmd.CommandText = "UPDATE Satici SET Silindi = 1 WHERE SaticiRef = " & CLng(lvSatici.SelectedItems(0).Text)
                    cmd.ExecuteNonQuery()
                    ' Keeps the in-memory SaticiListe in step with the update above.
                    SaticiListe_Sil(lvSatici.SelectedItems(0).Text)

                    ' Looks up the rule ID with onayKuralBak, then records the movement for this
                    ' SaticiRef through onayHrkIsle_Tekli.
                    onayRef = OnayYetki.onayKuralBak(0, 1, 2, 0)
                    OnayYetki.onayHrkIsle_Tekli(AKulRef, lvSatici.SelectedItems(0).Text, 0, 1, 2, 0, onayRef)

                    Log.logYukle()

                    ' Runs last because it clears and rebuilds lvSatici, after which
                    ' SelectedItems(0) could no longer be read.
                    filtre()
                End If
            End If
' Shared exit point for both the normal path and the No answer on the pending-approval prompt.
Ao:
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : btnSil_Click()" & vbCr & _
            "Hata oluştu" & vbCr & Ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the shared reference so cls_Forms does not keep pointing at a disposed form.
    ''' </summary>
    Private Sub frmSaticilar_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fStc = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Exports every SaticiAktif record with its account details to an .xls file chosen by the
    ''' user, filling the cells one by one through Excel COM automation.
    ''' </summary>
    Private Sub lblSaticiExcel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSaticiExcel.LinkClicked
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim mc As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            Dim yol, dosyaAd As String
            Dim objExcel As Object
            Dim objWorkBook As Object
            Dim objSheet As Object
            Dim tmpStream As System.IO.Stream

            yol = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")
            ' Falls back to C:\ when the folder from the DT_DOSYA_GIDEN parameter does not exist.
            If Not (folderVarmi(yol)) Then yol = "C:\"

            saveFileDialog1.FileName = "SaticiListesi_" & Format(Now, "yyyyMMdd_HHmmss") & ".xls"
            saveFileDialog1.InitialDirectory = yol
            saveFileDialog1.Filter = "Microsoft Office Excel files (*.xls)|*.xls"
            saveFileDialog1.FilterIndex = 1
            If saveFileDialog1.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' Creating and then closing the stream leaves a file at the chosen path, which
            ' Workbooks.Open then opens.
            tmpStream = saveFileDialog1.OpenFile()
            If Not (IsNothing(tmpStream)) Then tmpStream.Close()

            dosyaAd = saveFileDialog1.FileName
            objExcel = CreateObject("Excel.Application")
            ' Excel is left visible and under user control, and the workbook stays open after
            ' saving.
            objExcel.Visible = True
            objExcel.UserControl = True

            ' The thread culture is switched to en-US around the Excel calls. The original culture
            ' in mc is restored both after saving and in Catch.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            objWorkBook = objExcel.Workbooks.Open(dosyaAd)
            objSheet = objWorkBook.Sheets(1)

            'Başliklar üretiliyor
            objSheet.Cells(1, 1).Value = "Satıcı Kodu"
            objSheet.Cells(1, 2).Value = "Ünvan"
            objSheet.Cells(1, 3).Value = "TC Kimlik No"
            objSheet.Cells(1, 4).Value = "Vergi No"
            objSheet.Cells(1, 5).Value = "Vergi Dairesi"
            objSheet.Cells(1, 6).Value = "Tel"
            objSheet.Cells(1, 7).Value = "Fax"
            objSheet.Cells(1, 8).Value = "Email"
            objSheet.Cells(1, 9).Value = "Adres"
            objSheet.Cells(1, 10).Value = "Açıklama"
            objSheet.Cells(1, 11).Value = "Referans"
            objSheet.Cells(1, 12).Value = "Banka Kodu"
            objSheet.Cells(1, 13).Value = "Banka Adı"
            objSheet.Cells(1, 14).Value = "Şube Kodu"
            objSheet.Cells(1, 15).Value = "Şube Adı"
            objSheet.Cells(1, 16).Value = "Hesap/Iban No"
            objSheet.Cells(1, 17).Value = "Para Birimi"


            Dim cnn As New OleDb.OleDbConnection
            Dim sqlStr As String
            Dim myAdapter As OleDb.OleDbDataAdapter
            Dim ds As New DataSet
            Dim iA As Long

            cnn.ConnectionString = cnnStr
            cnn.Open()
            ' Because of the LEFT JOINs, a record with several SaticiHesapAktif accounts gives one
            ' row per account, and a record with no account gives one row with empty bank columns.
            ' Branches are matched on both SubeKod and BankaKod.
            sqlStr = "SELECT S.*, SH.BankaKod, B.BankaAd, SH.SubeKod, SB.SubeAd, DT.DovizAd, SH.Hesap" &
                            " FROM (((SaticiAktif AS S LEFT JOIN SaticiHesapAktif AS SH ON S.SaticiRef = SH.SaticiRef)" &
                            " LEFT JOIN Bankalar AS B ON SH.BankaKod = B.BankaKod)" &
                            " LEFT JOIN Subeler AS SB ON (SH.SubeKod = SB.SubeKod) AND (SH.BankaKod = SB.BankaKod))" &
                            " LEFT JOIN DovizTurleri AS DT ON SH.DovizRef = DT.DovizRef" & _
                            " ORDER BY S.SaticiCode"
            ds.Tables.Add("Satici")

            myAdapter = New OleDb.OleDbDataAdapter(sqlStr, cnn)
            myAdapter.Fill(ds.Tables("Satici"))

            With ds.Tables("Satici")
                ' Data starts at sheet row 2, below the header row. Row iA of the table goes to
                ' sheet row iA + 2, so the first record lands in row 2.
                For iA = 0 To .Rows.Count - 1
                    objSheet.Cells(iA + 2, 1).Value = .Rows(iA)("SaticiCode").ToString
                    objSheet.Cells(iA + 2, 2).Value = .Rows(iA)("Unvan").ToString
                    objSheet.Cells(iA + 2, 3).Value = .Rows(iA)("TCKimlikNo").ToString
                    objSheet.Cells(iA + 2, 4).Value = .Rows(iA)("VergiNo").ToString
                    objSheet.Cells(iA + 2, 5).Value = .Rows(iA)("VergiDairesi").ToString
                    objSheet.Cells(iA + 2, 6).Value = .Rows(iA)("Tel").ToString
                    objSheet.Cells(iA + 2, 7).Value = .Rows(iA)("Fax").ToString
                    objSheet.Cells(iA + 2, 8).Value = .Rows(iA)("EmailAdres").ToString
                    ' Line breaks in Adres and Aciklama are replaced with spaces, so each value
                    ' stays on a single line in its cell.
                    objSheet.Cells(iA + 2, 9).Value = Replace(.Rows(iA)("Adres").ToString, vbCrLf, " ")
                    objSheet.Cells(iA + 2, 10).Value = Replace(.Rows(iA)("Aciklama").ToString, vbCrLf, " ")
                    objSheet.Cells(iA + 2, 11).Value = .Rows(iA)("Referans").ToString
                    objSheet.Cells(iA + 2, 12).Value = .Rows(iA)("BankaKod").ToString
                    objSheet.Cells(iA + 2, 13).Value = .Rows(iA)("BankaAd").ToString
                    objSheet.Cells(iA + 2, 14).Value = .Rows(iA)("SubeKod").ToString
                    objSheet.Cells(iA + 2, 15).Value = .Rows(iA)("SubeAd").ToString
                    objSheet.Cells(iA + 2, 16).Value = .Rows(iA)("Hesap").ToString
                    objSheet.Cells(iA + 2, 17).Value = .Rows(iA)("DovizAd").ToString
                Next iA
            End With


            objWorkBook.Save()

            System.Threading.Thread.CurrentThread.CurrentCulture = mc

            ds.Dispose()
            myAdapter.Dispose()
            cnn.Dispose()
        Catch ex As Exception
            System.Threading.Thread.CurrentThread.CurrentCulture = mc
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
            "Hata fonksiyonu : lblSaticiExcel_LinkClicked()" & vbCr & _
            "Hata oluştu" & vbCr & ex.ToString, _
            "ÖRNEKBANK İLETİ - HATA", _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default, then sets Silindi = 1 on every Satici row and
    ''' clears SaticiListe.
    ''' </summary>
    Private Sub BtnTumuSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTumuSil.Click
        Try

            Dim cnn As New OleDb.OleDbConnection
            Dim cmd As New OleDb.OleDbCommand
            Dim Log As New cls_Log
            Log.TabloAd = "Satici"
            Log.KulRef = AKulRef
            Log.RefNoAd = "SaticiRef"
            Log.IslemTip = 3

            Dim sqlStr As String

            cnn.ConnectionString = cnnStr
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text

            sqlStr = "Kayıt Silinecek! Devam etmek istiyor musunuz?"
            If MessageBox.Show(sqlStr, _
                        "ÖRNEKBANK İLETİ - DİKKAT", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' This UPDATE has no WHERE clause, so it covers the whole table, not just the
                ' filtered rows.
                cmd.CommandText = "UPDATE Satici SET Silindi = 1 "
                cmd.ExecuteNonQuery()
                SaticiListe.Clear()

                filtre()
                ' Runs after filtre, so the list view ends up empty even when filtre listed
                ' soft-deleted rows with pending or rejected approval.
                lvSatici.Items.Clear()
            End If

            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch Ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr &
            "Hata fonksiyonu : btnSil_Click()" & vbCr &
            "Hata oluştu" & vbCr & Ex.ToString,
            "ÖRNEKBANK İLETİ - HATA",
            MessageBoxButtons.OK,
            MessageBoxIcon.Error)
            LogManager.Log(Me.Name, Ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub
End Class
