Imports System.Data.OleDb

''' <summary>
''' Edits one row of Kullanicilar and shows, for the selected firm, that user's permission matrix as
''' a read-only tree and their approval permissions as a list. Load reads the two caches dsYM and
''' dsKOY once. After that, the firm combos only re-filter those caches through a DataView and do
''' not query again. Save, delete and exit all end by closing the form, with fCikis deciding whether
''' the Closing handler lets the close through.
''' </summary>
Public Class frmKullaniciGiris
    ''' <summary>
    ''' Cache holding the single table YetkiMatrixFull. dsYM_Yarat rebuilds it and
    ''' tvYetkiMatrixDoldur filters it by user and firm.
    ''' </summary>
    Dim dsYM As New DataSet
    ''' <summary>
    ''' Cache holding the single table KulOnayYetkiSorguFull. dsKOY_Yarat rebuilds it and
    ''' lvKulOnayYetkiDoldur filters it.
    ''' </summary>
    Dim dsKOY As New DataSet
    ''' <summary>
    ''' While True, tvYetkiMatrix_AfterCheck ignores check changes, so the code can set Checked
    ''' while filling the tree. It starts True so the fill during Load is not reverted, and Load
    ''' sets it False at the end.
    ''' </summary>
    Dim fLoad As Boolean = True
    ''' <summary>
    ''' Re-entry guard for tvYetkiMatrix_AfterCheck, because setting Checked inside that handler
    ''' raises AfterCheck again.
    ''' </summary>
    Dim nLock As Boolean = False
    ''' <summary>
    ''' When False, the Closing handler cancels exactly one close attempt and then sets it back to
    ''' True. Because it starts True, closing from the window frame is not cancelled unless
    ''' btnCikis_Click has cleared it.
    ''' </summary>
    Dim fCikis As Boolean = True

    ''' <summary>
    ''' Key of the user being edited, where 0 means a new user. It is public so it can be set before
    ''' Load, which uses it to pick the cache queries and to decide whether to read the record.
    ''' </summary>
    Public pKulRef As Integer = 0
    ''' <summary>
    ''' Public so the frmSifre dialog can hand back a password. sifreSorTekrar clears it before
    ''' showing the dialog and copies it into txtSifre only when it is not empty.
    ''' </summary>
    Public gSifre As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SendKeys.Send("%")
        ' Queues two Alt keystrokes to whichever window has focus when they are processed.
        SendKeys.Send("%")

    End Sub

    ''' <summary>
    ''' An admin, as judged by kulAdminMi for the logged-in AKulRef, gets the group checkbox and all
    ''' four buttons. A non-admin editing their own record gets only save and password. Everyone
    ''' else keeps the designer states. Because pKulRef is 0 for a new user, the second branch only
    ''' matches when AKulRef is also 0.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then
            chkKulGrup.Enabled = True
            btnYeni.Enabled = True
            btnKaydet.Enabled = True
            btnSil.Enabled = True
            btnSifre.Enabled = True
        ElseIf pKulRef = AKulRef Then
            btnKaydet.Enabled = True
            btnSifre.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Lists the firms with FirmaRef above 0 that are not marked deleted, sorted by name. Each
    ''' firm's FirmaRef becomes the combo value that tvYetkiMatrixDoldur filters on.
    ''' </summary>
    Private Sub cbFirmaYMDoldur()
        ' Kullanım Yetkileri sekmesindeki Firma kutusunu doldurur.
        Dim cnnMain As New OleDbConnection
        Dim adpMain As OleDbDataAdapter
        Dim ds As New DataSet
        Dim str As String

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        str = "SELECT FirmaRef, FirmaAd FROM Firma " & _
              "WHERE FirmaRef > 0 AND Silindi = 0 " & _
              "ORDER BY FirmaAd"
        adpMain = New OleDbDataAdapter(str, cnnMain)
        adpMain.Fill(ds, "Firmalar")
        cbFirmaYM.DisplayMember = "FirmaAd"
        cbFirmaYM.ValueMember = "FirmaRef"
        ' DisplayMember and ValueMember are set before DataSource so the binding uses them at
        ' once. Setting DataSource raises SelectedValueChanged, but Load attaches those handlers
        ' only after this call, so no extra refill happens during Load.
        cbFirmaYM.DataSource = ds.Tables("Firmalar")
        adpMain.Dispose()
        cnnMain.Close()
        cnnMain = Nothing
    End Sub

    ''' <summary>
    ''' Same query as cbFirmaYMDoldur, feeding the firm combo whose value drives
    ''' lvKulOnayYetkiDoldur.
    ''' </summary>
    Private Sub cbFirmaKOYDoldur()
        ' Onaylama Yetkileri sekmesindeki Firma kutusunu doldurur.
        Dim cnnMain As New OleDbConnection
        Dim adpMain As OleDbDataAdapter
        Dim ds As New DataSet
        Dim str As String

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        str = "SELECT FirmaRef, FirmaAd FROM Firma " & _
              "WHERE FirmaRef > 0 AND Silindi = 0 " & _
              "ORDER BY FirmaAd"
        adpMain = New OleDbDataAdapter(str, cnnMain)
        adpMain.Fill(ds, "Firmalar")
        cbFirmaKOY.DisplayMember = "FirmaAd"
        cbFirmaKOY.ValueMember = "FirmaRef"
        ' Each combo gets its own DataTable. Binding both combos to one table under the form's
        ' BindingContext would tie their selections together.
        cbFirmaKOY.DataSource = ds.Tables("Firmalar")
        adpMain.Dispose()
        cnnMain.Close()
        cnnMain = Nothing
    End Sub

    ''' <summary>
    ''' With pKulRef 0 it loads all of YetkiMatrixFirma; otherwise it loads only the
    ''' KullaniciYetkiSorgu rows for that user. The parameter hides the field of the same name.
    ''' tvYetkiMatrixDoldur still filters on KulRef = 0 for a new user, so only rows carrying KulRef
    ''' 0 reach the tree.
    ''' </summary>
    Private Sub dsYM_Yarat(ByVal pKulRef As Integer)
        Dim cnnMain As New OleDbConnection
        Dim adpMain As OleDbDataAdapter
        Dim str As String

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        If pKulRef = 0 Then
            str = "SELECT * FROM YetkiMatrixFirma"
        Else
            str = "SELECT * FROM KullaniciYetkiSorgu WHERE KulRef = " & pKulRef
        End If

        ' The table is dropped and re-added under the same name, so tvYetkiMatrixDoldur can always
        ' find YetkiMatrixFull. The Count test assumes this is the only table in dsYM.
        If dsYM.Tables.Count > 0 Then
            dsYM.Tables.Remove("YetkiMatrixFull")
        End If

        adpMain = New OleDbDataAdapter(str, cnnMain)
        dsYM.Tables.Add("YetkiMatrixFull")
        ' Filling an empty table lets the adapter create its columns from the query result.
        adpMain.Fill(dsYM.Tables("YetkiMatrixFull"))
        adpMain.Dispose()
        cnnMain.Close()
        cnnMain = Nothing
    End Sub

    ''' <summary>
    ''' Unlike dsYM_Yarat, it always filters by KulRef, even when the value is 0. The table is
    ''' replaced under a fixed name, as in dsYM_Yarat.
    ''' </summary>
    Private Sub dsKOY_Yarat(ByVal pKulRef As Integer)
        Dim cnnMain As New OleDbConnection
        Dim adpMain As OleDbDataAdapter
        Dim str As String

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        str = "SELECT * FROM KulOnayYetkiSorguFull WHERE KulRef = " & pKulRef
        adpMain = New OleDbDataAdapter(str, cnnMain)

        If dsKOY.Tables.Count > 0 Then
            dsKOY.Tables.Remove("KulOnayYetkiSorguFull")
        End If

        dsKOY.Tables.Add("KulOnayYetkiSorguFull")
        adpMain.Fill(dsKOY.Tables("KulOnayYetkiSorguFull"))
        adpMain.Dispose()
        cnnMain.Close()
        cnnMain = Nothing
    End Sub

    ''' <summary>
    ''' Builds a two-level tree with one parent per YetkiAlanRef and one child per YetkiIslemRef.
    ''' The sort keeps each area's rows together, and alan holds the previous area, starting at -1,
    ''' so that a change of area starts a new parent. A parent ends up checked only if every child
    ''' has Varmi other than 0. For example, area 5 with operations 1 (Varmi 1) and 2 (Varmi 0)
    ''' gives parent 5 unchecked, child 1 checked and child 2 unchecked. Every caller sets fLoad
    ''' first, because setting Checked raises AfterCheck.
    ''' </summary>
    Private Sub tvYetkiMatrixDoldur(ByVal pKulRef As Integer, ByVal pFrmRef As Integer)
        Dim cnnMain As New OleDbConnection
        Dim adpMain As OleDbDataAdapter
        Dim dvMain As New DataView
        Dim dtMain As DataTable
        Dim drv As DataRowView
        Dim Dugum As TreeNode
        Dim str As String
        Dim alan As Integer = -1

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()

        tvYetkiMatrix.BeginUpdate()
        tvYetkiMatrix.Nodes.Clear()
        tvYetkiMatrix.EndUpdate()

        dvMain.Table = dsYM.Tables("YetkiMatrixFull")
        ' For user 7 and firm 3 the filter reads "KulRef = 7 AND FirmaRef = 3". A firm value of
        ' Nothing from an empty combo converts to 0 when passed as Integer.
        dvMain.RowFilter = "KulRef = " + pKulRef.ToString + " AND FirmaRef = " + pFrmRef.ToString
        dvMain.Sort = "KulRef, FirmaRef, YetkiAlanRef, YetkiIslemRef"
        Dim kayit As Integer
        Dim i As Integer
        For kayit = 0 To dvMain.Count - 1
            If alan <> dvMain.Item(kayit).Item("YetkiAlanRef") Then
                Dugum = tvYetkiMatrix.Nodes.Add(dvMain.Item(kayit).Item("YetkiAlanAd"))
                Dugum.Tag = dvMain.Item(kayit).Item("YetkiAlanRef")
                ' A parent starts checked and any child with Varmi 0 clears it.
                Dugum.Checked = True
                ' i indexes the children of the current parent, so Dugum.Nodes(i) below is always
                ' the child just added.
                i = 0
            End If
            Dugum.Nodes.Add(dvMain.Item(kayit).Item("YetkiIslemAd"))
            Dugum.Nodes(i).Tag = dvMain.Item(kayit).Item("YetkiIslemRef")
            If dvMain.Item(kayit).Item("Varmi") = 0 Then
                Dugum.Nodes(i).Checked = False
                Dugum.Checked = False
            Else
                Dugum.Nodes(i).Checked = True
            End If

            alan = dvMain.Item(kayit).Item("YetkiAlanRef")
            i += 1
        Next
        tvYetkiMatrix.ExpandAll()

        ' After ExpandAll, the first area is scrolled back into view.
        If tvYetkiMatrix.Nodes.Count > 0 Then
            Dugum = tvYetkiMatrix.Nodes(0)
            Dugum.EnsureVisible()
        End If

        dvMain.Dispose()
        cnnMain.Close()
        cnnMain = Nothing
    End Sub

    ''' <summary>
    ''' Builds a flat ListView. For each OnayAlanRef there is a PeachPuff header row, followed by
    ''' indented rows for each operation. The filter also keeps rows with FirmaRef 0, so those show
    ''' up whatever firm is chosen. i is the running index across header and operation rows. j
    ''' remembers the current header's index so that any unmarked operation can clear the header's
    ''' check. Sorting by OnayLimit lists one operation's several limits in ascending order.
    ''' </summary>
    Private Sub lvKulOnayYetkiDoldur(ByVal pKulRef As Integer, ByVal pFrmRef As Integer)
        Dim cnnMain As New OleDbConnection
        Dim dvMain As New DataView
        Dim dtMain As DataTable
        Dim drv As DataRowView
        Dim str As String
        Dim alan As Integer = -1
        Dim kayit As Integer
        Dim i As Integer
        Dim j As Integer = 0

        lvKulOnayYetki.Items.Clear()
        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        dvMain.Table = dsKOY.Tables("KulOnayYetkiSorguFull")
        dvMain.RowFilter = "KulRef = " + pKulRef.ToString + " AND (FirmaRef = " + pFrmRef.ToString + " OR FirmaRef = 0)"
        dvMain.Sort = "OnayAlanRef, OnayIslemRef, OnayLimit"

        i = 0
        For kayit = 0 To dvMain.Count - 1
            If alan <> dvMain.Item(kayit).Item("OnayAlanRef") Then
                lvKulOnayYetki.Items.Add(dvMain.Item(kayit).Item("OnayAlanAd"))
                ' Columns after the text: area ref, operation ref (the "0" on a header marks it as
                ' a header), comparator, limit, level ref and level name. The blanks fill the
                ' rest.
                lvKulOnayYetki.Items(i).SubItems.Add(dvMain.Item(kayit).Item("OnayAlanRef"))
                lvKulOnayYetki.Items(i).SubItems.Add("0")
                lvKulOnayYetki.Items(i).SubItems.Add("")
                lvKulOnayYetki.Items(i).SubItems.Add("")
                lvKulOnayYetki.Items(i).SubItems.Add("")
                lvKulOnayYetki.Items(i).SubItems.Add("")
                lvKulOnayYetki.Items(i).SubItems.Add("")
                lvKulOnayYetki.Items(i).BackColor = Color.PeachPuff
                lvKulOnayYetki.Items(i).ForeColor = Color.Black
                lvKulOnayYetki.Items(i).Checked = True
                j = i
                i += 1
            End If

            lvKulOnayYetki.Items.Add("      " & dvMain.Item(kayit).Item("OnayIslemAd"))
            lvKulOnayYetki.Items(i).SubItems.Add(dvMain.Item(kayit).Item("OnayAlanRef"))
            lvKulOnayYetki.Items(i).SubItems.Add(dvMain.Item(kayit).Item("OnayIslemRef"))
            ' A positive limit shows as " <" followed by the amount, for example " < " and 5000. A
            ' limit of 0 or below shows an empty comparator and <Limitsiz>.
            If dvMain.Item(kayit).Item("OnayLimit") > 0 Then
                lvKulOnayYetki.Items(i).SubItems.Add(" < ")
                lvKulOnayYetki.Items(i).SubItems.Add(dvMain.Item(kayit).Item("OnayLimit"))
            Else
                lvKulOnayYetki.Items(i).SubItems.Add("")
                lvKulOnayYetki.Items(i).SubItems.Add("<Limitsiz>")
            End If
            lvKulOnayYetki.Items(i).SubItems.Add(dvMain.Item(kayit).Item("OnaySeviyeRef"))
            lvKulOnayYetki.Items(i).SubItems.Add(dvMain.Item(kayit).Item("OnaySeviyeAd"))

            ' An operation with Isaretli 0 is unchecked and also unchecks its header at index j. A
            ' header therefore stays checked only when all its operations are marked.
            If dvMain.Item(kayit).Item("Isaretli") = 0 Then
                lvKulOnayYetki.Items(i).Checked = False
                lvKulOnayYetki.Items(j).Checked = False
            Else
                lvKulOnayYetki.Items(i).Checked = True
            End If
            alan = dvMain.Item(kayit).Item("OnayAlanRef")
            i += 1
        Next

        dvMain.Dispose()
        cnnMain.Close()
        cnnMain = Nothing
    End Sub

    ''' <summary>
    ''' Resets pKulRef and empties txtKulRef, so the next save takes the INSERT path. The permission
    ''' tree and list keep their contents.
    ''' </summary>
    Private Sub temizleKullanici()
        pKulRef = 0
        txtKulRef.Text = ""
        txtKulAd.Text = ""
        txtAdSoyad.Text = ""
        txtSifre.Text = ""
        chkSilindi.Checked = False
        chkKulGrup.Checked = False
    End Sub

    ''' <summary>
    ''' Loads the row for pKulRef into the fields. If there is no row, the fields are left as they
    ''' are. The password is decrypted for display, which is the plain text that cikisSor and
    ''' kulDegistiMi later compare against.
    ''' </summary>
    Private Sub kayitGetirKullanici()
        Dim cnnMain As New OleDbConnection
        Dim comMain As New OleDbCommand
        Dim drMain As OleDbDataReader
        Dim str As String

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        str = "SELECT * FROM Kullanicilar " & _
              "WHERE KulRef = " & pKulRef
        comMain.CommandText = str
        comMain.CommandType = CommandType.Text
        comMain.Connection = cnnMain

        drMain = comMain.ExecuteReader()

        If drMain.Read Then
            txtKulRef.Text = drMain.Item("KulRef")
            txtKulAd.Text = drMain.Item("KulAd")
            txtAdSoyad.Text = drMain.Item("AdSoyad").ToString
            txtSifre.Text = EncrAK1.Decrypt_Stream(drMain.Item("Sifre").ToString)
            chkSilindi.Checked = drMain.Item("Silindi")
            chkKulGrup.Checked = drMain.Item("KulGrup")
        End If

        cnnMain.Close()
        cnnMain = Nothing
    End Sub

    ''' <summary>
    ''' An empty or "0" txtKulRef means a new user: the key comes from SonnumVer("Kullanicilar") and
    ''' log type 1 is used. Otherwise the text is the key and log type 2 is used. The log is written
    ''' only after the connection is closed. An insert always logs, while an update logs only if
    ''' kulDegistiMi found a difference.
    ''' </summary>
    Private Sub kaydetKullanici()
        Dim cnnMain As New OleDbConnection
        Dim comMain As New OleDbCommand
        Dim logMain As cls_Log
        Dim logKayit As Boolean = False
        Dim logTip As Integer
        Dim kayitRef As Integer
        Dim str As String
        Dim yeniKayit As Boolean

        logMain = New cls_Log
        logMain.TabloAd = "Kullanicilar"
        logMain.KulRef = AKulRef
        logMain.RefNoAd = "KulRef"

        If txtKulRef.Text = "" Or txtKulRef.Text = "0" Then   ' YENİ KAYIT
            yeniKayit = True
            kayitRef = SonnumVer("Kullanicilar")
            logTip = 1
        Else                                                  ' DÜZELTME
            yeniKayit = False
            kayitRef = txtKulRef.Text
            logTip = 2
        End If

        logMain.IslemTip = logTip
        logMain.RefNo = kayitRef

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        Try
        comMain.CommandType = CommandType.Text
        comMain.Connection = cnnMain

        If yeniKayit Then
            str = "INSERT INTO Kullanicilar"
            str = str & " ( KulRef, KulAd, Sifre, AdSoyad, Silindi, KulGrup )"
            str = str & " VALUES ( " & kayitRef & ", ?, ?,"
            ' In VB, CInt(True) is -1, so multiplying by -1 stores 1 for a checked group and 0
            ' otherwise. Silindi is fixed at 0, so a new user never starts out deleted.
            str = str & " ?, 0, " & (CInt(chkKulGrup.Checked) * -1).ToString & ")"
            comMain.CommandText = str
            ' OleDb fills ? placeholders by position, so parameters must be added in the order
            ' KulAd, Sifre, AdSoyad. Single quotes in the text are replaced by spaces.
            comMain.Parameters.AddWithValue("@KulAd", If(Replace(txtKulAd.Text, "'", " "), ""))
            comMain.Parameters.AddWithValue("@Sifre", EncrAK1.Encrypt_Stream(txtSifre.Text.ToString))
            comMain.Parameters.AddWithValue("@AdSoyad", If(Replace(txtAdSoyad.Text.ToString, "'", " "), ""))
            comMain.ExecuteNonQuery()
            ' comMain is reused for the next statement, which has no placeholders, so the
            ' parameters from the insert have to go.
            comMain.Parameters.Clear()

            ' Seeds KullaniciYetki with every YetkiMatrix row for every firm not marked deleted.
            ' For example, 4 matrix rows and 3 firms give 12 rows.
            str = "INSERT INTO KullaniciYetki ( KulRef, FirmaRef, YetkiAlanRef, YetkiIslemRef )"
            str = str & " SELECT " & kayitRef & " AS KulRef, Firma.FirmaRef, YetkiMatrix.YetkiAlanRef, YetkiMatrix.YetkiIslemRef"
            str = str & " FROM YetkiMatrix, Firma WHERE Firma.Silindi = 0"
            comMain.CommandText = str
            comMain.ExecuteNonQuery()
            logKayit = True
        Else
            str = "UPDATE Kullanicilar SET"
            str = str & " KulAd = ?,"
            str = str & " Sifre = ?,"
            str = str & " AdSoyad = ?,"
            str = str & " KulGrup = " & (CInt(chkKulGrup.Checked) * -1).ToString
            str = str & " WHERE KulRef = " & kayitRef
            ' This must run before the UPDATE executes. Afterwards the stored row matches the
            ' form, and no change would be seen.
            logKayit = kulDegistiMi(kayitRef)
            comMain.CommandText = str
            comMain.Parameters.AddWithValue("@KulAd", If(Replace(txtKulAd.Text, "'", " "), ""))
            comMain.Parameters.AddWithValue("@Sifre", EncrAK1.Encrypt_Stream(txtSifre.Text.ToString))
            comMain.Parameters.AddWithValue("@AdSoyad", If(Replace(txtAdSoyad.Text.ToString, "'", " "), ""))
            comMain.ExecuteNonQuery()
        End If

        Finally
        ' The connection closes even if a statement throws. The exception still reaches
        ' btnKaydet_Click, which then skips both the log and closing the form.
        comMain.Dispose()
        cnnMain.Close()
        cnnMain = Nothing
        End Try


        If logKayit Then
            logMain.logYukle()
        End If

        ' Only when the saved record is the logged-in user's own is the main form's acilis called
        ' again.
        If AKulRef = n2i(txtKulRef.Text) Then
            cls_Forms.fAna.acilis()
        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: the admin guard first, then the confirmation, then the
    ''' required fields. Each failure returns False before anything is written. A non-admin may not
    ''' save over a user whom kulAdminMi reports as admin.
    ''' </summary>
    Private Function KaydetKontrol() As Boolean
        Dim str As String

        If Not kulAdminMi(AKulRef) And kulAdminMi(n2i(txtKulRef.Text.ToString)) Then
            str = "Admin yetkisindeki kullanıcıyı Ancak Admin olan kullanıcı silebilir!"
            MessageBox.Show(str, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' The default button is No, so pressing Enter cancels the save.
        If MessageBox.Show("Yaptığınız değişiklikler kaydedilecek" & ControlChars.Cr & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return False

        ' Only an empty string is rejected, so a name made of spaces passes.
        If txtKulAd.Text = "" Then
            MessageBox.Show("Lütfen Programda Kullanacağınız Kullanıcı Adı giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If txtSifre.Text = "" Then
            MessageBox.Show("Lütfen Şifrenizi giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Marks the user deleted by setting Silindi to 1, without removing the row, and logs it as
    ''' type 3. If the deleted user is the logged-in one, AKulRef and pKulRef are cleared before
    ''' acilis runs. Then the form is reset to a new-user state, in the same sequence Load uses.
    ''' </summary>
    Private Sub silKullanici()
        Dim cnnMain As New OleDbConnection
        Dim comMain As OleDbCommand
        Dim logMain As cls_Log
        Dim str As String

        logMain = New cls_Log
        logMain.TabloAd = "Kullanicilar"
        logMain.KulRef = AKulRef
        logMain.RefNoAd = "KulRef"
        logMain.IslemTip = 3
        logMain.RefNo = txtKulRef.Text

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        ' CInt throws on text that is not a number. btnSil_Click has already excluded "" and "0".
        str = "UPDATE Kullanicilar SET Silindi = 1 WHERE KulRef = " & CInt(txtKulRef.Text)
        comMain = New OleDbCommand(str, cnnMain)
        comMain.ExecuteNonQuery()

        cnnMain.Close()
        cnnMain = Nothing

        logMain.logYukle()

        If AKulRef = n2i(txtKulRef.Text) Then
            AKulRef = 0
            pKulRef = 0
            cls_Forms.fAna.acilis()
        End If

        temizleKullanici()
        txtKulAd.Focus()
        fLoad = True
        ' Because pKulRef is now 0, both caches reload as they would for a new user.
        dsYM_Yarat(pKulRef)
        dsKOY_Yarat(pKulRef)
        cbFirmaYMDoldur()
        cbFirmaKOYDoldur()

        ' Reassigning DataSource and SelectedValue raises the SelectedValueChanged handlers that
        ' Load attached, and those refill the views as well.
        If cbFirmaYM.Items.Count > 0 Then cbFirmaYM.SelectedValue = AFirmaRef
        If cbFirmaKOY.Items.Count > 0 Then cbFirmaKOY.SelectedValue = AFirmaRef
        tvYetkiMatrixDoldur(pKulRef, cbFirmaYM.SelectedValue)
        lvKulOnayYetkiDoldur(pKulRef, cbFirmaKOY.SelectedValue)
        fLoad = False
    End Sub

    ''' <summary>
    ''' For a new record (0), any filled text box or a checked group counts as a change. For an
    ''' existing record, each field is compared with the stored row, and the first difference found
    ''' is enough. Returns True when nothing changed or when the user agrees to discard, with No as
    ''' the default button.
    ''' </summary>
    Private Function cikisSor(ByVal pKulRef As Integer) As Boolean
        Dim cnnMain As New OleDbConnection
        Dim comMain As New OleDbCommand
        Dim drMain As OleDbDataReader
        Dim fDegisme As Boolean = False
        Dim str As String

        If pKulRef = 0 Then
            If txtKulAd.Text <> "" Then
                fDegisme = True
            ElseIf txtAdSoyad.Text <> "" Then
                fDegisme = True
            ElseIf txtSifre.Text <> "" Then
                fDegisme = True
            ElseIf chkKulGrup.Checked Then
                fDegisme = True
            End If
        Else
            cnnMain.ConnectionString = cnnStr
            cnnMain.Open()
            str = "SELECT * FROM Kullanicilar " & _
                  "WHERE KulRef = " & pKulRef
            comMain.CommandText = str
            comMain.Connection = cnnMain

            drMain = comMain.ExecuteReader()

            If drMain.Read Then
                If txtKulAd.Text <> drMain.Item("KulAd").ToString Then
                    fDegisme = True
                ElseIf txtAdSoyad.Text <> drMain.Item("AdSoyad").ToString Then
                    fDegisme = True
                ElseIf txtSifre.Text <> EncrAK1.Decrypt_Stream(drMain.Item("Sifre").ToString) Then
                    fDegisme = True
                ElseIf chkKulGrup.Checked <> drMain.Item("KulGrup").ToString Then
                    fDegisme = True
                End If
            End If
        End If
        ' Any error from the cleanup is ignored, including on the pKulRef 0 path, where no reader
        ' or connection was opened.
        Try
            drMain.Close()
            comMain.Dispose()
            cnnMain.Close()
            cnnMain = Nothing
        Catch ex As Exception
        End Try


        If fDegisme Then
            str = "Yaptığınız değişiklikler iptal edilecek" & ControlChars.Cr & "Devam etmek istiyor musunuz?"
            If MessageBox.Show(str, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Hands the dialog the user key, or -1 when the record is unsaved. The dialog is modal, so
    ''' gSifre is final once ShowDialog returns, and an empty gSifre leaves the password box
    ''' unchanged.
    ''' </summary>
    Private Function sifreSorTekrar() As Boolean
        Dim fSifre As New frmSifre
        gSifre = ""

        If txtKulRef.Text <> "" And txtKulRef.Text <> "0" Then
            fSifre.gKulRef = n2i(txtKulRef.Text)
        Else
            fSifre.gKulRef = -1
        End If

        fSifre.ShowDialog()
        If gSifre <> "" Then txtSifre.Text = gSifre.ToString
    End Function

    ''' <summary>
    ''' Uses the same field comparisons as cikisSor, without asking the user. It returns True for
    ''' key 0 and False when no row matches.
    ''' </summary>
    Private Function kulDegistiMi(ByVal pKulRef As Integer) As Boolean
        ' Bir kullanıcı kaydında herhangi bir değişiklik varsa TRUE döner, değişiklik yoksa FALSE döner.
        Dim kulDegisti As Boolean = False
        Dim cnnMain As New OleDbConnection
        Dim comMain As New OleDbCommand
        Dim drMain As OleDbDataReader
        Dim str As String

        cnnMain.ConnectionString = cnnStr
        cnnMain.Open()
        str = "SELECT * FROM Kullanicilar " & _
              "WHERE KulRef = " & pKulRef
        comMain.CommandText = str
        comMain.Connection = cnnMain

        If pKulRef = 0 Then
            kulDegisti = True
        Else
            drMain = comMain.ExecuteReader()

            If drMain.Read Then
                If txtKulAd.Text <> drMain.Item("KulAd").ToString Then
                    kulDegisti = True
                ElseIf txtAdSoyad.Text <> drMain.Item("AdSoyad").ToString Then
                    kulDegisti = True
                ElseIf txtSifre.Text <> EncrAK1.Decrypt_Stream(drMain.Item("Sifre").ToString) Then
                    kulDegisti = True
                ElseIf chkKulGrup.Checked <> drMain.Item("KulGrup").ToString Then
                    kulDegisti = True
                End If
            End If
            drMain.Close()
        End If

        Try
            comMain.Dispose()
            cnnMain.Close()
            cnnMain = Nothing
        Catch ex As Exception
        End Try

        Return kulDegisti
    End Function

    ''' <summary>
    ''' Registers the form in cls_Forms.fKlnGrs, and the Disposed handler clears that entry. The
    ''' order matters. Rights are set first, then the caches, the combos, the default firm AFirmaRef
    ''' and the two views. The SelectedValueChanged handlers are attached only after that, so the
    ''' initial binding does not trigger refills. Last, the record is read and fLoad is dropped,
    ''' which turns on the read-only behaviour of the tree.
    ''' </summary>
    Private Sub frmKullaniciGiris_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cls_Forms.fKlnGrs = Me

            yetkiIslem()

            dsYM_Yarat(pKulRef)
            dsKOY_Yarat(pKulRef)
            cbFirmaYMDoldur()
            cbFirmaKOYDoldur()
            If cbFirmaYM.Items.Count > 0 Then cbFirmaYM.SelectedValue = AFirmaRef
            If cbFirmaKOY.Items.Count > 0 Then cbFirmaKOY.SelectedValue = AFirmaRef
            tvYetkiMatrixDoldur(pKulRef, cbFirmaYM.SelectedValue)
            lvKulOnayYetkiDoldur(pKulRef, cbFirmaKOY.SelectedValue)

            AddHandler cbFirmaYM.SelectedValueChanged, AddressOf cbFirmaYM_SelectedValueChanged
            AddHandler cbFirmaKOY.SelectedValueChanged, AddressOf cbFirmaKOY_SelectedValueChanged

            ' A new user (pKulRef 0) keeps empty fields.
            If pKulRef <> 0 Then kayitGetirKullanici()

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "frmKullaniciGiris_Load()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    ''' <summary>
    ''' Only the user fields are cleared. The tree and list still show the previous user's
    ''' permissions.
    ''' </summary>
    Private Sub btnYeni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            temizleKullanici()
            txtKulAd.Focus()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "btnYeni_Click()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Try
            ' fCikis is cleared before asking and set again only on confirmation. If the user
            ' declines, it stays False, so the next close attempt from any source is cancelled
            ' once.
            fCikis = False
            If cikisSor(n2i(txtKulRef.Text)) Then
                fCikis = True
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "btnCikis_Click()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    Private Sub btnKaydet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            ' A failed check leaves the form open with the entries intact. A successful save
            ' closes it.
            If KaydetKontrol() = False Then Exit Sub
            kaydetKullanici()
            fCikis = True
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "btnKaydet_Click()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    ''' <summary>
    ''' Refilters the tree for the chosen firm, taking the user key from txtKulRef. fLoad brackets
    ''' the fill so AfterCheck does not revert the checks it sets.
    ''' </summary>
    Private Sub cbFirmaYM_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            fLoad = True
            tvYetkiMatrixDoldur(n2i(txtKulRef.Text.ToString), cbFirmaYM.SelectedValue)
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "cbFirmaYM_SelectedValueChanged()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    ''' <summary>
    ''' Refilters the approval list for the chosen firm, using the same key source as the tree
    ''' handler.
    ''' </summary>
    Private Sub cbFirmaKOY_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            fLoad = True
            lvKulOnayYetkiDoldur(n2i(txtKulRef.Text.ToString), cbFirmaKOY.SelectedValue)
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "cbFirmaKOY_SelectedValueChanged()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    Private Sub btnSil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSil.Click
        Try
            Dim str As String

            ' An unsaved record has nothing to delete.
            If txtKulRef.Text = "" Or txtKulRef.Text = "0" Then Exit Sub

            ' Deleting yourself only needs the warning, while deleting another user first goes
            ' through the admin guard. Both paths end in a confirmation whose default button is
            ' No.
            If n2i(txtKulRef.Text) = AKulRef Then
                str = "Şu an bağlı olduğunuz Kullanıcıyı siliyorsunuz!" & ControlChars.Cr & _
                      "İşlem bittikten sonra programdan çıkıp yeni bir kullanıcı ile giriş yapmanız gerekmektedir." & ControlChars.Cr & _
                      "Devam etmek istediğinizden emin misiniz!"
                If MessageBox.Show(str, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            Else
                If Not kulAdminMi(AKulRef) And kulAdminMi(n2i(txtKulRef.Text.ToString)) Then
                    str = "Admin yetkisindeki kullanıcıyı Ancak Admin olan kullanıcı silebilir!"
                    MessageBox.Show(str, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                str = "Kayıt silinecek! Devam etmek istiyor musunuz?"
                If MessageBox.Show(str, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            End If

            Call silKullanici()
            fCikis = True
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "btnSil_Click()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    ''' <summary>
    ''' Drops the global reference so the closed form is no longer reachable through cls_Forms.
    ''' </summary>
    Private Sub frmKullaniciGiris_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fKlnGrs = Nothing
    End Sub

    Private Sub btnSifre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSifre.Click
        Try
            sifreSorTekrar()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "btnSifre_Click()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels one close attempt while fCikis is False, then resets it, so a second attempt
    ''' succeeds.
    ''' </summary>
    Private Sub frmKullaniciGiris_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not fCikis Then
            e.Cancel = True
            fCikis = True
        End If
    End Sub

    ''' <summary>
    ''' Makes the tree read-only by undoing every user check change. For example, a user ticks an
    ''' unchecked node. AfterCheck sees Checked True and sets it back to False. The nested
    ''' AfterCheck this raises returns at once because nLock is set.
    ''' </summary>
    Private Sub tvYetkiMatrix_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvYetkiMatrix.AfterCheck
        ' Seçili olduğu anda TreeNode'un işaretli olması engeller. 
        ' Checked kutucuğu tıklandığında işaret kaldırılıyor.
        Try
            If fLoad Or nLock Then Exit Sub
            nLock = True
            e.Node.Checked = Not e.Node.Checked
            nLock = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & ControlChars.Cr & _
                            "Hata fonksiyonu : " & _
                            "tvYetkiMatrix_AfterCheck()" & ControlChars.Cr & _
                            "Hata oluştu" & ControlChars.Cr & _
                            ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Bug)
        End Try
    End Sub
End Class
