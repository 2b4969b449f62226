' Maintains the bank (Bankalar) and branch (Subeler) tables through one WinForms screen: it lists
' the rows whose Silindi flag is 0, saves them by updating or inserting, deletes them by setting
' Silindi to 1, and can replace both tables in bulk from a semicolon-separated file. On load the
' form applies permissions, binds the city combo and fills the bank list. Selecting a bank fills
' the branch list and copies the bank's code and name into the branch panel, and the branch save
' and delete routines work from those copies. Whether a code text box is enabled marks new-entry
' mode versus edit mode. Each database routine opens and closes its own OleDb connection from
' cnnStr.
Imports System.Data.OleDb
Imports CysaRo

Public Class frmBankaSube
    ''' <summary>
    ''' Sort direction shared by both list views' column clicks, where True appends DESC. Because
    ''' one flag serves both lists, clicks alternate direction across them: it starts False, so the
    ''' first click on either list sorts descending and the next click on either list sorts
    ''' ascending.
    ''' </summary>
    Dim siraTip As Boolean = False

    ''' <summary>
    ''' Builds the designer controls before anything else touches them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' In SendKeys syntax "%" is the Alt key, so these two calls queue two Alt keystrokes to
        ' whichever window is active once the message loop processes them.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

#Region " Sabit Kullanımlar : Enum,Const ..vb "
#End Region

#Region " Kullanıcı Sabitleri "
#End Region

#Region " Kullanıcı Değişkenleri : Arrays,Collections  "
#End Region

#Region " My.Classes "
#End Region

#Region " Sayıcı Fonksiyonlar "

    ''' <summary>
    ''' Counts banks whose Silindi is 0 and writes the count into lblSayBanka. The save, delete and
    ''' load handlers call it afterwards because kaydetBanka and silBanka do not update that label.
    ''' Errors are shown and logged, and the connection is closed in every path.
    ''' </summary>
    Private Sub bankaSay()
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            strSQL = "SELECT COUNT(*) FROM Bankalar WHERE Silindi = 0"
            Dim cmd As New OleDbCommand(strSQL, cnn)
            ' ExecuteScalar returns the single COUNT(*) value, which passes through n2l before it
            ' reaches the label.
            lblSayBanka.Text = n2l(cmd.ExecuteScalar)

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : bankaSay()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        Finally
            ' Runs on success and on error, so a failed query still releases the connection.
            cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the active branches of one bank and shows the count in lblSaySube. Callers pass the
    ''' bank code held in the branch panel.
    ''' </summary>
    Private Sub subeSay(ByVal pBnkRef As Long)
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            ' pBnkRef is a Long, so the concatenation yields plain digits; bank 12 gives "...
            ' WHERE BankaKod = 12 AND Silindi = 0".
            strSQL = "SELECT COUNT(*) FROM Subeler WHERE BankaKod = " & pBnkRef & " AND Silindi = 0"
            Dim cmd As New OleDbCommand(strSQL, cnn)
            lblSaySube.Text = n2l(cmd.ExecuteScalar)

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : subeSay()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG

        Finally
            cnn.Close()
        End Try
    End Sub

#End Region

#Region " Yetki Sorgu Fonksiyonlar "

    ''' <summary>
    ''' Enables the save, delete and load buttons according to the user's rights. Nothing here sets
    ''' Enabled to False, so a button whose check fails keeps the state it already had. An admin, as
    ''' decided by kulAdminMi for AKulRef, gets all five buttons. Any other user gets three
    ''' independent yetkiIslemSor checks with the same firm and user, and any combination of the
    ''' three button groups can result.
    ''' </summary>
    Private Sub yetkiIslem()
        Try
            'KONTROLCÜ-----KONTROLCÜ-----KONTROLCÜ-----KONTROLCÜ-----KONTROLCÜ
            If kulAdminMi(AKulRef) Then
                btnKaydetBnk.Enabled = True
                btnKaydetSb.Enabled = True
                btnSilBnk.Enabled = True
                btnSilSb.Enabled = True
                btnYukle.Enabled = True
            Else
                'GİRİŞ
                If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 5, 2) Then
                    btnKaydetBnk.Enabled = True
                    btnKaydetSb.Enabled = True
                End If

                'ÇIKIŞ
                If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 5, 3) Then
                    btnSilBnk.Enabled = True
                    btnSilSb.Enabled = True
                End If

                'DİĞER
                If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 5, 4) Then
                    btnYukle.Enabled = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : yetkiIslem()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Sub

#End Region

#Region " Veri Tabanı sorgu fonksiyonlar "

#Region " ComboBox Doldurma Prosedürleri "

    ''' <summary>
    ''' Binds the city combo to Sehirler sorted by name, showing SehirAd and holding SehirKod as the
    ''' value that kaydetSube stores and that lvSube_SelectedIndexChanged selects by.
    ''' </summary>
    Private Sub cbSehirKodDoldur()
        Dim cnx As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Try
            cnx.ConnectionString = cnnStr
            cnx.Open()

            ' The table is created under a name first so that Fill and the DataSource can both
            ' address it by that name.
            ds.Tables.Add("Sehirler")
            Dim strSQL As String

            strSQL = "SELECT SehirKod, SehirAd FROM Sehirler ORDER BY SehirAd"
            da = New OleDbDataAdapter(strSQL, cnx)
            da.Fill(ds.Tables("Sehirler"))

            ' DisplayMember and ValueMember are set before DataSource, so the binding uses them
            ' from the start.
            cbSehirKod.DisplayMember = "SehirAd"
            cbSehirKod.ValueMember = "SehirKod"
            cbSehirKod.DataSource = ds.Tables("Sehirler")
            ' Binding selects the first city by itself; setting -1 leaves the combo empty until
            ' the user or a branch selection picks one.
            cbSehirKod.SelectedIndex = -1

            ' The combo keeps the table it was bound to, so the cities stay listed after the
            ' DataSet, adapter and connection are cleaned up.
            ds.Dispose()
            da.Dispose()
            cnx.Close()
            cnx = Nothing

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : cbSehirKodDoldur()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG

            ' The adapter may not exist yet if the failure happened before it was created, hence
            ' the Nothing check on it only.
            ds.Dispose()
            If da IsNot Nothing Then da.Dispose()
            cnx.Close()
            cnx = Nothing
        End Try
    End Sub

#End Region

#Region " ListView Doldurma Prosedürleri "

    ''' <summary>
    ''' Reloads the bank list sorted by the ORDER BY ordinal pSira + 1, because a ListView column
    ''' index is zero-based while SQL ordinals start at 1. The ordinal counts columns of SELECT * on
    ''' Bankalar, so a click sorts by the clicked list column only while the table's column order
    ''' matches the list's columns. After the reload no bank is selected, so the bank panel and the
    ''' branch list are reset as well.
    ''' </summary>
    Private Sub lvBankaDoldur(Optional ByVal pSira As Integer = 1, Optional ByVal pSiraTip As Boolean = False)
        Dim cnx As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Try
            cnx.ConnectionString = cnnStr
            cnx.Open()

            ds.Tables.Add("Bankalar")
            Dim strSQL As String

            strSQL = "SELECT * FROM Bankalar WHERE Silindi = 0"
            ' Integer addition happens before concatenation: clicking column 0 gives " ORDER BY
            ' 1", and the default pSira of 1 gives " ORDER BY 2".
            strSQL &= " ORDER BY " & pSira + 1
            If pSiraTip Then
                strSQL &= " DESC"  '---> Azalan
            Else
                strSQL &= " ASC"   '---> Artan
            End If
            da = New OleDbDataAdapter(strSQL, cnx)
            da.Fill(ds.Tables("Bankalar"))

            ' The list is cleared first so that item i matches row i, which lets each row's
            ' subitems be added through Items(i).
            lvBanka.Items.Clear()
            With ds.Tables("Bankalar")
                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    lvBanka.Items.Add(.Rows(i).Item("BankaKod").ToString)
                    lvBanka.Items(i).SubItems.Add(.Rows(i).Item("BankaAd").ToString)
                    ' Columns are built as code, name, Silindi; the Indexbul helpers read the code
                    ' back from Text.
                    lvBanka.Items(i).SubItems.Add(.Rows(i).Item("Silindi").ToString)
                Next
                lblSayBanka.Text = .Rows.Count
            End With
            ' Right after Clear and re-adding, nothing is selected, so this block runs after every
            ' reload. The code box is disabled, and lvSubeDoldur(0) lists only branches stored
            ' with bank code 0, which empties the branch list unless such rows exist.
            If lvBanka.SelectedItems.Count = 0 Then
                txtBankaKod.Enabled = False
                txtBankaKod.Text = ""
                txtBankaAd.Text = ""
                temizleSube()
                lvSubeDoldur(0)
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : lvBankaDoldur()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
            '-------------------------------------
        Finally
            cnx.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads one bank's active branches. The LEFT JOIN keeps branches whose SehirKod has no
    ''' matching city, giving them an empty city name. The ORDER BY ordinal counts the columns of
    ''' Subeler.* followed by SehirAd, so the default pSira of 2 gives " ORDER BY 3".
    ''' </summary>
    Private Sub lvSubeDoldur(ByVal pBnkRef As Long, _
                             Optional ByVal pSira As Integer = 2, Optional ByVal pSiraTip As Boolean = False)
        Dim cnx As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Try
            cnx.ConnectionString = cnnStr
            cnx.Open()

            ds.Tables.Add("Subeler")

            Dim strSQL As String
            strSQL = "SELECT Subeler.*, Sehirler.SehirAd"
            strSQL &= " FROM Subeler LEFT JOIN Sehirler ON Subeler.SehirKod = Sehirler.SehirKod"
            strSQL &= " WHERE Subeler.BankaKod = " & pBnkRef & " AND Subeler.Silindi = 0"
            strSQL &= " ORDER BY " & pSira + 1
            If pSiraTip Then
                strSQL &= " DESC"  '---> Azalan
            Else
                strSQL &= " ASC"   '---> Artan
            End If

            da = New OleDbDataAdapter(strSQL, cnx)
            da.Fill(ds.Tables("Subeler"))

            lvSube.Items.Clear()
            With ds.Tables("Subeler")
                Dim i As Integer
                For i = 0 To .Rows.Count - 1
                    ' The six cells follow a fixed order (bank code, branch code, branch name,
                    ' city code, Silindi, city name) that kaydetSube, lvSubeIndexbul and
                    ' lvSube_SelectedIndexChanged read by position.
                    lvSube.Items.Add(.Rows(i).Item("BankaKod").ToString)
                    lvSube.Items(i).SubItems.Add(.Rows(i).Item("SubeKod").ToString)
                    lvSube.Items(i).SubItems.Add(.Rows(i).Item("SubeAd").ToString)
                    lvSube.Items(i).SubItems.Add(.Rows(i).Item("SehirKod").ToString)
                    lvSube.Items(i).SubItems.Add(.Rows(i).Item("Silindi").ToString)
                    ' A branch without a matching city gets DBNull here from the LEFT JOIN, and
                    ' DBNull.ToString gives an empty string.
                    lvSube.Items(i).SubItems.Add(.Rows(i).Item("SehirAd").ToString)
                Next
                lblSaySube.Text = .Rows.Count
            End With
            ' As in lvBankaDoldur, nothing is selected right after the rebuild, so the branch
            ' fields are reset and the branch code box is enabled for a new entry; the bank copies
            ' in the branch panel are left as they are.
            If lvSube.SelectedItems.Count = 0 Then
                txtSubeKod.Enabled = True
                txtSubeKod.Text = ""
                txtSubeAd.Text = ""
                cbSehirKod.SelectedIndex = -1
                cbSehirKod.SelectedIndex = -1
            End If

            '-------------------------------------
            cnx.Close()
            cnx = Nothing

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : lvSubeDoldur()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
            '-------------------------------------
        End Try
    End Sub

#End Region

#Region " DB'incele Temizleme Prosedürleri "

    ''' <summary>
    ''' Puts the bank panel into new-entry mode. The enabled code box tells kaydetBanka to run its
    ''' duplicate-code prompt. The count label is blanked until bankaSay refills it.
    ''' </summary>
    Private Sub temizleBanka()
        txtBankaKod.Enabled = True
        txtBankaKod.Text = ""
        txtBankaAd.Text = ""
        lblSayBanka.Text = ""
    End Sub

    ''' <summary>
    ''' Resets the whole branch panel, including the copied bank code and name. kaydetSube and
    ''' btnSilSb_Click refuse to run until a bank is selected again.
    ''' </summary>
    Private Sub temizleSube()
        txtSubeKod.Enabled = True
        txtBankaKodSb.Text = ""
        txtBankaAdSb.Text = ""
        txtSubeKod.Text = ""
        txtSubeAd.Text = ""
        cbSehirKod.SelectedIndex = -1
        cbSehirKod.SelectedIndex = -1
        lblSaySube.Text = ""
    End Sub

#End Region

#Region " Kayıt Olusturma Prosedürleri "

    ''' <summary>
    ''' Validates the bank fields, asks before overwriting an existing code in new-entry mode, then
    ''' updates or inserts by BankaKod. The list view is patched in place rather than reloaded. A
    ''' row found with Silindi = 1 is revived by the UPDATE, and because soft-deleted rows are not
    ''' in the list, it is appended like an insert.
    ''' </summary>
    Private Sub kaydetBanka()
        Try
            Dim cmd As OleDbCommand
            Dim cnn As OleDbConnection
            Dim rs As OleDbDataReader
            '-----------------------------
            Dim pRowIndex As Integer, strSQL As String
            Dim strMessage As String, insrt As Boolean = False

            '-----------------------------
            If txtBankaKod.Text = "" Then
                MessageBox.Show("Lütfen Banka Kodu giriniz!", "ÖRNEKBANK İLETİ - UYARI", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If txtBankaAd.Text = "" Then
                MessageBox.Show("Lütfen Banka Adı giriniz!", "ÖRNEKBANK İLETİ - UYARI", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' In edit mode the code box is disabled and the code came from the list, so the
            ' existence prompt is skipped.
            If txtBankaKod.Enabled Then
                If bankaVarmi(n2l(txtBankaKod.Text)) Then
                    strMessage = "Girişini yaptığınız Banka zaten var!" & vbCr & _
                                 "Devam etmek istiyor musunuz?"
                    If MessageBox.Show(strMessage, "ÖRNEKBANK İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            '----------------------------------
            cnn = New OleDbConnection
            cnn.ConnectionString = cnnStr
            cnn.Open()

            ' OleDb binds "?" placeholders by position, so the parameter names added below are
            ' labels only and their order must follow the SQL.
            strSQL = "SELECT * FROM Bankalar WHERE BankaKod = ?"

            '----------------------------------
            cmd = New OleDbCommand(strSQL, cnn)
            ' CInt throws on non-numeric text; the outer Catch then shows and logs the error, and
            ' nothing is written.
            cmd.Parameters.AddWithValue("@BankaKod", CInt(txtBankaKod.Text))
            rs = cmd.ExecuteReader
            If rs.Read Then
                ' A matching row that was soft-deleted is not in the list view, so insrt is set to
                ' make the list gain an item even though the SQL is an UPDATE.
                If rs("Silindi").ToString = "1" Then insrt = True '-- Böyle bir kayıt vareken silinmiş ise

                strSQL = "UPDATE Bankalar SET"
                strSQL &= " BankaAd = ?,"
                strSQL &= " Silindi = 0"
                strSQL &= " WHERE BankaKod = ?"
            Else
                insrt = True
                strSQL = "INSERT INTO Bankalar (BankaAd, BankaKod)"
                strSQL &= " VALUES (?, ?)"
            End If
            ' The reader must be closed before the same connection can run the UPDATE or INSERT.
            rs.Close()
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            ' Both statements take the name first and the code second, so one parameter list
            ' serves either branch. Apostrophes become spaces, so "A'B" is stored as "A B".
            cmd.Parameters.AddWithValue("@BankaAd", Replace(txtBankaAd.Text, "'", " "))
            cmd.Parameters.AddWithValue("@BankaKod", CInt(txtBankaKod.Text))
            cmd.ExecuteNonQuery()

            '----------------------------------
            With lvBanka
                ' New and revived banks are appended at the end regardless of the current sort,
                ' until the next reload reorders them.
                If insrt Then
                    pRowIndex = .Items.Count
                    .Items.Add(txtBankaKod.Text)
                    .Items(pRowIndex).SubItems.Add(txtBankaAd.Text)
                    .Items(pRowIndex).Selected = True
                Else
                    ' For an existing bank, the list row is found by its code and its name cell is
                    ' overwritten.
                    pRowIndex = lvBankaIndexbul(CLng(txtBankaKod.Text))
                    .Items(pRowIndex).Text = txtBankaKod.Text
                    .Items(pRowIndex).SubItems(1).Text = txtBankaAd.Text

                    If pRowIndex > -1 Then .Items(pRowIndex).Selected = True
                End If
            End With
            '----------------------------------
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : kaydetBanka()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
            '-------------------------------------
        End Try
    End Sub

    ''' <summary>
    ''' Same upsert flow for a branch, keyed on the pair of bank code and branch code. The bank code
    ''' comes from the branch panel's copy, which is filled when a bank is selected. The city code
    ''' is taken from the combo's SelectedValue.
    ''' </summary>
    Private Sub kaydetSube()
        Try
            Dim cmd As OleDbCommand
            Dim cnn As OleDbConnection
            Dim rs As OleDbDataReader
            '-----------------------------
            Dim pRowIndex As Integer, strSQL As String
            Dim strMessage As String, insrt As Boolean

            '-----------------------------
            If txtBankaKodSb.Text = "" Then
                MessageBox.Show("Lütfen Önce Banka Seçiniz!", "ÖRNEKBANK İLETİ - UYARI", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If txtBankaAdSb.Text = "" Then
                MessageBox.Show("Lütfen Önce Banka Seçiniz!", "ÖRNEKBANK İLETİ - UYARI", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If txtSubeKod.Text = "" Then
                MessageBox.Show("Lütfen Şube Kodu giriniz!", "ÖRNEKBANK İLETİ - UYARI", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If txtSubeAd.Text = "" Then
                MessageBox.Show("Lütfen Şube Adı giriniz!", "ÖRNEKBANK İLETİ - UYARI", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Runs only in new-entry mode; selecting a branch in the list disables the code box
            ' and skips this prompt.
            If txtSubeKod.Enabled Then
                If subeVarmi(n2l(txtBankaKodSb.Text), n2l(txtSubeKod.Text)) Then
                    strMessage = "Girişini yaptığınız Şube zaten var!" & vbCr & _
                                 "Devam etmek istiyor musunuz?"
                    If MessageBox.Show(strMessage, "ÖRNEKBANK İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            '-----------------------------
            cnn = New OleDbConnection
            ' Reset before the lookup, because only the not-found and revived cases set it to
            ' True.
            insrt = False

            cnn.ConnectionString = cnnStr
            cnn.Open()

            strSQL = "SELECT * FROM Subeler WHERE BankaKod = ?" & _
                     " AND SubeKod = ?"

            '-----------------------------
            cmd = New OleDbCommand(strSQL, cnn)
            cmd.Parameters.AddWithValue("@BankaKod", CInt(txtBankaKodSb.Text))
            cmd.Parameters.AddWithValue("@SubeKod", CInt(txtSubeKod.Text))
            rs = cmd.ExecuteReader

            If rs.Read Then
                ' A soft-deleted branch is revived by the UPDATE below and must be added back to
                ' the list, as in kaydetBanka.
                If rs("Silindi").ToString = "1" Then insrt = True

                strSQL = "UPDATE Subeler SET"
                strSQL &= " SubeAd = ?,"
                strSQL &= " SehirKod = ?,"
                strSQL &= " Silindi = 0"
                strSQL &= " WHERE BankaKod = ?" & _
                          " AND SubeKod = ?"

            Else
                insrt = True
                ' UPDATE and INSERT both take SubeAd, SehirKod, BankaKod, SubeKod in that order,
                ' matching the single parameter list built below; Silindi is written as a literal
                ' 0.
                strSQL = "INSERT INTO Subeler (SubeAd, SehirKod, BankaKod, SubeKod, Silindi)"
                strSQL &= " VALUES (?, ?, ?, ?, 0)"
            End If
            rs.Close()
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            ' Apostrophes in the branch name become spaces before storage, as for bank names.
            cmd.Parameters.AddWithValue("@SubeAd", Replace(txtSubeAd.Text, "'", " "))
            cmd.Parameters.AddWithValue("@SehirKod", n2i(cbSehirKod.SelectedValue.ToString))
            cmd.Parameters.AddWithValue("@BankaKod", CInt(txtBankaKodSb.Text))
            cmd.Parameters.AddWithValue("@SubeKod", CInt(txtSubeKod.Text))
            cmd.ExecuteNonQuery()

            '-----------------------------
            With lvSube
                ' The appended row fills all six cells in lvSubeDoldur's order, with "0" for
                ' Silindi and the combo's display text as the city name.
                If insrt Then
                    pRowIndex = .Items.Count
                    .Items.Add(txtBankaKodSb.Text)
                    .Items(pRowIndex).SubItems.Add(txtSubeKod.Text)
                    .Items(pRowIndex).SubItems.Add(txtSubeAd.Text)
                    .Items(pRowIndex).SubItems.Add(CStr(n2i(cbSehirKod.SelectedValue.ToString)))
                    .Items(pRowIndex).SubItems.Add(CStr(0))
                    .Items(pRowIndex).SubItems.Add(cbSehirKod.Text.ToString)
                    .Items(pRowIndex).Selected = True
                Else
                    ' Only cells 2 to 5 are rewritten; cells 0 and 1 hold the key that was used to
                    ' find the row.
                    pRowIndex = lvSubeIndexbul(CLng(txtBankaKodSb.Text), CLng(txtSubeKod.Text))
                    .Items(pRowIndex).SubItems(2).Text = txtSubeAd.Text
                    .Items(pRowIndex).SubItems(3).Text = CStr(n2i(cbSehirKod.SelectedValue.ToString))
                    .Items(pRowIndex).SubItems(4).Text = CStr(0)
                    .Items(pRowIndex).SubItems(5).Text = cbSehirKod.Text.ToString

                    If pRowIndex > -1 Then .Items(pRowIndex).Selected = True
                End If
            End With
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : kaydetSube()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Sub

#End Region

#Region " Silme Prosedürleri "

    ''' <summary>
    ''' Soft-deletes the bank shown in txtBankaKod by setting Silindi to 1; its branch rows in
    ''' Subeler are not touched. The item is then removed from the list and both panels are reset.
    ''' temizleSube runs after lvSubeDoldur(0), so the branch count label ends blank until a bank is
    ''' chosen.
    ''' </summary>
    Private Sub silBanka()
        '-----------------------------
        Dim cmd As OleDbCommand
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            Dim pRowIndex As Integer
            strSQL = "UPDATE Bankalar SET Silindi = 1 WHERE BankaKod = ?"

            cmd = New OleDbCommand(strSQL, cnn)
            cmd.Parameters.AddWithValue("@BankaKod", CInt(txtBankaKod.Text))
            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cnn.Close()
            cnn = Nothing

            ' The list row is located by the same code text that was used in the UPDATE.
            pRowIndex = lvBankaIndexbul(CLng(txtBankaKod.Text))
            lvBanka.Items(pRowIndex).Remove()

            temizleBanka()
            lvSubeDoldur(0)
            temizleSube()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : silBanka()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Sub

    ''' <summary>
    ''' Returns how many rows of the SaticiAktif_Bekleyenli / SaticiHesapAktif_Bekleyenli join refer
    ''' to the bank, for the delete prompt. If the query itself fails, the inner Catch counts 0, so
    ''' the delete is not blocked. If the outer Catch runs instead, the function value is never
    ''' assigned and the Long default of 0 is returned.
    ''' </summary>
    Private Function silBankaKontrol(ByVal pBnkRef As Long) As Long
        '-----------------------------
        Dim cmd As New OleDbCommand
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            strSQL = "SELECT COUNT(*)"
            strSQL &= " FROM SaticiAktif_Bekleyenli INNER JOIN SaticiHesapAktif_Bekleyenli ON SaticiAktif_Bekleyenli.SaticiRef = SaticiHesapAktif_Bekleyenli.SaticiRef"
            strSQL &= " WHERE SaticiHesapAktif_Bekleyenli.BankaKod = " & pBnkRef
            cmd.CommandText = strSQL
            cmd.Connection = cnn

            Dim myCount As Integer
            Try
                myCount = CInt(cmd.ExecuteScalar)
            Catch ex As Exception
                myCount = CInt(0)
            Finally
                ' The command and connection are released here, whether or not the count
                ' succeeded.
                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            End Try

            silBankaKontrol = myCount

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : silBankaKontrol()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Function

    ''' <summary>
    ''' Counts the current firm's payment-detail rows for the bank dated from three days before
    ''' today onwards. With today as day N, rows dated N-3 or later count. The date is turned into
    ''' text in the current culture and parsed back by CDate inside the SQL, so both sides must read
    ''' that format the same way.
    ''' </summary>
    Private Function silBankaKontrol_Odeme(ByVal pBnkRef As Long) As Long
        '-----------------------------
        Dim cmd As New OleDbCommand
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            strSQL = "SELECT COUNT(*) FROM OdemeDetayAktifBekleyenli WHERE"
            strSQL &= " FirmaRef = " & AFirmaRef
            strSQL &= " AND BankaKod = " & pBnkRef

            '------------Son 3 gün dikkate alınıyor---------------
            strSQL &= " AND OdemeTarih >= CDate('" & DateAdd(DateInterval.Day, -3, Date.Today) & "')"
            cmd.CommandText = strSQL
            cmd.Connection = cnn

            Dim myCount As Integer
            Try
                myCount = CInt(cmd.ExecuteScalar)
            Catch ex As Exception
                myCount = CInt(0)
            Finally
                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            End Try

            silBankaKontrol_Odeme = myCount

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : silBankaKontrol_Odeme()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Function

    ''' <summary>
    ''' Same usage count as silBankaKontrol, narrowed to one branch of the bank; a failed query
    ''' counts as 0.
    ''' </summary>
    Private Function silSubeKontrol(ByVal pBnkRef As Long, ByVal pSbRef As Long) As Long
        '-----------------------------
        Dim cmd As New OleDbCommand
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            strSQL = "SELECT COUNT(*)"
            strSQL &= " FROM SaticiAktif_Bekleyenli INNER JOIN SaticiHesapAktif_Bekleyenli ON SaticiAktif_Bekleyenli.SaticiRef = SaticiHesapAktif_Bekleyenli.SaticiRef"
            strSQL &= " WHERE SaticiHesapAktif_Bekleyenli.BankaKod = " & pBnkRef & _
                      " AND SaticiHesapAktif_Bekleyenli.SubeKod = " & pSbRef
            cmd.CommandText = strSQL
            cmd.Connection = cnn

            Dim myCount As Integer
            Try
                myCount = CInt(cmd.ExecuteScalar)
            Catch ex As Exception
                myCount = CInt(0)
            Finally
                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            End Try
            silSubeKontrol = myCount

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : silSubeKontrol()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Function

    ''' <summary>
    ''' Branch-level version of silBankaKontrol_Odeme, with the same firm filter and the same
    ''' three-day window.
    ''' </summary>
    Private Function silSubeKontrol_Odeme(ByVal pBnkRef As Long, ByVal pSbRef As Long) As Long
        '-----------------------------
        Dim cmd As New OleDbCommand
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            strSQL = "SELECT COUNT(*) FROM OdemeDetayAktifBekleyenli WHERE"
            strSQL &= " FirmaRef = " & AFirmaRef
            strSQL &= " AND BankaKod = " & pBnkRef & _
                      " AND SubeKod = " & pSbRef

            '----------Son 3 gün dikkate alınıyor-------------
            strSQL &= " AND OdemeTarih >= CDate('" & DateAdd(DateInterval.Day, -3, Date.Today) & "')"
            cmd.CommandText = strSQL
            cmd.Connection = cnn

            Dim myCount As Integer
            Try
                myCount = CInt(cmd.ExecuteScalar)
            Catch ex As Exception
                myCount = CInt(0)
            Finally
                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            End Try
            silSubeKontrol_Odeme = myCount

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : silSubeKontrol_Odeme()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Function


    ''' <summary>
    ''' Soft-deletes the branch given by the bank code and branch code in the branch panel, then
    ''' removes it from the list. Only the branch fields are cleared, so the bank stays selected for
    ''' entering or deleting another branch.
    ''' </summary>
    Private Sub silSube()
        '-----------------------------
        Dim cmd As OleDbCommand
        Dim cnn As New OleDbConnection

        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim strSQL As String
            Dim pRowIndex As Integer
            strSQL = "UPDATE Subeler SET Silindi = 1 WHERE BankaKod = ?" & _
                     " AND SubeKod = ?"

            cmd = New OleDbCommand(strSQL, cnn)
            cmd.Parameters.AddWithValue("@BankaKod", CInt(txtBankaKodSb.Text))
            cmd.Parameters.AddWithValue("@SubeKod", CInt(txtSubeKod.Text))
            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cnn.Close()
            cnn = Nothing

            ' The list row is found after the UPDATE, by the same pair of codes.
            pRowIndex = lvSubeIndexbul(CLng(txtBankaKodSb.Text), CLng(txtSubeKod.Text))
            lvSube.Items(pRowIndex).Remove()
            txtSubeKod.Enabled = True
            txtSubeKod.Text = ""
            txtSubeAd.Text = ""
            cbSehirKod.SelectedIndex = -1
            cbSehirKod.SelectedIndex = -1

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : silSube()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG

        End Try
    End Sub


#End Region

#End Region

#Region " Diğer Fonksiyonlar "

    ''' <summary>
    ''' Linear search for the first list item whose Text, read as a Long, equals pBnkRef. It returns
    ''' -1 when no item matches. Text that CLng cannot convert lands in the Catch, which reports the
    ''' error and also returns -1.
    ''' </summary>
    Private Function lvBankaIndexbul(ByVal pBnkRef As Long) As Integer
        Dim i As Integer
        Try
            For i = 0 To lvBanka.Items.Count - 1
                If pBnkRef = CLng(lvBanka.Items(i).Text) Then
                    Return i
                End If
            Next
            Return -1

            '-----------------------------
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : lvBankaIndexbul()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
            '-----------------------------
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Matches on both bank code and branch code. VB's And evaluates both sides, so both cells are
    ''' converted for every item checked.
    ''' </summary>
    Private Function lvSubeIndexbul(ByVal pBnkRef As Long, ByVal pSbRef As Long) As Integer
        Dim i As Integer
        Try
            For i = 0 To lvSube.Items.Count - 1
                If pBnkRef = CLng(lvSube.Items(i).Text) And _
                   pSbRef = CLng(lvSube.Items(i).SubItems(1).Text) Then
                    Return i
                End If
            Next
            Return (-1)

            '-----------------------------
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : lvSubeIndexbul()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
            '-----------------------------
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Runs after a file load to warn about supplier accounts and recent payments that reference
    ''' deleted banks or branches. Each count has its own empty Catch, so a failing query skips only
    ''' its own warning and the second count still runs. The command object is reused by swapping
    ''' its CommandText.
    ''' </summary>
    Private Sub silinenBnkSb_Say()
        Dim cnx As New OleDbConnection
        Dim strSQL As String
        Dim mySay As Long
        Dim mesaj As String

        Try
            cnx.ConnectionString = cnnStr
            cnx.Open()

            strSQL = "SELECT COUNT(*) AS Say FROM Satici_SilinenBnkSb_Kontrol WHERE HesapTip = 0"

            Dim cmd As New OleDbCommand(strSQL, cnx)
            Try
                ' A null scalar would make ToString throw; the surrounding empty Catch then skips
                ' this warning without a message.
                mySay = CLng(cmd.ExecuteScalar.ToString)
                If mySay > 0 Then
                    mesaj = "Yaptığınız yükleme sonucu, aktif olarak kullanılan" & vbCr & mySay & _
                            " adet satıcı hesabının düzeltilmesi gerekmektedir." & vbCr & _
                            "Lütfen Banka - Şube düzelt ekranından  bu kayıtları kontrol ediniz!"

                    MessageBox.Show(mesaj, "ÖRNEKBANK İLETİ - UYARI", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
            End Try

            '-----------------------------------------------------------
            strSQL = "SELECT COUNT(*) AS Say FROM Odeme_SilinenBnkSb_Kontrol WHERE HesapTip = 0"
            ' The payment count is limited to the current firm and, as in the delete checks, to
            ' payments dated within the last three days.
            strSQL &= " AND FirmaRef = " & AFirmaRef
            strSQL &= " AND OdemeTarih >= CDate('" & DateAdd(DateInterval.Day, -3, Date.Today) & "')"
            cmd.CommandText = strSQL
            Try
                mySay = CLng(cmd.ExecuteScalar.ToString)
                If mySay > 0 Then
                    mesaj = "Yaptığınız yükleme sonucu, Son 3 gün tarihli " & vbCr & mySay & _
                            " adet Ödeme Detayının düzeltilmesi gerekmektedir." & vbCr & _
                            "Lütfen Banka - Şube düzelt ekranından  bu kayıtları kontrol ediniz!"

                    MessageBox.Show(mesaj, "ÖRNEKBANK İLETİ - UYARI", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
            End Try

            cmd.Dispose()
            cnx.Close()
            cnx = Nothing

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : silinenBnkSb_Say()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Sub
#End Region

#Region " Control İşlemleri "
#End Region

#Region " Form İşlemleri "

    ''' <summary>
    ''' Registers the form in cls_Forms.fBnk, which the Disposed handler clears. It then applies
    ''' permissions, binds the city combo and loads the bank list. The combo is bound before the
    ''' lists are filled, and lvBankaDoldur in turn empties the branch list.
    ''' </summary>
    Private Sub frmBankaSube_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cls_Forms.fBnk = Me

            yetkiIslem()
            cbSehirKodDoldur()
            lvBankaDoldur()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : frmBankaSube_Load()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            ex.ToString, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.LogError) 'LOG
        End Try
    End Sub


    '-------------------- SeçildiKodu DEGISIYOR (BANKA) ----------------------
    Private Sub lvBanka_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvBanka.SelectedIndexChanged
        ' The event also fires when the old item is deselected, with nothing selected at that
        ' moment, so that pass is ignored.
        If lvBanka.SelectedItems.Count = 0 Then Exit Sub
        ' The disabled code box marks edit mode: kaydetBanka skips the duplicate prompt, and the
        ' key cannot be changed.
        txtBankaKod.Enabled = False
        txtBankaKod.Text = lvBanka.SelectedItems(0).Text
        txtBankaAd.Text = lvBanka.SelectedItems(0).SubItems(1).Text
        ' temizleSube blanks the bank copies in the branch panel, so they are written again below
        ' after the branch list has been reloaded.
        temizleSube()
        lvSubeDoldur(n2l(lvBanka.SelectedItems(0).Text))

        '---Şube ekranı da buradaki kod göre doldurulacak---'
        txtBankaKodSb.Text = lvBanka.SelectedItems(0).Text
        txtBankaAdSb.Text = lvBanka.SelectedItems(0).SubItems(1).Text
    End Sub

    '----------------------------SECILI KODU DEGISIYOR (ŞUBE) ----------------------
    Private Sub lvSube_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSube.SelectedIndexChanged
        ' Loads the chosen branch into the branch panel in edit mode. The bank name is read from
        ' lvBanka's current selection, so a bank must be selected while a branch is picked.
        If lvSube.SelectedItems.Count = 0 Then Exit Sub
        txtSubeKod.Enabled = False
        txtBankaKodSb.Text = lvSube.SelectedItems(0).Text
        txtBankaAdSb.Text = lvBanka.SelectedItems(0).SubItems(1).Text
        txtSubeKod.Text = lvSube.SelectedItems(0).SubItems(1).Text
        txtSubeAd.Text = lvSube.SelectedItems(0).SubItems(2).Text
        ' Setting SelectedValue makes the bound combo select the city whose SehirKod equals the
        ' code stored in cell 3.
        cbSehirKod.SelectedValue = CInt(lvSube.SelectedItems(0).SubItems(3).Text)
    End Sub

    '------------------------TEMİZLE BUTTONLARI CLICK TEMİZLER -------------------
    Private Sub btnTemizleBnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemizleBnk.Click
        temizleBanka()
        txtBankaKod.Focus()
    End Sub

    ''' <summary>
    ''' Clears only the branch's own fields, unlike temizleSube, so the chosen bank stays in the
    ''' panel for entering a new branch.
    ''' </summary>
    Private Sub btnTemizleSb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemizleSb.Click
        txtSubeKod.Enabled = True
        txtSubeKod.Text = ""
        txtSubeAd.Text = ""
        cbSehirKod.SelectedIndex = -1
        cbSehirKod.SelectedIndex = -1
    End Sub

    '----------------------------KAYDET BUTTON CLICK--------------------
    Private Sub btnKaydetBnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydetBnk.Click
        ' bankaSay runs even when kaydetBanka stopped at validation, refreshing the count either
        ' way.
        kaydetBanka()
        bankaSay()

    End Sub

    Private Sub btnKaydetSb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydetSb.Click
        kaydetSube()
        ' The branch count uses the bank code held in the branch panel.
        subeSay(n2l(txtBankaKodSb.Text.ToString))

    End Sub

    '--------------------------SİL BUTTONLARI CLICK--------------------  
    Private Sub btnSilBnk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSilBnk.Click
        '------------------------------------
        If txtBankaKod.Text = "" Then Exit Sub '-Eğer bi banka seçili değilse

        '-KULLANICIDAN SİLME KARARI ALINIYOR --
        Dim strMessage As String, pSayKont As Long, pSayKont_Odm As Long
        ' Deletion needs a first Yes, and "No" is the default button. Active usage is then counted
        ' in supplier accounts and in recent payments, and any usage triggers a second
        ' confirmation that lists the counts. After that confirmation, a notice asks the user to
        ' fix the affected records.
        strMessage = "Seçtiğiniz Banka Silinecek!" & vbCr & "Devam etmek istiyor musunuz!"
        If MessageBox.Show(strMessage, "ÖRNEKBANK İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        '-- Sbat- Shat tablolarında aktif olarak kullanılma kontrol ediliyor --
        pSayKont = silBankaKontrol(CLng(txtBankaKod.Text.ToString))
        ' The payment count is limited to the current firm and the last three days, while the
        ' account count above has no such limits.
        pSayKont_Odm = silBankaKontrol_Odeme(CLng(txtBankaKod.Text.ToString))


        '-- Banka aktif kullanılıyorsa kullanıcıya sor - değilse direk silindiğine dair UPD ata --
        '-- Eğer aktifse kullanılıyorsa kullanıcıya dur --
        If pSayKont > 0 OrElse pSayKont_Odm > 0 Then
            ' Only the non-zero counts are listed: with 3 account rows and 0 payments, the message
            ' names just "3 adet satıcı kaydında".
            strMessage = "Sildiğiniz Banka "
            If pSayKont > 0 Then
                strMessage &= vbCr & pSayKont & " adet satıcı kaydında"
            End If
            If pSayKont_Odm > 0 Then
                strMessage &= vbCr & pSayKont_Odm & " adet Ödeme Detay kaydında"
            End If
            strMessage &= vbCr & "aktif olarak kullanılmaktadır."
            strMessage &= vbCr & "Devam etmek istiyor musunuz?"

            '------İşlemi sonlandır-----
            If MessageBox.Show(strMessage, "ÖRNEKBANK İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            '-----İşleme devam et-----
            '-- Kullanıcı Devam etmek istiyor ise bilgilendir --
            MessageBox.Show("Lütfen Satılar ve/veya Ödemeler için BANKA bilgilerini, Düzeltme Ekranından düzeltiniz!", _
                            "ÖRNEKBANK İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


        ' Reached when there is no usage, or when the user confirmed despite it; the bank count is
        ' refreshed afterwards.
        silBanka()
        bankaSay()

    End Sub

    ''' <summary>
    ''' Same two-step confirmation as bank deletion, applied to the bank and branch pair in the
    ''' branch panel.
    ''' </summary>
    Private Sub btnSilSb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSilSb.Click
        '------------------------------------
        If txtBankaKodSb.Text = "" Then Exit Sub '-Eğer bi banka seçili değilse
        If txtSubeKod.Text = "" Then Exit Sub '-Eğer bi şube seçili değilse

        '-KULLANICIDAN SİLME KARARI ALINIYOR --
        Dim strMessage As String, pSayKont As Long, pSayKont_Odm As Long
        strMessage = "Seçtiğiniz Şube Silinecek!" & vbCr & "Devam etmek istiyor musunuz!"
        If MessageBox.Show(strMessage, "ÖRNEKBANK İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        '-- Sbat- Shat tablolarında aktif olarak kullanılma kontrol ediliyor --
        pSayKont = silSubeKontrol(CLng(txtBankaKodSb.Text.ToString), CLng(txtSubeKod.Text.ToString))
        ' As for banks, payments are counted only for the current firm within the last three days.
        pSayKont_Odm = silSubeKontrol_Odeme(CLng(txtBankaKodSb.Text.ToString), CLng(txtSubeKod.Text.ToString))

        '-- Şube aktif kullanılıyorsa kullanıcıya sor - değilse direk silindiğine dair UPD ata --
        '-- Eğer aktifse kullanılıyorsa kullanıcıya dur --
        If pSayKont > 0 OrElse pSayKont_Odm > 0 Then
            ' Builds the warning from the non-zero counts only, in the same way as the bank case.
            strMessage = "Sildiğiniz Şube "
            If pSayKont > 0 Then
                strMessage &= vbCr & pSayKont & " adet satıcı kaydında"
            End If
            If pSayKont_Odm > 0 Then
                strMessage &= vbCr & pSayKont_Odm & " adet Ödeme Detay kaydında"
            End If
            strMessage &= vbCr & "aktif olarak kullanılmaktadır."
            strMessage &= vbCr & "Devam etmek istiyor musunuz?"

            '------İşlemi sonlandır-----
            If MessageBox.Show(strMessage, "ÖRNEKBANK İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            '-----İşleme devam et-----
            '-- Kullanıcı Devam etmek istiyor ise bilgilendir --
            MessageBox.Show("Lütfen Satılar ve/veya Ödemeler için ŞUBE bilgilerini, Düzeltme Ekranından düzeltiniz!", _
                            "ÖRNEKBANK İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Soft-deletes the branch and then recounts the branches of the same bank.
        silSube()
        subeSay(n2l(txtBankaKodSb.Text.ToString))
    End Sub

    '--------------------------KAYIT SEÇENEKLERİ CLICK PROSEDÜRLERİ-------------
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Flips the shared direction and reloads the banks sorted on the clicked zero-based column.
    ''' Clicking column 1 twice gives " ORDER BY 2 DESC" and then " ORDER BY 2 ASC", unless a branch
    ''' column click happened in between. The reload also clears the bank selection and the branch
    ''' list.
    ''' </summary>
    Private Sub lvBanka_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvBanka.ColumnClick
        siraTip = Not siraTip
        lvBankaDoldur(CInt(e.Column.ToString), siraTip)
    End Sub

    Private Sub lvSube_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvSube.ColumnClick
        ' Branch sorting needs the selected bank to know which branches to reload, and it flips
        ' the same flag as the bank list.
        If lvBanka.SelectedItems.Count = 0 Then Exit Sub
        siraTip = Not siraTip
        lvSubeDoldur(n2l(lvBanka.SelectedItems(0).Text), CInt(e.Column.ToString), siraTip)
    End Sub

    ''' <summary>
    ''' Only records the chosen path in txtDosyaAd; btnYukle_Click reads the file.
    ''' </summary>
    Private Sub btnDosyaSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaSec.Click
        Dim OpenFileDialog1 As New OpenFileDialog

        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.Filter = "Comma Separated files (*.CSV)|*.CSV|Text files (*.txt)|*.txt"
        ' FilterIndex is 1-based, so 2 preselects the Text files entry.
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            txtDosyaAd.Text = OpenFileDialog1.FileName.ToString
        End If

        OpenFileDialog1.Dispose()
    End Sub

    '-----------------------------BANKA SUBE DEGISIKLIKLERINI YUKLE BUTTON-----------------------------
    Private Sub btnYukle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYukle.Click
        ' Replaces bank and branch data from the chosen file. The temp tables are emptied, the
        ' file is read into DataSets shaped like the temp tables, and those rows are inserted. For
        ' each main table, three statements then mark rows missing from the file as deleted,
        ' overwrite and revive matching rows, and insert new ones. The temp tables are emptied
        ' again, the screen is refreshed and the warnings in silinenBnkSb_Say follow.
        If txtDosyaAd.Text = "" Then
            MessageBox.Show("Lütfen dosya seçiniz", "ÖRNEKBANK İLETİ - UYARI", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        '--- DB de bulunan Banka Şube tabloları, Banka Şube Guncelle----
        Dim cnn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim cb As New OleDbCommandBuilder
        Dim pCmd As New OleDbCommand
        Dim drw_Bnk As DataRow, ds_Bnk As New DataSet
        Dim drw_Sbe As DataRow, ds_Sbe As New DataSet
        Dim myBankaKod As Long = 0
        Dim sOkunan As System.IO.StreamReader = Nothing

        Try
            '-----------------------------------------------------
            cnn.ConnectionString = cnnStr
            cnn.Open()
            Me.Cursor = Cursors.WaitCursor

            '--İlgili tablolar temizleniyor--
            pCmd.CommandType = CommandType.Text
            pCmd.Connection = cnn

            ' The temp tables are emptied first, so rows left there by an earlier run do not enter
            ' this sync.
            pCmd.CommandText = "DELETE Bankalar_Temp FROM Bankalar_Temp"
            pCmd.ExecuteNonQuery()
            pCmd.CommandText = "DELETE Subeler_Temp FROM Subeler_Temp"
            pCmd.ExecuteNonQuery()

            '--Datadan , Bankalar_Temp ön belleğe yerleştiriliyor---
            '-------------------------------------------------------
            da.SelectCommand = New OleDbCommand
            da.SelectCommand.Connection = cnn

            da.SelectCommand.CommandText = "SELECT * FROM Bankalar_Temp"
            ' Filling from the emptied temp tables gives each DataSet the table schema that NewRow
            ' needs below.
            da.Fill(ds_Bnk, "Bankalar_Temp")

            da.SelectCommand.CommandText = "SELECT * FROM Subeler_Temp"
            da.Fill(ds_Sbe, "Subeler_Temp")

            '--- Dosyadan okunan OKU ve  ON BELLEGE yaz----
            ' Encoding.Default is the system ANSI code page. The file must be saved in that page
            ' for Turkish letters to load correctly.
            sOkunan = New System.IO.StreamReader(txtDosyaAd.Text, System.Text.Encoding.Default)
            ' Peek returns -1 at end of file, so every remaining line is read. Each line must have
            ' at least six fields: bank code, branch code, city code, branch name, short bank
            ' name, long bank name. A shorter line throws into the Catch.
            While sOkunan.Peek >= 0
                Dim mySubs() As String = Split(sOkunan.ReadLine, ";")

                '--Bankalar_Temp ön belleğe yazılıyor---
                If myBankaKod <> mySubs(0).ToString Then
                    drw_Bnk = ds_Bnk.Tables("Bankalar_Temp").NewRow
                    drw_Bnk("BankaKod") = mySubs(0).ToString
                    ' The bank's names come from the first line of each run of lines with the same
                    ' bank code.
                    drw_Bnk("BankaAd") = Trim(mySubs(4).ToString)
                    drw_Bnk("BankaAdUzun") = Trim(mySubs(5).ToString)

                    ds_Bnk.Tables("Bankalar_Temp").Rows.Add(drw_Bnk)
                End If


                '--Subeler_Temp ön belleğe yazılıyor---
                drw_Sbe = ds_Sbe.Tables("Subeler_Temp").NewRow
                ' Every line yields exactly one branch row.
                drw_Sbe("BankaKod") = mySubs(0).ToString
                drw_Sbe("SubeKod") = mySubs(1).ToString
                drw_Sbe("SubeAd") = Trim(mySubs(3).ToString)
                drw_Sbe("SehirKod") = mySubs(2).ToString

                ds_Sbe.Tables("Subeler_Temp").Rows.Add(drw_Sbe)
                ' Remembers this line's bank code for the change test on the next line.
                myBankaKod = mySubs(0).ToString
            End While
            sOkunan.Close()

            '--Datadan ON BELLEDEKI Bankalar_Temp yazılıyor---
            '-------------------------------------------------
            da.SelectCommand.CommandText = "SELECT * FROM Bankalar_Temp"
            ' The command builder derives its INSERT from the adapter's SelectCommand, so the
            ' select text is pointed at the target table first. Update then inserts every row
            ' added above.
            cb.DataAdapter = da
            da.InsertCommand = cb.GetInsertCommand
            da.Update(ds_Bnk.Tables("Bankalar_Temp"))
            ' The builder is detached before the select text switches to Subeler_Temp, so the next
            ' GetInsertCommand is generated for that table.
            da.InsertCommand = Nothing
            cb.DataAdapter = Nothing
            '-----------------------------------
            da.SelectCommand.CommandText = "SELECT * FROM Subeler_Temp"
            cb.DataAdapter = da
            da.InsertCommand = cb.GetInsertCommand
            da.Update(ds_Sbe.Tables("Subeler_Temp"))

            '-----------------------------------------------------

            Dim strSQL As String
            ' The LEFT JOIN with "Is Null" finds banks absent from the file and soft-deletes them.
            strSQL = "UPDATE Bankalar LEFT JOIN Bankalar_Temp ON Bankalar.BankaKod = Bankalar_Temp.BankaKod"
            strSQL &= " SET Bankalar.Silindi = 1"
            strSQL &= " WHERE Bankalar_Temp.BankaKod Is Null"

            pCmd.CommandText = strSQL
            pCmd.ExecuteNonQuery()
            '-----------------------------------------------------

            strSQL = "UPDATE Bankalar INNER JOIN Bankalar_Temp ON Bankalar.BankaKod = Bankalar_Temp.BankaKod"
            ' Banks present in the file take the file's names and are revived if they had been
            ' deleted.
            strSQL &= " SET Bankalar.BankaAd = Bankalar_Temp.BankaAd, Bankalar.BankaAdUzun = Bankalar_Temp.BankaAdUzun, Bankalar.Silindi = 0"
            pCmd.CommandText = strSQL
            pCmd.ExecuteNonQuery()

            '-----------------------------------------------------
            strSQL = "INSERT INTO Bankalar ( BankaKod, BankaAd, BankaAdUzun, Silindi )"
            ' Inserts only codes that the anti-join finds missing in Bankalar, so banks handled by
            ' the update above are not duplicated.
            strSQL &= " SELECT Bankalar_Temp.BankaKod, Bankalar_Temp.BankaAd, Bankalar_Temp.BankaAdUzun, 0 AS Silindi"
            strSQL &= " FROM Bankalar_Temp LEFT JOIN Bankalar ON Bankalar_Temp.BankaKod = Bankalar.BankaKod"
            strSQL &= " WHERE Bankalar.BankaKod Is Null"
            pCmd.CommandText = strSQL
            pCmd.ExecuteNonQuery()

            '-----------------------------------------------------
            strSQL = "UPDATE Subeler LEFT JOIN Subeler_Temp ON (Subeler.SubeKod = Subeler_Temp.SubeKod) AND (Subeler.BankaKod = Subeler_Temp.BankaKod) "
            ' Branches are matched on the pair of codes, so a branch missing from the file is
            ' marked deleted even when its bank is still listed there.
            strSQL &= " SET Subeler.Silindi = 1"
            strSQL &= " WHERE Subeler_Temp.BankaKod Is Null"
            pCmd.CommandText = strSQL
            pCmd.ExecuteNonQuery()
            '-----------------------------------------------------
            strSQL = "UPDATE Subeler INNER JOIN Subeler_Temp ON (Subeler.BankaKod = Subeler_Temp.BankaKod) AND (Subeler.SubeKod = Subeler_Temp.SubeKod)"
            ' Matching branches take the file's name and city code and are revived.
            strSQL &= " SET Subeler.SubeAd = [Subeler_Temp].[SubeAd], Subeler.SehirKod = [Subeler_Temp].[SehirKod], Subeler.Silindi = 0"
            pCmd.CommandText = strSQL
            pCmd.ExecuteNonQuery()
            '-----------------------------------------------------
            strSQL = "INSERT INTO Subeler ( BankaKod, SubeKod, SubeAd, SehirKod, Silindi )"
            ' New branch pairs from the file are inserted active.
            strSQL &= " SELECT Subeler_Temp.BankaKod, Subeler_Temp.SubeKod, Subeler_Temp.SubeAd, Subeler_Temp.SehirKod, 0 AS Silindi"
            strSQL &= " FROM Subeler_Temp LEFT JOIN Subeler ON (Subeler_Temp.SubeKod = Subeler.SubeKod) AND (Subeler_Temp.BankaKod = Subeler.BankaKod)"
            strSQL &= " WHERE Subeler.BankaKod Is Null"
            pCmd.CommandText = strSQL
            pCmd.ExecuteNonQuery()

            '-----------------------------------------------------
            '--İlgili tablolar temizleniyor--
            pCmd.CommandText = "DELETE Bankalar_Temp FROM Bankalar_Temp"
            ' Emptied again after the sync, so the temp tables hold nothing between loads.
            pCmd.ExecuteNonQuery()
            pCmd.CommandText = "DELETE Subeler_Temp FROM Subeler_Temp"
            pCmd.ExecuteNonQuery()

            ' The panels are reset and the bank count refreshed before the list is rebuilt below.
            temizleBanka()
            temizleSube()
            bankaSay()

            ds_Bnk.Dispose()
            ds_Sbe.Dispose()
            pCmd.Dispose()
            da.Dispose()
            cb.Dispose()
            cnn.Close()
            cnn = Nothing

            '-----------------------------UYARI VERİP CIKAR-----------------------------------------------------
            If lvBanka.Items.Count > 0 Then lvBanka.Items(0).Selected = True
            ' Rebuilds the bank list from the updated table, which also clears the selection and
            ' empties the branch list.
            lvBankaDoldur()

            ' The success message comes first; silinenBnkSb_Say then warns about accounts and
            ' recent payments that point to deleted banks or branches.
            MessageBox.Show("Yeni Banka ve Şube bilgileri yüklendi!", "ÖRNEKBANK İLETİ - BİLGİ", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            '-----------------------------

            '--- Şube değişiklikleri nedeni ile; kısmi veya aktif olarak kullanılan satıcı ve ödeme detayları kontrol ediliyor
            silinenBnkSb_Say()

        Catch ex As Exception
            '-----------------------------------------------------
            Dim mesaj As String = ex.ToString

            ' The reader exists only if the failure happened after the file was opened. Rows
            ' already written before the failure stay in the database.
            If sOkunan IsNot Nothing Then sOkunan.Close()
            pCmd.Dispose()
            da.Dispose()
            cb.Dispose()
            If cnn IsNot Nothing Then cnn.Close()

            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnYukle_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & _
                            mesaj, "ÖRNEKBANK İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            LogManager.Log(Me.Name, mesaj, LogManager.LogType.LogError) 'LOG

        End Try
        ' Runs after both the success path and the Catch, because the Catch does not rethrow.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Clears the global form reference that the Load handler set.
    ''' </summary>
    Private Sub frmBankaSube_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cls_Forms.fBnk = Nothing
    End Sub
End Class
