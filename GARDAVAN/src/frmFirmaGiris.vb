Imports System.Data.OleDb
Imports CysaRo

''' <summary>
''' The form reads and writes the shared globals cnnStr, AKulRef, AFirmaRef and ADovizRef, so saving
''' or deleting the firm that is currently active also changes program-wide state.
''' </summary>
Public Class frmFirmaGiris
    ''' <summary>
    ''' Cache of OnayKuralSorguFull rows, loaded once in Load for pFirmaRef and then filtered by
    ''' lvOnayKuralDoldur.
    ''' </summary>
    Dim dsOK As New DataSet
    ''' <summary>
    ''' Cache of permission matrix rows in table YetkiMatrixFull; dsYM_Yarat refills it in place, so
    ''' it may be reloaded many times.
    ''' </summary>
    Dim dsYM As New DataSet
    ''' <summary>
    ''' Cache of KulOnayYetkiSorguFull rows, loaded once in Load and filtered per user by
    ''' lvKulOnayYetkiDoldur.
    ''' </summary>
    Dim dsKOY As New DataSet
    ''' <summary>
    ''' True while code fills or changes the permission tree, so tvYetkiMatrix_AfterCheck leaves
    ''' programmatic check changes alone; it starts True so that the first fill during Load is
    ''' covered.
    ''' </summary>
    Dim fLoad As Boolean = True
    ''' <summary>
    ''' Re-entry guard for tvYetkiMatrix_AfterCheck, whose own assignment to Checked raises
    ''' AfterCheck again.
    ''' </summary>
    Dim nLock As Boolean = False
    ''' <summary>
    ''' When False, the next Closing event is cancelled once and the flag is set back to True; it
    ''' starts True, so closing through the window frame is not stopped.
    ''' </summary>
    Dim fCikis As Boolean = True
    ''' <summary>
    ''' Firm to open, set by the caller before the form loads; 0 means a new, empty record.
    ''' </summary>
    Public pFirmaRef As Integer

    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Sends the Alt key twice through SendKeys as soon as the designer controls exist.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    ''' <summary>
    ''' Turns on the New, Save and Delete buttons according to the user's rights; admins get all
    ''' three plus the editable approval level box, and other users go through two yetkiIslemSor
    ''' checks: the first gates New and Save, the second gates Delete.
    ''' </summary>
    Private Sub yetkiIslem()
        Try
            If Not kulAdminMi(AKulRef) Then
                If yetkiIslemSor(AFirmaRef, AKulRef, 2, 2) Then
                    btnYeni.Enabled = True
                    btnKaydet.Enabled = True
                End If
                If yetkiIslemSor(AFirmaRef, AKulRef, 2, 3) Then
                    btnSil.Enabled = True
                End If
            Else
                btnYeni.Enabled = True
                btnKaydet.Enabled = True
                btnSil.Enabled = True
                txtOnaySeviyeRef.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : yetkiIslem()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every input to the state of a new record; kaydetFirma treats an empty txtFirmaRef as
    ''' an insert, so calling this turns the next save into a new firm.
    ''' </summary>
    Private Sub temizleFirma()
        txtFirmaRef.Text = ""
        txtFirmaAd.Text = ""
        txtSubeKod.Text = ""
        cbSubeAd.Text = ""
        ' SelectedValue 0 points at the blank placeholder row that subeDoldur puts first, and
        ' SelectedIndex -1 then drops the selection entirely.
        cbSubeAd.SelectedValue = 0
        cbSubeAd.SelectedIndex = -1
        cbDovizRef.SelectedValue = 0
        ' If rbHesapNo is already checked its CheckedChanged handler does not fire, which is why
        ' the IBAN box is disabled explicitly on the next lines.
        rbHesapNo.Checked = True
        txtHesapNo.Text = ""
        txtIbanNo.Text = ""
        txtIbanNo.Enabled = False
        txtURF.Text = ""
        txtVergiNo.Text = ""
        txtVergiDairesi.Text = ""
        txtAciklama.Text = ""
        chkSilindi.Checked = False
        txtTalimatAd.Text = ""
        txtOnaySeviyeRef.Text = "0"
        ' A new record starts owned by the logged-in user; kayitGetirFirma overwrites this with
        ' the stored KulRef when an existing firm is loaded.
        txtKulRef.Text = AKulRef.ToString
    End Sub

    ''' <summary>
    ''' Binds cbDovizRef to all DovizTurleri rows ordered by name, showing DovizAd and returning
    ''' DovizRef as the value that kaydetFirma writes into Firma.
    ''' </summary>
    Private Sub dovizDoldur()
        Dim cnn As New OleDbConnection()
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim da As OleDbDataAdapter
            da = New OleDbDataAdapter("SELECT * FROM DovizTurleri ORDER BY DovizAd", cnn)
            Dim ds As New DataSet

            da.Fill(ds, "DovizTurleri")

            cbDovizRef.DisplayMember = "DovizAd"
            cbDovizRef.ValueMember = "DovizRef"
            cbDovizRef.DataSource = ds.Tables("DovizTurleri")

            da.Dispose()
            cnn.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : dovizDoldur()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Binds cbSubeAd to the branch table with an extra blank first row, so index 0 means no branch
    ''' chosen; cbSubeAd_SelectedValueChanged and txtSubeKod_TextChanged both rely on that row being
    ''' at index 0.
    ''' </summary>
    Private Sub subeDoldur()
        Dim cnn As New OleDbConnection()
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim ds As New DataSet
            ds.Tables.Add("Subeler")

            Dim da As OleDbDataAdapter
            da = New OleDbDataAdapter("SELECT * FROM Subeler_Welveto ORDER BY SubeAd", cnn)
            ' FillSchema creates the table's columns and types first, so the placeholder row below
            ' can be built before any data is loaded.
            da.FillSchema(ds.Tables("Subeler"), SchemaType.Source)

            Dim dr As DataRow

            ' Placeholder row with SubeKod 0 and an empty name; it is added before Fill so it
            ' stays at index 0 ahead of the sorted branches.
            dr = ds.Tables("Subeler").NewRow
            dr("BankaKod") = "46"
            dr("SubeKod") = "0"
            dr("SubeAd") = ""
            dr("SehirKod") = "0"
            dr("Silindi") = "0"
            ds.Tables("Subeler").Rows.Add(dr)

            da.Fill(ds.Tables("Subeler"))

            cbSubeAd.DisplayMember = "SubeAd"
            cbSubeAd.ValueMember = "SubeKod"
            cbSubeAd.DataSource = ds.Tables("Subeler")

            da.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : subeDoldur()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the mandatory fields in a fixed order and stops at the first failure with a warning:
    ''' firm name, an existing branch code, then the account number or the IBAN (which must also
    ''' pass IbanKontrol) depending on the radio button, then URF. Returns True only when all of
    ''' them pass.
    ''' </summary>
    Private Function kaydetKontrol() As Boolean
        Try
            If txtFirmaAd.Text = "" Then
                MessageBox.Show("Lütfen Firma Ünvanı giriniz!", "DEMO PORTAL - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' subeKodKontrol goes to the database, so a code typed by hand that is not in the
            ' branch table is rejected here just like an empty one.
            If subeKodKontrol(txtSubeKod.Text) = 0 Then
                MessageBox.Show("Lütfen Şube Seçiniz!", "DEMO PORTAL - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If rbHesapNo.Checked Then
                If txtHesapNo.Text = "" Then
                    MessageBox.Show("Lütfen Hesap No giriniz!", "DEMO PORTAL - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Else
                If txtIbanNo.Text = "" Then
                    MessageBox.Show("Lütfen Iban No giriniz!", "DEMO PORTAL - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
                If Not IbanKontrol(txtIbanNo.Text) Then
                    MessageBox.Show("Lütfen Iban Numarasını kontrol ediniz!", "DEMO PORTAL - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If

            If txtURF.Text = "" Then
                MessageBox.Show("Lütfen Ürün Referans Numarası giriniz!", "DEMO PORTAL - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : kaydetKontrol()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the branch code if it exists in Subeler_Welveto and 0 otherwise. Input for which n2l
    ''' gives 0 returns 0 without a query. When no row matches, ExecuteScalar returns Nothing and
    ''' the ToString call throws, which the inner Catch turns into 0. A connection error shows the
    ''' message and the function falls through with its default of 0.
    ''' </summary>
    Private Function subeKodKontrol(ByVal pSubeKod As String) As Int64
        If n2l(pSubeKod) = 0 Then Return 0

        Dim cnn As New OleDbConnection
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            sqlStr = "SELECT SubeKod FROM Subeler_Welveto WHERE SubeKod = " & CStr(n2l(pSubeKod))

            Dim cmd As New OleDbCommand(sqlStr, cnn)
            Try
                ' Assigning to the function name sets the return value; the Finally block below
                ' still closes the connection before the function returns.
                subeKodKontrol = n2l(cmd.ExecuteScalar.ToString)
            Catch Ex As Exception
                Return 0
            Finally
                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            End Try
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : subeKodKontrol()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Function

    ''' <summary>
    ''' Copies the Firma row for pFirmaRef into the controls; if no row matches, the cleared form
    ''' from temizleFirma stays as it is.
    ''' </summary>
    Private Sub kayitGetirFirma()
        Dim cnn As New OleDbConnection()
        Dim cmd As New OleDbCommand()
        Dim rs As OleDbDataReader = Nothing
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            sqlStr = "SELECT * FROM Firma WHERE FirmaRef = " & pFirmaRef
            cmd.CommandText = sqlStr
            cmd.CommandType = CommandType.Text
            cmd.Connection = cnn

            rs = cmd.ExecuteReader

            If rs.Read Then
                txtFirmaRef.Text = CStr(rs("FirmaRef"))
                txtFirmaAd.Text = CStr(rs("FirmaAd"))
                ' HesapTip 0 means the account number field is used; any other value switches the
                ' form to IBAN entry, matching the 0 or 1 that kaydetFirma writes.
                If rs("HesapTip") = 0 Then
                    rbHesapNo.Checked = True
                    txtHesapNo.Enabled = True
                    txtIbanNo.Enabled = False
                Else
                    rbIbanNo.Checked = True
                    txtHesapNo.Enabled = False
                    txtIbanNo.Enabled = True
                End If

                ' Setting the combo first raises its SelectedValueChanged, which writes
                ' txtSubeKod; the next line then sets the code box to the stored value directly.
                cbSubeAd.SelectedValue = rs("SubeKod")

                txtSubeKod.Text = CStr(rs("SubeKod"))
                txtHesapNo.Text = rs("HesapNo").ToString
                txtIbanNo.Text = rs("IbanNo").ToString
                cbDovizRef.SelectedValue = rs("DovizRef")
                txtURF.Text = rs("URF").ToString
                txtVergiNo.Text = rs("VergiNo").ToString
                txtVergiDairesi.Text = rs("VergiDairesi").ToString
                txtTalimatAd.Text = rs("TalimatAd").ToString
                txtOnaySeviyeRef.Text = CStr(n2l(rs("OnaySeviyeRef").ToString))
                txtAciklama.Text = rs("Aciklama").ToString
                chkSilindi.Checked = CBool(rs("Silindi"))
                txtKulRef.Text = rs("KulRef").ToString
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : kayitGetirFirma()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        Finally
            If rs IsNot Nothing Then rs.Close()
            cmd.Dispose()
            cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form in one connection: insert or update the Firma row, then make sure six
    ''' FirmaParametre entries exist and are not empty. After the connection is closed it calls the
    ''' approval refresh routines, writes the change log, rebuilds the firm list and, if the saved
    ''' firm is the active one, reloads the main form and ADovizRef. Any exception shows the error
    ''' and stops the remaining steps.
    ''' </summary>
    Private Sub kaydetFirma()
        Dim cnn As New OleDbConnection()
        Dim cmd As New OleDbCommand()
        Dim fLog As Boolean = False
        Dim logX As New cls_Log

        Try
            Dim sqlStr, sqlIns As String
            Dim pRef As Integer
            Dim fYeni As Boolean

            logX.TabloAd = "Firma"
            logX.KulRef = AKulRef
            logX.RefNoAd = "FirmaRef"

            ' An empty reference box means a new firm: the key comes from SonnumVer and the log
            ' records action type 1; otherwise the existing key is reused with type 2, and
            ' silFirma uses 3.
            If txtFirmaRef.Text = "" Then
                fYeni = True
                pRef = SonnumVer("Firma")
                logX.IslemTip = 1
            Else
                fYeni = False
                pRef = txtFirmaRef.Text
                logX.IslemTip = 2
            End If
            logX.RefNo = pRef

            cnn.ConnectionString = cnnStr
            cnn.Open()

            cmd.CommandType = CommandType.Text
            cmd.Connection = cnn

            If fYeni Then
                sqlStr = "INSERT INTO Firma"
                sqlStr = sqlStr & " ( FirmaRef, FirmaAd, SubeKod, HesapTip, HesapNo, Hesap, IbanNo,"
                sqlStr = sqlStr & " DovizRef, URF, VergiNo, VergiDairesi, TalimatAd, OnaySeviyeRef, Silindi, Aciklama, KulRef)"
                ' CInt(True) in VB is -1, so Math.Abs(CInt(checked) * -1) gives 1 for a checked
                ' control and 0 for an unchecked one; HesapTip is 1 for IBAN and Silindi is 1 for
                ' deleted. Single quotes in text fields are replaced with spaces before being put
                ' into the SQL.
                sqlIns = " VALUES ( " & CStr(pRef) & ", '" & Replace(txtFirmaAd.Text, "'", " ") & "', " & CStr(n2l(txtSubeKod.Text)) & ", " & Math.Abs((CInt(rbIbanNo.Checked) * -1)) & ","
                ' The Hesap column holds the number in use: the IBAN text when IBAN is selected,
                ' otherwise the account number text, while HesapNo and IbanNo are written as well.
                If rbIbanNo.Checked Then
                    sqlIns = sqlIns & "" & (n2l(txtHesapNo.Text)) & ", '" & Replace(txtIbanNo.Text.ToString, "'", " ") & "', '" & Replace(txtIbanNo.Text.ToString, "'", " ") & "',"
                Else
                    sqlIns = sqlIns & "" & (n2l(txtHesapNo.Text)) & ", '" & Replace(txtHesapNo.Text.ToString, "'", " ") & "', '" & Replace(txtIbanNo.Text.ToString, "'", " ") & "',"
                End If
                sqlIns = sqlIns & "" & (cbDovizRef.SelectedValue) & ", " & CStr(n2l(txtURF.Text)) & ", '" & Replace(txtVergiNo.Text.ToString, "'", " ") & "',"
                sqlIns = sqlIns & " '" & Replace(txtVergiDairesi.Text.ToString, "'", " ") & "','" & Replace(txtTalimatAd.Text, "'", " ") & "', " & (n2l(txtOnaySeviyeRef.Text.ToString))
                sqlIns = sqlIns & " ," & Math.Abs((CInt(chkSilindi.Checked) * -1)) & ", '" & Replace(txtAciklama.Text.ToString, "'", " ") & "'," & AKulRef & ")"
                sqlStr = sqlStr & sqlIns
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()

                'kullanıcının yetkileri oluşturuluyor...
                cmd.CommandText = "DELETE * FROM KullaniciYetki WHERE FirmaRef = " & pRef
                cmd.ExecuteNonQuery()
                ' After the DELETE clears any rights left for this FirmaRef, the SELECT over
                ' YetkiMatrix and Kullanicilar with no join condition gives one row per matrix
                ' entry per active user; for example 3 active users and 20 matrix rows insert 60
                ' rows.
                sqlStr = "INSERT INTO KullaniciYetki ( KulRef, FirmaRef, YetkiAlanRef, YetkiIslemRef )"
                sqlStr = sqlStr & " SELECT Kullanicilar.KulRef, " & pRef & " AS FirmaRef, YetkiMatrix.YetkiAlanRef, YetkiMatrix.YetkiIslemRef"
                sqlStr = sqlStr & " FROM YetkiMatrix, Kullanicilar WHERE Kullanicilar.KulRef > 0 AND Kullanicilar.Silindi = 0"
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()

                fLog = True
            Else
                sqlStr = "UPDATE Firma SET"
                sqlStr = sqlStr & " FirmaAd = '" & Replace(txtFirmaAd.Text, "'", " ") & "',"
                sqlStr = sqlStr & " SubeKod = " & CStr(n2l(txtSubeKod.Text)) & ","
                sqlStr = sqlStr & " HesapTip = " & Math.Abs((CInt(rbIbanNo.Checked) * -1)) & ","
                sqlStr = sqlStr & " HesapNo = " & (n2l(txtHesapNo.Text)) & ","
                sqlStr = sqlStr & " Hesap = '" & Replace(CStr(IIf(rbIbanNo.Checked, txtIbanNo.Text, txtHesapNo.Text)), "'", " ") & "',"
                sqlStr = sqlStr & " IbanNo = '" & Replace(txtIbanNo.Text.ToString, "'", " ") & "',"
                sqlStr = sqlStr & " DovizRef = " & cbDovizRef.SelectedValue & ","
                sqlStr = sqlStr & " URF = " & CStr(n2l(txtURF.Text)) & ","
                sqlStr = sqlStr & " VergiNo = '" & Replace(txtVergiNo.Text.ToString, "'", " ") & "',"
                sqlStr = sqlStr & " VergiDairesi = '" & Replace(txtVergiDairesi.Text.ToString, "'", " ") & "',"
                sqlStr = sqlStr & " TalimatAd = '" & Replace(txtTalimatAd.Text.ToString, "'", " ") & "',"
                sqlStr = sqlStr & " OnaySeviyeRef = " & (n2l(txtOnaySeviyeRef.Text.ToString)) & ","
                sqlStr = sqlStr & " Silindi = " & Math.Abs((CInt(chkSilindi.Checked) * -1)) & ","
                sqlStr = sqlStr & " Aciklama = '" & Replace(txtAciklama.Text.ToString, "'", " ") & "',"
                sqlStr = sqlStr & " KulRef = " & txtKulRef.Text
                sqlStr = sqlStr & " WHERE FirmaRef = " & pRef
                ' The change check has to run before the UPDATE, because it compares the controls
                ' with the stored row; after the update the two would match and no log would be
                ' written.
                fLog = firmaDegistiMi(pRef)
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            ' Each of the six parameter blocks follows one rule: a new firm gets the default
            ' inserted; an existing firm gets an insert if the parameter is missing, an update if
            ' its value is empty, and nothing otherwise. The three folder defaults are
            ' Application.StartupPath followed by \GELEN, \GIDEN or \DOC.
            sqlStr = ""
            If fYeni Then
                sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) "
                sqlStr = sqlStr & " VALUES ( " & pRef & ", '" & "DT_DOSYA_GELEN" & "', '" & Application.StartupPath & "\GELEN')"
            Else
                If parametreVarMi(pRef, "DT_DOSYA_GELEN") = 0 Then
                    sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) "
                    sqlStr = sqlStr & " VALUES ( " & pRef & ", '" & "DT_DOSYA_GELEN" & "', '" & Application.StartupPath & "\GELEN')"
                Else
                    'parametreyi mant yoksa elle doldur bir sorun var.....
                    If parametreVer(pRef, "DT_DOSYA_GELEN") = "" Then
                        sqlStr = "UPDATE FirmaParametre SET Deger = '" & Application.StartupPath & "\GELEN'"
                        sqlStr = sqlStr & " WHERE FirmaRef = " & pRef & " AND ParametreRef = '" & "DT_DOSYA_GELEN'"
                    End If
                End If
            End If
            ' sqlStr is reset to an empty string before each block, so an empty string here means
            ' there is nothing to run.
            If sqlStr <> "" Then
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            sqlStr = ""
            If fYeni Then
                sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) "
                sqlStr = sqlStr & " VALUES ( " & pRef & ", '" & "DT_DOSYA_GIDEN" & "', '" & Application.StartupPath & "\GIDEN')"
            Else
                If parametreVarMi(pRef, "DT_DOSYA_GIDEN") = 0 Then
                    sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) "
                    sqlStr = sqlStr & " VALUES ( " & pRef & ", '" & "DT_DOSYA_GIDEN" & "', '" & Application.StartupPath & "\GIDEN')"
                Else
                    'parametreyi mant yoksa elle doldur bir sorun var.....
                    If parametreVer(pRef, "DT_DOSYA_GIDEN") = "" Then
                        sqlStr = "UPDATE FirmaParametre SET Deger = '" & Application.StartupPath & "\GIDEN'"
                        sqlStr = sqlStr & " WHERE FirmaRef = " & pRef & " AND ParametreRef = '" & "DT_DOSYA_GIDEN'"
                    End If
                End If
            End If
            If sqlStr <> "" Then
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            sqlStr = ""
            If fYeni Then
                sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) "
                sqlStr = sqlStr & " VALUES ( " & pRef & ", '" & "DT_DOSYA_DOC" & "', '" & Application.StartupPath & "\DOC')"
            Else
                If parametreVarMi(pRef, "DT_DOSYA_DOC") = 0 Then
                    sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) "
                    sqlStr = sqlStr & " VALUES ( " & pRef & ", '" & "DT_DOSYA_DOC" & "', '" & Application.StartupPath & "\DOC')"
                Else
                    'parametreyi mant yoksa elle doldur bir sorun var.....
                    If parametreVer(pRef, "DT_DOSYA_DOC") = "" Then
                        sqlStr = "UPDATE FirmaParametre SET Deger = '" & Application.StartupPath & "\DOC'"
                        sqlStr = sqlStr & " WHERE FirmaRef = " & pRef & " AND ParametreRef = '" & "DT_DOSYA_DOC'"
                    End If
                End If
            End If
            If sqlStr <> "" Then
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            ' The remaining three parameters default to the fixed values '0', '5' and '0', and
            ' follow the same insert-or-fill rule as the folder paths.
            sqlStr = ""
            If fYeni Then
                sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) VALUES ( " & pRef & ", '" & "DT_SATIR_ACIKLAMA" & "', '0')"
            Else
                If parametreVarMi(pRef, "DT_SATIR_ACIKLAMA") = 0 Then
                    sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) VALUES ( " & pRef & ", '" & "DT_SATIR_ACIKLAMA" & "', '0')"
                Else
                    'parametreyi mant yoksa elle doldur bir sorun var.....
                    If parametreVer(pRef, "DT_SATIR_ACIKLAMA") = "" Then
                        sqlStr = "UPDATE FirmaParametre SET Deger = '" & "0" & "' WHERE FirmaRef = " & pRef & " AND ParametreRef = '" & "DT_SATIR_ACIKLAMA'"
                    End If
                End If
            End If
            If sqlStr <> "" Then
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            sqlStr = ""
            If fYeni Then
                sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) VALUES ( " & pRef & ", '" & "DT_DEKONT_KARAKTER" & "', '5')"
            Else
                If parametreVarMi(pRef, "DT_DEKONT_KARAKTER") = 0 Then
                    sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) VALUES ( " & pRef & ", '" & "DT_DEKONT_KARAKTER" & "', '5')"
                Else
                    'parametreyi mant yoksa elle doldur bir sorun var.....
                    If parametreVer(pRef, "DT_DEKONT_KARAKTER") = "" Then
                        sqlStr = "UPDATE FirmaParametre SET Deger = '" & "5" & "' WHERE FirmaRef = " & pRef & " AND ParametreRef = '" & "DT_DEKONT_KARAKTER'"
                    End If
                End If
            End If
            If sqlStr <> "" Then
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            sqlStr = ""
            If fYeni Then
                sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) VALUES ( " & pRef & ", '" & "DT_DOSYA_SIFRE" & "', '0')"
            Else
                If parametreVarMi(pRef, "DT_DOSYA_SIFRE") = 0 Then
                    sqlStr = "INSERT INTO FirmaParametre ( FirmaRef, ParametreRef, Deger) VALUES ( " & pRef & ", '" & "DT_DOSYA_SIFRE" & "', '0')"
                Else
                    'parametreyi mant yoksa elle doldur bir sorun var.....
                    If parametreVer(pRef, "DT_DOSYA_SIFRE") = "" Then
                        sqlStr = "UPDATE FirmaParametre SET Deger = '" & "0" & "' WHERE FirmaRef = " & pRef & " AND ParametreRef = '" & "DT_DOSYA_SIFRE'"
                    End If
                End If
            End If
            If sqlStr <> "" Then
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            ' The connection is closed before the routines below run, and cnn is set to Nothing so
            ' the Finally block does not close it a second time.
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing

            ' These calls use the globally active firm AFirmaRef and -1, not the key just saved.
            OnaySeviyeHazirla(AFirmaRef)
            onayHrkGuncelle(-1)
            onayDurumGuncelle(-1)
            onayKuralGuncelle(-1)

            If fLog Then
                logX.logYukle()
            End If
            FirmaListeOlustur()

            ' Only when the edited firm is the one currently in use is the main form reloaded and
            ' the active currency read again, because its settings may have changed.
            If AFirmaRef = n2i(txtFirmaRef.Text) Then
                fAna.acilis()

                ADovizRef = aktifDovizRefVer()
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : kaydetFirma()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        Finally
            ' Runs on success and failure alike; on success cnn is already Nothing, so only the
            ' error path closes it here.
            cmd.Dispose()
            If cnn IsNot Nothing Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the approval rules for one firm into dsOK; the table is added each time, so the method
    ''' is called once, from Load.
    ''' </summary>
    Private Sub dsOKYarat(ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection()
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            sqlStr = "SELECT * FROM OnayKuralSorguFull WHERE FirmaRef = " & pFrmRef
            Dim da As New OleDbDataAdapter(sqlStr, cnn)

            dsOK.Tables.Add("OnayKuralSorguFull")

            da.Fill(dsOK.Tables("OnayKuralSorguFull"))

            da.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : dsOKYarat()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Loads permission matrix rows into dsYM. With 0 it reads every row of YetkiMatrixKul, which
    ''' is the case for a new firm; otherwise it reads KullaniciYetkiSorgu filtered to that firm.
    ''' The table is created on first use and emptied on later calls, so btnYeni and silFirma can
    ''' call it again.
    ''' </summary>
    Private Sub dsYM_Yarat(ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection()
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            Dim da As OleDbDataAdapter
            If pFrmRef = 0 Then
                sqlStr = "SELECT * FROM YetkiMatrixKul"
            Else
                sqlStr = "SELECT * FROM KullaniciYetkiSorgu WHERE FirmaRef = " & pFrmRef
            End If
            da = New OleDbDataAdapter(sqlStr, cnn)

            If dsYM.Tables.Count = 0 Then
                dsYM.Tables.Add("YetkiMatrixFull")
            Else
                dsYM.Tables("YetkiMatrixFull").Rows.Clear()
            End If

            da.Fill(dsYM.Tables("YetkiMatrixFull"))

            da.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : dsYM_Yarat()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the per-user approval rights for one firm into dsKOY; like dsOKYarat it adds a new
    ''' table, so it runs once from Load.
    ''' </summary>
    Private Sub dsKOY_Yarat(ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection()
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            sqlStr = "SELECT * FROM KulOnayYetkiSorguFull WHERE FirmaRef = " & pFrmRef
            Dim da As New OleDbDataAdapter(sqlStr, cnn)

            dsKOY.Tables.Add("KulOnayYetkiSorguFull")

            da.Fill(dsKOY.Tables("KulOnayYetkiSorguFull"))

            da.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : dsKOY_Yarat()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the permission tree's user selector with active users whose KulRef is greater than 0,
    ''' sorted by name; binding the data source selects the first user, whose value Load passes to
    ''' tvYetkiMatrixDoldur.
    ''' </summary>
    Private Sub cbKulRefYMDoldur()
        Dim cnn As New OleDbConnection
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            sqlStr = "SELECT KulRef, KulAd FROM Kullanicilar WHERE KulRef > 0 AND Silindi = 0 ORDER BY KulAd"
            Dim da As New OleDbDataAdapter(sqlStr, cnn)
            Dim ds As New DataSet

            da.Fill(ds, "Kullanicilar")

            cbKulRefYM.DisplayMember = "KulAd"
            cbKulRefYM.ValueMember = "KulRef"
            cbKulRefYM.DataSource = ds.Tables("Kullanicilar")

            da.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : cbKulRefYMDoldur()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Same active-user list for the approval rights selector, bound to its own DataSet so the two
    ''' combos keep separate positions.
    ''' </summary>
    Private Sub cbKulRefKOYDoldur()
        Dim cnn As New OleDbConnection
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            sqlStr = "SELECT KulRef, KulAd FROM Kullanicilar WHERE KulRef > 0 AND Silindi = 0 ORDER BY KulAd"
            Dim da As New OleDbDataAdapter(sqlStr, cnn)
            Dim ds As New DataSet

            da.Fill(ds, "Kullanicilar")

            cbKulRefKOY.DisplayMember = "KulAd"
            cbKulRefKOY.ValueMember = "KulRef"
            cbKulRefKOY.DataSource = ds.Tables("Kullanicilar")

            da.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : cbKulRefKOYDoldur()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the cached matrix for one user and firm as a two-level tree: one top node per
    ''' YetkiAlanRef and one child per YetkiIslemRef. A top node starts checked and is unchecked as
    ''' soon as any of its children has Varmi 0; for example an area with Varmi values 1, 0, 1 shows
    ''' its parent unchecked. Callers set fLoad to True first so the check changes made here are not
    ''' reverted by AfterCheck.
    ''' </summary>
    Private Sub tvYetkiMatrixDoldur(ByVal pKulRef As Integer, ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection()
        Dim tnYA As TreeNode = Nothing
        Dim dvYM As New DataView
        Dim nYetkiAlanRef As Integer = -1
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            tvYetkiMatrix.BeginUpdate()
            tvYetkiMatrix.Nodes.Clear()
            tvYetkiMatrix.EndUpdate()

            dvYM.Table = dsYM.Tables("YetkiMatrixFull")
            ' Sorting by area then operation keeps the rows of each area next to each other, which
            ' the grouping loop below depends on.
            dvYM.RowFilter = "KulRef = " & pKulRef & " AND FirmaRef = " & pFrmRef
            dvYM.Sort = "KulRef, FirmaRef, YetkiAlanRef, YetkiIslemRef"

            Dim i, j As Integer
            For i = 0 To dvYM.Count - 1
                ' A new top node starts when YetkiAlanRef differs from the previous row;
                ' nYetkiAlanRef starts at -1 so the first row always opens a group, and j restarts
                ' so that it indexes that node's children.
                If nYetkiAlanRef <> dvYM(i).Item("YetkiAlanRef") Then
                    'TopLevel = yetki alanları
                    tnYA = tvYetkiMatrix.Nodes.Add(dvYM(i).Item("YetkiAlanAd"))
                    tnYA.Tag = dvYM(i).Item("YetkiAlanRef")
                    tnYA.Checked = True
                    j = 0
                End If

                tnYA.Nodes.Add(dvYM(i).Item("YetkiIslemAd"))

                tnYA.Nodes(j).Tag = dvYM(i).Item("YetkiIslemRef")
                If dvYM(i).Item("Varmi") = 0 Then
                    tnYA.Nodes(j).Checked = False
                    tnYA.Checked = False
                Else
                    tnYA.Nodes(j).Checked = True
                End If

                nYetkiAlanRef = dvYM(i).Item("YetkiAlanRef")

                j = j + 1
            Next

            tvYetkiMatrix.ExpandAll()

            ' Scrolls back to the first area after a refill.
            If tvYetkiMatrix.Nodes.Count > 0 Then
                tnYA = tvYetkiMatrix.Nodes.Item(0)
                tnYA.EnsureVisible()
            End If

            dvYM.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : tvYetkiMatrixDoldur()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the cached approval rules of one firm grouped by OnayAlanRef: a peach header row for
    ''' each area, followed by indented rows for its rules. Columns after the text are area ref,
    ''' operation ref (0 on headers), comparison, limit, level ref and level name. n1 is the running
    ''' item index and n holds the current header's index, so an unmarked rule can also uncheck its
    ''' header.
    ''' </summary>
    Private Sub lvOnayKuralDoldur(ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection
        Dim dv As New DataView
        Dim pOnayAlanRef As Integer = -1
        Dim n0 As Integer
        Dim n As Integer = 0
        Dim n1 As Integer
        Try
            lvOnayKural.Items.Clear()

            cnn.ConnectionString = cnnStr
            cnn.Open()

            dv.Table = dsOK.Tables("OnayKuralSorguFull")
            dv.RowFilter = "FirmaRef = " & pFrmRef
            ' Sorting by area groups the rules for the header logic and orders rules within an
            ' operation by limit.
            dv.Sort = "OnayAlanRef, OnayIslemRef, OnayLimit"

            n1 = 0
            For n0 = 0 To dv.Count - 1
                ' For example two areas with two rules and one rule give items 0 (header), 1, 2, 3
                ' (header) and 4, with n set to 0 and then 3.
                If pOnayAlanRef <> dv.Item(n0).Item("OnayAlanRef") Then
                    lvOnayKural.Items.Add(dv.Item(n0).Item("OnayAlanAd"))
                    lvOnayKural.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayAlanRef"))
                    lvOnayKural.Items.Item(n1).SubItems.Add("0")
                    lvOnayKural.Items.Item(n1).SubItems.Add("")
                    lvOnayKural.Items.Item(n1).SubItems.Add("")
                    lvOnayKural.Items.Item(n1).SubItems.Add("")
                    lvOnayKural.Items.Item(n1).SubItems.Add("")
                    lvOnayKural.Items.Item(n1).SubItems.Add("")
                    lvOnayKural.Items.Item(n1).BackColor = Color.PeachPuff
                    lvOnayKural.Items.Item(n1).ForeColor = Color.Black
                    lvOnayKural.Items.Item(n1).Checked = True
                    n = n1
                    n1 = n1 + 1
                End If

                ' The six leading spaces indent rule rows under their header in the first column.
                lvOnayKural.Items.Add("      " & dv.Item(n0).Item("OnayIslemAd"))
                lvOnayKural.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayAlanRef"))
                lvOnayKural.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayIslemRef"))
                ' A positive limit is shown as ">= limit"; 0 or less is shown as <Limitsiz> with
                ' no operator.
                If dv.Item(n0).Item("OnayLimit") > 0 Then
                    lvOnayKural.Items.Item(n1).SubItems.Add(" >= ")
                    lvOnayKural.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayLimit"))
                Else
                    lvOnayKural.Items.Item(n1).SubItems.Add("")
                    lvOnayKural.Items.Item(n1).SubItems.Add("<Limitsiz>")
                End If
                lvOnayKural.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnaySeviyeRef"))
                lvOnayKural.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnaySeviyeAd"))

                ' Isaretli 0 leaves the rule unchecked and also clears its header, so a header
                ' stays checked only while all of its rules are marked.
                If dv.Item(n0).Item("Isaretli") = 0 Then
                    lvOnayKural.Items.Item(n1).Checked = False
                    lvOnayKural.Items.Item(n).Checked = False
                Else
                    lvOnayKural.Items.Item(n1).Checked = True
                End If

                pOnayAlanRef = dv.Item(n0).Item("OnayAlanRef")

                n1 = n1 + 1
            Next

            dv.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : lvOnayKuralDoldur()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Same grouped layout as lvOnayKuralDoldur, built from the per-user cache dsKOY filtered by
    ''' user and firm, with headers cleared by any unmarked row.
    ''' </summary>
    Private Sub lvKulOnayYetkiDoldur(ByVal pKulRef As Integer, ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection
        Dim dv As New DataView
        Dim pOnayAlanRef As Integer = -1
        Dim n0 As Integer
        Dim n As Integer = 0
        Dim n1 As Integer
        Try
            lvKulOnayYetki.Items.Clear()

            cnn.ConnectionString = cnnStr
            cnn.Open()

            dv.Table = dsKOY.Tables("KulOnayYetkiSorguFull")
            dv.RowFilter = "KulRef = " & pKulRef & " AND FirmaRef = " & pFrmRef
            dv.Sort = "OnayAlanRef, OnayIslemRef, OnayLimit"

            n1 = 0
            For n0 = 0 To dv.Count - 1
                If pOnayAlanRef <> dv.Item(n0).Item("OnayAlanRef") Then
                    lvKulOnayYetki.Items.Add(dv.Item(n0).Item("OnayAlanAd"))
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayAlanRef"))
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("0")
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("")
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("")
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("")
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("")
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("")
                    lvKulOnayYetki.Items.Item(n1).BackColor = Color.PeachPuff
                    lvKulOnayYetki.Items.Item(n1).ForeColor = Color.Black
                    lvKulOnayYetki.Items.Item(n1).Checked = True
                    n = n1
                    n1 = n1 + 1
                End If

                lvKulOnayYetki.Items.Add("      " & dv.Item(n0).Item("OnayIslemAd"))
                lvKulOnayYetki.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayAlanRef"))
                lvKulOnayYetki.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayIslemRef"))
                ' Here a positive limit is shown with " < " rather than " >= ".
                If dv.Item(n0).Item("OnayLimit") > 0 Then
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add(" < ")
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnayLimit"))
                Else
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("")
                    lvKulOnayYetki.Items.Item(n1).SubItems.Add("<Limitsiz>")
                End If
                lvKulOnayYetki.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnaySeviyeRef"))
                lvKulOnayYetki.Items.Item(n1).SubItems.Add(dv.Item(n0).Item("OnaySeviyeAd"))

                If dv.Item(n0).Item("Isaretli") = 0 Then
                    lvKulOnayYetki.Items.Item(n1).Checked = False
                    lvKulOnayYetki.Items.Item(n).Checked = False
                Else
                    lvKulOnayYetki.Items.Item(n1).Checked = True
                End If

                pOnayAlanRef = dv.Item(n0).Item("OnayAlanRef")

                n1 = n1 + 1
            Next

            dv.Dispose()
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : lvKulOnayYetkiDoldur()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the firm shown on the form by setting Silindi to 1, closing its open approvals when
    ''' there are any, and logging action type 3. If it was the active firm, AFirmaRef and pFirmaRef
    ''' drop to 0 and the main form reloads. The form is then cleared and its tree and lists are
    ''' redrawn for AFirmaRef.
    ''' </summary>
    Private Sub silFirma()
        Dim cnn As New OleDbConnection()
        Dim cmd As OleDbCommand
        Dim logX As New cls_Log

        Try
            logX.TabloAd = "Firma"
            logX.KulRef = AKulRef
            logX.RefNoAd = "FirmaRef"
            logX.IslemTip = 3
            logX.RefNo = CInt(txtFirmaRef.Text)

            cnn.ConnectionString = cnnStr
            cnn.Open()

            Dim sqlStr As String
            sqlStr = "UPDATE Firma SET Silindi = 1 WHERE FirmaRef = " & CInt(txtFirmaRef.Text)

            cmd = New OleDbCommand(sqlStr, cnn)
            cmd.ExecuteNonQuery()

            ' firmaOnayHrkKapat is called only when firmaOnayAcikAdet reports a nonzero count for
            ' this firm.
            If firmaOnayAcikAdet(CInt(txtFirmaRef.Text)) <> 0 Then firmaOnayHrkKapat(CInt(txtFirmaRef.Text))

            cnn.Close()
            cnn = Nothing

            logX.logYukle()

            ' Compared before the form is cleared, because temizleFirma empties txtFirmaRef.
            If AFirmaRef = n2i(txtFirmaRef.Text) Then
                AFirmaRef = 0
                pFirmaRef = 0
                fAna.acilis()
            End If

            temizleFirma()
            txtFirmaAd.Focus()
            fLoad = True

            ' After the active firm is deleted AFirmaRef is 0, so dsYM_Yarat reloads from
            ' YetkiMatrixKul, the same source a new record uses.
            dsYM_Yarat(AFirmaRef)
            lvOnayKuralDoldur(AFirmaRef)
            tvYetkiMatrixDoldur(cbKulRefYM.SelectedValue, AFirmaRef)
            lvKulOnayYetkiDoldur(cbKulRefKOY.SelectedValue, AFirmaRef)

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : silFirma()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True if the form may close. It first decides whether anything was edited, then asks
    ''' the user to confirm and returns False only on No. For a new record (0) any filled field
    ''' counts as a change; otherwise the controls are compared with the stored Firma row, stopping
    ''' at the first difference. Any exception shows the error and returns False, which keeps the
    ''' form open.
    ''' </summary>
    Private Function cikisSor(ByVal pFrmRef As Integer) As Boolean
        Dim rs As OleDbDataReader = Nothing
        Dim fDegisti As Boolean = False
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Try
            ' The branch counts as entered only if subeKodKontrol finds the code, so a typed code
            ' that does not exist is not seen as a change.
            If pFrmRef = 0 Then
                'FirmaRef girilmiş firma yok demektir, diğer tüm kayıtların boş olup olmadığna bakılacak
                If txtFirmaAd.Text <> "" Then
                    fDegisti = True
                ElseIf subeKodKontrol(txtSubeKod.Text) <> 0 Then
                    fDegisti = True
                ElseIf cbDovizRef.SelectedValue <> 0 Then
                    fDegisti = True
                ElseIf rbHesapNo.Checked AndAlso txtHesapNo.Text <> "" Then
                    fDegisti = True
                ElseIf Not rbHesapNo.Checked AndAlso txtIbanNo.Text <> "" Then
                    fDegisti = True
                ElseIf txtTalimatAd.Text <> "" Then
                    fDegisti = True
                ElseIf txtURF.Text <> "" Then
                    fDegisti = True
                ElseIf txtVergiNo.Text <> "" Then
                    fDegisti = True
                ElseIf txtVergiDairesi.Text <> "" Then
                    fDegisti = True
                ElseIf txtAciklama.Text <> "" Then
                    fDegisti = True
                End If

            Else
                cnn.ConnectionString = cnnStr
                cnn.Open()

                Dim sqlStr As String
                sqlStr = "SELECT * FROM Firma WHERE FirmaRef = " & pFrmRef

                cmd.CommandText = sqlStr
                cmd.Connection = cnn

                rs = cmd.ExecuteReader

                ' The first group compares name, branch, currency and account type, and then only
                ' the number field that matches the selected type, IBAN or account number.
                If rs.Read Then
                    If txtFirmaAd.Text <> rs("FirmaAd").ToString Then
                        fDegisti = True
                    ElseIf txtSubeKod.Text <> rs("SubeKod").ToString Then
                        fDegisti = True
                    ElseIf cbDovizRef.SelectedValue <> rs("DovizRef").ToString Then
                        fDegisti = True
                    ElseIf (rbIbanNo.Checked <> CBool(rs("HesapTip").ToString)) Then
                        fDegisti = True
                    ElseIf rbIbanNo.Checked Then
                        If txtIbanNo.Text <> rs("IbanNo").ToString Then
                            fDegisti = True
                        End If
                    Else
                        If txtHesapNo.Text <> rs("HesapNo").ToString Then
                            fDegisti = True
                        End If
                    End If

                    ' The text fields are checked only when the first group found no difference.
                    If Not fDegisti Then
                        If txtTalimatAd.Text <> rs("TalimatAd").ToString Then
                            fDegisti = True
                        ElseIf txtURF.Text <> rs("URF").ToString Then
                            fDegisti = True
                        ElseIf txtVergiNo.Text <> rs("VergiNo").ToString Then
                            fDegisti = True
                        ElseIf txtVergiDairesi.Text <> rs("VergiDairesi").ToString Then
                            fDegisti = True
                        ElseIf txtAciklama.Text <> rs("Aciklama").ToString Then
                            fDegisti = True
                        End If
                    End If
                End If
            End If

            ' Failures while releasing the reader and connection are ignored, so the confirmation
            ' step below still runs.
            Try
                rs.Close()

                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            Catch ex As Exception

            End Try

            ' The question defaults to No through Button2, so pressing Enter keeps the edits and
            ' the form.
            If fDegisti Then
                Dim sStr As String
                sStr = "Yaptığınız değişiklikler iptal edilecek" & vbCr
                sStr = sStr & "Devam etmek istiyor musunuz?"

                If MessageBox.Show(sStr, "DEMO PORTAL - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : cikisSor()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reports whether the controls differ from the stored Firma row; kaydetFirma uses the result
    ''' to decide whether to write a log entry. A reference of 0 counts as changed. The fields are
    ''' compared in one chain that stops at the first difference, with the number field checked
    ''' according to the IBAN radio button.
    ''' </summary>
    Private Function firmaDegistiMi(ByVal pFrmRef As Integer) As Boolean
        Dim fDegisti As Boolean = False
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            If pFrmRef = 0 Then
                fDegisti = True
            Else
                Dim rs As OleDbDataReader

                Dim sqlStr As String
                sqlStr = "SELECT * FROM Firma WHERE FirmaRef = " & pFrmRef

                cmd.CommandText = sqlStr
                cmd.Connection = cnn

                rs = cmd.ExecuteReader

                If rs.Read Then
                    If txtFirmaAd.Text <> rs("FirmaAd").ToString Then
                        fDegisti = True
                    ElseIf txtSubeKod.Text <> rs("SubeKod").ToString Then
                        fDegisti = True
                    ElseIf cbDovizRef.SelectedValue <> rs("DovizRef").ToString Then
                        fDegisti = True
                    ElseIf (rbIbanNo.Checked <> CBool(rs("HesapTip").ToString)) Then
                        fDegisti = True
                    ElseIf rbIbanNo.Checked AndAlso txtIbanNo.Text <> rs("IbanNo").ToString Then
                        fDegisti = True
                    ElseIf Not rbIbanNo.Checked AndAlso txtHesapNo.Text <> rs("HesapNo").ToString Then
                        fDegisti = True
                    ElseIf txtTalimatAd.Text <> rs("TalimatAd").ToString Then
                        fDegisti = True
                    ElseIf txtURF.Text <> rs("URF").ToString Then
                        fDegisti = True
                    ElseIf txtVergiNo.Text <> rs("VergiNo").ToString Then
                        fDegisti = True
                    ElseIf txtVergiDairesi.Text <> rs("VergiDairesi").ToString Then
                        fDegisti = True
                    ElseIf txtAciklama.Text <> rs("Aciklama").ToString Then
                        fDegisti = True
                    End If
                End If

                If Not fDegisti Then rs.Close()
            End If

            Try
                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            Catch ex As Exception

            End Try

            Return fDegisti
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : firmaDegistiMi()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The order matters: rights first, then the combos the record refers to, then the caches and
    ''' the views drawn from them, and only then the user-change handlers and the record itself.
    ''' fLoad is still True from its field default until the end, so the initial tree fill is not
    ''' reverted.
    ''' </summary>
    Private Sub frmFirmaGiris_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            yetkiIslem()

            dovizDoldur()

            subeDoldur()

            dsOKYarat(pFirmaRef)
            lvOnayKuralDoldur(pFirmaRef)

            dsYM_Yarat(pFirmaRef)
            cbKulRefYMDoldur()

            dsKOY_Yarat(pFirmaRef)
            cbKulRefKOYDoldur()

            tvYetkiMatrixDoldur(cbKulRefYM.SelectedValue, pFirmaRef)
            lvKulOnayYetkiDoldur(cbKulRefKOY.SelectedValue, pFirmaRef)

            ' These handlers are attached by code and not with Handles, so selection changes
            ' raised while the combos were being bound above do not redraw from caches that are
            ' not ready yet.
            AddHandler cbKulRefYM.SelectedValueChanged, AddressOf cbKulRefYM_SelectedValueChanged
            AddHandler cbKulRefKOY.SelectedValueChanged, AddressOf cbKulRefKOY_SelectedValueChanged

            ' The form is cleared before loading so that fields missing from a record, or a
            ' pFirmaRef with no row, leave blank values.
            temizleFirma()

            If pFirmaRef <> 0 Then
                kayitGetirFirma()
            End If

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmFirmaGiris_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new record: it clears the fields, sets pFirmaRef to 0 and redraws the permission
    ''' views for the active firm while fLoad suppresses AfterCheck.
    ''' </summary>
    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        temizleFirma()
        txtFirmaAd.Focus()
        pFirmaRef = 0

        fLoad = True

        dsYM_Yarat(AFirmaRef)
        lvOnayKuralDoldur(AFirmaRef)
        tvYetkiMatrixDoldur(cbKulRefYM.SelectedValue, AFirmaRef)
        lvKulOnayYetkiDoldur(cbKulRefKOY.SelectedValue, AFirmaRef)

        fLoad = False
    End Sub

    ''' <summary>
    ''' Index 0 is the blank placeholder from subeDoldur and -1 is no selection; both clear the code
    ''' box, and any other row copies its SubeKod into it.
    ''' </summary>
    Private Sub cbSubeAd_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubeAd.SelectedValueChanged
        If cbSubeAd.SelectedIndex <= 0 Then
            txtSubeKod.Text = ""
        Else
            txtSubeKod.Text = cbSubeAd.SelectedValue.ToString
        End If
    End Sub

    ''' <summary>
    ''' Keeps the code box and the branch combo in step while the user types. When the code is not
    ''' found the combo goes to the blank row, whose change handler empties the code box, so the
    ''' typed text and caret position are saved first and put back afterwards. When the code is
    ''' found the combo is set to that branch.
    ''' </summary>
    Private Sub txtSubeKod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubeKod.TextChanged
        Dim pSI As Integer
        Dim pSK As String
        Dim pSR As Int64

        pSI = txtSubeKod.SelectionStart
        pSK = txtSubeKod.Text
        pSR = subeKodKontrol(pSK)
        If pSR = 0 Then
            cbSubeAd.SelectedIndex = 0
            txtSubeKod.Text = pSK
            txtSubeKod.SelectionStart = pSI
        Else
            cbSubeAd.SelectedValue = CInt(subeKodKontrol(txtSubeKod.Text))
        End If

    End Sub

    ''' <summary>
    ''' Each radio button enables its own number box and disables the other; the handlers run when a
    ''' button becomes checked and also when it becomes unchecked.
    ''' </summary>
    Private Sub rbHesapNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHesapNo.CheckedChanged
        txtHesapNo.Enabled = True
        txtIbanNo.Enabled = False
    End Sub

    Private Sub rbIbanNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIbanNo.CheckedChanged
        txtIbanNo.Enabled = True
        txtHesapNo.Enabled = False
    End Sub

    ''' <summary>
    ''' Closes only after validation passes; fCikis is set to True so that Closing does not cancel.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        If kaydetKontrol() Then
            kaydetFirma()

            fCikis = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        ' Cleared before asking: if the user declines, the flag stays False and the Closing
        ' handler will cancel the next close attempt once and then set it back to True.
        fCikis = False
        If Not cikisSor(n2i(txtFirmaRef.Text)) Then Exit Sub

        fCikis = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Redraws the permission tree for the newly selected user and the firm shown in txtFirmaRef,
    ''' with fLoad set so that AfterCheck leaves the redraw alone.
    ''' </summary>
    Private Sub cbKulRefYM_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            fLoad = True

            tvYetkiMatrixDoldur(n2i(cbKulRefYM.SelectedValue.ToString), n2i(txtFirmaRef.Text.ToString))

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : cbKulRefYM_SelectedValueChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the approval rights list for the newly selected user and the firm in txtFirmaRef.
    ''' </summary>
    Private Sub cbKulRefKOY_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            fLoad = True

            lvKulOnayYetkiDoldur(cbKulRefKOY.SelectedValue.ToString, n2i(txtFirmaRef.Text.ToString))

            fLoad = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : cbKulRefKOY_SelectedValueChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "DEMO PORTAL - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Medium)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the tree read-only for the user: any check the user makes is flipped straight back.
    ''' fLoad skips this during programmatic fills, and nLock stops the flip from handling its own
    ''' AfterCheck event.
    ''' </summary>
    Private Sub tvYetkiMatrix_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvYetkiMatrix.AfterCheck
        If fLoad Or nLock Then Exit Sub
        nLock = True
        e.Node.Checked = Not e.Node.Checked
        nLock = False
    End Sub

    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        ' Nothing to delete for an unsaved record or a reference of 0.
        If txtFirmaRef.Text = "" Or txtFirmaRef.Text = "0" Then Exit Sub

        Dim mStr As String
        ' Deleting the firm now in use gets a stronger warning; both prompts default to No.
        If n2i(txtFirmaRef.Text) = AFirmaRef Then
            mStr = "Şu an bağlı olduğunuz firmayı siliyorsunuz!" & vbCr
            mStr = mStr & "İşlem bittikten sonra programdan çıkıp yeni bir firma ile giriş yapmanız gerekmektedir." & vbCr
            mStr = mStr & "Devam etmek istediğinizden emin misiniz!"

            If MessageBox.Show(mStr, "DEMO PORTAL - DİKKAT",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                Exit Sub
            End If
        Else
            mStr = "Kayıt silinecek! Devam etmek istiyor musunuz?"

            If MessageBox.Show(mStr, "DEMO PORTAL - DİKKAT",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                Exit Sub
            End If
        End If

        silFirma()

        fCikis = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' rakamsay gets the character code of each key; when it returns False the key is swallowed by
    ''' setting Handled.
    ''' </summary>
    Private Sub txtHesapNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHesapNo.KeyPress
        If Not rakamsay(Asc(e.KeyChar)) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as the account number box, applied to the tax number.
    ''' </summary>
    Private Sub txtVergiNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVergiNo.KeyPress
        If Not rakamsay(Asc(e.KeyChar)) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the cursor back on the firm name each time the form is activated.
    ''' </summary>
    Private Sub frmFirmaGiris_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtFirmaAd.Focus()
    End Sub

    ''' <summary>
    ''' After disposal, fFrm is asked to reload its data when it has a name; any exception there is
    ''' ignored.
    ''' </summary>
    Private Sub frmFirmaGiris_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try
            If fFrm.Name <> "" Then
                fFrm.kayitGetir()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so that Enter moves focus to the next control.
    ''' </summary>
    Private Sub frmFirmaGiris_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Cancels exactly one close while fCikis is False and sets it back, so only the Exit path that
    ''' cleared the flag is stopped.
    ''' </summary>
    Private Sub frmFirmaGiris_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If fCikis = False Then
            e.Cancel = True
            fCikis = True
        End If
    End Sub

    ''' <summary>
    ''' Same key filter for the approval level box, whose text kaydetFirma turns into a number.
    ''' </summary>
    Private Sub txtOnaySeviyeRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOnaySeviyeRef.KeyPress
        If Not rakamsay(Asc(e.KeyChar)) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Same key filter for URF, which is written as a number on save.
    ''' </summary>
    Private Sub txtURF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtURF.KeyPress
        If Not rakamsay(Asc(e.KeyChar)) Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
End Class
