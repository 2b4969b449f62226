' Builds and opens payment-instruction reports for the payment in pOdemeRef. On load it runs
' yetkiIslem, fills two list boxes from the TalimatImza table and puts pOdemeRef in the heading.
' Each link handler first checks kontrol(4), then produces a report, then writes a cls_Log record
' with IslemTip 7 for pOdemeRef. The three Cari links first rebuild the rpt_OdemeDetay_Cari table
' through talimatCariSourceYap, using a query named by the link, and then pass a .rpt file name to
' talimatDetayCari. Every method except btnCikis_Click catches its own exceptions, shows them in a
' message box and logs them through LogManager.
Imports System.Data
Imports System.Data.OleDb
Imports GARDAVAN.Utility
Imports System.Security.Cryptography
Imports System.math
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports CysaRo

Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form

#Region " frmGonder için ReportCssource"
    ''' <summary>
    ''' Gets its result in four steps on one connection. It leaves pOdemeRef as the single row of
    ''' OdemeRpt, empties rpt_OdemeDetay_Cari, copies every row of the query named pQueryAd &amp;
    ''' "_MT" into an in-memory copy of that table, and writes those rows back through a command
    ''' builder.
    ''' </summary>
    Private Sub talimatCariSourceYap(ByVal pQueryAd As String)
        'Talimat büyük formu bilgilerinden Cari raporunu yapmak için
        'Rapor nesnesine bağlanacak Datasource verilerinin doldurulduğu
        'prosedürdür.
        Dim dataAdap As OleDbDataAdapter
        Dim dataCB As OleDbCommandBuilder
        Dim cnn As OleDbConnection = New OleDbConnection
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim SQLStr As String
        Dim dr As DataRow
        Dim ds As New DataSet
        Try
            cnn.ConnectionString = cnnStr
            cnn.Open()

            ' Clearing OdemeRpt first means that after the insert below it holds only the current
            ' pOdemeRef.
            cmd = New OleDbCommand("DELETE OdemeRpt FROM OdemeRpt", cnn)
            cmd.ExecuteNonQuery()

            cmd.CommandText = "INSERT INTO OdemeRpt VALUES (" & pOdemeRef & ")"
            cmd.ExecuteNonQuery()

            ' This delete has its own Try with an empty Catch, so if it fails the procedure still
            ' goes on to fill and write the report rows.
            cmd = New OleDbCommand("DELETE * FROM rpt_OdemeDetay_Cari", cnn)
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' The table was just emptied, so Fill normally brings in only the column schema and no
            ' rows. This gives NewRow the report table's columns.
            ds.Tables.Add("rpt_OdemeDetay_Cari")
            dataAdap = New OleDbDataAdapter("SELECT * FROM rpt_OdemeDetay_Cari", cnn)
            dataAdap.Fill(ds.Tables("rpt_OdemeDetay_Cari"))

            ' The command object from the delete is reused with new text. For example,
            ' "rpt_OdemeDetay_Cari_Hesap" reads from "rpt_OdemeDetay_Cari_Hesap_MT".
            SQLStr = "SELECT * FROM " & pQueryAd & "_MT"
            cmd.CommandText = SQLStr
            rdr = cmd.ExecuteReader

            Do While rdr.Read
                With ds.Tables("rpt_OdemeDetay_Cari")
                    dr = .NewRow
                    ' Each column is copied as the string from ToString, so a database null
                    ' arrives as an empty string and the column type converts it.
                    dr("OdemeDetayRef") = rdr("OdemeDetayRef").ToString
                    dr("OdemeRef") = rdr("OdemeRef").ToString
                    dr("SaticiRef") = rdr("SaticiRef").ToString
                    dr("BankaKod") = rdr("BankaKod").ToString
                    dr("SubeKod") = rdr("SubeKod").ToString
                    dr("HesapTip") = rdr("HesapTip").ToString
                    dr("HesapNo") = rdr("HesapNo").ToString
                    dr("DovizRef") = rdr("DovizRef").ToString
                    dr("Hesap") = rdr("Hesap").ToString
                    dr("IbanNo") = rdr("IbanNo").ToString
                    dr("Tutar") = rdr("Tutar").ToString
                    dr("RefBilgi") = rdr("RefBilgi").ToString
                    dr("SatirAciklama") = rdr("SatirAciklama").ToString

                    dr("Onay") = rdr("Onay").ToString
                    dr("Silindi") = rdr("Silindi").ToString
                    dr("Akibet") = rdr("Akibet").ToString
                    dr("OdemeTarih") = rdr("OdemeTarih").ToString
                    dr("OdemeAdet") = rdr("OdemeAdet").ToString
                    dr("OdemeTutar") = rdr("OdemeTutar").ToString
                    dr("SaticiCode") = rdr("SaticiCode").ToString
                    dr("Unvan") = rdr("Unvan").ToString
                    dr("BankaAd") = rdr("BankaAd").ToString
                    dr("SubeAd") = rdr("SubeAd").ToString
                    dr("SehirAd") = rdr("SehirAd").ToString
                    dr("TCKimlikNo") = rdr("TCKimlikNo").ToString
                    dr("VergiNo") = rdr("VergiNo").ToString
                    dr("VergiDairesi") = rdr("VergiDairesi").ToString
                    dr("DovizAd") = rdr("DovizAd").ToString


                    dr("DtyAdet") = rdr("DtyAdet").ToString
                    dr("DtyTutar") = rdr("DtyTutar").ToString

                    ' These two columns are not read from the query. They are built by Yazi_Cevir
                    ' from DtyAdet with False and from DtyTutar with True, each with DovizRef
                    ' passed through n2i.
                    dr("DtyAdetAd") = Yazi_Cevir(rdr("DtyAdet").ToString, False, n2i(rdr("DovizRef").ToString))
                    dr("DtyTutarAd") = Yazi_Cevir(rdr("DtyTutar").ToString, True, n2i(rdr("DovizRef").ToString))


                    .Rows.Add(dr)
                End With
            Loop
            ' The reader must be closed before Update, because the adapter's commands use the same
            ' connection and an open OleDb reader blocks other commands on it.
            rdr.Close()

            ' The builder derives INSERT and UPDATE statements from the adapter's SELECT. Every
            ' row here was added through Rows.Add, so Update sends inserts.
            dataCB = New OleDbCommandBuilder(dataAdap)
            dataAdap.InsertCommand = dataCB.GetInsertCommand()
            dataAdap.UpdateCommand = dataCB.GetUpdateCommand()
            ' An Update failure goes on to the Catch below, which shows and logs it.
            dataAdap.Update(ds.Tables("rpt_OdemeDetay_Cari"))

            ' These disposals run only on the success path; on failure the Catch below closes the
            ' reader and connection instead.
            cmd.Dispose()
            dataAdap.Dispose()
            dataCB.Dispose()
            ds.Dispose()
            cnn.Close()

            cnn = Nothing
        Catch ex As Exception
            ' The reader and connection are closed before the message box so the connection is not
            ' held open while the error is shown.
            If rdr IsNot Nothing Then rdr.Close()
            If cnn IsNot Nothing Then cnn.Close()
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                     Chr(13) & "Hata fonksiyonu : talimatCariSourceYap()" & _
                     Chr(13) & "Hata oluştu" & _
                     Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub
#End Region
#Region " frmGonder için "
    ''' <summary>
    ''' Reads TalimatImza ordered by SiraNo, then by TlmImzaKisaAd. A row goes to lbTalimat when n2d
    ''' gives 0 for its SiraNo, and to lbTalimatSon otherwise. Each item shows TlmImzaKisaAd and
    ''' carries TlmImzaRef as integer item data.
    ''' </summary>
    Private Sub talimatImza_Doldur()
        Dim rdr As OleDbDataReader
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Try
            Dim SqlStr As String
            cnn.ConnectionString = cnnStr
            cnn.Open()
            SqlStr = "SELECT * FROM TalimatImza ORDER BY SiraNo, TlmImzaKisaAd"
            cmd = New OleDbCommand(SqlStr, cnn)
            rdr = cmd.ExecuteReader

            Do While rdr.Read
                If n2d(rdr("SiraNo").ToString) = 0 Then

                    ' CType turns the reference string into an Integer. A non-numeric value throws
                    ' and jumps to the Catch, and the items already added stay in the lists.
                    lbTalimat.Items.Add(New VB6.ListBoxItem(rdr("TlmImzaKisaAd").ToString, CType(rdr("TlmImzaRef").ToString, Integer)))
                Else

                    lbTalimatSon.Items.Add(New VB6.ListBoxItem(rdr("TlmImzaKisaAd").ToString, CType(rdr("TlmImzaRef").ToString, Integer)))
                End If
            Loop
            rdr.Close()
            cmd.Dispose()
            cnn.Dispose()
        Catch ex As Exception
            If rdr IsNot Nothing Then rdr.Close()
            cnn.Close()
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                         Chr(13) & "Hata fonksiyonu : talimatImza_Doldur()" & _
                         Chr(13) & "Hata oluştu" & _
                         Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                         MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' yetkiIslem runs before the lists are filled. The heading reads, for example, "125 nolu Ödeme
    ''' için" when pOdemeRef is 125.
    ''' </summary>
    Private Sub frmGonder_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            yetkiIslem()
            talimatImza_Doldur()
            lblBaslik.Text = pOdemeRef & " nolu Ödeme için"
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                   Chr(13) & "Hata fonksiyonu : frmGonder_Load()" & _
                   Chr(13) & "Hata oluştu" & _
                   Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                   MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form with no confirmation and no logging.
    ''' </summary>
    Private Sub btnCikis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' If kontrol(4) returns False, nothing is produced or logged. The log record is written only
    ''' when talimatDetay returns without throwing, since an exception skips straight to the Catch.
    ''' </summary>
    Private Sub lblTalimatKapakli_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalimatKapakli.LinkClicked
        Dim pDeger As Integer = 4
        Dim log As cls_Log
        Try
            If Not kontrol(pDeger) Then Exit Sub
            talimatDetay("talimat_kapakli")
            log = New cls_Log
            log.TabloAd = "Odeme"
            log.KulRef = AKulRef
            log.RefNoAd = "OdemeRef"
            log.IslemTip = 7 'odeme gönder
            log.RefNo = pOdemeRef
            log.logYukle()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                        Chr(13) & "Hata fonksiyonu : lblTalimatKapakli_LinkClicked()" & _
                        Chr(13) & "Hata oluştu" & _
                        Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as the covered-instruction link but passes "talimat_detayli" to
    ''' talimatDetay, a name with no .rpt extension, unlike the Cari links.
    ''' </summary>
    Private Sub lblTalimat_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalimat.LinkClicked
        Dim pDeger As Integer = 4
        Dim log As cls_Log
        Try
            If Not kontrol(pDeger) Then Exit Sub
            talimatDetay("talimat_detayli")
            log = New cls_Log
            log.TabloAd = "Odeme"
            log.KulRef = AKulRef
            log.RefNoAd = "OdemeRef"
            log.IslemTip = 7 'odeme gönder
            log.RefNo = pOdemeRef
            log.logYukle()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                     Chr(13) & "Hata fonksiyonu : lblTalimat_LinkClicked()" & _
                     Chr(13) & "Hata oluştu" & _
                     Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Order matters here: the report table is rebuilt before talimatDetayCari gets the report
    ''' file. talimatCariSourceYap catches its own errors, so a failed rebuild still goes on to the
    ''' report call and the log record.
    ''' </summary>
    Private Sub lbllblTalimatCari_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalimatCari.LinkClicked
        Dim pDeger As Integer = 4
        Dim log As cls_Log
        Try
            If Not kontrol(pDeger) Then Exit Sub
            'burada dataSource Sorgu ismi ilede birlikte gönderilecektir.
            talimatCariSourceYap("rpt_OdemeDetay_Cari")
            talimatDetayCari("talimat_cari.rpt")
            log = New cls_Log
            log.TabloAd = "Odeme"
            log.KulRef = AKulRef
            log.RefNoAd = "OdemeRef"
            log.IslemTip = 7 'odeme gönder
            log.RefNo = pOdemeRef
            log.logYukle()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                     Chr(13) & "Hata fonksiyonu : lbllblTalimatCari_LinkClicked()" & _
                     Chr(13) & "Hata oluştu" & _
                     Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the Cari link, with the "rpt_OdemeDetay_Cari_Hesap" query and the
    ''' "talimat_cari_hesap.rpt" report. Here the log variable is declared before pDeger, which
    ''' changes nothing.
    ''' </summary>
    Private Sub lblTalimatCariHsp_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalimatCariHsp.LinkClicked
        Dim log As cls_Log
        Dim pDeger As Integer = 4
        Try
            If Not kontrol(pDeger) Then Exit Sub
            'burada dataSource Sorgu ismi ilede birlikte gönderilecektir.
            talimatCariSourceYap("rpt_OdemeDetay_Cari_Hesap")
            talimatDetayCari("talimat_cari_hesap.rpt")

            log = New cls_Log
            log.TabloAd = "Odeme"
            log.KulRef = AKulRef
            log.RefNoAd = "OdemeRef"
            log.IslemTip = 7 'odeme gönder
            log.RefNo = pOdemeRef
            log.logYukle()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                        Chr(13) & "Hata fonksiyonu : lblTalimatCariHsp_LinkClicked()" & _
                        Chr(13) & "Hata oluştu" & _
                        Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the other Cari links, with the "rpt_OdemeDetay_Cari_Islem" query feeding
    ''' rpt_OdemeDetay_Cari and the "talimat_cari_islem.rpt" report. The log record again uses
    ''' IslemTip 7.
    ''' </summary>
    Private Sub lblTalimatCariIslem_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTalimatCariIslem.LinkClicked
        Dim log As cls_Log
        Dim pDeger As Integer = 4
        Try
            If Not kontrol(pDeger) Then Exit Sub
            'burada dataSource Sorgu ismi ilede birlikte gönderilecektir.
            talimatCariSourceYap("rpt_OdemeDetay_Cari_Islem")
            talimatDetayCari("talimat_cari_islem.rpt")
            log = New cls_Log
            log.TabloAd = "Odeme"
            log.KulRef = AKulRef
            log.RefNoAd = "OdemeRef"
            log.IslemTip = 7 'odeme gönder
            log.RefNo = pOdemeRef
            log.logYukle()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & _
                       Chr(13) & "Hata fonksiyonu : lblTalimatCariIslem_LinkClicked()" & _
                       Chr(13) & "Hata oluştu" & _
                       Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
                       MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub
#End Region
End Class
