' Lets an administrator edit which approval operations each user may approve, per firm or
' firm-independent, with an optional amount limit and approval level, and writes the result back
' to the KullaniciOnay table. Two in-memory tables drive the form: the matrix in dsKOM (flag
' Varmi) feeds the tree of approval areas and operations, and the grant table in dsKOY (flag
' Isaretli) feeds the list view. Checking tree nodes sets Varmi to 2, and the add button turns
' every Varmi = 2 row into a grant row; checking list rows sets Isaretli to 1, and the remove
' button deletes those grants. Changing user or firm reloads both tables from the database, and
' saving replaces the whole KullaniciOnay table with the current grant rows inside one
' transaction. The fLoad, nLock and lLock flags keep the check events from reacting while controls
' are rebuilt or while a handler is itself changing check states.
Imports System.Data.OleDb
Imports CysaRo

Public Class frmKulOnayTanim

#Region "Değişken Tanımlamalar"
    ''' <summary>
    ''' Holds the KulOnayMatrixSorgu table, whose Varmi column decides what the tree shows: rows
    ''' with 0 or 2 are shown, 2 means checked and pending addition, and 1 (set by an unlimited add)
    ''' hides the operation from the tree.
    ''' </summary>
    Private dsKOM As New DataSet
    ''' <summary>
    ''' Holds the KulOnayYetkiSorguFull grant rows for every user and firm; this whole table is what
    ''' the save button writes back, and its Isaretli column (1 = checked in the list) selects rows
    ''' for the remove button.
    ''' </summary>
    Private dsKOY As New DataSet
    ''' <summary>
    ''' Re-entry guard for the tree's AfterCheck handler, set while code itself changes node check
    ''' states.
    ''' </summary>
    Private nLock As Boolean = False
    ''' <summary>
    ''' Re-entry guard for the list's ItemCheck handler; setting Checked on another item from inside
    ''' that handler raises ItemCheck again, and this flag turns the nested call into a no-op.
    ''' </summary>
    Private lLock As Boolean = False
    ''' <summary>
    ''' While True, both check handlers ignore events; it starts True so checks raised during
    ''' construction and the first fills are ignored, and each rebuild raises it around the refill.
    ''' </summary>
    Private fLoad As Boolean = True
#End Region

    Public Sub New()
        InitializeComponent()
        ' Sends two Alt key presses to the active window as soon as the controls exist.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    Private Sub YetkiIslem()
        ' Saving is enabled only for an administrator; for other users the save button keeps the
        ' state the designer gave it.
        If kulAdminMi(AKulRef) Then
            btnKaydet.Enabled = True
        End If
    End Sub

#Region "Doldurma İşlemleri"
    Private Sub cbFirmaDoldur()
        Dim Cnn As New OleDbConnection
        Dim sql As String
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Cnn.ConnectionString = cnnStr
        Cnn.Open()

        ' Ref 0 and rows marked Silindi are left out, so the combo lists only real firms, ordered
        ' by name; its SelectedValue is the FirmaRef concatenated into every row filter of the
        ' form.
        sql = "SELECT FirmaRef, FirmaAd FROM Firma WHERE FirmaRef > 0 AND Silindi = 0 ORDER BY FirmaAd"
        da = New OleDbDataAdapter(sql, Cnn)
        da.Fill(ds, "Firma")

        cbFirma.DisplayMember = "FirmaAd"
        cbFirma.ValueMember = "FirmaRef"
        cbFirma.DataSource = ds.Tables("Firma")

        ds.Dispose()
        da.Dispose()
        Cnn.Close()
        Cnn = Nothing

    End Sub

    Private Sub cbKulRefDoldur()
        Dim Cnn As New OleDbConnection
        Dim sql As String
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet

        Cnn.ConnectionString = cnnStr
        Cnn.Open()

        ' Same pattern as the firm list: ref 0 and rows marked Silindi are skipped, and
        ' SelectedValue gives the KulRef used in every row filter.
        sql = "SELECT KulRef, KulAd FROM Kullanicilar WHERE KulRef > 0 AND Silindi = 0 ORDER BY KulAd"
        da = New OleDbDataAdapter(sql, Cnn)
        da.Fill(ds, "Kullanicilar")

        cbKulRef.DisplayMember = "KulAd"
        cbKulRef.ValueMember = "KulRef"
        cbKulRef.DataSource = ds.Tables("Kullanicilar")

        ds.Dispose()
        da.Dispose()
        Cnn.Close()
        Cnn = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds the approval-level combo from OnaySeviye when pTip is True (payment mode) or from
    ''' OnaySeviyeSabit otherwise, with a blank first entry.
    ''' </summary>
    Private Sub cbOnaySeviyeDoldur(ByVal pFrmRef As Integer, _
                                   ByVal pTip As Boolean)
        Dim Cnn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim drn As DataRow
        Dim ds As New DataSet
        Dim strSQL As String
    
        Cnn.ConnectionString = cnnStr
        Cnn.Open()

        ' The table is created empty so FillSchema can give it the source columns before the
        ' placeholder row is added.
        ds.Tables.Add("OnaySeviye")

        If pTip Then
            strSQL = "SELECT * FROM OnaySeviye"
        Else
            strSQL = "SELECT * FROM OnaySeviyeSabit"
        End If

        da = New OleDbDataAdapter(strSQL, Cnn)
        'Yukarıdaki select'e göre şema bilgisi alınıyor
        da.FillSchema(ds.Tables("OnaySeviye"), SchemaType.Source)

        ' The placeholder row (ref "0", empty name) is added before Fill, so it sits at index 0;
        ' btnEkle_Click treats SelectedIndex 0 as no level chosen.
        drn = ds.Tables("OnaySeviye").NewRow()
        drn("OnaySeviyeRef") = "0"
        drn("OnaySeviyeAd") = ""
        ds.Tables("OnaySeviye").Rows.Add(drn)

        'Data getiriliyor
        da.Fill(ds.Tables("OnaySeviye"))

        cbOnaySeviye.DisplayMember = "OnaySeviyeAd"
        cbOnaySeviye.ValueMember = "OnaySeviyeRef"
        cbOnaySeviye.DataSource = ds.Tables("OnaySeviye")
        ' Index 0 is the blank placeholder, so a freshly rebuilt combo starts with no level
        ' selected.
        cbOnaySeviye.SelectedIndex = 0


        ds.Dispose()
        da.Dispose()

        Cnn.Close()
        Cnn = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the two-level tree of approval areas (roots, Tag = OnayAlanRef) and operations
    ''' (children, Tag = OnayIslemRef) from the in-memory matrix, not from the database. A child is
    ''' checked when its Varmi is 2, and a root is checked only if none of its children has Varmi 0.
    ''' </summary>
    Private Sub tvKulOnayMatrixDoldur(ByVal pKulRef As Integer, _
                                      ByVal pFrmRef As Integer, _
                                      ByVal pTip As Boolean)

        ' When n2i gives 0 for the firm ref, the tree is left as it was.
        If n2i(pFrmRef) = 0 Then Exit Sub

        Dim Cnn As New OleDbConnection
        Dim myNode As TreeNode
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim dvKOT_AL As New DataView

        ' -1 never equals a real OnayAlanRef, so the first row always opens a new root.
        i = -1

        Cnn.ConnectionString = cnnStr
        Cnn.Open()

        tvKulOnayMatrix.BeginUpdate()
        tvKulOnayMatrix.Nodes.Clear()
        tvKulOnayMatrix.EndUpdate()

        dvKOT_AL.Table = dsKOM.Tables("KulOnayMatrixSorgu")

        ' Payment mode uses the selected firm's rows; the other mode uses firm-independent rows
        ' (FirmaRef = 0), which is why rbSatici disables the firm combo.
        If rbOdeme.Checked Then

            ' Rows with Varmi 1 (operations added without a limit) are filtered out, so they stay
            ' out of the tree until removed again.
            dvKOT_AL.RowFilter = "KulRef = " & pKulRef.ToString & " AND FirmaRef = " & pFrmRef.ToString & " AND (Varmi = 0 OR Varmi = 2)"

        Else
            dvKOT_AL.RowFilter = "KulRef = " & pKulRef.ToString & " AND FirmaRef = 0 AND (Varmi = 0 OR Varmi = 2)"
        End If

        ' The sort keeps all operations of one area together; the loop relies on it, opening a new
        ' root only when OnayAlanRef differs from the previous row.
        dvKOT_AL.Sort = "OnayAlanRef, OnayIslemRef"

        ' veritabanından gelen kayıtların şekillendirilmesi
        For k = 0 To dvKOT_AL.Count - 1
            ' Example: sorted area refs 1, 1, 2 give root A with children at j = 0 and 1, then
            ' root B whose first child is again j = 0.
            If i <> dvKOT_AL.Item(k)("OnayAlanRef") Then
                ' Onay Alan Ref değiştiyse
                ' Onay Alan Root Node oluştumuzu yazıp
                ' (Onay alanları tree ağacının 1. Seviyesidir.
                ' Tree ağacının Root Node'ları seviye denir
                ' bu yüzden, 1. Seviye, Root Node'ları
                ' 2. Seviye, Child Node'lar olduğu kabul edilir)
                myNode = tvKulOnayMatrix.Nodes.Add(dvKOT_AL.Item(k)("OnayAlanAd"))
                myNode.Tag = dvKOT_AL.Item(k)("OnayAlanRef")
                ' Roots start checked and are unchecked by any child with Varmi 0 below.
                myNode.Checked = True
                j = 0
            End If
            'Onay Alanı Root Node'una, onay işlemi child node'u (2. Seviye, level 1)
            ' olarak eklenir... Müteakip kayıtlar hep bunu yapıyor
            myNode.Nodes.Add(dvKOT_AL.Item(k)("OnayIslemAd"))
            ' j is the index of the child just added under the current root, so Nodes(j) is that
            ' child.
            myNode.Nodes(j).Tag = dvKOT_AL.Item(k)("OnayIslemRef")

            '----------------------------------------------
            If dvKOT_AL.Item(k)("Varmi") = 0 Then
                ' Matrix'de varmı kolonu alana true olursa işaretli false
                ' ise işaretsiz getirilir.
                ' her Child node için yapılır. Böylelikle, Matrixi
                myNode.Nodes(j).Checked = False
                ' One unchecked operation is enough to leave its root unchecked.
                myNode.Checked = False
            Else
                myNode.Nodes(j).Checked = True
            End If
            '----------------------------------------------
            i = dvKOT_AL.Item(k)("OnayAlanRef")

            j = j + 1

        Next

        tvKulOnayMatrix.ExpandAll()

        ' GetNodeCount(False) counts only roots; with an empty filter result nothing is scrolled
        ' into view.
        If tvKulOnayMatrix.GetNodeCount(False) > 0 Then
            myNode = tvKulOnayMatrix.Nodes.Item(0)
            myNode.EnsureVisible()
        End If

        dvKOT_AL.Dispose()
        Cnn.Close()
        Cnn = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the flat list of one user's grants from the in-memory grant table, covering the
    ''' firm's rows and firm-independent rows together regardless of the radio buttons. Each area
    ''' gets a PeachPuff header row followed by indented operation rows; the column layout written
    ''' here is what lvKulOnayYetki_ItemCheck reads back.
    ''' </summary>
    Private Sub lvKulOnayYetkiDoldur(ByVal pKulRef As Integer, _
                                     ByVal pFrmRef As Integer)

        Dim Cnn As New OleDbConnection
        Dim dvKOY_AL As New DataView
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim k1 As Integer

        i = -1

        lvKulOnayYetki.Items.Clear()

        Cnn.ConnectionString = cnnStr
        Cnn.Open()

        dvKOY_AL.Table = dsKOY.Tables("KulOnayYetkiSorguFull")

        dvKOY_AL.RowFilter = "KulRef = " & pKulRef.ToString & " AND (FirmaRef = " & pFrmRef.ToString & " OR FirmaRef = 0)"
        ' Sorting by area, operation, then limit keeps each area's rows contiguous and orders
        ' several limits of one operation from low to high.
        dvKOY_AL.Sort = "OnayAlanRef, OnayIslemRef, OnayLimit"

        ' j is the list index of the next item, counting both header and operation rows, while k
        ' walks the view rows.
        j = 0

        For k = 0 To dvKOY_AL.Count - 1
            If i <> dvKOY_AL.Item(k)("OnayAlanRef") Then
                ' Onay Alan Ref değiştiyse yani yeni bir
                ' OnayAlanlarının başlık satırları oluştumuz eklenir
                lvKulOnayYetki.Items.Add(dvKOY_AL.Item(k)("OnayAlanAd"))
                ' Header layout: subitem 1 is OnayAlanRef, subitem 2 is "0", the marker ItemCheck
                ' uses to tell a header from an operation row, and the remaining subitems are
                ' blank.
                lvKulOnayYetki.Items(j).SubItems.Add(dvKOY_AL.Item(k)("OnayAlanRef"))

                lvKulOnayYetki.Items(j).SubItems.Add("0")
                lvKulOnayYetki.Items(j).SubItems.Add("")
                lvKulOnayYetki.Items(j).SubItems.Add("")
                lvKulOnayYetki.Items(j).SubItems.Add("")
                lvKulOnayYetki.Items(j).SubItems.Add("")
                lvKulOnayYetki.Items(j).SubItems.Add("")

                lvKulOnayYetki.Items(j).BackColor = Color.PeachPuff
                lvKulOnayYetki.Items(j).ForeColor = Color.Black

                ' Headers start checked and are unchecked below when any of their operations has
                ' Isaretli 0.
                lvKulOnayYetki.Items(j).Checked = True

                ' k1 remembers this header's index so later operation rows of the same area can
                ' uncheck it.
                k1 = j
                j = j + 1

            End If

            ' Onay Alanlarının altındaki Onay İşlemler yazılır
            lvKulOnayYetki.Items.Add("      " & dvKOY_AL.Item(k)("OnayIslemAd"))
            ' Operation row layout: subitem 1 OnayAlanRef, 2 OnayIslemRef, 3 " < " or blank, 4 the
            ' limit text or "<Limitsiz>", 5 OnaySeviyeRef, 6 OnaySeviyeAd; ItemCheck reads
            ' subitems 1, 2 and 4.
            lvKulOnayYetki.Items(j).SubItems.Add(dvKOY_AL.Item(k)("OnayAlanRef"))
            lvKulOnayYetki.Items(j).SubItems.Add(dvKOY_AL.Item(k)("OnayIslemRef"))

            'Eğer, Onay Limiti varsa, limitle birlikte yazılır
            ' Yoksa < Limitsiz > olarak gösterilir
            If dvKOY_AL.Item(k)("OnayLimit") > 0 Then
                ' Example: OnayLimit 2500 shows " < " and 2500 formatted with two decimals and
                ' group separators of the current culture; a limit of 0 or less shows as
                ' unlimited.
                lvKulOnayYetki.Items(j).SubItems.Add(" < ")
                lvKulOnayYetki.Items(j).SubItems.Add(Format(dvKOY_AL.Item(k)("OnayLimit"), "#,##0.00"))
            Else
                lvKulOnayYetki.Items(j).SubItems.Add("")
                lvKulOnayYetki.Items(j).SubItems.Add("<Limitsiz>")
            End If

            lvKulOnayYetki.Items(j).SubItems.Add(dvKOY_AL.Item(k)("OnaySeviyeRef"))

            lvKulOnayYetki.Items(j).SubItems.Add(dvKOY_AL.Item(k)("OnaySeviyeAd"))


            ' Bu satır ile, ilgili onay yetkisi onay Matriside varmı kontrol ediliyor
            ' varsa isaretli yoksa isaretsiz olarak işaretleniyor.
            If dvKOY_AL.Item(k)("Isaretli") = 0 Then
                ' An unchecked operation also unchecks its header at k1, so a header ends up
                ' checked only when all its operations are.
                lvKulOnayYetki.Items(j).Checked = False
                lvKulOnayYetki.Items(k1).Checked = False
            Else
                lvKulOnayYetki.Items(j).Checked = True
            End If

            i = dvKOY_AL.Item(k)("OnayAlanRef")
            j = j + 1
        Next

        dvKOY_AL.Dispose()
        Cnn.Close()
        Cnn = Nothing
    End Sub
#End Region

#Region "DataSet Yaratma İşlemleri"
    ''' <summary>
    ''' Reloads the matrix from the database; runs on load and on every user or firm change, before
    ''' the tree is rebuilt.
    ''' </summary>
    Private Sub dsKOM_Yarat()

        Dim Cnn As New OleDbConnection
        Dim da As OleDbDataAdapter

        Cnn.ConnectionString = cnnStr
        Cnn.Open()

        ' The matrix is read again with the grants on every user or firm switch, so Varmi drops
        ' what unsaved adds and removes set.
        dsKOM.Clear()
        ' Clear keeps the table and its columns but drops the rows, so Fill repopulates the same
        ' table.
        da = New OleDbDataAdapter("SELECT * FROM KulOnayMatrixSorgu", Cnn)
        da.Fill(dsKOM, "KulOnayMatrixSorgu")

        da.Dispose()

        Cnn.Close()
        Cnn = Nothing
    End Sub

    ''' <summary>
    ''' Reloads all grant rows from the database, discarding unsaved adds, removes and list checks.
    ''' </summary>
    Private Sub dsKOY_Yarat()

        Dim Cnn As New OleDbConnection
        Dim da As OleDbDataAdapter

        Cnn.ConnectionString = cnnStr
        Cnn.Open()

        ' On the first call dsKOY has no tables, and Remove would throw for a missing name;
        ' afterwards the old table is dropped so Fill builds it anew instead of merging into the
        ' old rows.
        If dsKOY.Tables.Count > 0 Then
            dsKOY.Tables.Remove("KulOnayYetkiSorguFull")
        End If

        da = New OleDbDataAdapter("SELECT * FROM KulOnayYetkiSorguFull", Cnn)
        da.Fill(dsKOY, "KulOnayYetkiSorguFull")

        da.Dispose()

        Cnn.Close()
        Cnn = Nothing
    End Sub
#End Region

#Region "Chkli ve chkli işlemleri yapma FONKSİONLARI"
    ''' <summary>
    ''' Sets pNode and everything below it to pchkli and writes the new state of each operation node
    ''' to the matrix through subTreeIsaretleDs. Setting Checked raises AfterCheck, so callers set
    ''' nLock first.
    ''' </summary>
    Private Sub subTreeIsaretle(ByVal pNode As TreeNode, _
                                ByVal pchkli As Boolean)
        Dim j As Integer

        pNode.Checked = pchkli

        If pNode.GetNodeCount(False) = 0 Then
            subTreeIsaretleDs(pNode, pchkli)
            Exit Sub
        Else
            For j = 0 To pNode.Nodes.Count - 1
                subTreeIsaretle(pNode.Nodes(j), pchkli)
                ' For an operation child the recursive call above already wrote the same value, so
                ' this second write leaves Varmi unchanged.
                subTreeIsaretleDs(pNode.Nodes(j), pchkli)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Finds the matrix row for an operation node (area from its parent's Tag, operation from its
    ''' own Tag) and sets Varmi to 2 when checked or 0 when unchecked; the node needs a parent, so
    ''' only operation nodes may be passed.
    ''' </summary>
    Private Sub subTreeIsaretleDs(ByVal pNode As TreeNode, _
                                  ByVal pchkli As Boolean)
        Dim dvKOM_T As New DataView
        Dim tmpStr As String

        tmpStr = "KulRef = " & cbKulRef.SelectedValue & " AND "
        ' Matching the firm or 0 covers both payment-mode and firm-independent rows; only the
        ' first match is written.
        tmpStr += "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND "
        tmpStr += "OnayAlanRef = " & pNode.Parent.Tag & " AND "
        tmpStr += "OnayIslemRef = " & pNode.Tag

        dvKOM_T.Table = dsKOM.Tables("KulOnayMatrixSorgu")
        dvKOM_T.RowFilter = tmpStr

        ' If no matrix row matches, the check changes only in the tree.
        If dvKOM_T.Count > 0 Then
            If pchkli Then
                dvKOM_T.Item(0)("Varmi") = 2
            Else
                dvKOM_T.Item(0)("Varmi") = 0
            End If
        End If
        dvKOM_T.Dispose()
    End Sub

    ''' <summary>
    ''' Sets Isaretli on the first grant row of the current user that matches area, operation and
    ''' limit in the firm or firm-independent scope; the limit tells apart several grants of one
    ''' operation.
    ''' </summary>
    Private Sub subListIsaretleDs(ByVal pOAref As Integer, _
                                  ByVal pOIref As Integer, _
                                  ByVal pOLref As Double, _
                                  ByVal pIsrt As Boolean)
        Dim dvKOY_T As New DataView
        Dim tmpStr As String

        tmpStr = "KulRef = " & cbKulRef.SelectedValue & " AND "
        tmpStr += "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND "

        tmpStr += "OnayAlanRef = " & pOAref.ToString & " AND "
        tmpStr += "OnayIslemRef = " & pOIref.ToString & " AND "
        ' InvariantCulture keeps a dot as the decimal mark, as the DataView filter syntax expects;
        ' a culture comma would break the expression.
        tmpStr += "OnayLimit = " & pOLref.ToString(Globalization.CultureInfo.InvariantCulture)

        dvKOY_T.Table = dsKOY.Tables("KulOnayYetkiSorguFull")
        dvKOY_T.RowFilter = tmpStr

        If dvKOY_T.Count > 0 Then
            ' VB converts True to -1 and False to 0, so multiplying by -1 stores 1 for checked and
            ' 0 for unchecked; btnCikar_Click selects Isaretli = 1.
            dvKOY_T.Item(0)("Isaretli") = pIsrt * -1
        End If
        dvKOY_T.Dispose()
    End Sub
#End Region

#Region "Form  İşlemleri"
    Private Sub frmKulOnayTanim_Load(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles MyBase.Load
        Try

            ' Registers the open form in cls_Forms.fKOT; the Disposed handler clears it again.
            cls_Forms.fKOT = Me
            YetkiIslem()

            ' ComboBox Doldurma İşlemleri yapılıyor
            cbKulRefDoldur()
            ' Combos are filled before their SelectedValueChanged handlers are attached, so
            ' binding them does not run the reload handlers before the datasets exist.
            cbFirmaDoldur()

            ' DataSetelerin Yaratılışı
            dsKOM_Yarat()
            dsKOY_Yarat()

            ' ComboBox'ların ValueChanged's
            AddHandler cbKulRef.SelectedValueChanged, AddressOf cbKulRef_SelectedValueChanged
            ' Attached here with AddHandler rather than declared, so these handlers can fire only
            ' after both datasets are loaded.
            AddHandler cbFirma.SelectedValueChanged, AddressOf cbFirma_SelectedValueChanged

            ' RadioButton's CheckedChanged Eventi
            AddHandler rbOdeme.CheckedChanged, AddressOf rbOdeme_CheckedChanged
            AddHandler rbSatici.CheckedChanged, AddressOf rbSatici_CheckedChanged


            If cbKulRef.Items.Count > 0 Then
                ' A negative active user ref means no user is logged in, so the first user in the
                ' combo is shown instead.
                If AKulRef < 0 Then
                    ' kulRef si -1 olan, aktif kullanıcı yoksa
                    ' combo'nun ilk elemanına konuyor
                    cbKulRef.SelectedIndex = 0
                Else
                    ' Assigning SelectedValue here can raise cbKulRef_SelectedValueChanged, which
                    ' reloads the data and ends by setting fLoad to False.
                    cbKulRef.SelectedValue = AKulRef
                End If
            End If

            If cbFirma.Items.Count > 0 Then cbFirma.SelectedValue = AFirmaRef
            ' Selection handlers run by the assignments above leave fLoad False, so it is raised
            ' again before the fills below, keeping their check changes away from the check
            ' handlers.
            fLoad = True

            ' Onay Seviyeleri Hazırlanıyor
            OnaySeviyeHazirla(AFirmaRef)

            'OnaySeviyeleri ComboBox'ına doldurluyor
            cbOnaySeviyeDoldur(AFirmaRef, rbOdeme.Checked)

            'KUllanıcı onaya matrisi ağcı doldurluyor
            tvKulOnayMatrixDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue, rbOdeme.Checked)

            'Kullanıcı onayxetkileri ListView'u doldurluyor
            lvKulOnayYetkiDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue)

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : frmKulOnayTanim_Load()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

    ''' <summary>
    ''' Firm change: levels depend on the firm, so they are prepared and the level combo refilled
    ''' first; then both tables are reloaded and the tree and list rebuilt, in that order because
    ''' the fills read the reloaded tables.
    ''' </summary>
    Private Sub cbFirma_SelectedValueChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs)
        Try
            fLoad = True
            'Onay Seviyeleri Hazırlanıyor
            OnaySeviyeHazirla(cbFirma.SelectedValue)

            'OnaySeviyeleri ComboBox'ına doldurluyor
            cbOnaySeviyeDoldur(cbFirma.SelectedValue, rbOdeme.Checked)

            ' DataSetelerin Yarat
            dsKOM_Yarat()
            dsKOY_Yarat()

            ' tvKulOnayMatrix'si yaratılıyor
            tvKulOnayMatrixDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue, rbOdeme.Checked)

            'Kullanıcı onayxetkileri ListView'u doldurluyor
            lvKulOnayYetkiDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue)
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : cbFirma_SelectedValueChanged()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

    ''' <summary>
    ''' User change: same as a firm change minus the level preparation, which takes only the firm.
    ''' </summary>
    Private Sub cbKulRef_SelectedValueChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs)

        Try
            fLoad = True

            ' DataSetelerin Yarat
            dsKOM_Yarat()
            dsKOY_Yarat()

            ' tvKulOnayMatrix'si yaratılıyor
            tvKulOnayMatrixDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue, rbOdeme.Checked)

            'Kullanıcı onayxetkileri ListView'u doldurluyor
            lvKulOnayYetkiDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue)

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : cbKulRef_SelectedValueChanged()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btnCikis.Click
        Me.Close()
    End Sub
#End Region

#Region "TREEVIEW Buton ve Eventleri"
    ''' <summary>
    ''' Propagates a user's check in the tree: a root pushes its state to all its operations, and an
    ''' operation writes its own state and then checks its root only if every sibling is checked.
    ''' Changes made here raise AfterCheck again; nLock turns those nested calls into no-ops.
    ''' </summary>
    Private Sub tvKulOnayMatrix_AfterCheck(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.TreeViewEventArgs) _
                                           Handles tvKulOnayMatrix.AfterCheck
        Dim myNode As TreeNode
        Dim myChk As Boolean
        Dim I As Integer

        Try
            If Not fLoad Then
                If Not nLock Then
                    Dim chkli As Boolean
                    chkli = True
                    myChk = True
                    nLock = True

                    'Her akyıt update edildciği için kapsamı aç
                    myNode = e.Node
                    chkli = myNode.Checked
                    ' For a root this loop reaches every operation; for an operation node it runs
                    ' zero times.
                    For I = 0 To myNode.Nodes.Count - 1
                        subTreeIsaretle(myNode.Nodes(I), chkli)
                    Next

                    If myNode.Nodes.Count = 0 Then
                        subTreeIsaretle(myNode, chkli)

                        ' Example: a root with three operations, two checked, and the user checks
                        ' the third: myChk stays True across all three, so the root becomes
                        ' checked; unchecking any one gives False.
                        For I = 0 To myNode.Parent.Nodes.Count - 1
                            myChk = myChk And myNode.Parent.Nodes(I).Checked
                        Next
                        ' Parent exists here because the tree builder gives every root at least
                        ' one child, so only operation nodes reach this branch.
                        myNode.Parent.Checked = myChk
                    End If
                    nLock = False
                End If
            End If
        Catch ex As Exception
            ' nLock is released on failure so later checks are not ignored for the rest of the
            ' form's life.
            nLock = False
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : tvKulOnayMatrix_AfterCheck()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

#End Region

#Region "ListView Buton ve Eventleri"
    ''' <summary>
    ''' Runs before the item's check state changes, so e.CurrentValue is the old state and chkli the
    ''' new one. A header row cascades its new state to every following row of its area; an
    ''' operation row updates its own grant and recomputes its header.
    ''' </summary>
    Private Sub lvKulOnayYetki_ItemCheck(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.ItemCheckEventArgs) _
                                         Handles lvKulOnayYetki.ItemCheck
        Try
            If Not fLoad Then
                If Not lLock Then
                    Dim chkli As Boolean
                    Dim j, k As Integer
                    Dim lv2Cev As Boolean
                    Dim curOARef As Integer

                    chkli = True
                    lv2Cev = True
                    curOARef = -1
                    lLock = True

                    ' Example: an item that was Checked is being unchecked, so chkli becomes
                    ' False.
                    If e.CurrentValue = CheckState.Checked Then chkli = False

                    With lvKulOnayYetki

                        ' Subitem 1 holds OnayAlanRef on both header and operation rows.
                        curOARef = CInt(.Items(e.Index).SubItems(1).Text)

                        ' "0" in subitem 2 is the header marker written by lvKulOnayYetkiDoldur.
                        If .Items(e.Index).SubItems(2).Text = "0" Then
                            ' Yani e.Index satırı bir Onay Alanlarından birine ait ise

                            ' Aşağıdaki kısımda, ListView'da, Onay alanları hangi seviyen ist ise
                            ' Onay işlemleri de o seviyedede olduğu kabul edildi.
                            ' bu düşünce çerçevesemde Onay işlemlerine ait bir alt işlem olmadığını düşünerek
                            ' olayı yapıyoruz.

                            For k = e.Index + 1 To .Items.Count - 1
                                ' An area's rows are contiguous, so the first row with a different
                                ' OnayAlanRef ends the area.
                                If curOARef <> CInt(.Items(k).SubItems(1).Text) Then Exit For
                                .Items(k).Checked = chkli
                                ' The operation ref text in subitem 2 is converted to the Integer
                                ' parameter, and the limit text goes through n2d so it can be
                                ' matched against OnayLimit.
                                subListIsaretleDs(curOARef, .Items(k).SubItems(2).Text, n2d(.Items(k).SubItems(4).Text), chkli)
                            Next

                        Else
                            ' Eğer alt satırlardayiz(Onay işlemlerinde)
                            ' Önce, bizim ait olduğumuz satırın aklfa kadar çıkıyoruz
                            ' En son (Onay işlemlerine sahip ilk) aşağı yukarı çıktığımz satıra erişiyoruz
                            For k = e.Index To 0 Step -1
                                ' Walks upward from the clicked row to the nearest header; k ends
                                ' on its index.
                                If .Items(k).SubItems(2).Text = "0" Then
                                    ' Onay İşlemleri dışında bir Satır ise
                                    Exit For
                                End If
                            Next

                            ' count ise en last onay işleminin satır numarasıdır...
                            ' Eğer bu kullanıcı onay işlemini işaretliyorsa, onay alanunu işaretle
                            j = k

                            ' Unchecking any operation unchecks the header outright.
                            If Not chkli Then
                                ' Eğer bir kultanıcı onay işlemini kaldırıyorsa,
                                ' o onay altındaki işlemlerinden işaretlisi var mı kontrol et
                                ' yoksa bütün onay işlemleri işaretsiz olduğu kabul edilerek Onay Alanu kaldırılır
                                lv2Cev = False

                            Else
                                ' Bu kısım ise Bir Onay İşlemi eklemediğinde o onaya,
                                ' ait başka bir işlem varmı kontrol et
                                ' eğer yoksa, Onay işlemi atılırken o Onay Alanınıda ekle
                                For k = j + 1 To .Items.Count - 1
                                    ' When checking, the header is checked only if no other
                                    ' operation of the area is unchecked; the clicked row still
                                    ' shows its old state, so it is skipped by index.
                                    If curOARef <> CInt(.Items(k).SubItems(1).Text) Then Exit For
                                    If Not .Items(k).Checked And Not k = e.Index Then
                                        lv2Cev = False
                                        Exit For
                                    End If
                                Next

                            End If

                            ' This Checked change raises ItemCheck for the header, but lLock is
                            ' set, so it does not cascade back to the operations.
                            .Items(j).Checked = lv2Cev
                            subListIsaretleDs(curOARef, .Items(e.Index).SubItems(2).Text, n2d(.Items(e.Index).SubItems(4).Text), chkli)
                        End If
                    End With
                    lLock = False

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : lvKulOnayYetki_ItemCheck()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

#End Region

#Region "Ekle ve Çıkar Buton ve Eventleri"
    ''' <summary>
    ''' Turns every pending matrix row (Varmi 2) of the current user into a grant row with the
    ''' chosen level and, for limited areas, the limit from txtOnayLimit, replacing the grants it
    ''' overlaps, then rebuilds tree and list.
    ''' </summary>
    Private Sub btnEkle_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btnEkle.Click
        Dim chkli As Boolean
        Dim dvKOM_E As New DataView
        Dim dvKOY_E As New DataView
        Dim drYA As DataRowView
        Dim i As Integer
        Dim j As Integer
        Dim strSQL As String
        Dim OLimit As Double

        Try
            ' Index 0 is the blank placeholder added by cbOnaySeviyeDoldur, so a real level has to
            ' be picked.
            If cbOnaySeviye.SelectedIndex <= 0 Then
                MessageBox.Show("Lütfen Onay Seviyesi Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            chkli = False
            OLimit = 0

            ' İşlem yapılacak DataView'lar
            dvKOM_E.Table = dsKOM.Tables("KulOnayMatrixSorgu")
            ' Same firm scope as the tree: the selected firm in payment mode, FirmaRef 0
            ' otherwise.
            If rbOdeme.Checked Then
                dvKOM_E.RowFilter = "KulRef = " & cbKulRef.SelectedValue & " AND FirmaRef = " & cbFirma.SelectedValue & " AND " & _
                                "Varmi = 2"
            Else
                dvKOM_E.RowFilter = "KulRef = " & cbKulRef.SelectedValue & " AND FirmaRef = 0 AND " & _
                                    "Varmi = 2"
            End If

            ' The loop bound is fixed at the start; Item(0) is used every time because each pass
            ' sets that row's Varmi to 0 or 1, which drops it from this Varmi = 2 view and brings
            ' the next pending row to index 0.
            For i = 0 To dvKOM_E.Count - 1


                strSQL = "KulRef = " & cbKulRef.SelectedValue & " AND"

                If rbOdeme.Checked Then
                    strSQL += " FirmaRef = " & cbFirma.SelectedValue & " AND"
                Else
                    strSQL += " FirmaRef = 0 AND"
                End If

                strSQL += " OnayAlanRef = " & dvKOM_E.Item(0)("OnayAlanRef") & " AND"
                strSQL += " OnayIslemRef = " & dvKOM_E.Item(0)("OnayIslemRef")

                ' Onay Alan Ref si Limitli bir ekleme ise  onay limiti alınır
                If dvKOM_E.Item(0)("OnayAlanRef") = 2 Or dvKOM_E.Item(0)("OnayAlanRef") = 3 Then
                    ' Only OnayAlanRef 2 and 3 take a limit; the absolute value turns a negative
                    ' entry into a positive limit, and a zero entry gives an unlimited grant.
                    OLimit = Math.Abs(n2d(txtOnayLimit.Text))
                Else
                    ' Limitsiz ise OLimit Sıfırlanır
                    OLimit = 0
                End If

                ' OLimit  >0 ise demekki, bu onaylama bir limitli onaylma demektir

                If OLimit > 0 Then
                    ' With a limit, only overlapping grants are picked for deletion: unlimited
                    ' ones, lower-or-equal limits at the same or higher level, and higher-or-equal
                    ' limits at the same or lower level. Example with limit 5000 and level 3:
                    ' grants (0, any), (2000, 4) and (8000, 2) go, while (2000, 1) and (8000, 5)
                    ' stay.
                    strSQL += " AND ((OnayLimit = 0) OR"
                    strSQL += " (OnayLimit <= " & n2d(txtOnayLimit.Text).ToString(Globalization.CultureInfo.InvariantCulture) & " AND OnaySeviyeRef >= " & cbOnaySeviye.SelectedValue & ") OR "
                    strSQL += " (OnayLimit >= " & n2d(txtOnayLimit.Text).ToString(Globalization.CultureInfo.InvariantCulture) & " AND OnaySeviyeRef <= " & cbOnaySeviye.SelectedValue & "))"

                End If

                ' Without a limit, the filter covers every grant of this user, scope, area and
                ' operation, so all of them are replaced.
                dvKOY_E.Table = dsKOY.Tables("KulOnayYetkiSorguFull")
                dvKOY_E.RowFilter = strSQL

                If dvKOY_E.Count > 0 Then
                    For j = 0 To dvKOY_E.Count - 1
                        ' Delete removes the row from the view's current rows, so deleting index 0
                        ' Count times clears every match.
                        dvKOY_E(0).Delete()
                    Next
                End If

                ' The new row starts with Isaretli 0, unchecked in the list; EndEdit commits it
                ' into the grant table.
                drYA = dvKOY_E.AddNew
                drYA("KulRef") = dvKOM_E.Item(0)("KulRef")
                drYA("FirmaRef") = dvKOM_E.Item(0)("FirmaRef")
                drYA("OnayAlanRef") = dvKOM_E.Item(0)("OnayAlanRef")
                drYA("OnayAlanAd") = dvKOM_E.Item(0)("OnayAlanAd")
                drYA("OnayIslemRef") = dvKOM_E.Item(0)("OnayIslemRef")
                drYA("OnayIslemAd") = dvKOM_E.Item(0)("OnayIslemAd")
                drYA("OnayLimit") = OLimit
                drYA("OnaySeviyeRef") = cbOnaySeviye.SelectedValue
                drYA("OnaySeviyeAd") = cbOnaySeviye.Text
                drYA("Isaretli") = 0
                drYA.EndEdit()
                '--------------

                ' Bu  aşağıdaki kısım ise şu imiş:
                ' eğer ekleme işleminden sonra Onay Alanın için
                ' Limitli bir onaylama olursa, o onay alanının, o onay işleminin varmı kolonu false yapılacaktır.

                If OLimit > 0 Then
                    ' A limited add keeps the operation in the tree but unchecked (Varmi 0), so
                    ' more limits can be added later; an unlimited add sets 1, which the tree
                    ' filter hides.
                    dvKOM_E(0)("Varmi") = 0
                Else
                    dvKOM_E(0)("Varmi") = 1
                End If
            Next

            dvKOM_E.Dispose()
            dvKOY_E.Dispose()

            ' fLoad blocks the check handlers while the rebuilt controls set their own check
            ' states.
            fLoad = True
            ' Data'lar yeniden update ediliyor
            tvKulOnayMatrixDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue, rbOdeme.Checked)
            lvKulOnayYetkiDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue)
            fLoad = False

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnEkle_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the grant rows with Isaretli 1 in the selected firm or firm-independent scope and
    ''' sets each matching matrix row's Varmi to 0, so the operation shows again, unchecked, in the
    ''' tree.
    ''' </summary>
    Private Sub btnCikar_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles btnCikar.Click
        Dim dvKOM_D As New DataView
        Dim dvKOY_D As New DataView
        Dim tmpStr As String
        Dim i As Integer

        Try
            dvKOY_D.Table = dsKOY.Tables("KulOnayYetkiSorguFull")
            dvKOY_D.RowFilter = "(FirmaRef = " & cbFirma.SelectedValue & _
                                " OR FirmaRef = 0) AND " & _
                                "Isaretli = 1"

            ' Same index-0 pattern as btnEkle_Click: deleting the row drops it from the Isaretli =
            ' 1 view, so the next checked grant moves to index 0.
            For i = 0 To dvKOY_D.Count - 1


                tmpStr = "KulRef = " & cbKulRef.SelectedValue & " AND"
                tmpStr += "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND "
                tmpStr += " OnayAlanRef = " & dvKOY_D.Item(0)("OnayAlanRef") & " AND"
                tmpStr += " OnayIslemRef = " & dvKOY_D.Item(0)("OnayIslemRef")

                dvKOM_D.Table = dsKOM.Tables("KulOnayMatrixSorgu")
                dvKOM_D.RowFilter = tmpStr

                ' Eğer onay kaldırılıyorsa, Onay matriside set edilmez yani (varmı true olmaz) kullanılmaz
                dvKOM_D(0)("Varmi") = 0
                ' The matrix row is written before the grant is deleted because the filter above
                ' reads area and operation from this grant row.
                dvKOY_D.Item(0).Delete()
            Next
            dvKOM_D.Dispose()
            dvKOY_D.Dispose()

            fLoad = True
            tvKulOnayMatrixDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue, rbOdeme.Checked)
            lvKulOnayYetkiDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue)
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnCikar_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try

    End Sub
#End Region

#Region "CheckedChanged"
    ''' <summary>
    ''' Checks or unchecks every operation in the tree and writes each to the matrix; nLock keeps
    ''' the AfterCheck events raised here from propagating again.
    ''' </summary>
    Private Sub chkSecKaldirOM_CheckedChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles chkSecKaldirOM.CheckedChanged
        Dim i As Integer

        Try
            nLock = True
            ' Yukarıda formload eventinde olduğu gibi NodeeExpand'a 
            ' gerek yok zatan FindNode ile zaten root'u buluyor
            ' bulduktan sonra da gerekli işlemeri yapıyor
            For i = 0 To tvKulOnayMatrix.Nodes.Count - 1
                subTreeIsaretle(tvKulOnayMatrix.Nodes(i), chkSecKaldirOM.Checked)
            Next
            nLock = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : chkSecKaldirOM_CheckedChanged()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

    ''' <summary>
    ''' Checking list items one by one raises ItemCheck for each with lLock clear, so headers
    ''' cascade to their operations and each operation updates the grant table; every item ends at
    ''' the box's state.
    ''' </summary>
    Private Sub chkSecKaldirOY_CheckedChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles chkSecKaldirOY.CheckedChanged

        Dim j As Integer

        Try

            For j = 0 To lvKulOnayYetki.Items.Count - 1
                lvKulOnayYetki.Items(j).Checked = chkSecKaldirOY.Checked
            Next

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : chkSecKaldirOY_CheckedChanged()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

#End Region

#Region "Kaydet Buton ve Eventleri"
    ''' <summary>
    ''' After confirmation, replaces the whole KullaniciOnay table with the current grant table in
    ''' one transaction and closes the form on success.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnKaydet.Click

        Dim Cnn As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim cb As OleDbCommandBuilder
        Dim cmd As OleDbCommand
        Dim drnInsert As DataRow
        Dim myDrn As DataRow ' Update ve Delete DrN
        Dim ds As DataSet
        Dim confirmDialogText As String
        Dim trn As OleDbTransaction
        Dim Srtl As Integer

        Try

            Cnn = New OleDbConnection
            ds = New DataSet
            confirmDialogText = "Yaptığınız Değişiklikler kaydedilecek." & Chr(13) & "Devam etmek istiyor musunuz?"
            ' Button2 makes No the default, so pressing Enter cancels the save.
            If MessageBox.Show(confirmDialogText, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            Cnn.ConnectionString = cnnStr
            Cnn.Open()

            ' The delete has no WHERE clause and clears every user's and firm's approvals; the
            ' inserts below rebuild them from dsKOY, which was loaded without a filter.
            cmd = New OleDbCommand("DELETE * FROM KullaniciOnay", Cnn)

            da = New OleDbDataAdapter("SELECT * FROM KullaniciOnay", Cnn)
            ds.Tables.Add("KullaniciOnay")

            ' FillSchema gives the empty table the target's columns so rows can be built and the
            ' command builder can derive the insert.
            da.FillSchema(ds.Tables("KullaniciOnay"), SchemaType.Source)

            Srtl = 0

            ' Select() without arguments returns current rows, so grants deleted in this form are
            ' not written; display columns such as names and Isaretli are not copied.
            For Each myDrn In dsKOY.Tables("KulOnayYetkiSorguFull").Select
                drnInsert = ds.Tables("KullaniciOnay").NewRow()
                drnInsert("KulRef") = myDrn("KulRef")
                drnInsert("FirmaRef") = myDrn("FirmaRef")
                drnInsert("OnayAlanRef") = myDrn("OnayAlanRef")
                drnInsert("OnayIslemRef") = myDrn("OnayIslemRef")
                drnInsert("OnayLimit") = myDrn("OnayLimit")
                drnInsert("OnaySeviyeRef") = myDrn("OnaySeviyeRef")
                ds.Tables("KullaniciOnay").Rows.Add(drnInsert)
                Srtl += 1
            Next

            cb = New OleDbCommandBuilder(da)
            da.InsertCommand = cb.GetInsertCommand()

            ' OleDb refuses to run a command on a connection with a pending transaction unless the
            ' command is enlisted, so both the delete and the insert command get trn.
            trn = Cnn.BeginTransaction()
            cmd.Transaction = trn
            da.InsertCommand.Transaction = trn

            Try
                ' The delete runs before the inserts so new rows do not meet old ones; the commit
                ' follows only if both succeed.
                cmd.ExecuteNonQuery()
                da.Update(ds.Tables("KullaniciOnay"))

                trn.Commit()
                MessageBox.Show("İşlem başarıyla sonuçlandı!", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Me.Close()
            Catch ex As Exception
                MessageBox.Show("Hata Yeri frmKulOnayTanim: " & vbCr & _
                                "Hata fonksiyonu : btnKaydet_Click()" & vbCr & _
                                "İşlem sırasında hata oluştu!", _
                                "WELVETO İLETİ - HATA", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cmd.Dispose()
                cb.Dispose()
                da.Dispose()

                Cnn.Close()
                Cnn = Nothing
            End Try
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : btnKaydet_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

#End Region

#Region "Disposed"
    ''' <summary>
    ''' On close, calls OnaySeviyeHazirla again with the active firm AFirmaRef, the same call made
    ''' on load after firm changes may have run it for other firms, and clears the form
    ''' registration.
    ''' </summary>
    Private Sub frmKulOnayTanim_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            OnaySeviyeHazirla(AFirmaRef)
            cls_Forms.fKOT = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : frmKulOnayTanim_Disposed()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub
#End Region

#Region "txtOnayLimit_KeyPress kısmı yeterki rkalırsayı rakam olsun, Dot ihtiyacından yazıyoruz"
    ''' <summary>
    ''' When the typed key is the current culture's decimal or group separator, moves the caret just
    ''' after the first decimal separator in the box; with none, IndexOf gives -1 and the caret goes
    ''' to 0. The key is not cancelled, so the character is still inserted at the new caret
    ''' position.
    ''' </summary>
    Private Sub txtOnayLimit_KeyPress(ByVal sender As System.Object, _
                                      ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                      Handles txtOnayLimit.KeyPress
        Dim decimalSeparator As String
        Dim groupSeparator As String
        Dim parsedCharacter As String


        Try
            ' mevcut kültür ayarından ondalık ve grup ayrıştırıcılar dizgi olarak okunur
            parsedCharacter = e.KeyChar.ToString
            ' Example: with a comma as decimal separator and text "1500,00", IndexOf gives 4, so
            ' the caret moves to 5.
            decimalSeparator = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            groupSeparator = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator

            'Ondalık yada grup ayıraçları gelirse buraya son kısım eklenir
            If parsedCharacter.Equals(decimalSeparator) OrElse parsedCharacter.Equals(groupSeparator) Then
                'imleç , ondalık ayıracın hemen sonrasına gider
                txtOnayLimit.SelectionStart = txtOnayLimit.Text.IndexOf(decimalSeparator) + 1
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : txtOnayLimit_KeyPress()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub
#End Region

#Region "rbOdeme_CheckedChanged ve rbSatici_CheckedChanged kısmı"
    ''' <summary>
    ''' Payment mode: enables firm selection and rebuilds the level combo from OnaySeviye and the
    ''' tree from the firm's rows; the list is not rebuilt because its filter ignores the mode.
    ''' </summary>
    Private Sub rbOdeme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            fLoad = True
            cbFirma.Enabled = True
            cbOnaySeviyeDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            tvKulOnayMatrixDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue, rbOdeme.Checked)
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : rbOdeme_CheckedChanged()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try

    End Sub


    ''' <summary>
    ''' Other mode: disables firm selection because the tree then uses FirmaRef 0 rows, and the
    ''' level combo is filled from OnaySeviyeSabit.
    ''' </summary>
    Private Sub rbSatici_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            fLoad = True
            cbFirma.Enabled = False
            cbOnaySeviyeDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            tvKulOnayMatrixDoldur(cbKulRef.SelectedValue, cbFirma.SelectedValue, rbOdeme.Checked)
            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & _
                            "Hata fonksiyonu : rbSatici_CheckedChanged()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Err)
        End Try
    End Sub

#End Region

End Class
