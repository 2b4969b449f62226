' Loads, validates and saves a vendor record from this form, and marks or removes its account rows
' held in the shared dsHsp "SaticiHesap" table. kayitGetirSatici fills the controls from the
' Satici row, and txtSaticiRef then steers the save: 0 means insert, anything else means update of
' that ref. kaydetKontrol checks the input and code uniqueness, and kaydetSor asks whether the
' change may restart approval; both return False to stop, showing their own message. kaydetSatici
' writes the row, records an approval step through OnayYetki, logs the change and then saves the
' account rows. A row counts as live when Silindi = 0, or when Silindi = 1 with Onay 1 or 2, both
' in the DataView filter and in SQL.
Imports System.Data.OleDb

Partial Public Class frmSaticiGiris
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Acts on the account selected in cbHesaplar, so a selection must exist: with none, drv is
    ''' Nothing and reading UKod fails.
    ''' </summary>
    Private Sub hesapSil()

        Dim dv As New DataView
        Dim drv As DataRowView
        Dim katsayi As Integer

        drv = cbHesaplar.SelectedItem

        dv.Table = dsHsp.Tables("SaticiHesap")
        ' UKod is concatenated as a bare value, so the filter matches it as a number, and at most
        ' the first match is handled.
        dv.RowFilter = "UKod = " & drv("UKod").ToString

        If dv.Count > 0 Then

            ' A row whose SaticiHspRef is 0 is removed from the table outright. Any other row
            ' stays and only gets Silindi = 1, and Onay = 1 if the approval rule gives a factor
            ' above 0. Such a row still passes kaydetKontrol's live-row filter.
            If dv.Item(0)("SaticiHspRef") = 0 Then
                dv.Item(0).Delete()
            Else
                dv.Item(0)("Silindi") = 1

                katsayi = OnayYetki.onayKuralBak(0, 4, 2, 0)
                If katsayi > 0 Then
                    dv.Item(0)("Onay") = CByte(1)
                End If
            End If

        End If

        cbHesaplar.Refresh()

        ' After the removal the first remaining account is shown; with none left, the selection is
        ' cleared and the account fields are emptied.
        If cbHesaplar.Items.Count > 0 Then
            cbHesaplar.SelectedIndex = 0

            hesapGoster()
        Else
            cbHesaplar.SelectedIndex = -1

            temizleHesap()
        End If


    End Sub

    ''' <summary>
    ''' Fills every vendor control from the Satici row with this ref. When no row matches, the
    ''' controls keep their previous contents.
    ''' </summary>
    Private Sub kayitGetirSatici(ByVal pStcRef As Long)

        Dim stcRs As OleDbDataReader
        Dim stcCmd As OleDbCommand
        Dim stcCnn As New OleDbConnection

        stcCnn.ConnectionString = cnnStr
        stcCnn.Open()

        Dim stcSQL As String
        Dim onayDurum As Integer
        Dim kalanOnay As Integer

        stcSQL = "SELECT * FROM Satici WHERE SaticiRef = " & pStcRef

        stcCmd = New OleDbCommand(stcSQL, stcCnn)
        stcRs = stcCmd.ExecuteReader

        If stcRs.Read Then

            txtSaticiRef.Text = stcRs("SaticiRef").ToString
            txtSaticiCode.Text = stcRs("SaticiCode").ToString
            txtUnvan.Text = stcRs("Unvan").ToString
            cbSaticiGrupRef.SelectedValue = n2i(stcRs("SaticiGrupRef").ToString)
            cbOdemeTipi.SelectedValue = stcRs("OdemeTipi").ToString
            txtTCKimlikNo.Text = stcRs("TCKimlikNo").ToString
            txtVergiNo.Text = stcRs("VergiNo").ToString
            txtVergiDairesi.Text = stcRs("VergiDairesi").ToString
            txtTel.Text = stcRs("Tel").ToString
            txtFax.Text = stcRs("Fax").ToString
            txtEmailAdres.Text = stcRs("EmailAdres").ToString
            txtWebAdres.Text = stcRs("WebAdres").ToString
            txtAdres.Text = stcRs("Adres").ToString
            cbSehir.SelectedValue = n2i(stcRs("Sehir").ToString)
            txtAciklama.Text = stcRs("Aciklama").ToString
            txtReferans.Text = stcRs("Referans").ToString
            txtSistemTarihi.Text = stcRs("SistemTarihi").ToString
            txtKulRef.Text = stcRs("KulRef").ToString
            ' The raw Onay value is kept in the Tag, while the Text gets a readable status below.
            txtOnay.Tag = n2b(stcRs("Onay").ToString)

            onayDurum = n2b(stcRs("Onay").ToString)
            If onayDurum = 1 Then

                ' When Onay is 1, the pending step is looked up first with last argument 1, then
                ' with 2. A result of -1 means none was found, and k shows as "k+1. Onay
                ' bekliyor", so k = 0 gives "1. Onay bekliyor". If both give -1 the text stays
                ' empty.
                kalanOnay = OnayYetki.onayHrkSvySonSor(n2l(stcRs("SaticiRef").ToString), 0, 1, 1)
                If kalanOnay > -1 Then
                    txtOnay.Text = (kalanOnay + 1) & ". Onay bekliyor"
                Else
                    kalanOnay = OnayYetki.onayHrkSvySonSor(n2l(stcRs("SaticiRef").ToString), 0, 1, 2)

                    If kalanOnay > -1 Then
                        txtOnay.Text = (kalanOnay + 1) & ". Onay bekliyor"
                    Else
                        txtOnay.Text = ""
                    End If
                End If
            Else
                txtOnay.Text = onayDurumAdVer(n2b(stcRs("Onay").ToString))
            End If

            ' Silindi is assigned straight to Checked and relies on VB's implicit conversion of
            ' the field value to Boolean.
            chkSilindi.Checked = stcRs("Silindi")


        End If

        stcCnn.Close()
        stcCnn = Nothing

    End Sub

    ''' <summary>
    ''' Returns True only when pSor is set, either because no re-approval is involved or because the
    ''' user chose Yes. The question's default button is No. If the first lookup returns a value
    ''' other than 1, -1 or -2, mesaj stays Nothing, which VB's string "=" treats like "", so the
    ''' second lookup still runs.
    ''' </summary>
    Private Function kaydetSor() As Boolean

        'Önce kayıt tekrar onaya girecekmi biraz kontrol edelim
        Dim pSor As Boolean = False
        Dim mesaj As String
        Dim katsayi As Integer

        'Silinmiş bir kayıt üzerinde bir şey yapılmadığı hakkında son kontrol
        If chkSilindi.Checked Then
            mesaj = "Silinmiş bir kayıt üzerinde değişiklik yapamazsınız!"
            MessageBox.Show(mesaj, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'Kayıt ekleme yada Reddedilmiş kayıtta değişiklik yapılmak isteniyor
        katsayi = OnayYetki.onayHrkSor(n2l(txtSaticiRef.Text), 0, 1, 1, 0)
        Select Case katsayi
            Case 1  'Yol-4 ONAY HİYERARŞİSİ İLEREDEDİ ONAY İŞLEMLERİNE GİRMİŞ OLMASI
                'Kayıt Onay işlemlerine girmiş ama daha 1. onay aşamasındayken kullanıcı tekrar değişiklik yapmak istiyor
                katsayi = OnayYetki.onayHrkSor(n2l(txtSaticiRef.Text), 0, 1, 1, 1)
                ' In case 1 a result of -1 leaves mesaj as Nothing, so the second check below can
                ' still raise a prompt or return False.
                If katsayi <> -1 Then
                    'Kayıt gene de tekrar onay aşamasına girecek, kullanıcı buna razı mı önceden haber ver ki yapılan değişikliklerden vaz geçsin
                    mesaj = "Kayıt Onaylama İşlemine başlamış" & Chr(13) & _
                            "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & _
                            "Devam etmek istiyor musunuz?"
                Else
                    'Kullanıcı değişiklik yapınca kayıt zaten tekrar onay aşamasına geçmeyecek
                    pSor = True
                End If
            Case -1 'ONAY LEVEL AYARI GİRİLMEMİŞ KAYIT ONAY İŞLEMLERİNDEN (BÜ DURUMDA NORMAL KAYIT OLUYOR)
                'Kayıt onay işlemlerine hiç girmemiş yada girecek, biz değişiklik yapınca kayıt zaten tekrar onay aşamasına geçmeyecek
                mesaj = ""
                pSor = True
            Case -2 'ONAY HİYERARŞİ DIŞINDA (SORUNLU DURUMDUR) İŞLEM YAPMAYACAK
                ' For -2, pSor stays False. The method can still return True if the second check
                ' finds an approved or rejected record and the user answers Yes.
                mesaj = ""
        End Select

        'Tekrar onaya gitmesi için;
        'a) Onaylanmış bir kayıt değiştirilirse
        'b) Reddedilmiş bir kayıt değiştirilirse
        If mesaj = "" Then
            ' Example: the first lookup returns -1, so pSor = True. This lookup returns 3, so the
            ' user is asked; No returns False and Yes returns True. If it returned -1 instead, the
            ' method returns True with no question.
            katsayi = OnayYetki.onayHrkSor_SonIslem(n2l(txtSaticiRef.Text), 0, 1, 1, 0)
            Select Case katsayi
                Case 3
                    mesaj = "ONAYLANMIŞ bir Satıcı üzerinde değişiklik yapıyorsunuz" & Chr(13) & _
                            "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & _
                            "Devam etmek istiyor musunuz?"

                Case 2
                    mesaj = "REDDEDİLMİŞ bir Satıcı üzerinde değişiklik yapıyorsunuz" & Chr(13) & _
                            "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & _
                            "Devam etmek istiyor musunuz?"

                Case -1 'Onay hiyerarşisine baktığında kayıt mevcut değil
                    mesaj = ""

                Case -2 'Sorun var, bir daha 'onaylama'başlamasın
                    Return False
            End Select
        End If

        If mesaj <> "" Then
            If MessageBox.Show(mesaj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Return False
            Else
                pSor = True
            End If
        End If

        Return pSor

    End Function

    ''' <summary>
    ''' Each failed check shows its own warning and returns False at once, so only the first problem
    ''' is reported. The duplicate-code query runs only after all field checks pass.
    ''' </summary>
    Private Function kaydetKontrol() As Boolean

        Dim mesaj As String

        If txtSaticiCode.Text = "" Then
            MessageBox.Show("Lütfen Satıcı Kodu giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If txtUnvan.Text = "" Then
            MessageBox.Show("Lütfen Satıcı Ünvanı giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If cbOdemeTipi.SelectedIndex = -1 Then
            MessageBox.Show("Lütfen Ödeme Tipi seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If vknKontrol(txtVergiNo.Text, False) = False Then
            MessageBox.Show("Lütfen geçerli bir Vergi Kimlik No giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If tcknKontrol(txtTCKimlikNo.Text, False) = False Then
            MessageBox.Show("Lütfen geçerli bir TC Kimlik No giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If emailKontrol(txtEmailAdres.Text.ToString) = False Then
            MessageBox.Show("Lütfen geçerli bir email adresi giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Dim stcCmd As OleDbCommand
        Dim stcCnn As OleDbConnection
        Dim dv As New DataView
        Dim kayitSay As Integer
        Dim stcSQL As String

        ' Same live-row rule as the SQL below, so rows marked by hesapSil with Onay 1 or 2 still
        ' count as entered accounts.
        stcSQL = "(Silindi = 0 OR (Silindi = 1 AND (Onay = 1 OR Onay = 2)))"

        dv.Table = dsHsp.Tables("SaticiHesap")
        dv.RowFilter = stcSQL

        If dv.Count = 0 Then
            mesaj = "Hiç hesap bilgisi girmediniz!" & Chr(13) & _
                    "Devam etmek istiyor musunuz?"
            If MessageBox.Show(mesaj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                dv.Dispose()
                Return False
            End If
        End If

        stcCnn = New OleDbConnection
        stcCnn.ConnectionString = cnnStr
        stcCnn.Open()

        ' For an existing vendor its own ref is excluded, so saving it again with an unchanged
        ' code does not count as a duplicate.
        If n2l(txtSaticiRef.Text) = 0 Then
            stcSQL = "SELECT COUNT(*) FROM Satici WHERE SaticiCode = ?"
            stcSQL = stcSQL & " AND (Silindi = 0 OR (Silindi = 1 AND (Onay = 1 OR Onay = 2)))"
        Else
            stcSQL = "SELECT COUNT(*) FROM Satici WHERE SaticiCode = ? AND SaticiRef <> " & n2l(txtSaticiRef.Text)
            stcSQL = stcSQL & " AND (Silindi = 0 OR (Silindi = 1 AND (Onay = 1 OR Onay = 2)))"
        End If

        stcCmd = New OleDbCommand(stcSQL, stcCnn)
        stcCmd.Parameters.AddWithValue("@SaticiCode", txtSaticiCode.Text)

        Try
            ' ExecuteScalar's COUNT result is converted implicitly to Integer. Any query error is
            ' shown and treated as a failed check.
            kayitSay = stcCmd.ExecuteScalar
            If kayitSay > 0 Then
                mesaj = "Satıcı Kodu aynı olan başka Satıcı kayıtları var." & Chr(13) & _
                        "Yeni bir Satıcı kodu girmelisiniz!"
                MessageBox.Show(mesaj, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            ' The Finally block also runs on the Return statements inside Try, so the connection
            ' is closed on every path out of the query.
            stcCmd.Dispose()
            stcCnn.Close()
            stcCnn = Nothing
        End Try

        Return True

    End Function

    Private Sub kaydetSatici()

        Dim stcLog As cls_Log
        Dim stcCmd As OleDbCommand
        Dim stcCnn As New OleDbConnection
        Dim logYap As Boolean = False

        stcLog = New cls_Log
        stcLog.TabloAd = "Satici"
        stcLog.KulRef = AKulRef
        stcLog.RefNoAd = "SaticiRef"

        stcCnn.ConnectionString = cnnStr
        stcCnn.Open()

        Dim onayIslem As Integer
        Dim katsayi As Integer
        Dim stcRef As Long
        Dim stcSQL As String
        Dim yeniKayit As Boolean

        ' A new record takes its ref from SonnumVer (log type 1, approval action 1). An edited
        ' record keeps its ref and becomes a deletion (action 2, log type 3) when chkSilindi is
        ' checked, otherwise an update (action 1, log type 2).
        If n2l(txtSaticiRef.Text) = 0 Then
            yeniKayit = True
            stcRef = CInt(SonnumVer("Satici"))
            stcLog.IslemTip = 1
            onayIslem = 1
        Else
            yeniKayit = False
            stcRef = n2l(txtSaticiRef.Text)
            If chkSilindi.Checked Then
                onayIslem = 2
                stcLog.IslemTip = 3
            Else
                onayIslem = 1
                stcLog.IslemTip = 2
            End If
        End If

        stcLog.RefNo = stcRef

        If yeniKayit Then
            stcSQL = "INSERT INTO Satici"
            stcSQL &= " ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres, WebAdres,"
            stcSQL &= " Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi )"
            stcSQL &= " VALUES"
            ' OleDb binds "?" placeholders by position, not by name. The 13 markers here, and the
            ' 13 in the UPDATE, follow the AddWithValue order below, with Sehir and SaticiGrupRef
            ' written as literals in between. Reordering either side shifts values into the wrong
            ' columns.
            stcSQL = stcSQL & " (" & stcRef & ", ?, ?, ?, ?,"
            stcSQL &= " ?, ?, ?, ?,"
            stcSQL = stcSQL & " ?, ?, "
            stcSQL &= IIf(cbSehir.SelectedIndex = -1, 0, cbSehir.SelectedValue) & ", ?, ?,"
            ' An unselected combo writes 0. CInt(True) is -1, so Math.Abs(-1 * -1) stores Silindi
            ' = 1, while False stores 0. Onay starts at 0 and SistemTarihi gets the current time
            ' as text.
            stcSQL &= IIf(cbSaticiGrupRef.SelectedIndex = -1, 0, cbSaticiGrupRef.SelectedValue) & ", ?, '" & Now.ToString & "', " & fKulRef() & ",  " & CByte(0) & ", " & Math.Abs(CInt(chkSilindi.Checked) * -1) & " )"

            logYap = True
        Else
            stcSQL = "UPDATE Satici SET"
            stcSQL = stcSQL & " SaticiCode = ?, Unvan = ?,"
            stcSQL = stcSQL & " TCKimlikNo = ?, VergiNo = ?, VergiDairesi = ?,"
            stcSQL &= " OdemeTipi = ?,"
            stcSQL = stcSQL & " Tel = ?, Fax = ?, EmailAdres = ?,"
            stcSQL &= " WebAdres = ?, Sehir = " & IIf(cbSehir.SelectedIndex = -1, 0, cbSehir.SelectedValue) & ","
            stcSQL = stcSQL & " Adres = ?, Aciklama = ?,"
            stcSQL &= " SaticiGrupRef = " & IIf(cbSaticiGrupRef.SelectedIndex = -1, 0, cbSaticiGrupRef.SelectedValue) & ","
            stcSQL = stcSQL & " Referans = ?,"
            ' Every update resets Onay to 0 before the approval step below runs.
            stcSQL = stcSQL & " Onay = " & CByte(0) & ", Silindi = " & Math.Abs(CInt(chkSilindi.Checked) * -1)
            stcSQL = stcSQL & " WHERE SaticiRef = " & stcRef

            ' saticiDegistimi is called before the UPDATE executes, and its result alone decides
            ' whether an edit is logged; inserts are always logged.
            logYap = saticiDegistimi(stcRef)
        End If

        stcCmd = New OleDbCommand(stcSQL, stcCnn)
        stcCmd.Parameters.AddWithValue("@SaticiCode", txtSaticiCode.Text)
        stcCmd.Parameters.AddWithValue("@Unvan", txtUnvan.Text)
        stcCmd.Parameters.AddWithValue("@TCKimlikNo", txtTCKimlikNo.Text.ToString)
        stcCmd.Parameters.AddWithValue("@VergiNo", txtVergiNo.Text.ToString)
        stcCmd.Parameters.AddWithValue("@VergiDairesi", txtVergiDairesi.Text.ToString)
        stcCmd.Parameters.AddWithValue("@OdemeTipi", Convert.ToString(cbOdemeTipi.SelectedValue))
        stcCmd.Parameters.AddWithValue("@Tel", txtTel.Text.ToString)
        stcCmd.Parameters.AddWithValue("@Fax", txtFax.Text.ToString)
        stcCmd.Parameters.AddWithValue("@EmailAdres", txtEmailAdres.Text.ToString)
        stcCmd.Parameters.AddWithValue("@WebAdres", txtWebAdres.Text.ToString)
        stcCmd.Parameters.AddWithValue("@Adres", txtAdres.Text.ToString)
        stcCmd.Parameters.AddWithValue("@Aciklama", txtAciklama.Text.ToString)
        stcCmd.Parameters.AddWithValue("@Referans", txtReferans.Text.ToString)
        stcCmd.ExecuteNonQuery()
        stcCmd.Dispose()

        stcCnn.Close()
        stcCnn = Nothing

        ' Writing the ref back means a later save from the same form takes the UPDATE path instead
        ' of inserting again.
        txtSaticiRef.Text = stcRef

        ' The approval rule for the chosen action gives the factor passed on when the approval
        ' movement is recorded for this ref.
        katsayi = OnayYetki.onayKuralBak(0, 1, onayIslem, 0)
        OnayYetki.onayHrkIsle_Tekli(AKulRef, stcRef, 0, 1, onayIslem, 0, katsayi)

        If logYap Then
            stcLog.logYukle()
        End If

        ' The account rows are saved last, after the vendor row exists, using the same ref.
        kaydetSaticiHesap(stcRef)

    End Sub

End Class
