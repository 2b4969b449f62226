' Shows the users of the Kullanicilar table that are not marked deleted in a ListView, and lets
' the operator open, add or soft-delete them. Load registers the form in cls_Forms.fKln, applies
' permissions through yetkiIslem, then fills the list with kayitGetir. Adding and editing go
' through KullaniciGirisCagir, which opens the entry dialog modally and reloads the list after it
' closes. Deleting sets Silindi instead of removing the row, writes a cls_Log record, and resets
' the session when the current user deletes themself. Disposal clears the cls_Forms reference.
Imports System.Data.OleDb
Imports CysaRo
Public Class frmKullanicilar
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

#End Region
    Private Sub yetkiIslem()
        ' Buttons are only ever enabled here; for a non-admin nothing changes, so the buttons keep
        ' the state they already had.
        If kulAdminMi(AKulRef) Then
            btnYeni.Enabled = True
            btnSil.Enabled = True
        End If
    End Sub
    Private Sub kayitGetir()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim sConnection As New OleDbConnection()
        Dim sSQL As String
        Dim I As Integer

        lvKullaniciListe.Items.Clear()
        sConnection.ConnectionString = cnnStr
        sConnection.Open()

        ' KulRef > 0 leaves out rows whose reference is zero or negative, and Silindi = 0 hides
        ' soft-deleted users.
        sSQL = "SELECT * FROM Kullanicilar WHERE Silindi = 0 AND KulRef > 0 ORDER BY KulRef"

        cmd = New OleDbCommand(sSQL, sConnection)
        ' The Finally block closes the command and connection even if reading fails; the exception
        ' still reaches the caller's handler.
        Try
        dr = cmd.ExecuteReader()

        I = 0
        While dr.Read() = True
            ' The first column holds KulRef as text, which the delete, detail and double-click
            ' handlers later read back as the user reference.
            Me.lvKullaniciListe.Items.Add(dr("KulRef"))
            Me.lvKullaniciListe.Items(I).SubItems.Add(dr("KulAd").ToString)
            ' The password column always shows a fixed mask, whatever is stored.
            Me.lvKullaniciListe.Items(I).SubItems.Add("********")
            Me.lvKullaniciListe.Items(I).SubItems.Add(dr("AdSoyad").ToString)
            Me.lvKullaniciListe.Items(I).SubItems.Add(dr("Silindi").ToString)

            ' Only a KulGrup of exactly "1" is labelled as administrator; any other value leaves
            ' the column empty.
            If dr("KulGrup").ToString = "1" Then
                Me.lvKullaniciListe.Items(I).SubItems.Add("Yönetici")
            Else
                Me.lvKullaniciListe.Items(I).SubItems.Add("")
            End If

            I = I + 1
        End While
        dr.Close()
        Finally
        cmd.Dispose()
        sConnection.Close()
        End Try
        sConnection = Nothing
    End Sub
    ''' <summary>
    ''' A pKulRef of 0 comes from the new-user button, while an existing reference comes from the
    ''' selected row. The list is reloaded after the modal dialog closes so that its changes appear.
    ''' </summary>
    Private Sub KullaniciGirisCagir(ByVal pKulRef)
        Dim findlg As New frmKullaniciGiris
        findlg.pKulRef = pKulRef
        findlg.ShowDialog()
        findlg.Dispose()
        kayitGetir()
    End Sub
    Private Sub frmKullanicilar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Stores this form in the shared cls_Forms slot; the Disposed handler clears it again.
            cls_Forms.fKln = Me
            yetkiIslem()
            kayitGetir()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmKullanicilar_Load()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        Try
            If lvKullaniciListe.SelectedItems.Count = 0 Then
                MessageBox.Show("Lütfen Kullanıcı Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Example: if the selected row shows 5 and AKulRef is 5, the self-deletion warning is
            ' shown, with No as the default button.
            If n2i(lvKullaniciListe.SelectedItems(0).Text) = AKulRef Then
                If MessageBox.Show("Şu an bağlı olduğunuz Kullanıcıyı siliyorsunuz!" & vbCr & _
                                    "İşlem bittikten sonra programdan çıkıp yeni bir kullanıcı ile giriş yapmanız gerekmektedir." & vbCr & _
                                    "Devam etmek istediğinizden emin misiniz!", "WELVETO İLETİ - DİKKAT", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            Else
                ' Example: a non-admin user 3 selecting admin user 5 is stopped here. An admin may
                ' delete anyone after confirming.
                If Not kulAdminMi(AKulRef) And kulAdminMi(CInt(lvKullaniciListe.SelectedItems(0).Text)) Then
                    MessageBox.Show("Admin yetkisindeki kullanıcıyı Ancak Admin olan kullanıcı silebilir!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If MessageBox.Show("Kayıt silinecek! Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            End If
            Dim sConnection As New OleDbConnection()
            Dim cmd As OleDbCommand
            Dim sSQL As String
            Dim pLog As New cls_Log()

            pLog.TabloAd = "Kullanicilar"
            pLog.KulRef = AKulRef
            pLog.RefNoAd = "KulRef"
            pLog.IslemTip = IslemTipi.Sil
            pLog.RefNo = n2i(lvKullaniciListe.SelectedItems(0).Text)

            ' A soft delete: the row stays and is only hidden by kayitGetir's Silindi = 0 filter.
            sSQL = "UPDATE Kullanicilar SET Silindi = 1 WHERE KulRef = " & n2i(lvKullaniciListe.SelectedItems(0).Text)

            sConnection.ConnectionString = cnnStr
            sConnection.Open()

            cmd = New OleDbCommand(sSQL, sConnection)
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Dispose()
                sConnection.Close()
            End Try
            sConnection = Nothing

            ' The log is written only after the update succeeds; an exception jumps to the Catch
            ' block, and nothing is logged.
            pLog.logYukle()
            ' When the deleted user is the current one, AKulRef is reset to 0 and
            ' cls_Forms.fAna.acilis is called.
            If AKulRef = n2i(lvKullaniciListe.SelectedItems(0).Text) Then
                AKulRef = 0
                cls_Forms.fAna.acilis()
            End If
            ' The row is removed from the list directly instead of being reloaded from the
            ' database.
            lvKullaniciListe.SelectedItems(0).Remove()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnSil_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            KullaniciGirisCagir(0)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnYeni_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub btnDetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetay.Click
        Try
            ' With no selection the click does nothing, with no warning, unlike the delete button.
            If lvKullaniciListe.SelectedItems.Count = 0 Then Exit Sub
            KullaniciGirisCagir(CInt(lvKullaniciListe.SelectedItems(0).Text))
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnDetay_Click()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub lvKullaniciListe_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvKullaniciListe.DoubleClick
        Try
            If lvKullaniciListe.SelectedItems.Count = 0 Then Exit Sub
            KullaniciGirisCagir(CInt(lvKullaniciListe.SelectedItems(0).Text))
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : lvKullaniciListe_DoubleClick()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub


    Private Sub frmKullanicilar_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the shared reference so that cls_Forms.fKln never points at a disposed form.
        cls_Forms.fKln = Nothing
    End Sub

End Class
