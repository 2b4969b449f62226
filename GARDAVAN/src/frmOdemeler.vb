' Lists the current firm's payment records in a list view, filtered by reference, date range and
' approval status, and colored by approval state. From the list the user can open, copy or create
' entries through the entry form, mark a record deleted under the approval rules, and print a
' report for one payment. Load must run its steps in order: permissions, combo binding, schema
' creation for dsOdm, default dates, then the first query. filtre fails if dsOdm's table has not
' been created first. Every event handler catches exceptions, shows them in a message box and logs
' them.
Imports System.Data.OleDb
Public Class frmOdemeler

    ''' <summary>
    ''' Sort direction flag flipped on every column click; it starts False, so the first click gives
    ''' True and sorts descending.
    ''' </summary>
    Private siraTip As Boolean = False
    ''' <summary>
    ''' Holds the single table "OdemeSorgu": its schema is added once by dsOdmYarat, and each filtre
    ''' call clears and refills it.
    ''' </summary>
    Private dsOdm As New DataSet

    Public Sub New()
        InitializeComponent()
        ' "%" is the Alt modifier in SendKeys syntax; it is sent twice to the active window just
        ' after the controls are built.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    ''' <summary>
    ''' Admins get all four buttons and double-click opening. Other users go through yetkiIslemSor:
    ''' the level-2 check enables new, copy and detail, and only if it fails does the level-1 check
    ''' enable detail alone.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then
            btnYeni.Enabled = True
            btnKopyala.Enabled = True
            btnDetay.Enabled = True
            btnSil.Enabled = True
            ' The double-click handler is attached here, not with Handles, so double-click opens a
            ' record only for users who also get the detail button.
            AddHandler lvOdeme.DoubleClick, AddressOf lvOdeme_DoubleClick
        Else
            If yetkiIslemSor(AFirmaRef, AKulRef, 3, 2) Then
                btnYeni.Enabled = True
                btnKopyala.Enabled = True
                btnDetay.Enabled = True
                AddHandler lvOdeme.DoubleClick, AddressOf lvOdeme_DoubleClick
            Else
                If yetkiIslemSor(AFirmaRef, AKulRef, 3, 1) Then
                    btnDetay.Enabled = True
                    AddHandler lvOdeme.DoubleClick, AddressOf lvOdeme_DoubleClick
                End If
            End If
            ' Delete is checked apart from the other two levels, so a non-admin may delete without
            ' being able to open records.
            If yetkiIslemSor(AFirmaRef, AKulRef, 3, 3) Then
                btnSil.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the approval combo to OnayDurumlari, sorted by OnayDurumRef, and leaves nothing
    ''' selected.
    ''' </summary>
    Private Sub cbOnayDoldur()

        Dim cnn As New OleDbConnection
        Dim cmd As OleDbDataAdapter
        Dim ds As New DataSet
        Dim strSql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        strSql = "SELECT OnayDurumRef, OnayDurumAd FROM OnayDurumlari" & _
                " ORDER BY OnayDurumRef"

        cmd = New OleDbDataAdapter(strSql, cnn)

        cmd.Fill(ds, "OnayDurumlari")

        cbOnay.DisplayMember = "OnayDurumAd"
        cbOnay.ValueMember = "OnayDurumRef"
        cbOnay.DataSource = ds.Tables("OnayDurumlari")
        ' With index -1 filtre applies no status condition. Because filtre tests for an index
        ' above 0, picking the first item (lowest ref) also applies no filter.
        cbOnay.SelectedIndex = -1

        cmd.Dispose()
        cnn.Close()

    End Sub

    ''' <summary>
    ''' Opens the entry form as a maximized MDI child; a reference of 0 is passed for a new record.
    ''' </summary>
    Private Sub odemeGirisCagir(ByVal pOdemeRef As Long, Optional ByVal pKopyala As Boolean = False)
        Dim fOdm As New frmOdemeGiris
        fOdm.pOdemeRef = pOdemeRef
        fOdm.MdiParent = fAna
        fOdm.WindowState = FormWindowState.Maximized
        fOdm.Show()
        ' kopyalaOdm runs after Show, which raises the child's Load first, so copying works on a
        ' form already loaded for pOdemeRef.
        If pKopyala Then
            fOdm.kopyalaOdm()
        End If
    End Sub

    ''' <summary>
    ''' Loads only the column structure of OdemeSorgu: the WHERE OdemeRef = 0 query is used with
    ''' FillSchema, which fills no rows. A second call would add a table with the same name and
    ''' throw, so it runs once, from Load.
    ''' </summary>
    Private Sub dsOdmYarat()
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbDataAdapter
        Dim StrSql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        StrSql = "SELECT * FROM OdemeSorgu WHERE OdemeRef = 0"
        cmd = New OleDbDataAdapter(StrSql, cnn)
        dsOdm.Tables.Add("OdemeSorgu")
        cmd.FillSchema(dsOdm.Tables("OdemeSorgu"), SchemaType.Source)

        cmd.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the SQL from the filter controls, refills dsOdm and repopulates the list. pIlk
    ''' picks the default order; otherwise pSira is a zero-based column index turned into a
    ''' one-based ORDER BY ordinal.
    ''' </summary>
    Public Sub filtre(Optional ByVal pSira As Integer = 0, Optional ByVal pSiraTip As Boolean = True, Optional ByVal pIlk As Boolean = False)

        Dim cnn As New OleDbConnection
        Dim cmd As OleDbDataAdapter
        Dim i As Integer
        Dim bcolor As Color
        Dim strSql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()
        ' The Try only guarantees the connection is closed; exceptions go on to the calling
        ' handler's catch.
        Try
        lvOdeme.Items.Clear()

        dsOdm.Tables("OdemeSorgu").Clear()

        strSql = "SELECT * FROM OdemeSorgu WHERE FirmaRef = " & AFirmaRef
        ' Records that are not deleted always pass; deleted ones stay visible only while their
        ' Onay is 1 or 2.
        strSql = strSql & " AND (Silindi = 0 OR (Silindi = 1 AND (Onay = " & CByte(1) & " OR Onay = " & CByte(2) & ")))"
        ' The typed reference goes through n2l before being joined into the SQL.
        If txtOdemeRef.Text <> "" Then
            strSql += " AND OdemeRef = " & n2l(txtOdemeRef.Text)
        End If
        ' Each date bound applies only while its picker is checked; the value is joined as text
        ' and parsed by CDate in the query.
        If dtOdemeTarih1.Checked Then
            strSql += " AND OdemeTarih >= CDate('" & dtOdemeTarih1.Value & "')"
        End If
        If dtOdemeTarih2.Checked Then
            strSql += " AND OdemeTarih <= CDate('" & dtOdemeTarih2.Value & "')"
        End If
        ' Index 0 and -1 both skip the status condition; the value goes through n2b.
        If cbOnay.SelectedIndex > 0 Then
            strSql += " AND Onay = " & n2b(cbOnay.SelectedValue)
        End If
        If pIlk Then
            strSql += " ORDER BY OdemeTarih DESC, OdemeRef DESC"
        Else
            ' Example: a click on list column 2 gives "ORDER BY 3", the third column of
            ' OdemeSorgu's SELECT *, so sorting follows the view's column order, not the list's.
            strSql += " ORDER BY " & CStr(pSira + 1)
            If pSiraTip Then
                strSql += " DESC"
            Else
                strSql += " ASC"
            End If
        End If

        cmd = New OleDbDataAdapter(strSql, cnn)

        cmd.Fill(dsOdm.Tables("OdemeSorgu"))

        With dsOdm.Tables("OdemeSorgu")
            ' The list was cleared first, so item i is always the item built from row i.
            For i = 0 To .Rows.Count - 1
                bcolor = Color.White
                ' Onay 1 shows yellow, Onay 2 misty rose, any other value white.
                If .Rows(i)("Onay") = 1 Then bcolor = Color.Yellow
                If .Rows(i)("Onay") = 2 Then bcolor = Color.MistyRose
                ' The item text holds OdemeRef; the detail, copy, delete and report handlers read
                ' it back with CLng as the record key.
                lvOdeme.Items.Add(.Rows(i)("OdemeRef"))
                lvOdeme.Items(i).BackColor = bcolor
                lvOdeme.Items(i).SubItems().Add(Format(.Rows(i)("OdemeTarih"), "Short Date"))
                lvOdeme.Items(i).SubItems().Add(.Rows(i)("Adet").ToString)
                lvOdeme.Items(i).SubItems().Add(Format(.Rows(i)("Tutar"), "#,##0.00"))
                lvOdeme.Items(i).SubItems().Add(.Rows(i)("SilindiAd2").ToString)
                lvOdeme.Items(i).SubItems().Add(.Rows(i)("OnayDurumAd").ToString)
                ' While Onay is 1 the column shows the next step: OnaySvySonHrk + 1, so a stored 2
                ' reads "3. Onay Bekliyor".
                If .Rows(i)("Onay") = 1 Then
                    lvOdeme.Items(i).SubItems().Add(CStr(n2i(.Rows(i)("OnaySvySonHrk").ToString) + 1) & ". Onay Bekliyor")
                Else
                    lvOdeme.Items(i).SubItems().Add(.Rows(i)("OnayDurumAd").ToString)
                End If
                lvOdeme.Items(i).SubItems().Add(.Rows(i)("Aciklama").ToString)
                lvOdeme.Items(i).SubItems().Add(.Rows(i)("DosyaAd").ToString)
            Next
        End With

        cmd.Dispose()
        Finally
            cnn.Close()
            cnn = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' fOdm is set to this form first so the rest of the program can reach it; dsOdmYarat must come
    ''' before filtre.
    ''' </summary>
    Private Sub frmOdemeler_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fOdm = Me
            yetkiIslem()
            cbOnayDoldur()
            dsOdmYarat()
            ' Built as "1/1/" plus the year; day and month are both 1, so the text parses the same
            ' under either order.
            dtOdemeTarih1.Value = CDate("1/1/" & CStr(Date.Today.Year))
            ' The end date is preset to three days ahead but left unchecked, so it does not filter
            ' until the user ticks it.
            dtOdemeTarih2.Value = DateAdd(DateInterval.Day, 3, Date.Today)
            dtOdemeTarih2.Checked = False
            ' pIlk True gives the default order: newest date first, then highest reference.
            filtre(0, True, True)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : frmOdemeler_Load()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub

    '**********************************************************************
    'Ara buttonu klik ile ilgili işlemler
    '**********************************************************************

    Private Sub btnAra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAra.Click
        Try
            ' A search with pIlk False sorts by the first view column, descending.
            filtre(0, True, False)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnAra_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub

    '**********************************************************************
    'Cıkıs buttonu klik ile ilgili işlemler
    '**********************************************************************

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    '**********************************************************************
    'Yeni buttonu klik ile ilgili işlemler
    '**********************************************************************

    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            odemeGirisCagir(0, False)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnYeni_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub

    '**********************************************************************
    'Detay buttonu klik ile ilgili işlemler
    '**********************************************************************

    Private Sub btnDetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetay.Click
        Try
            ' With nothing selected the click does nothing.
            If lvOdeme.SelectedItems.Count = 0 Then Exit Sub
            odemeGirisCagir(CLng(lvOdeme.SelectedItems(0).Text), False)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnDetay_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub

    Private Sub lvOdeme_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Same path as the detail button; only wired for users allowed to see details.
            If lvOdeme.SelectedItems.Count = 0 Then Exit Sub
            odemeGirisCagir(CLng(lvOdeme.SelectedItems(0).Text), False)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : lvOdeme_DoubleClick()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub


    '**********************************************************************
    'Sil buttonu klik ile ilgili işlemler
    '**********************************************************************

    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        ' Soft-deletes the selected payment in this order: stop if Silindi is already 1, warn if
        ' an approval movement is pending, confirm, read Tutar, ask onayKuralBak for a value, set
        ' Onay and Silindi, record the approval movement, then write the log.
        Try
            If lvOdeme.SelectedItems.Count = 0 Then Exit Sub

            Dim cnn As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim StrSql As String
            Dim LogSQl As New cls_Log
            Dim hSay As Integer
            Dim tTutar As Double

            'LogSQL nesnesine göndermeden önce ilgili degerlerin verilmesi
            LogSQl.TabloAd = "Odeme"
            LogSQl.KulRef = AKulRef
            LogSQl.RefNoAd = "OdemeRef"
            LogSQl.IslemTip = 3
            LogSQl.RefNo = CLng(lvOdeme.SelectedItems(0).Text)

            cnn.ConnectionString = cnnStr
            cnn.Open()
            cmd.Connection = cnn
            cmd.CommandType = CommandType.Text
            StrSql = "SELECT Silindi FROM Odeme WHERE OdemeRef = " & CLng(lvOdeme.SelectedItems(0).Text)
            cmd.CommandText = StrSql
            ' ExecuteScalar's object is converted to Integer on assignment; a value of 1 means the
            ' record is already deleted.
            hSay = cmd.ExecuteScalar()

            If hSay = 1 Then
                MessageBox.Show("Kayıt zaten silinmiş!", "WELVETO İLETİ - UYARI", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Jumps to the shared cleanup so the command and connection are released on this
                ' path too.
                GoTo cikis_yeri
            End If

            hSay = onayHrkSor(CLng(lvOdeme.SelectedItems(0).Text), AFirmaRef, 2, 1, 0)
            ' Any result other than -1 is taken as a pending approval, and the user must choose
            ' Yes to go on; No is the default button.
            If hSay <> -1 Then
                StrSql = "Bu Ödeme Ekle işlemi için Onay bekliyor!" & vbCr & _
                         "Devam etmek sitiyor musunuz?"
                If MessageBox.Show(StrSql, "WELVETO İLETİ - DİKKAT", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2) = DialogResult.No Then GoTo cikis_yeri
            End If
            StrSql = "Kayıt Silinecek! Devam etmek istiyor musunuz?"
            If MessageBox.Show(StrSql, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                                = DialogResult.No Then GoTo cikis_yeri

            StrSql = "SELECT Tutar FROM Odeme WHERE OdemeRef = " & CLng(lvOdeme.SelectedItems(0).Text)
            cmd.CommandText = StrSql
            tTutar = CDbl(cmd.ExecuteScalar())

            ' tTutar is passed so the approval rule can depend on the amount; hSay is reused to
            ' hold the result.
            hSay = onayKuralBak(AFirmaRef, 2, 2, tTutar)

            ' Math.Sign folds hSay into -1, 0 or 1; for example hSay 3 stores Onay = 1, so filtre
            ' keeps showing the deleted row in yellow as awaiting approval.
            StrSql = "UPDATE Odeme SET Onay = " & System.Math.Sign(hSay) & _
                    ", Silindi = 1" & _
                    " WHERE OdemeRef = " & CLng(lvOdeme.SelectedItems(0).Text)
            cmd.CommandText = StrSql
            cmd.ExecuteNonQuery()
            ' The unfolded hSay is passed here, not its sign.
            onayHrkIsle_Tekli(AKulRef, CLng(lvOdeme.SelectedItems(0).Text), AFirmaRef, 2, 2, tTutar, hSay)

            'LogSQL'de kayıt yap
            LogSQl.logYukle()

            ' The item is removed locally with no re-query; a later search shows it again if its
            ' Onay is 1 or 2.
            lvOdeme.SelectedItems(0).Remove()
            MessageBox.Show("Kayıt silindi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, _
                             MessageBoxIcon.Information)
cikis_yeri:
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnSil_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the global reference set in Load so it does not point at a disposed form.
    ''' </summary>
    Private Sub frmOdemeler_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        fOdm = Nothing
    End Sub

    Private Sub lvOdeme_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvOdeme.ColumnClick
        Try
            ' The flag flips on any column click, so moving to another column keeps alternating
            ' direction rather than resetting it.
            siraTip = Not siraTip
            ' The column index is passed as text and converted back to the Integer parameter.
            filtre(e.Column.ToString, siraTip, False)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : lvOdeme_ColumnClick()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub

    Private Sub txtOdemeRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOdemeRef.KeyDown
        Try
            ' Enter in the reference box runs the same search as the Ara button.
            If e.KeyCode = Keys.Enter Then
                filtre(0, True, False)
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : txtOdemeRef_KeyDown()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the selected reference as the only row of OdemeRpt, checks the report folder, sets
    ''' formulas, runs Liste.rpt, and logs with IslemTip 9 only if the report ran.
    ''' </summary>
    Private Sub btnListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListe.Click
        Try
            If lvOdeme.SelectedItems.Count = 0 Then Exit Sub

            Dim cnn As OleDbConnection
            Dim cmd As OleDbCommand
            Dim klsrp As cls_Log
            Dim yol As String
            Dim StrSql As String

            cnn = New OleDbConnection
            cnn.ConnectionString = cnnStr
            cnn.Open()

            ' Empties OdemeRpt so the report sees just the one reference inserted next.
            StrSql = "DELETE OdemeRpt FROM OdemeRpt"
            cmd = New OleDbCommand(StrSql, cnn)
            cmd.ExecuteNonQuery()

            StrSql = "INSERT INTO OdemeRpt VALUES (" & _
                    CLng(lvOdeme.SelectedItems(0).Text) & _
                    ")"
            cmd.CommandText = StrSql
            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cnn.Close()
            cnn = Nothing

            ' The report folder comes from the firm's DT_DOSYA_DOC parameter; if the folder is
            ' missing the user is warned and nothing is printed.
            yol = parametreVer(AFirmaRef, "DT_DOSYA_DOC")

            If Not folderVarmi(yol) Then
                MessageBox.Show("Liste Adresi hatalı" & vbCr & _
                                "Lütfen Sistem Tanımları ekranından kontrol ediniz", _
                                "WELVETO İLETİ - UYARI", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                Exit Sub
            End If

            AxCrystalReport1.ReportFileName = yol & "\Liste.rpt"
            AxCrystalReport1.WindowTitle = "Welveto Toplu Ödeme Programı - Ödeme Listesi"
            ' The value is wrapped in single quotes as a formula string; account "123" and branch
            ' "X" give SubeAdHesap='123-X'.
            AxCrystalReport1.Formulas(5) = "SubeAdHesap='" & odemeHesapVer(CLng(lvOdeme.SelectedItems(0).Text)) _
                                        & "-" & odemeSubeAdVer(CLng(lvOdeme.SelectedItems(0).Text)) & "'"
            AxCrystalReport1.Formulas(2) = "TalimatUnvan='" & talimatAdVer(AFirmaRef) & "'"

            ' A report failure is caught here and ends the method, so no log record is written for
            ' it.
            Try
                AxCrystalReport1.Action = 1
            Catch ex As Exception
                MessageBox.Show("Hata Yeri : frmOdemeler" & vbCr & _
                "Hata fonksiyonu : btnListe_Click()" & vbCr & _
                "Hata Oluştu" & vbCr & _
                ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            AxCrystalReport1.Show()


            'Log kaydı at
            klsrp = New cls_Log
            klsrp.TabloAd = "Odeme"
            klsrp.KulRef = AKulRef
            klsrp.RefNoAd = "OdemeRef"
            klsrp.IslemTip = 9
            klsrp.RefNo = CLng(lvOdeme.SelectedItems(0).Text)
            klsrp.logYukle()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnListe_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the selected payment in the entry form and then calls kopyalaOdm on it.
    ''' </summary>
    Private Sub btnKopyala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopyala.Click
        Try
            If lvOdeme.SelectedItems.Count = 0 Then Exit Sub
            odemeGirisCagir(CLng(lvOdeme.SelectedItems(0).Text), True)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnKopyala_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Exception)
        End Try
    End Sub
End Class
