''' <summary>
''' Shows a filterable, sortable list of payment-detail rows for the current firm and lets permitted
''' users open a selected row in the payment entry form. Load checks permissions, fills the approval
''' combo, builds the empty OdemeDetaySorgu table schema in dsLst and sets the default date range.
''' That schema must exist before filtre runs, because filtre clears that table, queries the
''' database again with the current filter controls and rebuilds the ListView with a colour for each
''' row. The supplier code and title boxes resolve a single match directly and fall back to the
''' frmSaticiAra dialog otherwise. Column clicks flip siraTip and run filtre again with that
''' column's sort.
''' </summary>
Public Class frmOdemeDetaylar

    ' Ödeme Detay Bilgi Ekranı

    Private siraTip As Boolean = False ' true = DESC,  false = ASC
    ''' <summary>
    ''' Holds the OdemeDetaySorgu table that dsLstYarat creates once and filtre clears and refills
    ''' on every search, so ListView row i always matches table row i.
    ''' </summary>
    Private dsLst As New System.Data.DataSet


#Region "Property Routines"

    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SendKeys.Send("%")
        ' SendKeys queues the keystrokes to whichever window is active when this runs, and this
        ' form is not shown yet at that point.
        SendKeys.Send("%")

    End Sub

#End Region

#Region "Functions"


    ''' <summary>
    ''' The detail button and the list double-click are wired only for an admin user or a user who
    ''' passes either yetkiIslemSor check (3, 2) or (3, 1). Anyone else gets no double-click
    ''' handler, and btnDetay keeps whatever state the designer gave it.
    ''' </summary>
    Private Sub yetkiIslem()

        ' Kullanıcı Root mu?
        If kulAdminMi(AKulRef) Then
            btnDetay.Enabled = True
            AddHandler lvOdeme.DoubleClick, AddressOf Me.lvOdeme_DoubleClick
            Exit Sub
        End If

        ' Satır yetkilerine bakalım
        If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 2) Then 'Giriş
            btnDetay.Enabled = True
            AddHandler lvOdeme.DoubleClick, AddressOf Me.lvOdeme_DoubleClick
        ElseIf OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 1) Then 'Bakma
            btnDetay.Enabled = True
            AddHandler lvOdeme.DoubleClick, AddressOf Me.lvOdeme_DoubleClick
        End If

    End Sub


    ''' <summary>
    ''' Binds cbOnay to all rows of OnayDurumlari in key order, showing OnayDurumAd and returning
    ''' OnayDurumRef as the value.
    ''' </summary>
    Private Sub cbOnayDoldur()

        Dim cnnOle As New OleDb.OleDbConnection
        Dim OleDbA As OleDb.OleDbDataAdapter
        Dim lstDs As New DataSet

        cnnOle.ConnectionString = cnnStr
        cnnOle.Open()

        Dim strSQL As String
        strSQL = "SELECT OnayDurumRef, OnayDurumAd FROM OnayDurumlari ORDER BY OnayDurumRef"
        OleDbA = New OleDb.OleDbDataAdapter(strSQL, cnnOle)
        OleDbA.Fill(lstDs, "OnayDurumlari")

        cbOnay.DisplayMember = "OnayDurumAd"
        cbOnay.ValueMember = "OnayDurumRef"
        cbOnay.DataSource = lstDs.Tables("OnayDurumlari")
        ' Starts with nothing selected; filtre only applies the approval filter when SelectedIndex
        ' is above 0, so index 0 and -1 both mean no filter.
        cbOnay.SelectedIndex = -1

        OleDbA.Dispose()
        cnnOle.Close()
        cnnOle = Nothing

    End Sub


    ''' <summary>
    ''' Opens a new non-modal, maximised frmOdemeGiris as an MDI child of fAna for the given payment
    ''' and detail keys. Repeated calls open more windows instead of reusing one.
    ''' </summary>
    Private Sub odemeGirisCagir(ByVal pOdemeRef As Long, ByVal pOdemeDtyRef As Long)

        Dim frmOG As New frmOdemeGiris
        frmOG.pOdemeRef = pOdemeRef
        frmOG.pOdemeDtyRef = pOdemeDtyRef
        frmOG.StartPosition = FormStartPosition.Manual
        frmOG.WindowState = FormWindowState.Maximized
        frmOG.MdiParent = fAna
        frmOG.Show()

    End Sub


    '' Satıcı Arama // Satıcı kodu - Satıcı ünvanı ile

    Private Sub ara(ByVal pDurum As Byte, ByVal pNereden As String)
        ' Opens frmSaticiAra modally, pre-filled with this form's code or title text depending on
        ' pNereden. Code-based callers pass pDurum 4 and title-based callers pass 5, and the
        ' dialog is disposed once it closes.
        Dim fSaticiAra As New frmSaticiAra
        Select Case pNereden
            Case "SaticiCode"
                fSaticiAra.txtSaticiCode.Text = Me.txtSaticiCode.Text
            Case "Unvan"
                fSaticiAra.txtUnvan.Text = Me.txtUnvan.Text
        End Select
        fSaticiAra.pDurum = pDurum
        fSaticiAra.ShowDialog()
        fSaticiAra.Dispose()
    End Sub

    ''' <summary>
    ''' Resolves a typed supplier code by prefix: for example "AB" is matched as LIKE 'AB%'. Exactly
    ''' one match fills both supplier boxes directly; zero or several matches open the search
    ''' dialog.
    ''' </summary>
    Private Sub saticiAra_Code(ByVal pCode As String)

        Dim cnnOle As New OleDb.OleDbConnection
        Dim cmmOle As OleDb.OleDbCommand
        Dim rdr As OleDb.OleDbDataReader

        cnnOle.ConnectionString = cnnStr
        Try
        cnnOle.Open()

        '' Ara

        Dim strSQL As String
        Dim sayfaSayisi As Integer

        strSQL = "SELECT Count(SaticiRef) AS Say FROM Satici"

        If pCode <> "" Then
            strSQL &= " WHERE SaticiCode LIKE ?"
        End If

        cmmOle = New OleDb.OleDbCommand(strSQL, cnnOle)
        If pCode <> "" Then cmmOle.Parameters.AddWithValue("@SaticiCode", pCode & "%")
        ' OleDb parameters are positional, so the "@SaticiCode" name is ignored and only its place
        ' in the command matters.
        sayfaSayisi = cmmOle.ExecuteScalar

        Select Case sayfaSayisi

            Case 0

                ''---- Bulunamadı
                ara(4, "SaticiCode")

            ' The count query is reused as a row query by replacing its text and re-adding the
            ' same prefix parameter, because the old parameter list must be cleared first.
            Case 1

                strSQL = "SELECT * FROM Satici WHERE SaticiCode LIKE ?"
                cmmOle.CommandText = strSQL
                cmmOle.Parameters.Clear()
                cmmOle.Parameters.AddWithValue("@SaticiCode", pCode & "%")
                rdr = cmmOle.ExecuteReader()

                ' With a count of one this loop runs once and overwrites both boxes, so the typed
                ' prefix is replaced by the full code.
                While rdr.Read

                    ''---- Sayfaya aktar
                    Me.txtSaticiCode.Text = rdr("SaticiCode")
                    Me.txtUnvan.Text = rdr("Unvan")

                End While

                rdr.Close()

            ' Several prefix matches can't be narrowed here, so the user picks one in the dialog.
            Case Else

                ''---- Çoklu Olursa
                ara(4, "SaticiCode")

        End Select

        Finally
        If rdr IsNot Nothing Then rdr.Close()
        If cmmOle IsNot Nothing Then cmmOle.Dispose()
        cnnOle.Close()
        End Try
        cnnOle = Nothing

    End Sub

    ''' <summary>
    ''' Works like saticiAra_Code but matches on the supplier title prefix and opens the dialog in
    ''' mode 5. It is called only with non-empty text from txtUnvan_KeyDown.
    ''' </summary>
    Private Sub saticiAra_Unvan(ByVal pUnvan As String)

        Dim cnnOle As New OleDb.OleDbConnection
        Dim cmmOle As OleDb.OleDbCommand
        Dim rdr As OleDb.OleDbDataReader

        cnnOle.ConnectionString = cnnStr
        cnnOle.Open()

        '' Ara

        Dim strSQL As String
        Dim sayfaSayisi As Integer

        strSQL = "SELECT Count(SaticiRef) AS Say FROM Satici"

        If pUnvan <> "" Then
            strSQL &= " WHERE Unvan LIKE ?"
        End If

        cmmOle = New OleDb.OleDbCommand(strSQL, cnnOle)
        If pUnvan <> "" Then cmmOle.Parameters.AddWithValue("@Unvan", pUnvan & "%")
        sayfaSayisi = cmmOle.ExecuteScalar

        ' A count of 0 or more than one opens the dialog; only a count of exactly 1 fills the
        ' boxes from the database row.
        Select Case sayfaSayisi

            Case 0

                ''---- Bulunamadı
                ara(5, "Unvan")

            Case 1

                strSQL = "SELECT * FROM Satici WHERE Unvan LIKE ?"
                cmmOle.CommandText = strSQL
                cmmOle.Parameters.Clear()
                cmmOle.Parameters.AddWithValue("@Unvan", pUnvan & "%")
                rdr = cmmOle.ExecuteReader()

                While rdr.Read
                    ''---- Sayfaya aktar
                    Me.txtSaticiCode.Text = rdr("SaticiCode")
                    Me.txtUnvan.Text = rdr("Unvan")
                End While

                rdr.Close()

            Case Else

                ''---- Çoklu Olursa
                ara(5, "Unvan")

        End Select

        cmmOle.Dispose()
        cnnOle.Close()
        cnnOle = Nothing

    End Sub


    ''' <summary>
    ''' Builds one SELECT over OdemeDetaySorgu from the filter controls, fills dsLst and redraws
    ''' lvOdeme. The defaults (column 0, descending) give the newest OdemeRef first, and these are
    ''' what the search button and the Enter key use.
    ''' </summary>
    Private Sub filtre(Optional ByVal pSira As Integer = 0, Optional ByVal pSiraTip As Boolean = True)
        ' pSiraTip = true > DESC => Azalan // AZ -> A ya doğru
        ' pSiraTip = false > ASC => Artan // A -> Z ye doğru

        Dim cnnOle As New OleDb.OleDbConnection
        Dim OleDbA As OleDb.OleDbDataAdapter
        Dim i As Integer
        Dim rColor As Color
        Dim prms As New List(Of String)

        '' Ayar Sorgula
        cnnOle.ConnectionString = cnnStr
        ' Any exception goes up to the calling event handler's message box, after Finally has
        ' disposed the adapter and closed the connection.
        Try
        cnnOle.Open()

        '' Datset i temizle // Load yapıldığında boş doldurmayacağız, filtrelenen bilgileri dolduracağız.
        dsLst.Tables("OdemeDetaySorgu").Clear()
        '' Listview ı temizle
        lvOdeme.Items.Clear()

        Dim strSQL As String
        strSQL = "SELECT OdemeRef, OdemeDetayRef, OdemeTarih, SaticiCode, Unvan, Tutar,"
        strSQL &= " BankaAd, SubeAd, Hesap, DovizAd, SilindiAd2Dty, OnayDurumAd, OnayDty, SilindiAd2Odm, OnayDurumAd_Odm, AkibetAd,"
        strSQL &= " SilindiDty, OnayHrk, OnaySvySonHrk, SilindiOdm, OnayOdm"
        ' The firm filter is always applied; every other condition is added with AND only when its
        ' control has a value.
        strSQL &= " FROM OdemeDetaySorgu WHERE FirmaRef = " & AFirmaRef

        If txtOdemeRef.Text <> "" Then
            strSQL &= " AND OdemeRef = " & n2l(txtOdemeRef.Text)
        End If

        ' Each date bound applies only while its picker is ticked. The picker value is put into
        ' the SQL as text inside CDate.
        If dtOdemeTarih1.Checked Then
            strSQL &= " AND OdemeTarih >= CDate('" & dtOdemeTarih1.Value & "')"
        End If
        If dtOdemeTarih2.Checked Then
            strSQL &= " AND OdemeTarih <= CDate('" & dtOdemeTarih2.Value & "')"
        End If

        ' The selected OnayDurumRef is passed through n2b and compared with the Onay column.
        If cbOnay.SelectedIndex > 0 Then strSQL &= " AND Onay = " & n2b(cbOnay.SelectedValue)
        ' The code and title prefixes are collected in prms in the same order as their ? markers,
        ' which matters because OleDb binds parameters by position.
        If txtSaticiCode.Text <> "" Then
            strSQL &= " AND SaticiCode LIKE ?"
            prms.Add(txtSaticiCode.Text & "%")
        End If
        If txtUnvan.Text <> "" Then
            strSQL &= " AND Unvan LIKE ?"
            prms.Add(txtUnvan.Text & "%")
        End If

        ' Sorts by column ordinal: ListView columns 0 to 15 line up with SELECT columns 1 to 16.
        ' For example, clicking column 5 (Tutar) gives ORDER BY 6, and column 12 sorts by OnayDty.
        strSQL &= " ORDER BY " & pSira + 1

        If pSiraTip Then strSQL &= " DESC" Else strSQL &= " ASC"

        OleDbA = New OleDb.OleDbDataAdapter(strSQL, cnnOle)
        For Each prm As String In prms
            OleDbA.SelectCommand.Parameters.AddWithValue("?", prm)
        Next
        ' Fills the existing schema-bearing table, so column types come from the schema that
        ' dsLstYarat built.
        OleDbA.Fill(dsLst.Tables("OdemeDetaySorgu"))

        With dsLst.Tables("OdemeDetaySorgu")

            For i = 0 To .Rows.Count - 1
                ' Each row starts white and is marked from its detail approval first. OnayDty 1
                ' gives MistyRose; OnayDty 2 with SilindiDty "0" gives red; OnayDty 3 or 0 with
                ' SilindiDty "1" also gives red.
                rColor = Color.White

                If .Rows(i).Item("OnayDty") = 1 Then
                    rColor = Color.MistyRose
                End If

                If .Rows(i).Item("SilindiDty").ToString = "0" And .Rows(i).Item("OnayDty") = 2 Then
                    rColor = Color.Red
                End If

                If .Rows(i).Item("SilindiDty").ToString = "1" And .Rows(i).Item("OnayDty") = 3 Then
                    rColor = Color.Red
                End If

                If .Rows(i).Item("SilindiDty").ToString = "1" And .Rows(i).Item("OnayDty") = 0 Then
                    rColor = Color.Red
                End If

                ' Only a row left white by its detail values is coloured from the payment-level
                ' OnayOdm and SilindiOdm by the same rules. For example, OnayDty 0, SilindiDty "0"
                ' and OnayOdm 1 gives MistyRose.
                If rColor.Equals(Color.White) Then
                    If .Rows(i).Item("OnayOdm") = 1 Then
                        rColor = Color.MistyRose
                    End If

                    If .Rows(i).Item("SilindiOdm").ToString = "0" And .Rows(i).Item("OnayOdm") = 2 Then
                        rColor = Color.Red
                    End If

                    If .Rows(i).Item("SilindiOdm").ToString = "1" And .Rows(i).Item("OnayOdm") = 3 Then
                        rColor = Color.Red
                    End If

                    If .Rows(i).Item("SilindiOdm").ToString = "1" And .Rows(i).Item("OnayOdm") = 0 Then
                        rColor = Color.Red
                    End If

                End If

                ''-------------------------------------------------------------

                lvOdeme.Items.Add(.Rows(i).Item("OdemeRef"))
                ' Indexing by i works only because the list was cleared above, so each added item
                ' lands at the same index as its data row.
                lvOdeme.Items(i).BackColor = rColor
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("OdemeDetayRef").ToString)
                lvOdeme.Items(i).SubItems.Add(Format(.Rows(i).Item("OdemeTarih"), "Short Date"))
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("SaticiCode").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("Unvan").ToString)
                lvOdeme.Items(i).SubItems.Add(Format(.Rows(i).Item("Tutar"), "#,##0.00"))
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("BankaAd").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("SubeAd").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("Hesap").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("DovizAd").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("SilindiAd2Dty").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("OnayDurumAd").ToString)

                ' For OnayDty 1 this column shows the next approval step: the n2i result for
                ' OnaySvySonHrk plus one, so a result of 2 shows "3. Onay Bekliyor". Other rows
                ' repeat OnayDurumAd.
                If .Rows(i).Item("OnayDty") = 1 Then
                    lvOdeme.Items(i).SubItems.Add(n2i(.Rows(i).Item("OnaySvySonHrk").ToString) + 1 & ". Onay Bekliyor")
                Else
                    lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("OnayDurumAd").ToString)
                End If

                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("SilindiAd2Odm").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("OnayDurumAd_Odm").ToString)
                lvOdeme.Items(i).SubItems.Add(.Rows(i).Item("AkibetAd").ToString)

            Next i

        End With

        Finally
        ' The adapter is disposed only if it was created; it stays Nothing when the failure
        ' happens before the query is built.
        If OleDbA IsNot Nothing Then OleDbA.Dispose()
        cnnOle.Close()
        End Try
        cnnOle = Nothing

    End Sub
    ''' <summary>
    ''' Creates the OdemeDetaySorgu table in dsLst once, from the database schema. It must run
    ''' before any filtre call, and it must not run twice, because Tables.Add would then add a
    ''' second table with the same name.
    ''' </summary>
    Private Sub dsLstYarat()
        ' Yapı hazırlıyoruz
        Dim cnnOle9 As New OleDb.OleDbConnection
        Dim OleDbA9 As OleDb.OleDbDataAdapter

        ' BAĞLANTİ yapıldı
        cnnOle9.ConnectionString = cnnStr
        cnnOle9.Open()

        Dim strSQL As String

        ' The OdemeRef = 0 condition only limits what the query is expected to return; only the
        ' column structure is read here.
        strSQL = "SELECT * FROM OdemeDetaySorgu WHERE OdemeRef = 0"
        OleDbA9 = New OleDb.OleDbDataAdapter(strSQL, cnnOle9)

        '' Veritabanndakileri Dataset ile eşitliyoruz
        dsLst.Tables.Add("OdemeDetaySorgu")
        ' FillSchema with SchemaType.Source copies column names, types and keys from the source
        ' without loading rows.
        OleDbA9.FillSchema(dsLst.Tables("OdemeDetaySorgu"), SchemaType.Source)

        ' BAĞLANTİ kapatıldı
        OleDbA9.Dispose()
        cnnOle9.Close()
        cnnOle9 = Nothing
    End Sub

#End Region

#Region "Form İşlemleri"

    ''' <summary>
    ''' Setup order matters: permissions, then the combo, then the table schema that filtre needs.
    ''' No search runs on load, so the list stays empty until the user searches.
    ''' </summary>
    Private Sub frmOdemeDetaylar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try

            ' Publishes this instance through fOdmDty; the Disposed handler clears it again.
            fOdmDty = Me

            '' Satır yetkilerine bakalım
            yetkiIslem()

            '' Forum hazırlanması için
            cbOnayDoldur()

            dsLstYarat()

            ' Defaults the start date to 1 January of the current year; day and month are both 1,
            ' so the culture's date order does not change the result.
            dtOdemeTarih1.Value = CDate("1/1/" & Date.Today.Year)

            dtOdemeTarih2.Value = DateAdd(DateInterval.Day, 3, Date.Today)
            ' The end date is set to three days ahead but left unticked, so filtre ignores it
            ' until the user ticks it.
            dtOdemeTarih2.Checked = False

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : frmOdemeDetaylar_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

#End Region

#Region "Arama"

    ''' <summary>
    ''' Runs the search with default sorting and leaves siraTip unchanged.
    ''' </summary>
    Private Sub btnAra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAra.Click

        Try

            ' listeleme
            filtre()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : btnAra_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

#End Region

#Region "Sonuç Ekranı"


    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' This handler is attached only by yetkiIslem, and it opens the first selected row using its
    ''' OdemeRef text and the OdemeDetayRef text from column 1.
    ''' </summary>
    Private Sub lvOdeme_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If lvOdeme.SelectedItems.Count = 0 Then Exit Sub
            ' The item texts are turned into the Long parameters by implicit conversion; a value
            ' that cannot convert lands in the Catch below.
            odemeGirisCagir(lvOdeme.SelectedItems.Item(0).Text, lvOdeme.SelectedItems.Item(0).SubItems(1).Text)

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : lvOdeme_DoubleClick()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as the double-click, for users who prefer the button; the button is enabled
    ''' only under the same permission checks.
    ''' </summary>
    Private Sub btnDetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetay.Click

        Try

            If lvOdeme.SelectedItems.Count = 0 Then Exit Sub
            odemeGirisCagir(lvOdeme.SelectedItems.Item(0).Text, lvOdeme.SelectedItems.Item(0).SubItems(1).Text)

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : btnDetay_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

    Private Sub frmOdemeDetaylar_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the shared reference so that no closed form stays published through fOdmDty.
        fOdmDty = Nothing
    End Sub

#End Region

#Region "Diğer Çıkış Ekranları"


    Private Sub txtSaticiCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSaticiCode.KeyDown

        Try

            If txtSaticiCode.Text <> "" Then
                ' Keys.Enter and Keys.Return have the same value, so both tests match the same
                ' key. The lookup runs only when the box is not empty.
                If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then

                    saticiAra_Code(txtSaticiCode.Text.ToString)

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : txtSaticiCode_KeyDown()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

    ''' <summary>
    ''' Title lookup on Enter; an empty box does nothing, so the dialog opens only through
    ''' btnAraUnvan.
    ''' </summary>
    Private Sub txtUnvan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnvan.KeyDown

        Try

            If txtUnvan.Text <> "" Then
                If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then

                    saticiAra_Unvan(txtUnvan.Text.ToString)

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : txtUnvan_KeyDown()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the search dialog in mode 4 with the current code text, whether or not the box is
    ''' empty.
    ''' </summary>
    Private Sub btnAraCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAraCode.Click

        Try

            ara(4, "SaticiCode")

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : btnAraCode_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try


    End Sub

    Private Sub btnAraUnvan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAraUnvan.Click

        Try

            ara(5, "Unvan")

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : btnAraUnvan_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

#End Region

#Region "ListView"


    Private Sub txtOdemeRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOdemeRef.KeyDown

        Try

            ' Enter in the payment number box runs the same default search as the Ara button.
            If e.KeyCode = Keys.Enter Then filtre()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : txtOdemeRef_KeyDown()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try

    End Sub

    Private Sub lvOdeme_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvOdeme.ColumnClick

        Try

            ' Flips the sort direction on every header click, whichever column is clicked. siraTip
            ' starts False, so the first click sorts descending, the next ascending, and so on.
            siraTip = Not siraTip

            ' The column index is passed as text and converted back to the Integer parameter,
            ' which filtre then turns into the SQL column ordinal.
            filtre(e.Column.ToString, siraTip)

        Catch ex As Exception

            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : lvOdeme_ColumnClick()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)

        End Try

    End Sub


#End Region

End Class
