' Approval rules are edited on this form. It loads an approval matrix of field and action pairs
' into dsOM and the stored rules into dsOK. The matrix is shown as a two-level checkbox tree and
' the rules as a grouped list view, and the user turns checked actions into rules with a limit and
' level, or removes checked rules. Every edit changes only the in-memory Varmi and Isaretli
' columns, and both controls are then rebuilt from the datasets. Save replaces the whole OnayKural
' table with dsOK's current rows in one transaction. fLoad mutes the check handlers during
' refills, while nLock and lLock stop a handler from reacting to checks it sets itself.
Imports System.Data.OleDb

Public Class frmOnayKural
    ''' <summary>
    ''' Rows of the OnayMatrixSorgu query; its Varmi column drives the tree: 0 shows an unchecked
    ''' action, 2 a checked one, and any other value keeps the action out of the tree.
    ''' </summary>
    Dim dsOM As New DataSet
    ''' <summary>
    ''' Rows of the OnayKuralSorguFull query for all firms; its Isaretli column (1 or 0) mirrors the
    ''' list view checkboxes and selects the rows btnCikar removes.
    ''' </summary>
    Dim dsOK As New DataSet
    ''' <summary>
    ''' Set while tree checks are changed in code, so tvOnayMatrix_AfterCheck ignores the AfterCheck
    ''' events those changes raise.
    ''' </summary>
    Dim nLock As Boolean = False
    ''' <summary>
    ''' Set while list checks are changed in code, so lvOnayKural_ItemCheck does not recurse on the
    ''' ItemCheck events it causes.
    ''' </summary>
    Dim lLock As Boolean = False
    ''' <summary>
    ''' True while the tree or list is being refilled, so the check handlers do not treat the fill's
    ''' own Checked assignments as user edits; it starts True so nothing reacts before Load
    ''' finishes.
    ''' </summary>
    Dim fLoad As Boolean = True

    Public Sub New()
        InitializeComponent()

        ' Queues two Alt keystrokes to the window that has focus.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    Private Sub YetkiIslem()
        ' The save button is only switched on here, for admin users; for everyone else it keeps
        ' its designer state.
        If kulAdminMi(AKulRef) Then
            btnKaydet.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the firm combo with undeleted firms whose FirmaRef is above zero, sorted by name, and
    ''' leaves nothing selected so the Load handler can choose the firm.
    ''' </summary>
    Private Sub cbFirmaDoldur()
        Dim cnn As OleDbConnection = New OleDbConnection()
        Dim da As OleDbDataAdapter
        Dim sql As String
        Dim ds As New DataSet

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT FirmaRef, FirmaAd FROM Firma WHERE FirmaRef > 0 AND Silindi = 0 ORDER BY FirmaAd"
        da = New OleDbDataAdapter(sql, cnn)
        da.Fill(ds, "Firma")

        cbFirma.DisplayMember = "FirmaAd"
        cbFirma.ValueMember = "FirmaRef"
        cbFirma.DataSource = ds.Tables("Firma")
        cbFirma.SelectedIndex = -1

        ds.Dispose()
        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Binds the approval level combo, reading OnaySeviye when pTip is True (payment mode) and
    ''' OnaySeviyeSabit otherwise.
    ''' </summary>
    Private Sub cbOnaySeviyeDoldur(ByVal pFrmRef As Integer, ByVal pTip As Boolean)
        Dim cnn As OleDbConnection = New OleDbConnection()
        Dim da As OleDbDataAdapter
        Dim sql As String
        Dim ds As New DataSet
        Dim drow As DataRow

        cnn.ConnectionString = cnnStr
        cnn.Open()

        ds.Tables.Add("OnaySeviye")

        If pTip Then
            sql = "SELECT * FROM OnaySeviye"
        Else
            sql = "SELECT * FROM OnaySeviyeSabit"
        End If

        da = New OleDbDataAdapter(sql, cnn)
        ' The schema is read first so the table has typed columns before the blank row is added.
        da.FillSchema(ds.Tables("OnaySeviye"), SchemaType.Source)

        ' A blank level with ref 0 is placed at index 0 ahead of the real levels, so SelectedIndex
        ' 0 means no level chosen, and btnEkle rejects that case.
        drow = ds.Tables("OnaySeviye").NewRow
        drow.Item("OnaySeviyeRef") = "0"
        drow.Item("OnaySeviyeAd") = ""
        ds.Tables("OnaySeviye").Rows.Add(drow)

        da.Fill(ds.Tables("OnaySeviye"))

        cbOnaySeviye.DisplayMember = "OnaySeviyeAd"
        cbOnaySeviye.ValueMember = "OnaySeviyeRef"
        cbOnaySeviye.DataSource = ds.Tables("OnaySeviye")
        cbOnaySeviye.SelectedIndex = 0

        ds.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Builds the level list locally instead of from a table: for onaySeviyeVer returning 3 it adds
    ''' a blank row and then 1 to 3 labelled "1 Seviyeli Onay" and so on.
    ''' </summary>
    Private Sub cbOnaySeviyeDoldur_Old(ByVal pFrmRef As Integer)
        Dim cnn As OleDbConnection = New OleDbConnection()
        Dim drow As DataRow
        Dim ds As New DataSet
        Dim i As Integer = 0

        cnn.ConnectionString = cnnStr
        cnn.Open()


        ds.Tables.Add("OnaySeviye")
        ds.Tables("OnaySeviye").Columns.Add("OnaySeviyeRef", Type.GetType("System.Int16"))
        ds.Tables("OnaySeviye").Columns.Add("OnaySeviyeAd", Type.GetType("System.String"))

        drow = ds.Tables("OnaySeviye").NewRow
        drow("OnaySeviyeRef") = "0"
        drow("OnaySeviyeAd") = ""
        ds.Tables("OnaySeviye").Rows.Add(drow)

        For i = 1 To onaySeviyeVer(pFrmRef)
            drow = ds.Tables("OnaySeviye").NewRow
            drow("OnaySeviyeRef") = i
            drow("OnaySeviyeAd") = CStr(i) & " Seviyeli Onay"
            ds.Tables("OnaySeviye").Rows.Add(drow)
        Next

        cbOnaySeviye.DisplayMember = "OnaySeviyeAd"
        cbOnaySeviye.ValueMember = "OnaySeviyeRef"
        cbOnaySeviye.DataSource = ds.Tables("OnaySeviye")
        cbOnaySeviye.SelectedIndex = 0

        ds.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds the tree from dsOM, with one parent node per OnayAlanRef and one child per
    ''' OnayIslemRef under it. pTip True shows the selected firm's rows, and False shows the
    ''' FirmaRef 0 rows. Only rows with Varmi 0 or 2 appear.
    ''' </summary>
    Private Sub tvOnayMatrixDoldur(ByVal pFrmRef As Integer, ByVal pTip As Boolean)
        ' Does nothing when no firm value is available.
        If n2i(pFrmRef) = 0 Then Exit Sub

        Dim cnn As OleDbConnection = New OleDbConnection()
        Dim dv As New DataView
        Dim tNodeParent As TreeNode
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' -1 is the previous group ref, so the first row always opens a new parent node.
        i = -1

        cnn.ConnectionString = cnnStr
        cnn.Open()
        tvOnayMatrix.BeginUpdate()
        tvOnayMatrix.Nodes.Clear()
        tvOnayMatrix.EndUpdate()

        dv.Table = dsOM.Tables("OnayMatrixSorgu")
        If pTip Then
            dv.RowFilter = "FirmaRef = " & pFrmRef & " AND (Varmi = 0 OR Varmi = 2)"
        Else
            dv.RowFilter = "FirmaRef = 0 AND (Varmi = 0 OR Varmi = 2)"

        End If
        ' Sorting by field then action keeps each field's actions next to each other, which the
        ' grouping loop depends on.
        dv.Sort = "OnayAlanRef, OnayIslemRef"

        For j = 0 To dv.Count - 1
            ' A change of OnayAlanRef starts a new parent. It begins checked, and k resets so
            ' Nodes(k) addresses the child about to be added.
            If i <> dv(j).Item("OnayAlanRef") Then
                tNodeParent = tvOnayMatrix.Nodes.Add(dv(j).Item("OnayAlanAd"))
                tNodeParent.Tag = dv(j).Item("OnayAlanRef")
                tNodeParent.Checked = True
                k = 0
            End If
            tNodeParent.Nodes.Add(dv(j).Item("OnayIslemAd"))
            tNodeParent.Nodes(k).Tag = dv(j).Item("OnayIslemRef")

            ' A single unchecked child (Varmi 0) unchecks its parent, so a parent is checked only
            ' when every one of its children has Varmi 2.
            If dv(j).Item("Varmi") = 0 Then
                tNodeParent.Nodes(k).Checked = False
                tNodeParent.Checked = False
            Else
                tNodeParent.Nodes(k).Checked = True
            End If

            i = dv(j).Item("OnayAlanRef")
            k = k + 1
        Next

        tvOnayMatrix.ExpandAll()
        If tvOnayMatrix.GetNodeCount(False) > 0 Then
            tNodeParent = tvOnayMatrix.Nodes.Item(0)
            tNodeParent.EnsureVisible()
        End If

        dv.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds the rule list from dsOK for the given firm plus the FirmaRef 0 rules, grouped by
    ''' field. Each group gets a PeachPuff header row whose OnayIslemRef column is "0". Each rule
    ''' row holds, in order, the action name, field ref, action ref, operator, limit, level ref and
    ''' level name. lvOnayKural_ItemCheck reads these columns by index.
    ''' </summary>
    Private Sub lvOnayKuralDoldur(ByVal pFrmRef As Integer)
        Dim cnn As OleDbConnection = New OleDbConnection()
        Dim dv As New DataView
        Dim i As Integer, j As Integer
        Dim ust As Integer = 0
        Dim pi As Integer

        i = -1

        lvOnayKural.Items.Clear()

        cnn.ConnectionString = cnnStr
        cnn.Open()

        dv.Table = dsOK.Tables("OnayKuralSorguFull")
        dv.RowFilter = "FirmaRef = " & pFrmRef & " OR FirmaRef = 0"
        dv.Sort = "OnayAlanRef, OnayIslemRef, OnayLimit"

        pi = 0
        For j = 0 To dv.Count - 1
            ' Header rows take a list index of their own, so pi advances for them as well. ust
            ' remembers the header so a rule row can uncheck it.
            If i <> dv(j).Item("OnayAlanRef") Then
                lvOnayKural.Items.Add(dv(j).Item("OnayAlanAd"))
                lvOnayKural.Items(pi).SubItems.Add(dv(j).Item("OnayAlanRef"))
                lvOnayKural.Items(pi).SubItems.Add("0")
                lvOnayKural.Items(pi).SubItems.Add("")
                lvOnayKural.Items(pi).SubItems.Add("")
                lvOnayKural.Items(pi).SubItems.Add("")
                lvOnayKural.Items(pi).SubItems.Add("")
                lvOnayKural.Items(pi).SubItems.Add("")
                lvOnayKural.Items(pi).BackColor = Color.PeachPuff
                lvOnayKural.Items(pi).ForeColor = Color.Black
                lvOnayKural.Items(pi).Checked = True
                ust = pi
                pi = pi + 1
            End If

            lvOnayKural.Items.Add("      " & dv(j).Item("OnayIslemAd")) 'Onay islem adi
            lvOnayKural.Items(pi).SubItems.Add(dv(j).Item("OnayAlanRef")) 'Onay alanı referans
            lvOnayKural.Items(pi).SubItems.Add(dv(j).Item("OnayIslemRef")) 'Onay islem referans
            ' A positive limit is shown as ">= " and the amount, e.g. 1500 becomes "1,500.00"
            ' under a culture using comma groups. A limit of zero or less is shown as "<Limitsiz>"
            ' with no operator.
            If dv(j).Item("OnayLimit") > 0 Then
                lvOnayKural.Items(pi).SubItems.Add(" >= ")
                lvOnayKural.Items(pi).SubItems.Add(Format(dv(j).Item("OnayLimit"), "#,##0.00"))
            Else
                lvOnayKural.Items(pi).SubItems.Add("")
                lvOnayKural.Items(pi).SubItems.Add("<Limitsiz>")
            End If
            lvOnayKural.Items(pi).SubItems.Add(dv(j).Item("OnaySeviyeRef"))
            lvOnayKural.Items(pi).SubItems.Add(dv(j).Item("OnaySeviyeAd").ToString)


            ' Any unmarked rule (Isaretli 0) unchecks its group header, so a header stays checked
            ' only if all its rules are marked.
            If dv(j).Item("Isaretli") = 0 Then
                lvOnayKural.Items(pi).Checked = False
                lvOnayKural.Items(ust).Checked = False
            Else
                lvOnayKural.Items(pi).Checked = True
            End If

            i = dv(j).Item("OnayAlanRef")
            pi = pi + 1
        Next

        dv.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Reloads every matrix row from the OnayMatrixSorgu query into dsOM, throwing away any Varmi
    ''' edits not yet saved.
    ''' </summary>
    Private Sub dsOMYarat()
        Dim cnn As OleDbConnection = New OleDbConnection()
        Dim da As OleDbDataAdapter
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        ' Read again with the rules on a firm switch, so Varmi drops what unsaved adds set.
        dsOM.Clear()
        sql = "SELECT * FROM OnayMatrixSorgu"
        da = New OleDbDataAdapter(sql, cnn)
        da.Fill(dsOM, "OnayMatrixSorgu")

        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Drops the old rule table before filling, so Fill builds it afresh rather than merging into
    ''' edited rows. Pending adds and deletes in dsOK are lost when this runs.
    ''' </summary>
    Private Sub dsOKYarat()
        Dim cnn As OleDbConnection = New OleDbConnection()
        Dim da As OleDbDataAdapter
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        If dsOK.Tables.Count > 0 Then dsOK.Tables.Remove("OnayKuralSorguFull")
        sql = "SELECT * FROM OnayKuralSorguFull"
        da = New OleDbDataAdapter(sql, cnn)
        da.Fill(dsOK, "OnayKuralSorguFull")

        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Sets a tree node's check and pushes it to dsOM. A leaf has its own matrix row updated; a
    ''' parent passes the state down to each child. Each Checked assignment raises AfterCheck, so
    ''' callers set nLock beforehand.
    ''' </summary>
    Private Sub subTreeIsaretle(ByVal pNode As TreeNode, ByVal pchkli As Boolean)
        Dim i As Integer = 0

        pNode.Checked = pchkli
        If pNode.GetNodeCount(False) = 0 Then
            subTreeIsaretleDs(pNode, pchkli)
            Exit Sub
        End If

        For i = 0 To pNode.Nodes.Count - 1
            subTreeIsaretle(pNode.Nodes(i), pchkli)
            subTreeIsaretleDs(pNode.Nodes(i), pchkli)
        Next
    End Sub
    ''' <summary>
    ''' Finds the matrix row for a leaf node by the selected firm or firm 0, the parent's Tag (field
    ''' ref) and the node's Tag (action ref). It writes Varmi 2 when checked and 0 when unchecked.
    ''' The node must have a parent, and at least one row has to match.
    ''' </summary>
    Private Sub subTreeIsaretleDs(ByVal pNode As TreeNode, ByVal pchkli As Boolean)
        Dim stng As String
        Dim dv As New DataView

        stng = "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND "
        stng = stng & "OnayAlanRef =" & pNode.Parent.Tag & " AND "
        stng = stng & "OnayIslemRef =" & pNode.Tag

        dv.Table = dsOM.Tables("OnayMatrixSorgu")
        dv.RowFilter = stng

        If pchkli Then
            dv.Item(0).Item("Varmi") = 2
        Else
            dv.Item(0).Item("Varmi") = 0
        End If
        dv.Dispose()
    End Sub
    ''' <summary>
    ''' Marks or unmarks the dsOK rule matching the firm, field, action and limit. The limit is
    ''' formatted in the invariant culture so the filter always uses a dot decimal. CInt(True) is -1
    ''' in VB, so True stores 1 and False stores 0. No matching row means no change.
    ''' </summary>
    Private Sub subListIsaretleDs(ByVal pOAref As Integer, ByVal pOIref As Integer, ByVal pOLref As Double, ByVal pIsrt As Boolean)
        Dim stng As String
        Dim dv As New DataView

        stng = "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND "
        stng = stng & "OnayAlanRef = " & pOAref & " AND "
        stng = stng & "OnayIslemRef = " & pOIref & " AND "
        stng = stng & "OnayLimit = " & pOLref.ToString(Globalization.CultureInfo.InvariantCulture)

        dv.Table = dsOK.Tables("OnayKuralSorguFull")
        dv.RowFilter = stng

        If dv.Count > 0 Then
            dv.Item(0).Item("Isaretli") = CInt(pIsrt) * -1
        End If
        dv.Dispose()
    End Sub

    ''' <summary>
    ''' Load order matters. The firms are bound and both datasets filled before the firm and radio
    ''' handlers are attached, so binding the combo does not trigger a reload against empty
    ''' datasets. fOK exposes this form until Disposed clears it.
    ''' </summary>
    Private Sub frmOnayKural_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fOK = Me

            YetkiIslem()

            cbFirmaDoldur()
            dsOMYarat()
            dsOKYarat()

            AddHandler cbFirma.SelectedValueChanged, AddressOf cbFirma_SelectedValueChanged
            AddHandler rbOdeme.CheckedChanged, AddressOf Me.rbOdeme_CheckedChanged
            AddHandler rbSatici.CheckedChanged, AddressOf Me.rbSatici_CheckedChanged

            OnaySeviyeHazirla(AFirmaRef)
            cbOnaySeviyeDoldur(AFirmaRef, rbOdeme.Checked)

            If cbFirma.Items.Count > 0 Then
                ' Setting the value fires cbFirma_SelectedValueChanged, which already reloads
                ' everything once and ends with fLoad False, so fLoad is set again for the fills below.
                cbFirma.SelectedValue = AFirmaRef
                fLoad = True
                tvOnayMatrixDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
                lvOnayKuralDoldur(cbFirma.SelectedValue)
            End If

            fLoad = False

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : frmOnayKural_Load()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' A firm change reloads the level list and both datasets from the database, then rebuilds the
    ''' tree and list. Unsaved edits for the previous firm are therefore discarded.
    ''' </summary>
    Private Sub cbFirma_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            fLoad = True

            OnaySeviyeHazirla(cbFirma.SelectedValue)
            cbOnaySeviyeDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            dsOMYarat()
            dsOKYarat()
            tvOnayMatrixDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            lvOnayKuralDoldur(cbFirma.SelectedValue)

            fLoad = False

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : cbFirma_SelectedValueChanged()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Handles user checks in the tree only. A parent check is cascaded to its children. A leaf
    ''' check updates its matrix row, and the parent is then rechecked as the AND of all its
    ''' children; AfterCheck runs after the change, so the clicked leaf's new state counts.
    ''' </summary>
    Private Sub tvOnayMatrix_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvOnayMatrix.AfterCheck
        Dim tNode As TreeNode
        Dim c As Boolean
        Dim tchk As Boolean

        Try
            If Not fLoad Then
                If Not nLock Then
                    tNode = e.Node
                    c = tNode.Checked
                    ' tchk starts True and is ANDed with each sibling, so one unchecked sibling
                    ' leaves the parent unchecked.
                    tchk = True

                    ' nLock stays set while children and the parent are changed in code, so the
                    ' AfterCheck events those changes raise return at once.
                    nLock = True
                    For j As Integer = 0 To tNode.Nodes.Count - 1
                        subTreeIsaretle(tNode.Nodes(j), c)
                    Next

                    If tNode.Nodes.Count = 0 Then
                        subTreeIsaretle(tNode, c)
                        For j As Integer = 0 To tNode.Parent.Nodes.Count - 1
                            tchk = tchk And tNode.Parent.Nodes(j).Checked
                        Next
                        tNode.Parent.Checked = tchk
                    End If

                    nLock = False
                End If

            End If
        Catch ex As Exception
            ' The lock is released here too, so after an error the tree keeps reacting to clicks.
            nLock = False
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : tvOnayMatrix_AfterCheck()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Turns every checked tree action (Varmi 2) for the current mode into a new rule with the
    ''' chosen level and, for fields 2 and 3, the typed limit. Conflicting existing rules are
    ''' deleted, and the tree and list are then rebuilt.
    ''' </summary>
    Private Sub btnEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEkle.Click
        Dim dvOK As DataView
        Dim drowOK As DataRowView
        Dim dvTemp As DataView
        Dim vsrtTemp As Boolean
        Dim dbOnayLimit As Double
        Dim stng As String
        Dim ig As Integer

        Try
            ' Index 0 is the blank level row, so a real level must be chosen.
            If cbOnaySeviye.SelectedIndex <= 0 Then
                MessageBox.Show("Lütfen Onay Seviyesi Seçiniz!", _
                    "ÖRNEKBANK İLETİ - UYARI", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning)
                Exit Sub

            End If

            dvTemp = New DataView
            dvOK = New DataView

            vsrtTemp = False
            dbOnayLimit = 0
            dvTemp.Table = dsOM.Tables("OnayMatrixSorgu")
            If rbOdeme.Checked Then
                dvTemp.RowFilter = "FirmaRef = " & cbFirma.SelectedValue & " AND Varmi = 2"
            Else
                dvTemp.RowFilter = "FirmaRef = " & 0 & " AND Varmi = 2"
            End If

            ' dvTemp(0) is always read instead of dvTemp(i). Each pass sets that row's Varmi to 0
            ' or 1, which drops it from the "Varmi = 2" filter, so the next pending row moves to
            ' index 0. The loop runs once per row counted at the start.
            For i As Integer = 0 To dvTemp.Count - 1
                If rbOdeme.Checked Then
                    stng = "FirmaRef = " & cbFirma.SelectedValue & " AND"
                Else
                    stng = "FirmaRef = " & 0 & " AND"
                End If
                stng = stng & " OnayAlanRef = " & dvTemp(0).Item("OnayAlanRef") & " AND"
                stng = stng & " OnayIslemRef = " & dvTemp(0).Item("OnayIslemRef")

                ' Only fields 2 and 3 take a limit. Math.Abs turns -500 into 500. Other fields get
                ' Nothing, which is 0 for a Double, so their rules are unlimited.
                If dvTemp(0).Item("OnayAlanRef") = 2 Or dvTemp(0).Item("OnayAlanRef") = 3 Then
                    dbOnayLimit = Math.Abs(n2d(txtOnayLimit.Text))
                Else
                    dbOnayLimit = Nothing
                End If

                ' With a positive limit, the rules replaced for this field and action are:
                ' unlimited ones; those with a lower or equal limit and an equal or higher level;
                ' and those with a higher or equal limit and an equal or lower level. For a new
                ' limit 1000 at level 2, a rule (500, level 3) and a rule (2000, level 1) are
                ' deleted, but (2000, level 3) stays. With no limit, every rule for the pair is
                ' deleted.
                If dbOnayLimit > 0 Then
                    stng = stng & " AND ((OnayLimit = 0) OR"
                    stng = stng & " (OnayLimit <= " & dbOnayLimit.ToString(Globalization.CultureInfo.InvariantCulture) & " AND OnaySeviyeRef >= " & cbOnaySeviye.SelectedValue & ") OR"
                    stng = stng & " (OnayLimit >= " & dbOnayLimit.ToString(Globalization.CultureInfo.InvariantCulture) & " AND OnaySeviyeRef <= " & cbOnaySeviye.SelectedValue & "))"
                End If

                dvOK.Table = dsOK.Tables("OnayKuralSorguFull")
                dvOK.RowFilter = stng

                If dvOK.Count > 0 Then
                    For ig = 0 To dvOK.Count - 1
                        ' Deleted rows leave the view, so removing index 0 each time clears all
                        ' the rows that matched.
                        dvOK(0).Delete()
                    Next
                End If

                ' AddNew on the filtered view adds the row to the underlying table, and EndEdit
                ' commits it there. New rules start unmarked (Isaretli 0).
                drowOK = dvOK.AddNew
                drowOK.Item("FirmaRef") = dvTemp(0).Item("FirmaRef")
                drowOK.Item("OnayAlanRef") = dvTemp(0).Item("OnayAlanRef")
                drowOK.Item("OnayAlanAd") = dvTemp(0).Item("OnayAlanAd")
                drowOK.Item("OnayIslemRef") = dvTemp(0).Item("OnayIslemRef")
                drowOK.Item("OnayIslemAd") = dvTemp(0).Item("OnayIslemAd")
                drowOK.Item("OnayLimit") = n2d(dbOnayLimit)
                drowOK.Item("OnaySeviyeRef") = cbOnaySeviye.SelectedValue
                drowOK.Item("OnaySeviyeAd") = cbOnaySeviye.Text
                drowOK.Item("Isaretli") = 0
                drowOK.EndEdit()

                ' A limited rule puts the action back to Varmi 0, so it stays in the tree and can
                ' take more rules with other limits. An unlimited rule sets Varmi 1, which hides
                ' the action from the tree.
                If dbOnayLimit > 0 Then
                    dvTemp(0).Item("Varmi") = 0
                Else
                    dvTemp(0).Item("Varmi") = 1
                End If

            Next

            dvTemp.Dispose()
            dvOK.Dispose()

            ' fLoad is set around the rebuild so the fills' check assignments do not reach the
            ' handlers.
            fLoad = True
            tvOnayMatrixDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            lvOnayKuralDoldur(cbFirma.SelectedValue)

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : btnEkle_Click()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' ItemCheck runs before the checkbox changes, so e.CurrentValue is the old state and c becomes
    ''' the new one. The OnayIslemRef column ("0" only on headers) tells a group header from a rule
    ''' row.
    ''' </summary>
    Private Sub lvOnayKural_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvOnayKural.ItemCheck

        Dim c As Boolean
        Dim params As Integer
        Dim tchk As Boolean
        Dim i As Integer
        Dim j As Integer

        Try
            If Not fLoad Then
                If Not lLock Then
                    c = True
                    tchk = True
                    params = -1
                    lLock = True

                    If e.CurrentValue = CheckState.Checked Then
                        c = False
                    End If

                    With lvOnayKural
                        params = .Items(e.Index).SubItems.Item(1).Text

                        ' A header click applies the new state to each following row until the
                        ' field ref changes, and marks each of those rules in dsOK. lLock makes
                        ' the ItemCheck events raised by these assignments return at once.
                        If .Items(e.Index).SubItems.Item(2).Text = "0" Then
                            For i = e.Index + 1 To .Items.Count - 1
                                If params <> CInt(.Items(i).SubItems.Item(1).Text) Then
                                    Exit For
                                End If
                                .Items(i).Checked = c
                                subListIsaretleDs(params, .Items(i).SubItems.Item(2).Text, n2d(.Items(i).SubItems.Item(4).Text), c)
                            Next
                        Else
                            ' A rule click first walks upward to its group header, whose index
                            ' goes into j.
                            For i = e.Index To 0 Step -1
                                If .Items(i).SubItems.Item(2).Text = "0" Then Exit For
                            Next

                            j = i

                            ' Unchecking a rule unchecks the header. Checking one re-checks the
                            ' header only when every other rule in the group is already checked;
                            ' the clicked row is skipped because its Checked value has not changed
                            ' yet.
                            If c = False Then
                                tchk = False
                            Else
                                For i = j + 1 To .Items.Count - 1
                                    If params <> CInt(.Items(i).SubItems.Item(1).Text) Then
                                        Exit For
                                    End If
                                    If Not .Items(i).Checked And i <> e.Index Then
                                        tchk = False
                                        Exit For
                                    End If
                                Next
                            End If


                            .Items(j).Checked = tchk
                            ' The subitem at index 4 is the displayed limit text, converted back
                            ' by n2d so the filter can match the rule's OnayLimit.
                            subListIsaretleDs(params, .Items(e.Index).SubItems.Item(2).Text, n2d(.Items(e.Index).SubItems.Item(4).Text), c)
                        End If

                    End With

                    lLock = False
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : lvOnayKural_ItemCheck()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Removes every rule marked Isaretli 1 from dsOK. The matching matrix row gets Varmi 0, so the
    ''' action returns to the tree unchecked, and both controls are then rebuilt.
    ''' </summary>
    Private Sub btnCikar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikar.Click
        Dim dvOK As DataView
        Dim dvOM As DataView
        Dim i As Integer
        Dim stng As String

        Try
            dvOM = New DataView
            dvOK = New DataView

            dvOK.Table = dsOK.Tables("OnayKuralSorguFull")
            dvOK.RowFilter = "Isaretli = 1"

            ' Index 0 is used each pass because a deleted row leaves the Isaretli = 1 view. The
            ' matrix filter also needs a matching row, or dvOM(0) fails.
            For i = 0 To dvOK.Count - 1
                stng = "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND "
                stng = stng & " OnayAlanRef = " & dvOK(0).Item("OnayAlanRef") & " AND"
                stng = stng & " OnayIslemRef = " & dvOK(0).Item("OnayIslemRef")

                dvOM.Table = dsOM.Tables("OnayMatrixSorgu")
                dvOM.RowFilter = stng
                dvOM(0).Item("Varmi") = 0
                dvOK(0).Delete()
            Next


            dvOM.Dispose()
            dvOK.Dispose()

            fLoad = True

            tvOnayMatrixDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            lvOnayKuralDoldur(cbFirma.SelectedValue)

            fLoad = False

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : btnCikar_Click()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, deletes all rows of OnayKural and inserts one row per current dsOK rule
    ''' for every firm, inside a single transaction. The form closes only when the commit succeeds.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Dim cnn As OleDbConnection = New OleDbConnection
        Dim scm As OleDbCommandBuilder
        Dim dcm As OleDbCommand
        Dim dads As OleDbDataAdapter
        Dim i As Integer
        Dim drowOK As DataRow
        Dim drowDS As DataRow
        Dim ds As New DataSet
        Dim sorgu As String
        Dim sonuc As Boolean = False

        Try
            sorgu = "Yaptığınız Değişiklikler kaydedilecek." & vbCr & _
                    "Devam etmek istiyor musunuz?"

            If MessageBox.Show(sorgu, _
                               "ÖRNEKBANK İLETİ - DİKKAT", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If


            cnn.ConnectionString = cnnStr
            cnn.Open()

            dcm = New OleDbCommand("DELETE * FROM OnayKural", cnn)
            dads = New OleDbDataAdapter("SELECT * FROM OnayKural", cnn)
            ds.Tables.Add("OnayKural")

            ' The schema gives the empty OnayKural table its columns, and the command builder
            ' later derives the INSERT from the same SELECT.
            dads.FillSchema(ds.Tables("OnayKural"), SchemaType.Source)

            i = 0

            ' Select() with no arguments returns the table's current rows, so rules deleted in
            ' this session are not written back.
            For Each drowOK In dsOK.Tables("OnayKuralSorguFull").Select
                drowDS = ds.Tables("OnayKural").NewRow()
                drowDS.Item("FirmaRef") = drowOK.Item("FirmaRef")
                drowDS.Item("OnayAlanRef") = drowOK.Item("OnayAlanRef")
                drowDS.Item("OnayIslemRef") = drowOK.Item("OnayIslemRef")
                drowDS.Item("OnayLimit") = drowOK.Item("OnayLimit")
                drowDS.Item("OnaySeviyeRef") = drowOK.Item("OnaySeviyeRef")
                ds.Tables("OnayKural").Rows.Add(drowDS)

                i = i + 1
            Next

            scm = New OleDbCommandBuilder(dads)
            dads.InsertCommand = scm.GetInsertCommand()

            ' The DELETE and INSERT commands share one transaction, so a failed insert rolls the
            ' delete back and the old rules stay.
            Dim otran As OleDbTransaction
            otran = cnn.BeginTransaction()
            dcm.Transaction = otran
            dads.InsertCommand.Transaction = otran

            Try
                dcm.ExecuteNonQuery()
                dads.Update(ds.Tables("OnayKural"))
                otran.Commit()
                sonuc = True

            Catch ex As Exception
                otran.Rollback()
                sonuc = False
                MessageBox.Show("Hata Yeri : frmOnayKural" & vbCr & _
                   "Hata fonksiyonu : btnKaydet_Click()" & vbCr & _
                   "Hata oluştu" & ex.Message.ToString, _
                   "ÖRNEKBANK İLETİ - HATA", MessageBoxButtons.OK, _
                   MessageBoxIcon.Error)
            Finally
                dcm.Dispose()
                scm.Dispose()
                dads.Dispose()
                cnn.Close()
                cnn = Nothing
            End Try

            ' The two update calls run with -1 after a successful commit only, and the form then
            ' closes.
            If sonuc Then
                onayHrkGuncelle(-1)
                onayDurumGuncelle(-1)

                MessageBox.Show("İşlem başarıyla sonuçlandı!", _
                                "ÖRNEKBANK İLETİ - BİLGİ", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
                Me.Close()
            Else
                MessageBox.Show("İşlem sırasında hata oluştu!", _
                                "ÖRNEKBANK İLETİ - BİLGİ", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : btnKaydet_Click()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the select-all checkbox to every top-level node and so to all their children. nLock
    ''' keeps AfterCheck from running once per node.
    ''' </summary>
    Private Sub chkSecKaldirOM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecKaldirOM.CheckedChanged
        Try
            nLock = True
            For i As Integer = 0 To tvOnayMatrix.Nodes.Count - 1
                subTreeIsaretle(tvOnayMatrix.Nodes(i), chkSecKaldirOM.Checked)
            Next
            nLock = False

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : chkSecKaldirOM_CheckedChanged()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Sets every list row, headers included, to the select-all state. Each assignment passes
    ''' through lvOnayKural_ItemCheck, and the header rows there re-mark their rules in dsOK.
    ''' </summary>
    Private Sub chkSecKaldirOK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecKaldirOK.CheckedChanged
        For i As Integer = 0 To lvOnayKural.Items.Count - 1
            lvOnayKural.Items(i).Checked = chkSecKaldirOK.Checked
        Next
        lLock = False
    End Sub

    ''' <summary>
    ''' Runs OnaySeviyeHazirla again with AFirmaRef, because the form may have run it for another
    ''' firm, and clears the global form reference.
    ''' </summary>
    Private Sub frmOnayKural_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            OnaySeviyeHazirla(AFirmaRef)
            fOK = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                    "Hata fonksiyonu : frmOnayKural_Disposed()" + vbCr + _
                    "Hata oluştu" + vbCr + ex.ToString, _
                    "ÖRNEKBANK İLETİ - HATA", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Typing a decimal or group separator moves the caret to just after the existing decimal
    ''' separator; the key itself still goes through. With "1234,56" and "," as the decimal
    ''' separator the caret goes to 5. With no separator, IndexOf gives -1, so the caret goes to 0.
    ''' </summary>
    Private Sub txtOnayLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOnayLimit.KeyPress
        Dim DpttName As String
        Dim DpttGroupName As String
        Dim str As String

        Try
            str = e.KeyChar.ToString
            DpttName = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            DpttGroupName = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator

            If str.Equals(DpttName) OrElse str.Equals(DpttGroupName) Then
                txtOnayLimit.SelectionStart = txtOnayLimit.Text.IndexOf(DpttName) + 1
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : txtOnayLimit_KeyPress()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Payment mode: the firm combo is enabled and the levels and tree are reloaded for the
    ''' selected firm. Toggling the pair fires both radio handlers, so this and
    ''' rbSatici_CheckedChanged both run.
    ''' </summary>
    Private Sub rbOdeme_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            fLoad = True

            cbFirma.Enabled = True
            cbOnaySeviyeDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            tvOnayMatrixDoldur(cbFirma.SelectedValue, rbOdeme.Checked)

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : rbOdeme_CheckedChanged()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Vendor mode: the tree shows only the FirmaRef 0 rows, so the firm combo is disabled. The
    ''' levels are reloaded from OnaySeviyeSabit.
    ''' </summary>
    Private Sub rbSatici_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            fLoad = True

            cbFirma.Enabled = False
            cbOnaySeviyeDoldur(cbFirma.SelectedValue, rbOdeme.Checked)
            tvOnayMatrixDoldur(cbFirma.SelectedValue, rbOdeme.Checked)

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + _
                "Hata fonksiyonu : rbSatici_CheckedChanged()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, _
                "ÖRNEKBANK İLETİ - HATA", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString(), CysaRo.LogManager.LogType.Critical)
        End Try
    End Sub
End Class
