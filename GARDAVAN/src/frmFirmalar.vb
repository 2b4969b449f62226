' Lists the firms that are not marked deleted, lets the user open, add or soft-delete them, and
' enables the buttons according to the current user's rights. On load the form stores itself in
' the shared fFrm, applies rights through yetkiIslem and fills the list through kayitGetir; fFrm
' is cleared again when the form is disposed. Opening and adding both go through firmaGirisCagir,
' which passes a firm reference, or 0, to frmFirmaGiris. Deleting sets Silindi to 1, closes open
' approval movements, writes a log entry and reloads the list.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class frmFirmalar
    ''' <summary>
    ''' This only ever enables buttons, so a missing right leaves a button in its designer state;
    ''' the double-click handler is attached only here, so without a view right double-clicking a
    ''' row does nothing.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) = True Then
            btnYeni.Enabled = True
            btnDetay.Enabled = True
            btnSil.Enabled = True
            AddHandler lvFirmaListe.DoubleClick, AddressOf lvFirmaListe_DoubleClick
        Else
            ' Right 2 enables both new and detail; right 1, detail only, is checked only when
            ' right 2 is missing.
            If yetkiIslemSor(AFirmaRef, AKulRef, 2, 2) = True Then
                btnYeni.Enabled = True
                btnDetay.Enabled = True
                AddHandler lvFirmaListe.DoubleClick, AddressOf lvFirmaListe_DoubleClick
            Else
                If yetkiIslemSor(AFirmaRef, AKulRef, 2, 1) = True Then
                    btnDetay.Enabled = True
                    AddHandler lvFirmaListe.DoubleClick, AddressOf lvFirmaListe_DoubleClick

                End If
            End If
            ' The delete right is checked on its own, whatever the new/detail checks returned.
            If yetkiIslemSor(AFirmaRef, AKulRef, 2, 3) = True Then
                btnSil.Enabled = True
            End If
        End If
    End Sub
    Public Sub kayitGetir()
        Dim cnn As New OleDbConnection()
        cnn.ConnectionString = cnnStr
        cnn.Open()
        ' The list is cleared before refilling so that reloading after a delete does not duplicate
        ' rows; the index i below also depends on starting from an empty list.
        lvFirmaListe.Items.Clear()
        Dim strSQl As String = "SELECT * FROM FirmaSorgu WHERE FirmaRef > 0 AND Silindi = 0 ORDER BY FirmaRef"
        Dim cmd As OleDbCommand = New OleDbCommand(strSQl, cnn)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader
        ' i is the index of the row just added, so each SubItems call targets the current firm's
        ' row.
        Dim i As Integer = 0
        Try
        Do While dr.Read()

            lvFirmaListe.Items.Add(dr("FirmaRef"))
            lvFirmaListe.Items(i).SubItems.Add(dr("FirmaAd").ToString)
            lvFirmaListe.Items(i).SubItems.Add(dr("DovizAd").ToString)
            lvFirmaListe.Items(i).SubItems.Add(dr("SubeAd").ToString)
            ' With HesapTip 0 the account is shown as stored; otherwise it is split into blocks of
            ' 4, 4, 4, 4, 4, 4 and 2 characters joined by spaces. Mid returns an empty string past
            ' the end, so "ABCDEFGH" becomes "ABCD EFGH" followed by five trailing spaces.
            If dr("HesapTip") = 0 Then
                ' strSQl is reused as a text buffer here; the command has already been built from
                ' the query.
                strSQl = dr("Hesap").ToString
            Else
                strSQl = Mid(dr("Hesap").ToString, 1, 4)
                strSQl = strSQl & " " & Mid(dr("Hesap").ToString, 5, 4)
                strSQl = strSQl & " " & Mid(dr("Hesap").ToString, 9, 4)
                strSQl = strSQl & " " & Mid(dr("Hesap").ToString, 13, 4)
                strSQl = strSQl & " " & Mid(dr("Hesap").ToString, 17, 4)
                strSQl = strSQl & " " & Mid(dr("Hesap").ToString, 21, 4)
                strSQl = strSQl & " " & Mid(dr("Hesap").ToString, 25, 2)
            End If
            lvFirmaListe.Items(i).SubItems.Add(strSQl)
            lvFirmaListe.Items(i).SubItems.Add(dr("URF").ToString)
            lvFirmaListe.Items(i).SubItems.Add(dr("Silindi").ToString)
            i += 1
        Loop
        Finally
            dr.Close()
            cmd.Dispose()
            cnn.Close()
        End Try
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' A reference of 0 asks for a new record. The child form is shown modeless inside fAna, so
    ''' this call returns at once and the list is not reloaded.
    ''' </summary>
    Private Sub firmaGirisCagir(ByVal pFirmaRef As Object)
        Dim fGiris As New frmFirmaGiris
        fGiris.pFirmaRef = pFirmaRef
        fGiris.MdiParent = fAna
        fGiris.WindowState = FormWindowState.Maximized
        fGiris.Show()
    End Sub

    Private Sub frmFirmalar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            fFrm = Me
            yetkiIslem()
            kayitGetir()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmFirmalar_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    Private Sub lvFirmaListe_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If lvFirmaListe.SelectedItems.Count = 0 Then Exit Sub
            ' Option Strict Off lets the item text convert to Integer implicitly; non-numeric text
            ' throws and is reported by the Catch below.
            Dim pRef As Integer = lvFirmaListe.SelectedItems(0).Text
            firmaGirisCagir(pRef)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : lvFirmaListe_DoubleClick()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try
    End Sub

    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            firmaGirisCagir(0)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnYeni_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try
    End Sub

    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click
        Try
            If lvFirmaListe.SelectedItems.Count = 0 Then
                MessageBox.Show("Lütfen Firma Seçiniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim Msg As String
            ' Deleting the firm the user is logged into gets a stronger warning; both prompts
            ' default to No.
            If n2l(lvFirmaListe.SelectedItems(0).Text) = AFirmaRef Then
                Msg = "Şu an bağlı olduğunuz firmayı siliyorsunuz!" & vbCr & "İşlem bittikten sonra programdan çıkıp yeni bir firma ile giriş yapmanız gerekmektedir." & vbCr & "Devam etmek istediğinizden emin misiniz!"
                If MessageBox.Show(Msg, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            Else
                Msg = "Kayıt silinecek! Devam etmek istiyor musunuz?"
                If MessageBox.Show(Msg, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            Dim cnn As New OleDbConnection
            Dim lg As New cls_Log
            lg.TabloAd = "Firma"
            lg.KulRef = AKulRef
            lg.RefNoAd = "FirmaRef"
            lg.IslemTip = 3
            lg.RefNo = n2i(lvFirmaListe.SelectedItems(0).Text)
            cnn.ConnectionString = cnnStr
            cnn.Open()
            ' This is a soft delete: the row remains, but kayitGetir's Silindi = 0 filter hides
            ' it.
            Dim strSQl As String = "UPDATE Firma SET Silindi = 1 WHERE FirmaRef = " & n2i(lvFirmaListe.SelectedItems(0).Text)
            Dim cmd As OleDbCommand = New OleDbCommand(strSQl, cnn)
            Try
                cmd.ExecuteNonQuery()
                ' Approval movements are closed only when firmaOnayAcikAdet reports open ones for
                ' this firm.
                If firmaOnayAcikAdet(n2i(lvFirmaListe.SelectedItems(0).Text)) <> 0 Then firmaOnayHrkKapat(n2i(lvFirmaListe.SelectedItems(0).Text))
            Catch
                cmd.Dispose()
                cnn.Close()
                Throw
            End Try
            ' After deleting the active firm, AFirmaRef is reset to 0 and fAna.acilis is called.
            If AFirmaRef = n2l(lvFirmaListe.SelectedItems(0).Text) Then
                AFirmaRef = 0
                fAna.acilis()
            End If
            Try
                cmd.Dispose()
                cnn.Close()
                cnn = Nothing
            Catch ex As Exception
            Finally
                lg.logYukle()
                kayitGetir()
            End Try

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnSil_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try
    End Sub

    Private Sub btnDetay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetay.Click
        Try
            If lvFirmaListe.SelectedItems.Count = 0 Then Exit Sub

            Dim pRef As Integer = lvFirmaListe.SelectedItems(0).Text
            firmaGirisCagir(pRef)

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnDetay_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.LogError)
        End Try
    End Sub

    Private Sub frmFirmalar_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Clears the shared reference set in frmFirmalar_Load so other code no longer reaches the
        ' disposed form.
        fFrm = Nothing
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SendKeys.Send("%")
    End Sub

End Class
