' Changes a user's stored password in the Kullanicilar table from a form whose behaviour depends
' on gKulRef, which the caller sets. On load, the user combo is filled from the database with a
' blank first row, and gKulRef decides whether the combo and the old-password box can be used.
' Saving runs kaydetKontrol, then kaydet (confirm and write the encrypted value), then kulLogIsle,
' and finally passes the new text to cls_Forms.fKlnGrs before closing. gKulRef must be set before
' the form loads, because Load reads it to pick the mode.
Imports System.Data.OleDb
Imports CysaRo
Public Class frmSifre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' gKulRef is the mode switch: -1 means no old password is asked for, 0 means any user can be
    ''' picked, and a positive value fixes the combo on that user. It is read in Load, sobe and
    ''' kaydetKontrol.
    ''' </summary>
    Public gKulRef, gSifre As Integer

    ''' <summary>
    ''' Binds cbKulRef to the active users (KulRef &gt; 0, Silindi = 0), sorted by name. A blank row
    ''' with KulRef 0 goes first, so index 0 means no user is chosen.
    ''' </summary>
    Private Sub cbKulRefDoldur()
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()
        Dim adp As OleDbDataAdapter = Nothing
        Dim ds As New DataSet
        Try
        ds.Tables.Add("Kullar")

        Dim dr As DataRow

        Dim strSQL As String = "SELECT KulRef, KulAd FROM Kullanicilar"
        strSQL &= " WHERE KulRef > 0 And Silindi = 0 ORDER BY KulAd"
        adp = New OleDbDataAdapter(strSQL, cnn)
        ' FillSchema runs first so the table already has its KulRef and KulAd columns when the
        ' blank row is built, and Fill then adds the query rows after it.
        adp.FillSchema(ds.Tables("Kullar"), SchemaType.Source)
        dr = ds.Tables("Kullar").NewRow
        dr("KulRef") = "0"
        dr("KulAd") = ""
        ds.Tables("Kullar").Rows.Add(dr)
        adp.Fill(ds.Tables("Kullar"))

        cbKulRef.DisplayMember = "KulAd" ' Görüntülenecek datamember adı verilir.
        cbKulRef.ValueMember = "KulRef" ' Arkaplanda saklanacak datavalue adı verilir.
        cbKulRef.DataSource = ds.Tables("Kullar") ' Doldurulacak veri kaynağı verilir.

        Finally
            ds.Dispose()
            If adp IsNot Nothing Then adp.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Puts the combo back on the blank row and empties all three password boxes.
    ''' </summary>
    Private Sub temizle()
        cbKulRef.SelectedIndex = 0
        txtSifreEski.Text = ""
        txtSifreYeni.Text = ""
        txtSifreYeniTekrar.Text = ""
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. It stops at the first failure, shows a warning
    ''' and moves focus to the field that failed. Empty-field checks come before the stored-password
    ''' comparison, so nothing is looked up until the boxes are filled.
    ''' </summary>
    Private Function kaydetKontrol() As Boolean
        ' gKulRef, değer olarak;
        ' -1 ise girişte kullanıcı bir değer girmemiş demektir.
        '       Şifre düzenine eski şifre kısmı verilmez
        '  0 ise sayfa Kullanıcı düzenine geçmiştir.
        '       Şifre düzenine eski şifre kısmı verilir
        ' 0'dan büyük değer ise 
        '      bu durumda ilgili kullanıcı seçilmelidir
        '       Şifre düzenine eski şifre kısmı verilir
        If Not gKulRef = -1 Then
            ' Index 0 is the blank row added in cbKulRefDoldur, so this rejects both "no choice"
            ' and "blank chosen".
            If cbKulRef.SelectedIndex <= 0 Then
                MessageBox.Show("Lütfen Kullanıcı seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cbKulRef.Focus()
                kaydetKontrol = False
                Exit Function
            End If
            If txtSifreEski.Text.ToString = "" Then
                MessageBox.Show("Lütfen Eski şifrenizi giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSifreEski.Focus()
                kaydetKontrol = False
                Exit Function
            End If
        End If
        If txtSifreYeni.Text.ToString = "" Then
            MessageBox.Show("Lütfen Yeni şifrenizi giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSifreYeni.Focus()
            kaydetKontrol = False
            Exit Function
        End If
        If txtSifreYeniTekrar.Text.ToString = "" Then
            MessageBox.Show("Lütfen Yeni şifrenizi tekrar giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSifreYeniTekrar.Focus()
            kaydetKontrol = False
            Exit Function
        End If
        If Not gKulRef = -1 Then
            ' Compares what kulSifreVer returns for the selected KulRef with the typed old
            ' password, as plain strings.
            If kulSifreVer(cbKulRef.SelectedValue) <> txtSifreEski.Text.ToString Then
                MessageBox.Show("Eski şifrenizi hatalı girdiniz" & vbCr & "Lütfen kontrol ediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSifreEski.Focus()
                kaydetKontrol = False
                Exit Function
            End If
            If txtSifreEski.Text.ToString = txtSifreYeni.Text.ToString Then
                MessageBox.Show("Eski şifreniz ile Yeni şifreniz aynı olamaz" & vbCr & "Lütfen kontrol ediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSifreYeniTekrar.Focus()
                kaydetKontrol = False
                Exit Function
            End If
        End If
        If txtSifreYeni.Text.ToString <> txtSifreYeniTekrar.Text.ToString Then
            MessageBox.Show("Yeni şifrenizi tekrar girirken hata yaptınız" & vbCr & "Lütfen kontrol ediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtSifreYeniTekrar.Focus()
            kaydetKontrol = False
            Exit Function
        End If
        kaydetKontrol = True
    End Function
    ''' <summary>
    ''' Returns False without touching the database if the user answers No; otherwise it returns
    ''' whether the UPDATE ran without an exception.
    ''' </summary>
    Private Function kaydet(ByVal pKulRef As Integer) As Boolean
        Dim strSQL As String
        ' soru sor
        strSQL = "Yaptığınız değişiklikler kaydedilecek." & vbCr & "Devam etmek istiyor musnuz?"
        ' Button2 (No) is the default, so pressing Enter cancels the save.
        If MessageBox.Show(strSQL, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return False
        ' Connectionı aç
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()
        ' şifreyi güncelle
        strSQL = "UPDATE Kullanicilar SET Sifre = ? WHERE KulRef = " & pKulRef

        Dim cmd As OleDbCommand
        cmd = New OleDbCommand(strSQL, cnn)
        ' The stored value is what EncrAK1.Encrypt_Stream returns for the new text, not the text
        ' itself.
        cmd.Parameters.AddWithValue("@Sifre", EncrAK1.Encrypt_Stream(txtSifreYeni.Text))
        Try
            cmd.ExecuteNonQuery()
            MessageBox.Show("Şifreniz değiştirildi.", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            kaydet = True
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : frmSifre" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & _
                             "Hata oluştu." & vbCr & ex.Message.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            kaydet = False
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sets up the controls for the current gKulRef exactly as the Select block in Load does, so it
    ''' can be called again after gKulRef changes.
    ''' </summary>
    Public Sub sobe()
        Select Case True
            Case gKulRef = -1
                cbKulRef.Enabled = False
                txtSifreEski.Enabled = False
                txtSifreYeni.Focus()
            Case gKulRef = 0
                cbKulRef.Focus()
            Case gKulRef > 0
                cbKulRef.Enabled = False
                cbKulRef.SelectedValue = gKulRef
                txtSifreYeni.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Writes a log entry for the changed user unless pKulRef is 0. The entry is attributed to
    ''' AKulRef, or to the changed user itself when AKulRef is 0.
    ''' </summary>
    Private Sub kulLogIsle(ByVal pKulRef As Integer)
        If pKulRef = 0 Then Exit Sub
        Dim L As New cls_Log
        L.TabloAd = "Kullanicilar"
        If AKulRef = 0 Then
            L.KulRef = pKulRef
        Else
            L.KulRef = AKulRef
        End If

        L.RefNoAd = "KulRef"
        ' IslemTip is given the fixed value 5 for this password-change entry.
        L.IslemTip = 5
        L.RefNo = pKulRef
        L.logYukle()
    End Sub
#Region "EVENTS"

    Private Sub frmSifre_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form ilk açıldığında
        Try
            cbKulRefDoldur()
            ' The combo must already be bound here, because the positive case selects gKulRef by
            ' value; a KulRef that is not in the list leaves the selection unchanged.
            Select Case True
                ' gKulRef, değer olarak;
                ' -1 ise girişte kullanıcı bir değer girmemiş demektir.
                '       Şifre düzenine eski şifre kısmı verilmez
                '  0 ise sayfa Kullanıcı düzenine geçmiştir.
                '       Şifre düzenine eski şifre kısmı verilir
                ' 0'dan büyük değer ise 
                '      bu durumda ilgili kullanıcı seçilmelidir
                '       Şifre düzenine eski şifre kısmı verilir
                Case gKulRef = -1
                    cbKulRef.Enabled = False
                    txtSifreEski.Enabled = False
                    txtSifreYeni.Focus()
                Case gKulRef = 0
                    cbKulRef.Focus()
                Case gKulRef > 0
                    cbKulRef.Enabled = False
                    cbKulRef.SelectedValue = gKulRef
                    txtSifreYeni.Focus()

            End Select
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : frmSifre_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Exception)
        End Try
    End Sub
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            ' The log is written and the new password passed on only after kaydet reports success;
            ' if the user declines or the update fails, the form stays open.
            If Not kaydetKontrol() Then Exit Sub
            If kaydet(cbKulRef.SelectedValue) Then
                kulLogIsle(cbKulRef.SelectedValue)
                ' Any exception here, for example fKlnGrs not being set, is ignored so the form
                ' still closes.
                Try
                    If Not cls_Forms.fKlnGrs.Name = "" Then
                        cls_Forms.fKlnGrs.gSifre = txtSifreYeni.Text
                    End If

                Catch ex As Exception

                End Try
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & vbCr & "Hata fonksiyonu : btnKaydet_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Exception)
        End Try
    End Sub


    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Try
            ' On exit the other form's gSifre is cleared, so no new password is passed back;
            ' failures are ignored the same way as in btnKaydet_Click.
            If Not cls_Forms.fKlnGrs.Name = "" Then
                cls_Forms.fKlnGrs.gSifre = ""
            End If

        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

#End Region


End Class

''' <summary>
''' Holds one string, given to the constructor and exposed read-only through Data.
''' </summary>
Public Class Args
    Private desc As String
    Public Sub New(ByVal data As String)
        desc = data
    End Sub
    Public ReadOnly Property Data() As String
        Get
            Return desc
        End Get
    End Property
End Class
