' Runs the login dialog: it fills a company list and a user list from the OleDb database, checks
' the typed user and password, and on success copies the chosen company's fields into shared
' A-prefixed values. Both fill routines run from Load before the fNereden mode adjusts the
' controls. They read AFirmaRef and AKulRef to preselect entries. btnTamam_Click is reached from
' the button, Enter in either list or password box, and sets pOK to True only when the login
' succeeds. A caller can read pOK after the form closes.
Imports CysaRo

Partial Public Class frmLogin

    ''' <summary>
    ''' Stays False unless a login succeeds, so the caller can tell a success from closing with
    ''' Cancel.
    ''' </summary>
    Public pOK As Boolean = False
    Public fNereden As Byte = 0 ' 1=DegistirButonu, 2=Menu

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Only the clicked link area of the label text is used, so the label can carry other words
        ' around the address.
        System.Diagnostics.Process.Start("mailto:" & LinkLabel1.Text.Substring(e.Link.Start, e.Link.Length))
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim welvetoUrl As String = "www.corp.example/kurumsal/"

        Dim siteUrl As String = "http://" & welvetoUrl
        ' The site is probed first so an unreachable address shows a message instead of opening
        ' the browser.
        If (WebSiteIsAvailable(siteUrl)) Then
            ' Site here is. Launch!
            System.Diagnostics.Process.Start(siteUrl)
        Else
            Dim msg As String = "Unable to connect to the site" & ControlChars.CrLf & _
                                welvetoUrl & ControlChars.CrLf & ControlChars.CrLf & _
                                "(Are you connected to the Internet?!?)"
            MessageBox.Show(msg, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Function WebSiteIsAvailable(ByVal linkText As String) As Boolean
        ' The Uri is built before the Try, so only the request and response steps fall into the
        ' catch below.
        Dim uri As New System.Uri(linkText)
        Try
            Dim request As System.Net.WebRequest
            request = System.Net.WebRequest.Create(uri)
            ' GetResponse throws for failed connections and for HTTP error statuses, and every
            ' exception maps to False. The response is closed so the connection is released.
            Dim response As System.Net.WebResponse = request.GetResponse()
            response.Close()
            Return True
        Catch e As Exception
            Return False
        End Try
    End Function

    Private Sub cbFirmaDoldur()
        Dim cnn As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dv As New DataView


        cnn.ConnectionString = cnnStr
        cnn.Open()

        ' Rows with FirmaRef 0 or below and deleted rows are left out, so the list holds only live
        ' companies.
        Dim D1SQL As String = "SELECT * FROM Firma WHERE FirmaRef > 0 AND Silindi = 0 ORDER BY FirmaAd"

        da = New OleDb.OleDbDataAdapter(D1SQL, cnn)

        da.Fill(ds, "Firma")

        cbFirma.DisplayMember = "FirmaAd"
        cbFirma.ValueMember = "FirmaRef"
        cbFirma.DataSource = ds.Tables("Firma")
        ' The DataView checks whether the saved AFirmaRef is in the loaded rows. Setting
        ' SelectedValue to a missing key would not give a clean empty selection.
        dv.Table = ds.Tables("Firma")
        dv.RowFilter = "FirmaRef = " & AFirmaRef
        If dv.Count > 0 Then
            cbFirma.SelectedValue = AFirmaRef
        Else
            ' With no selection, btnTamam_Click stops at its company check until the user picks
            ' one.
            cbFirma.SelectedIndex = -1
        End If


        ds.Dispose()
        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub


    Private Sub cbKulRefDoldur()
        Dim cnn As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow

        cnn.ConnectionString = cnnStr
        cnn.Open()

        ' The table is created and given the source schema before Fill, so the blank row can be
        ' typed and added ahead of the real users.
        ds.Tables.Add("Kullar")

        Dim D1SQL As String = "SELECT KulRef, KulAd FROM Kullanicilar"
        D1SQL &= " WHERE KulRef > 0 And Silindi = 0 ORDER BY KulAd"

        da = New OleDb.OleDbDataAdapter(D1SQL, cnn)
        da.FillSchema(ds.Tables("Kullar"), SchemaType.Source)

        dr = ds.Tables("Kullar").NewRow
        ' This blank row with KulRef 0 stays first, because Fill appends the query rows after it,
        ' giving an empty choice at the top.
        dr.Item("KulRef") = "0"
        dr.Item("KulAd") = ""

        ds.Tables("Kullar").Rows.Add(dr)

        da.Fill(ds.Tables("Kullar"))

        cbKulRef.DisplayMember = "KulAd"
        cbKulRef.ValueMember = "KulRef"
        cbKulRef.DataSource = ds.Tables("Kullar")
        If AKulRef <> 0 Then
            cbKulRef.SelectedValue = AKulRef
            ' Text is set as well as SelectedValue so the box shows the user's name from kulAdVer.
            cbKulRef.SelectedText = kulAdVer(AKulRef)
            cbKulRef.Text = kulAdVer(AKulRef)
        End If
        ' The Tag keeps the starting user ref, including 0 when none was saved.
        cbKulRef.Tag = AKulRef

        ds.Dispose()
        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    Private Sub btnTamam_Click() Handles btnTamam.Click

        ' Checks run in order user, password, company, and only the first failure is reported. The
        ' error icon always sits on the password box.
        If cbKulRef.Text.ToString = "" Then
            lblHata.Text = "Lütfen Kullanıcı Adınızı giriniz!"
            ErrorProvider1.SetError(txtSifre, "Lütfen Kullanıcı Adınızı giriniz!")
            Beep()
            cbKulRef.Focus()
        ElseIf txtSifre.Text = "" Then
            lblHata.Text = "Lütfen Şifrenizi giriniz!"
            ErrorProvider1.SetError(txtSifre, "Lütfen Şifrenizi giriniz!")
            Beep()
            txtSifre.Focus()
        ElseIf cbFirma.SelectedIndex = -1 Then
            lblHata.Text = "Lütfen Firma seçiniz!"
            ErrorProvider1.SetError(txtSifre, "Lütfen Firma seçiniz!")
            Beep()
            cbFirma.Focus()
        Else
            Dim cnn As New OleDb.OleDbConnection
            cnn.ConnectionString = cnnStr
            cnn.Open()
            Dim pKulRef As Integer

            Dim sql As String = "SELECT KulRef FROM Kullanicilar WHERE Silindi = 0"
            ' A name typed that is not in the list leaves SelectedIndex at -1. The query then
            ' matches on KulAd as a parameter together with KulRef = -1, instead of the selected
            ' ref.
            If cbKulRef.SelectedIndex = -1 Then
                sql = sql & " AND KulRef = -1 AND KulAd = ?"
            Else
                sql += " AND KulRef = " & cbKulRef.SelectedValue
            End If
            sql += " AND Sifre = ?"

            Dim cmd As New OleDb.OleDbCommand(sql, cnn)
            ' OleDb parameters bind by position to the ? marks, so KulAd must be added before
            ' Sifre whenever both are present.
            If cbKulRef.SelectedIndex = -1 Then
                cmd.Parameters.AddWithValue("@KulAd", cbKulRef.Text.ToString)
            End If
            ' The typed password is passed through EncrAK1.Encrypt_Stream and compared with the
            ' stored Sifre column.
            cmd.Parameters.AddWithValue("@Sifre", EncrAK1.Encrypt_Stream(txtSifre.Text.ToString))
            ' ExecuteScalar returns Nothing when no row matches, and assigning that to the Integer
            ' gives 0. For example, a wrong password yields pKulRef = 0 and takes the failure
            ' branch.
            pKulRef = cmd.ExecuteScalar

            If pKulRef = 0 Then
                lblHata.Text = "Hatali Kullanıcı Adı ya da Şifre girdiniz!"
                ErrorProvider1.SetError(txtSifre, "Hatali Kullanıcı Adı ya da Şifre girdiniz!")
                txtSifre.Text = ""
                txtSifre.Focus()
            Else
                AKulRef = pKulRef
                AFirmaRef = cbFirma.SelectedValue
                ' Items holds the bound DataRowView, so these columns come from the SELECT * row
                ' of the chosen company.
                AHesapTipRef = cbFirma.Items(cbFirma.SelectedIndex)("HesapTip").ToString
                AHesap = cbFirma.Items(cbFirma.SelectedIndex)("Hesap").ToString
                ADovizRef = cbFirma.Items(cbFirma.SelectedIndex)("DovizRef").ToString
                ASubeKod = cbFirma.Items(cbFirma.SelectedIndex)("SubeKod").ToString
                pOK = True

                ' SaveSetting stores the company and user refs under the GARDAVAN application's
                ' Parametre section for a later session.
                SaveSetting("GARDAVAN", "Parametre", "Firma_Ref", cbFirma.SelectedValue)
                SaveSetting("GARDAVAN", "Parametre", "Kul_Ref", pKulRef)

                sql = "SELECT URF from Firma WHERE FirmaRef=" & cbFirma.SelectedValue
                Dim cmdSeviye As New OleDb.OleDbCommand(sql, cnn)
                Dim o As Object = cmdSeviye.ExecuteScalar
                Dim ReadFTP As String = ""
                ' A missing row leaves ReadFTP empty. A DBNull value also becomes an empty string
                ' through ToString.
                If Not o Is Nothing Then ReadFTP = o.ToString

                Dim logMan As CysaRo.LogManager = New CysaRo.LogManager(Application.StartupPath, Application.ProductName, "3.7.0", cbFirma.Items(cbFirma.SelectedIndex)("FirmaAd").ToString, ReadFTP, String.Empty)

                Me.Close()
                Me.Dispose()
            End If
            ' This line runs on both branches, after the success branch has already closed and
            ' disposed the form.
            cnn.Close()
        End If
    End Sub

    Private Sub txtSifre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifre.KeyDown
        Select Case e.KeyCode
            ' The codes match Keys.Enter (13), Keys.Cancel (3) and Keys.Clear (12): submit, quit,
            ' or clear the password.
            Case 13
                btnTamam_Click()
            Case 3
                btnCikis_Click()
            Case 12
                txtSifre.Text = ""
        End Select
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cbFirmaDoldur()
        cbKulRefDoldur()

        Select Case fNereden
            ' Mode 1 keeps the current user, fills the password from kulSifreVer and locks both
            ' boxes, so only the company can change. It also disposes all forms through
            ' frmAnaMenu.
            Case 1
                cbKulRef.SelectedValue = AKulRef
                txtSifre.Text = kulSifreVer(AKulRef)
                frmAnaMenu.DisposeAllForms()
                cbKulRef.Enabled = False
                txtSifre.Enabled = False
            Case 2
                ' Mode 2 keeps the current company locked, so only the user and password are
                ' entered.
                cbFirma.SelectedValue = AFirmaRef
                cbFirma.Enabled = False
        End Select

    End Sub


    Private Sub btnCikis_Click() Handles btnCikis.Click
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub TaskPane1_FrameCollapsed(ByVal sender As Object, ByVal e As VbPowerPack.TaskPaneEventArgs) Handles TaskPane1.FrameCollapsed
        ' The form shrinks after a collapse and grows before an expand by the same 119, so
        ' repeated toggling returns to the original height.
        Me.Size = New Size(Me.Size.Width, Me.Size.Height - 119)
    End Sub

    Private Sub TaskPane1_FrameExpanded(ByVal sender As Object, ByVal e As VbPowerPack.TaskPaneEventArgs) Handles TaskPane1.FrameExpanded
        TaskPane1.AutoScroll = False
    End Sub

    Private Sub TaskPane1_FrameExpanding(ByVal sender As System.Object, ByVal ce As VbPowerPack.TaskPaneCancelEventArgs) Handles TaskPane1.FrameExpanding
        TaskPane1.AutoScroll = False
        Me.Size = New Size(Me.Size.Width, Me.Size.Height + 119)
    End Sub

    Private Sub frmLogin2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus goes to the first empty field, the user list or the password box.
        If cbKulRef.Text = "" Then
            cbKulRef.Focus()
        Else
            txtSifre.Focus()
        End If
    End Sub

    Private Sub btnSifre_Click() Handles btnSifre.Click
        Dim fSifre As New frmSifre

        ' The dialog is modal and its result is not read here.
        fSifre.ShowDialog()

    End Sub

    Private Sub cbFirma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbFirma.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            btnTamam_Click()
        End If
    End Sub
End Class
