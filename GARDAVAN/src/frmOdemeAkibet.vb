' Imports a fixed-width payment-result file into the ODEME_AKIBET table, lists its detail records,
' and on request copies each record's status code onto matching OdemeDetay rows. On load the form
' enables buttons by permission, loads the field layout for file type TOA into dsDsn, and adds
' four Akibet codes when none of them exist. btnOnizleme must run before btnKaydet. It empties and
' refills ODEME_AKIBET from the chosen file, parsing each line through the layout. It then fills
' the list view and sets lblURF, which btnKaydet compares before running one joined UPDATE over
' whatever ODEME_AKIBET currently holds. Two further buttons open transfer forms as MDI children.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports CysaRo

Public Class frmOdemeAkibet
    ''' <summary>
    ''' Holds the DosyaDesen layout rows (one per field: record letter, name, start, length, value
    ''' type) that akibetRowYarat uses to cut each file line. It is filled once on load and reused
    ''' for every preview.
    ''' </summary>
    Dim dsDsn As New DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only ever enables buttons, never disables them, so any button not enabled here keeps its
    ''' designer state. An admin gets all three buttons. Otherwise btnKaydet and the two transfer
    ''' buttons depend on two separate permission checks.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then         'ADMIN YETKİSİ
            btnKaydet.Enabled = True
            btnFtpCagir.Enabled = True
            btnsFtp.Enabled = True
        Else
            If yetkiIslemSor(AFirmaRef, AKulRef, 3, 2) Then
                btnKaydet.Enabled = True
            End If
            If yetkiIslemSor(AFirmaRef, AKulRef, 3, 7) Then
                btnFtpCagir.Enabled = True
                btnsFtp.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the layout rows for one file type to dsDsn, ordered by start column. It must run
    ''' before any preview, because akibetRowYarat reads the DosyaDesen table it creates.
    ''' </summary>
    Private Sub dsDsnYarat(ByVal pDosyaTip As String)
        Dim tmpCmd As System.Data.OleDb.OleDbDataAdapter
        Dim tmpCnn As New System.Data.OleDb.OleDbConnection
        Dim SqlStr As String

        tmpCnn.ConnectionString = cnnStr
        tmpCnn.Open()

        SqlStr = "SELECT * FROM DosyaDesen WHERE DosyaTip = ? ORDER BY Baslangic"
        tmpCmd = New System.Data.OleDb.OleDbDataAdapter(SqlStr, tmpCnn)
        ' OleDb binds parameters by position, so the "?" name is only a placeholder and the file
        ' type fills the single marker.
        tmpCmd.SelectCommand.Parameters.AddWithValue("?", pDosyaTip)
        tmpCmd.Fill(dsDsn, "DosyaDesen")
        tmpCmd.Dispose()

        tmpCnn.Close()
        tmpCnn = Nothing
    End Sub

    ''' <summary>
    ''' Fills pDr from one fixed-width line. It uses only the layout rows whose AlanTipi equals the
    ''' line's first character, so B, D and T lines each set their own columns. Columns of other
    ''' record types are left unset.
    ''' </summary>
    Private Sub akibetRowYarat(ByRef pDr As DataRow, _
                             ByVal pTmp As String)

        Dim dv As DataView
        Dim i As Integer

        dv = New DataView
        dv.Table = dsDsn.Tables("DosyaDesen")
        ' The record letter is concatenated straight into the filter. A line starting with a
        ' character that matches no layout row produces an empty view and leaves the row
        ' untouched.
        dv.RowFilter = "AlanTipi = '" + Mid(pTmp, 1, 1) + "'"
        dv.Sort = "Baslangic"

        ' Each field is Mid(line, Baslangic, Uzunluk), with a 1-based start. For example, start 10
        ' and length 5 takes characters 10 to 14. A line shorter than the start yields an empty
        ' string, which becomes 0 or "" below.
        For i = 0 To dv.Count - 1

            ' Number fields have commas turned into dots before Val, because Val reads only a dot
            ' as the decimal separator. For example, "  12,50" becomes 12.5. Val also stops at the
            ' first non-numeric character, and it returns 0 for blanks.
            If dv.Item(i).Item("DegTipi") = "Number" Then
                pDr.Item(dv.Item(i).Item("AlanAdi").ToString) = Val(Replace(Mid(pTmp, CInt(dv.Item(i).Item("Baslangic")), CInt(dv.Item(i).Item("Uzunluk"))), ",", "."))
            Else
                ' Text fields are trimmed, so space padding in the fixed-width columns is dropped
                ' before storing.
                pDr.Item(dv.Item(i).Item("AlanAdi").ToString) = Trim(Mid(pTmp, CInt(dv.Item(i).Item("Baslangic")), CInt(dv.Item(i).Item("Uzunluk"))))
            End If

        Next

        dv.Dispose()

    End Sub

    ''' <summary>
    ''' Replaces the entire contents of ODEME_AKIBET with the detail lines of pDosya. Each inserted
    ''' row also carries the header and total values. The file is read with the system default ANSI
    ''' encoding.
    ''' </summary>
    Private Sub dosyayiYukle(ByVal pDosya As String)
        Dim tmpCmd As System.Data.OleDb.OleDbDataAdapter
        Dim tmpCnn As New System.Data.OleDb.OleDbConnection
        Dim scb As OleDbCommandBuilder
        Dim scm As OleDbCommand
        Dim akibetrow, akibetrowO, akibetrowT As DataRow

        Dim tmpKayitTip As String

        Dim dsDosya As New DataSet
        Dim rowNo As Integer
        Dim oFileReader As System.IO.StreamReader = Nothing

        tmpCnn.ConnectionString = cnnStr
        tmpCnn.Open()
        Try

        ' Clears the previous import first, so ODEME_AKIBET only ever holds the most recently
        ' previewed file.
        scm = New OleDbCommand("DELETE * FROM ODEME_AKIBET", tmpCnn)
        scm.ExecuteNonQuery()

        ' Selecting from the now-empty table gives an empty DataTable with the right schema. The
        ' same adapter is reused by the command builder below.
        tmpCmd = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM ODEME_AKIBET", tmpCnn)
        tmpCmd.Fill(dsDosya, "OdemeAkibet")

        oFileReader = New System.IO.StreamReader(pDosya, System.Text.Encoding.Default)
        Dim tmp As String

        ' Only D lines become rows. For B and T lines, the last occurrence in the file is kept for
        ' the copy below. Lines with any other first character are ignored.
        While oFileReader.Peek() >= 0
            tmp = oFileReader.ReadLine()
            tmpKayitTip = Mid(tmp, 1, 1)

            If tmpKayitTip = "B" Then   'BASLIK
                akibetrowO = dsDosya.Tables("OdemeAkibet").NewRow
                akibetRowYarat(akibetrowO, tmp)
            ElseIf tmpKayitTip = "D" Then 'DETAY
                akibetrow = dsDosya.Tables("OdemeAkibet").NewRow
                akibetRowYarat(akibetrow, tmp)
                dsDosya.Tables("OdemeAkibet").Rows.Add(akibetrow)
            ElseIf tmpKayitTip = "T" Then 'TOPLAM
                akibetrowT = dsDosya.Tables("OdemeAkibet").NewRow
                akibetRowYarat(akibetrowT, tmp)
            End If
        End While

        oFileReader.Close()

        ' Stamps every detail row with the header's URF, date and record type and with the
        ' trailer's record count. This expects a B and a T line to be present whenever the file
        ' has D lines, since the values are read from those rows.
        For rowNo = 0 To dsDosya.Tables("OdemeAkibet").Rows.Count - 1
            dsDosya.Tables("OdemeAkibet").Rows(rowNo).Item("B_KayitTipi") = akibetrowO.Item("B_KayitTipi")
            dsDosya.Tables("OdemeAkibet").Rows(rowNo).Item("B_URF") = akibetrowO.Item("B_URF")
            dsDosya.Tables("OdemeAkibet").Rows(rowNo).Item("B_DosyaTarih") = akibetrowO.Item("B_DosyaTarih")
            dsDosya.Tables("OdemeAkibet").Rows(rowNo).Item("T_KayitTipi") = akibetrowT.Item("T_KayitTipi")
            dsDosya.Tables("OdemeAkibet").Rows(rowNo).Item("T_ToplamKayit") = akibetrowT.Item("T_ToplamKayit")
        Next

        ' The command builder derives the INSERT from the SELECT above. All rows are new, so
        ' Update issues only inserts.
        scb = New OleDbCommandBuilder(tmpCmd)

        tmpCmd.InsertCommand = scb.GetInsertCommand()
        tmpCmd.UpdateCommand = scb.GetUpdateCommand()
        tmpCmd.Update(dsDosya.Tables("OdemeAkibet"))

        tmpCmd.Dispose()

        dsDosya.Dispose()

        scb.Dispose()
        scm.Dispose()
        Finally
            If oFileReader IsNot Nothing Then oFileReader.Close()
            tmpCnn.Close()
        End Try
        tmpCnn = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the list view from the ODEME_AKIBET_Source query, one item per row. It also sets
    ''' the date and URF labels; these end up holding the values of the last row read.
    ''' </summary>
    Private Sub lvOdemeAkibet_Doldur()
        Dim tmpCnn As New OleDbConnection
        Dim tmpCmd As OleDbCommand
        Dim tmpDR As OleDbDataReader
        Dim rowNo As Integer = 0

        lvOdemeAkibet.Items.Clear()
        tmpCnn.ConnectionString = cnnStr
        tmpCnn.Open()

        ' The data reader is opened before the Try, and the Finally closes the reader and the
        ' connection even if a row fails to display.
        tmpCmd = New OleDbCommand("SELECT * FROM ODEME_AKIBET_Source", tmpCnn)
        tmpDR = tmpCmd.ExecuteReader

        Try
        While tmpDR.Read

            ' D_IslemTarihi is read as day, month and year in positions 1-2, 3-4 and 5-8, and
            ' shown with dots in between. An empty value clears the label.
            If tmpDR.Item("D_IslemTarihi").ToString = "" Then
                lblOdemeTarih.Text = ""
            Else
                lblOdemeTarih.Text = Mid(tmpDR.Item("D_IslemTarihi").ToString, 1, 2) + "." + Mid(tmpDR.Item("D_IslemTarihi").ToString, 3, 2) + "." + Mid(tmpDR.Item("D_IslemTarihi").ToString, 5, 4)
            End If

            ' lblURF is later compared with the active company's URF in btnKaydet, so that check
            ' uses the URF from this preview.
            lblURF.Text = CStr(n2d(tmpDR.Item("B_URF").ToString))
            With lvOdemeAkibet
                ' rowNo always equals the index of the item just added, because the list was
                ' cleared first and one item is added per row. And binds tighter than OrElse, so
                ' the red test is (code not 00 and not 01) or an empty OdemeDetayRef.
                .Items.Add(tmpDR.Item("OdemeRef").ToString)

                'DurumKodu  00 - (Basarılı) ya da blank degil ise HATALI KAYIT Olarak isaretle
                If tmpDR.Item("D_DurumKodu").ToString <> "00" And tmpDR.Item("D_DurumKodu").ToString <> "01" OrElse tmpDR.Item("OdemeDetayRef").ToString = "" Then
                    .Items(rowNo).ForeColor = Color.Red
                End If

                .Items(rowNo).SubItems.Add(tmpDR.Item("OdemeDetayRef").ToString)    'ITEMS(i).SUBITEMS(j)
                .Items(rowNo).SubItems.Add(tmpDR.Item("AkibetAd").ToString)
                .Items(rowNo).SubItems.Add(tmpDR.Item("D_SaticiNo").ToString)
                .Items(rowNo).SubItems.Add(tmpDR.Item("D_AliciAdi").ToString)
                .Items(rowNo).SubItems.Add(tmpDR.Item("D_KarsiBankaKodu").ToString)
                .Items(rowNo).SubItems.Add(tmpDR.Item("BankaAd").ToString)
                .Items(rowNo).SubItems.Add(tmpDR.Item("D_KarsiSubeKodu").ToString)
                .Items(rowNo).SubItems.Add(tmpDR.Item("SubeAd").ToString)
                .Items(rowNo).SubItems.Add(tmpDR.Item("D_KarsiHesapNo").ToString)
                ' The amount goes through n2d and is shown with thousands separators and two
                ' decimals, in the current culture's symbols.
                .Items(rowNo).SubItems.Add(Format(n2d(tmpDR.Item("D_Tutar").ToString), "#,##0.00"))
                .Items(rowNo).SubItems.Add(tmpDR.Item("D_ParaKodu").ToString)
            End With

            rowNo = rowNo + 1
        End While
        Finally
            tmpDR.Close()
            tmpCnn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Order matters here: the layout load must succeed before any preview. A failure anywhere in
    ''' this block is shown and logged, but the form stays open.
    ''' </summary>
    Private Sub frmOdemeAkibet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fOdmAkb = Me
            Call yetkiIslem()
            Call dsDsnYarat("TOA")

            ' Runs on every load. The check inside keeps it from adding the codes twice.
            Call UpdateErrorCodes()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + _
            "Hata fonksiyonu : frmOdemeAkibet_Load()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the shared form reference set on load so the rest of the program sees the form as
    ''' closed.
    ''' </summary>
    Private Sub frmOdemeAkibet_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        fOdmAkb = Nothing
    End Sub

    ''' <summary>
    ''' An empty FileName means the dialog was cancelled, so the previous path is kept.
    ''' </summary>
    Private Sub btnDosya_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosya.Click
        Try
            Dim dlgOpen As New OpenFileDialog
            dlgOpen.Multiselect = False
            dlgOpen.ShowDialog()

            If dlgOpen.FileName <> "" Then
                txtDosya.Text = dlgOpen.FileName()
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + _
            "Hata fonksiyonu : btnDosya_Click()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks that the file exists, then loads it into ODEME_AKIBET and shows the result. Because
    ''' dosyayiYukle deletes first, a failure during parsing can leave the table empty or partly
    ''' filled.
    ''' </summary>
    Private Sub btnOnizleme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnizleme.Click
        Try
            If dosyaVarmi(txtDosya.Text.ToString) = False Then
                MessageBox.Show("Belirtilen dosya bulunamadı. Lütfen Kontrol ediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Call dosyayiYukle(txtDosya.Text)
            Call lvOdemeAkibet_Doldur()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + _
            "Hata fonksiyonu : btnOnizleme_Click()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each imported status code into OdemeDetay.Akibet after two checks: the previewed
    ''' file's URF must match the active company's URF, and the user must confirm. The default
    ''' answer is No.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Dim sqlStr As String
        Dim tmpCmd As System.Data.OleDb.OleDbCommand

        Try
            ' Both sides go through n2d, so the comparison is numeric rather than textual.
            If n2d(lblURF.Text) <> n2d(aktifURFVer()) Then
                MessageBox.Show("Seçtiğiniz dosyanın URF si Aktif Firmanın URF si uyuşmuyor.", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim msg As String = "Akibet bilgileri güncellenecek" + vbCr + _
                "Devam etmek istiyor musunuz?"
            If MessageBox.Show(msg, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The inner join with Akibet means only rows whose D_DurumKodu exists as an AkibetRef
            ' are applied. Rows are matched to OdemeDetay through D_BabaAdi, not OdemeDetayRef.
            sqlStr = "UPDATE (ODEME_AKIBET INNER JOIN Akibet ON ODEME_AKIBET.D_DurumKodu = Akibet.AkibetRef)"
            sqlStr += " INNER JOIN OdemeDetay ON ODEME_AKIBET.D_BabaAdi = OdemeDetay.OdemeDetayRef"
            sqlStr += " SET OdemeDetay.Akibet = [ODEME_AKIBET].[D_DurumKodu]"

            Dim tmpCnn As New System.Data.OleDb.OleDbConnection

            tmpCnn.ConnectionString = cnnStr
            tmpCnn.Open()

            Try
                tmpCmd = New System.Data.OleDb.OleDbCommand(sqlStr, tmpCnn)
                tmpCmd.ExecuteNonQuery()
                MessageBox.Show("Akibet bilgileri işlendi", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + _
                "Hata fonksiyonu : btnKaydet_Click()" + vbCr + _
                "Hata oluştu" + vbCr + _
                ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                tmpCmd.Dispose()
                tmpCnn.Close()
                tmpCnn = Nothing
            End Try
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + _
            "Hata fonksiyonu : btnKaydet_Click()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the FTP transfer form maximized inside the main MDI window, pointing it at the
    ''' company's incoming-file parameter. Clearing the local reference does not close the form,
    ''' since it is already shown.
    ''' </summary>
    Private Sub btnFtpCagir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFtpCagir.Click
        Try
            Dim cFtp As New frmFTP2Welveto

            ' pOdemeRef 0 is passed so the transfer form is not tied to a single payment.
            cFtp.pOdemeRef = 0
            cFtp.f_GelenAdres = parametreVer(AFirmaRef, "DT_DOSYA_GELEN")
            cFtp.MdiParent = fAna
            cFtp.WindowState = FormWindowState.Maximized
            cFtp.Show()

            cFtp = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + _
            "Hata fonksiyonu : btnFtpCagir_Click()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same as btnFtpCagir_Click but opens frmsFtp. Both use the same incoming-file parameter.
    ''' </summary>
    Private Sub btnsFtp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsFtp.Click
        Try
            Dim cFtp As New frmsFtp

            cFtp.pOdemeRef = 0
            cFtp.f_GelenAdres = parametreVer(AFirmaRef, "DT_DOSYA_GELEN")
            cFtp.MdiParent = fAna
            cFtp.WindowState = FormWindowState.Maximized
            cFtp.Show()

            cFtp = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " + Me.Name + vbCr + _
            "Hata fonksiyonu : btnsFtp_Click()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the status codes A1 to A4 to Akibet so btnKaydet's join can match them. Inserts happen
    ''' only when the count of these four codes is zero.
    ''' </summary>
    Private Sub UpdateErrorCodes()
        Dim tmpCmd As System.Data.OleDb.OleDbCommand
        Dim tmpCnn As New System.Data.OleDb.OleDbConnection

        Try
            Dim SelectSQL As String = "SELECT count(*) from Akibet WHERE AkibetRef in ('A1','A2','A3','A4')"

            Dim InsertSQL1 As String = "INSERT INTO Akibet(AkibetRef, AkibetAd) VALUES('A1','MUDI/ORTAK VEFAT ETMIŞTIR.')"
            Dim InsertSQL2 As String = "INSERT INTO Akibet(AkibetRef, AkibetAd) VALUES('A2','ALC HSP MUDI/ORTAK VEFAT ETMIŞTIR.')"
            Dim InsertSQL3 As String = "INSERT INTO Akibet(AkibetRef, AkibetAd) VALUES('A3','BORÇ HESAP ORTAKLIK TİPİ MÜŞTEREKTİR.')"
            Dim InsertSQL4 As String = "INSERT INTO Akibet(AkibetRef, AkibetAd) VALUES('A4','BORÇ HESAP ORTAKLIK TİPİ TEK İMZALI-YETKİSİZ.')"

            tmpCnn.ConnectionString = cnnStr
            tmpCnn.Open()

            Try
                tmpCmd = New System.Data.OleDb.OleDbCommand(SelectSQL, tmpCnn)
                ' COUNT(*) over the four keys decides the branch. With 1 to 3 of them already
                ' present, the count is non-zero and none of the missing ones are added.
                Dim aRes As Integer = CInt(tmpCmd.ExecuteScalar())

                ' The four inserts run in sequence on one connection without a transaction, so a
                ' failure partway leaves the earlier codes in place.
                If aRes = 0 Then
                    tmpCmd = New System.Data.OleDb.OleDbCommand(InsertSQL1, tmpCnn)
                    tmpCmd.ExecuteNonQuery()
                    tmpCmd = New System.Data.OleDb.OleDbCommand(InsertSQL2, tmpCnn)
                    tmpCmd.ExecuteNonQuery()
                    tmpCmd = New System.Data.OleDb.OleDbCommand(InsertSQL3, tmpCnn)
                    tmpCmd.ExecuteNonQuery()
                    tmpCmd = New System.Data.OleDb.OleDbCommand(InsertSQL4, tmpCnn)
                    tmpCmd.ExecuteNonQuery()
                End If

            Catch ex As Exception
                MessageBox.Show("Hata Yeri 1: " + Me.Name + vbCr + _
                "Hata fonksiyonu : UpdateErrorCodes()" + vbCr + _
                "Hata oluştu" + vbCr + _
                ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
            Finally
                tmpCmd.Dispose()
                tmpCnn.Close()
                tmpCnn = Nothing
            End Try

        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " + Me.Name + vbCr + _
            "Hata fonksiyonu : UpdateErrorCodes()" + vbCr + _
            "Hata oluştu" + vbCr + _
            ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub

End Class
