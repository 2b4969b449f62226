' Manages the SaticiGrup rows in a ListView: it lists them and lets the user add, rename, revive
' and soft-delete them, and each saved change is also written through cls_Log. On load the form
' registers itself in cls_Forms.fStcGrp, enables buttons by permission and fills the list. The
' Disposed handler clears that field again. Selecting a row copies its ref and name into the two
' text boxes, and those boxes are the state that save and delete read. An empty ref box means save
' inserts or revives a group by name. Sorting reloads from the database rather than sorting in
' memory.
Imports System.Data.OleDb
Imports CysaRo
Public Class frmSaticiGrup

    ''' <summary>
    ''' Sort direction for column clicks, where True means DESC. One flag serves all columns, so
    ''' clicking a different column still flips the direction.
    ''' </summary>
    Private siraTip As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

#Region "Form_Functions"

    ''' <summary>
    ''' Buttons are only ever enabled here, never disabled, so users without a right keep the state
    ''' the designer gave them. Admins get all three buttons. Other users get New and Save from
    ''' right (4, 2) and Delete from right (4, 3).
    ''' </summary>
    Private Sub yetkiIslem()
        'Bu Fonksiyon Yetki Sorgular ve yetkisi olmayan işlemleri engeller
        If kulAdminMi(AKulRef) Then
            btnYeni.Enabled = True
            btnKaydet.Enabled = True
            btnSil.Enabled = True
        Else
            If yetkiIslemSor(AFirmaRef, AKulRef, 4, 2) Then
                btnYeni.Enabled = True
                btnKaydet.Enabled = True
            End If

            If yetkiIslemSor(AFirmaRef, AKulRef, 4, 3) Then
                btnSil.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from the database, so any unsaved list-only changes are lost. pSira
    ''' is a zero-based ListView column index. The default of 1 sorts by name, ascending.
    ''' </summary>
    Private Sub lvStcGrupDoldur(Optional ByVal pSira As Integer = 1, Optional ByVal pSiraTip As Boolean = False)
        Dim cnn As New OleDbConnection
        Dim adptr As OleDbDataAdapter
        Dim dst As New DataSet
        Dim SQL As String
        Dim i As Integer

        cnn.ConnectionString = cnnStr
        cnn.Open()

        dst.Tables.Add("SaticiGrup")

        ' Soft-deleted rows are left out, and so are refs of 0 or below. 0 is also the value
        ' silStcGrup writes into Satici when a group is deleted.
        SQL = "SELECT SaticiGrupRef, SaticiGrupAd, Silindi FROM SaticiGrup WHERE Silindi = 0 AND SaticiGrupRef > 0"
        ' SQL ORDER BY ordinals are 1-based, so the column index is shifted. Column 0 gives ORDER
        ' BY 1 (SaticiGrupRef) and column 1 gives ORDER BY 2 (SaticiGrupAd). Only an Integer is
        ' concatenated here.
        SQL = SQL & " ORDER BY " & CStr(pSira + 1)
        If pSiraTip Then
            SQL = SQL & " DESC"
        Else
            SQL = SQL & " ASC"
        End If
        adptr = New OleDbDataAdapter(SQL, cnn)
        ' The connection is opened before the Try, so an Open failure goes straight to the
        ' caller's handler. A Fill failure still closes the connection in Finally.
        Try
            adptr.Fill(dst.Tables("SaticiGrup"))
        Finally
            adptr.Dispose()
            cnn.Close()
        End Try

        ' After Clear, item index i matches row index i, which is why Items(i) can be addressed
        ' right after Add. The Silindi subitem is always 0 because of the WHERE clause.
        lvStcGrup.Items.Clear()

        With dst.Tables("SaticiGrup")
            For i = 0 To .Rows.Count - 1
                lvStcGrup.Items.Add(.Rows(i).Item("SaticiGrupRef").ToString)
                lvStcGrup.Items(i).SubItems.Add(.Rows(i).Item("SaticiGrupAd").ToString)
                lvStcGrup.Items(i).SubItems.Add(.Rows(i).Item("Silindi").ToString)
            Next
        End With
    End Sub

    Private Sub temizle()
        txtSaticiGrupRef.Text = ""
        txtSaticiGrupAd.Text = ""
    End Sub

    ''' <summary>
    ''' Linear search on the first column's text, parsed as Long. It returns -1 when no item
    ''' matches. CLng throws if an item's text is not numeric.
    ''' </summary>
    Private Function lvStcGrupIndexbul(ByVal pGrpRef As Long) As Integer
        Dim X As Integer

        For X = 0 To lvStcGrup.Items.Count - 1
            If pGrpRef = CLng(lvStcGrup.Items(X).Text) Then
                Return X
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Soft-deletes the group shown in txtSaticiGrupRef and unlinks its Satici rows inside one
    ''' transaction. It then removes the list item, clears the boxes and writes the log. Any
    ''' database error rolls back and is rethrown to btnSil_Click. It expects the group to be
    ''' present in the list, because an index of -1 at Items() would throw after the commit.
    ''' </summary>
    Private Sub silStcGrup()
        'Satıcı Grup silme işlemi gerçekleştiriliyor
        Dim cnn As New OleDbConnection
        Dim oCmd As OleDbCommand
        Dim op As String
        Dim lvItemIndx As Integer
        Dim tr As OleDbTransaction = Nothing
        Dim oLog As New cls_Log

        oLog.TabloAd = "SaticiGrup"
        oLog.KulRef = AKulRef
        oLog.RefNoAd = "SaticiGrupRef"
        oLog.IslemTip = 3
        ' CInt throws before any database work if the ref box does not hold a number.
        oLog.RefNo = CInt(txtSaticiGrupRef.Text)
        cnn.ConnectionString = cnnStr
        cnn.Open()
        Try
            tr = cnn.BeginTransaction()
            op = "UPDATE SaticiGrup SET Silindi = 1 WHERE SaticiGrupRef = ?"
            oCmd = New OleDbCommand(op, cnn)
            oCmd.Transaction = tr
            oCmd.Parameters.AddWithValue("?", CInt(txtSaticiGrupRef.Text))
            oCmd.ExecuteNonQuery()

            ' The command and its parameter are reused, so the same group ref applies to this
            ' second update.
            op = "UPDATE Satici SET SaticiGrupRef = 0 WHERE SaticiGrupRef = ?"
            oCmd.CommandText = op
            oCmd.ExecuteNonQuery()
            tr.Commit()

            oCmd.Dispose()
        Catch
            If tr IsNot Nothing Then tr.Rollback()
            Throw
        Finally
            cnn.Close()
        End Try
        cnn = Nothing

        ' The UI and log steps run only after the commit succeeds. A rolled-back delete therefore
        ' leaves the list and boxes untouched.
        lvItemIndx = lvStcGrupIndexbul(CInt(txtSaticiGrupRef.Text))
        lvStcGrup.Items(lvItemIndx).Remove()
        temizle()

        oLog.logYukle()

    End Sub

    ''' <summary>
    ''' Counts Satici rows that point at the group in either of two states: not deleted with Onay
    ''' other than 2, or deleted with Onay 2. It returns False only when such rows exist and the
    ''' user answers No. With no rows, or a Yes answer, it returns True.
    ''' </summary>
    Private Function silKontrol(ByVal pGrpRef As Integer) As Boolean
        'Bu Fonksiyon Satıcı Grupları Silmeden önce aynı grubu kullanan satıcı olup olmadığını kontrol eder.
        'Eğer satıcı var ise kullanıcıya bir mesajla bildirir. Kullanıcı işleme devam ederse satıcıların
        'grupları boş olacaktır..

        Dim cnn As New OleDbConnection
        Dim SQL As String
        Dim oCmd As OleDbCommand
        Dim cevap As MsgBoxResult
        Dim kontrol As Boolean = True

        cnn.ConnectionString = cnnStr
        cnn.Open()

        SQL = "SELECT COUNT(*) FROM Satici WHERE SaticiGrupRef = ?"
        SQL = SQL & " AND ((Silindi = 0 AND Onay <> " & CStr(2) & ") OR (Silindi = 1 AND Onay = " & CStr(2) & "))"

        oCmd = New OleDbCommand(SQL, cnn)
        oCmd.Parameters.AddWithValue("?", pGrpRef)

        Try
            If n2l(oCmd.ExecuteScalar) > 0 Then
                SQL = "Bu Satıcı Grubunu kullanan Satıcı kayıtları var." & vbCr
                SQL = SQL & "Devam etmek istediğinizden emin misiniz?"
                ' Button2 makes No the default, so pressing Enter cancels the delete.
                cevap = MessageBox.Show(SQL, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                ' MessageBox.Show returns DialogResult, which is compared here with MsgBoxResult.
                ' Both enums give No the value 7, so the comparison matches.
                If cevap = MsgBoxResult.No Then
                    kontrol = False
                End If
            End If
        Finally
            oCmd.Dispose()
            cnn.Close()
        End Try
        cnn = Nothing

        Return kontrol
    End Function

#End Region

#Region "Form"

    Private Sub frmSaticiGrup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Registered globally while open. frmSaticiGrup_Disposed sets the field back to
            ' Nothing.
            cls_Forms.fStcGrp = Me
            yetkiIslem()
            lvStcGrupDoldur()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : frmSaticiGrup_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub lvStcGrup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvStcGrup.SelectedIndexChanged
        'Seçili satırdaki item değerleri text boxlara aktarılıyor
        Try
            ' This event also fires when the selection is cleared, which leaves no selected item
            ' to read.
            If lvStcGrup.SelectedItems.Count = 0 Then Exit Sub
            txtSaticiGrupRef.Text = CStr(lvStcGrup.SelectedItems(0).Text)
            txtSaticiGrupAd.Text = CStr(lvStcGrup.SelectedItems(0).SubItems(1).Text)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : lvStcGrup_SelectedIndexChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''----------------------------------------------------------------------------------------------------
    ''   Fonksiyon        : btnCikis_Click
    ''
    ''   Arguman          : sender , e
    ''
    ''   Dönen değer     : --
    ''
    ''   Fonksiyonun Kullanım Yeri
    ''   Form_Name        : frmSaticiGrup
    ''   Olay             : Çıkış Butonun tıklama işlevi 
    ''   Tetikleme        : Çıkış butonuna kullanıcı tarafından bir tıklama yapıldığında 
    ''
    ''   Fonksiyonun Amacı
    ''                    : Bu işlev kullanıcı tarafından btnÇıkış'a basılarak arayüzün kapatılması için kullanılır
    ''                    : Arayüzün kapatılması tetiklenir
    ''   Fonksiyon kapsamında tanımlanan nesneler:
    ''                      - 
    ''
    ''----------------------------------------------------------------------------------------------------

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    ''----------------------------------------------------------------------------------------------------
    ''   Fonksiyon        : btnYeni_Click
    ''
    ''   Arguman          : sender , e
    ''
    ''   Dönen değer     : --
    ''
    ''   Fonksiyonun Kullanım Yeri
    ''   Form_Name        : frmSaticiGrup
    ''   Olay             : Yeni Butonun tıklama işlevi 
    ''   Tetikleme        : Yeni butonuna kullanıcı tarafından bir tıklama yapıldığında 
    ''
    ''   Fonksiyonun Amacı
    ''                    : Bu işlev kullanıcı tarafından textbox alanlarını temizleyip, yeni bir grup 
    ''                    : girişi yapması için kullanılır. 
    ''   Fonksiyon kapsamında tanımlanan nesneler:
    ''                      - 
    ''
    ''----------------------------------------------------------------------------------------------------


    Private Sub btnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYeni.Click
        Try
            ' An empty ref box is what makes btnKaydet_Click take the insert-or-revive path.
            temizle()
            txtSaticiGrupAd.Focus()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : btnYeni_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' With an empty ref box, it looks the name up. An existing row is revived with Silindi = 0 and
    ''' keeps its ref. Otherwise a new ref comes from SonnumVer and the row is inserted. With a ref
    ''' present, it updates the name and clears Silindi. The list is then patched in place rather
    ''' than reloaded.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Dim cnn As OleDbConnection = Nothing
        Dim SQL As String
        Dim oCmd As OleDbCommand
        Dim oLog As cls_Log
        Dim reader As OleDbDataReader = Nothing
        Dim yenimi As Boolean
        Dim adEkle As Boolean = False
        Dim lvIndex As Integer

        Try
            If txtSaticiGrupAd.Text = "" Then
                MessageBox.Show("Lütfen Grup Adı giriniz!", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            cnn = New OleDbConnection
            oCmd = New OleDbCommand
            oLog = New cls_Log
            oLog.TabloAd = "SaticiGrup"
            oLog.KulRef = AKulRef
            oLog.RefNoAd = "SaticiGrupRef"

            cnn.ConnectionString = cnnStr
            cnn.Open()

            oCmd.Connection = cnn

            'Eğer yeni bir kayıt işlemi ise
            If txtSaticiGrupRef.Text = "" Then
                SQL = "SELECT * FROM SaticiGrup WHERE SaticiGrupAd = ?"
                oCmd.CommandText = SQL
                ' Apostrophes become spaces in both the lookup and the insert, so they compare
                ' alike. For example, O'Neil is searched for and stored as O Neil.
                oCmd.Parameters.AddWithValue("?", Replace(txtSaticiGrupAd.Text, "'", " "))
                reader = oCmd.ExecuteReader
                If reader.Read Then
                    ' yenimi is set only when the matched row was deleted and so is absent from
                    ' the list. An active match just gets its existing item selected further down.
                    If reader.Item("Silindi").ToString = "1" Then
                        yenimi = True
                    End If
                    SQL = "UPDATE SaticiGrup SET Silindi = 0"
                    SQL = SQL & " WHERE SaticiGrupRef = ?"
                    txtSaticiGrupRef.Text = reader.Item("SaticiGrupRef").ToString
                    oLog.IslemTip = 2
                Else

                    yenimi = True

                    txtSaticiGrupRef.Text = CStr(SonnumVer("SaticiGrup"))
                    SQL = "INSERT INTO SaticiGrup (SaticiGrupRef, SaticiGrupAd)"
                    SQL = SQL & " VALUES (?, ?)"
                    adEkle = True

                    oLog.IslemTip = 1

                End If

                ' The reader must be closed before ExecuteNonQuery runs on the same connection.
                reader.Close()

                oCmd.Parameters.Clear()
                ' OleDb binds ? placeholders by position. The UPDATE takes only the ref, while the
                ' INSERT takes the ref and then the name.
                oCmd.Parameters.AddWithValue("?", CInt(txtSaticiGrupRef.Text))
                If adEkle Then
                    oCmd.Parameters.AddWithValue("?", Replace(txtSaticiGrupAd.Text, "'", " "))
                End If

            Else 'Eğer mevcut kaydın düzeltme işlemi var ise
                yenimi = False

                SQL = "UPDATE SaticiGrup SET"
                SQL = SQL & " SaticiGrupAd = ?,"
                SQL = SQL & " Silindi = 0"
                SQL = SQL & " WHERE SaticiGrupRef = ?"

                oCmd.Parameters.Clear()
                oCmd.Parameters.AddWithValue("?", Replace(txtSaticiGrupAd.Text, "'", " "))
                oCmd.Parameters.AddWithValue("?", CInt(txtSaticiGrupRef.Text))

                oLog.IslemTip = 2

            End If

            oLog.RefNo = CLng(txtSaticiGrupRef.Text)

            oCmd.CommandText = SQL
            oCmd.ExecuteNonQuery()

            ' A new or revived group is appended at the end rather than in sort order. The index
            ' is the count before Add, for example 5 items give index 5.
            If yenimi Then

                lvIndex = lvStcGrup.Items.Count
                lvStcGrup.Items.Add(txtSaticiGrupRef.Text)
                lvStcGrup.Items(lvIndex).SubItems.Add(txtSaticiGrupAd.Text)
                ' Selecting the item raises SelectedIndexChanged, which refills the boxes. temizle
                ' then empties them again.
                lvStcGrup.Items(lvIndex).Selected = True
            Else
                lvIndex = lvStcGrupIndexbul(CInt(txtSaticiGrupRef.Text))
                If lvIndex > -1 Then
                    lvStcGrup.Items(lvIndex).Selected = True
                    lvStcGrup.Items(lvIndex).Text = txtSaticiGrupRef.Text
                    lvStcGrup.Items(lvIndex).SubItems(1).Text = txtSaticiGrupAd.Text
                End If
            End If

            oCmd.Dispose()
            cnn.Close()
            cnn = Nothing

            oLog.logYukle()

            ' With the boxes cleared, the next Save is treated as a new entry.
            temizle()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : btnKaydet_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        Finally
            ' This cleanup covers failures part-way through. On success cnn is already Nothing and
            ' the reader is already closed.
            If reader IsNot Nothing Then reader.Close()
            If cnn IsNot Nothing Then cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Two confirmations are used: a general one here, and silKontrol's, which is asked only when
    ''' Satici rows use the group.
    ''' </summary>
    Private Sub btnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSil.Click

        Dim SQL As String
        Dim cevap As MsgBoxResult

        Try
            If txtSaticiGrupRef.Text = "" Then Exit Sub

            SQL = "Seçtiğiniz Satıcı Grubu Silinecek!" & vbCr
            SQL = SQL & "Devam etmek istiyor musunuz!"

            cevap = MessageBox.Show(SQL, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If cevap = MsgBoxResult.No Then Exit Sub

            If silKontrol(CInt(txtSaticiGrupRef.Text)) = False Then Exit Sub
            silStcGrup()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : btnSil_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub

    Private Sub frmSaticiGrup_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fStcGrp = Nothing
    End Sub

    Private Sub lvStcGrup_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvStcGrup.ColumnClick
        Try
            siraTip = Not siraTip
            ' e.Column is the zero-based column index passed on as pSira. Each click toggles
            ' siraTip before reloading.
            lvStcGrupDoldur(CInt(e.Column.ToString), siraTip)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : lvStcGrup_ColumnClick()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

#End Region


End Class
