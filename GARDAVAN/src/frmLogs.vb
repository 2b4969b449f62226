' Shows a filtered history of logged operations. On load it checks the current user's rights,
' fills the user, operation-type and log-table combo boxes from the database, sets a ten-day date
' range and runs a first search. Each search builds a condition string from the dates and combo
' selections and passes it, with the chosen log table name, to frmLogSourceVer along with lvLogs.
' Choosing another log table reruns the search. The print button picks a Crystal report file by
' log table and passes the filter texts to it as formulas.
Imports System.Data.OleDb
Imports CysaRo

Public Class frmLogs

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SendKeys.Send("%")
        SendKeys.Send("%")

    End Sub

    ''' <summary>
    ''' Enables the user filter for administrators, or for other users when yetkiIslemSor grants
    ''' permission 7/9 for the current firm; otherwise the combo's enabled state is left as it is.
    ''' </summary>
    Private Sub YetkiIslem()
        If kulAdminMi(AKulRef) = True Then
            cbKulRef.Enabled = True
        Else
            If yetkiIslemSor(AFirmaRef, AKulRef, 7, 9) Then
                cbKulRef.Enabled = True
            End If
        End If

    End Sub

    Private Sub cbKulRefDoldur()
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim Sql As String

        cn.ConnectionString = cnnStr
        cn.Open()
        Try

        ' Lists every user with KulRef above zero, appending '  (Pasif)' when Silindi is nonzero,
        ' and sorts by that displayed text so passive users sort among active ones by name.
        Sql = "SELECT KulRef, IIf([Silindi]=0,[KulAd],[KulAd] & '  (Pasif)') AS KulAdYeni"
        Sql = Sql & " FROM Kullanicilar WHERE KulRef > 0"
        Sql = Sql & " ORDER BY IIf([Silindi]=0,[KulAd],[KulAd] & '  (Pasif)')"

        ds.Tables.Add("Kullanicilar")

        da = New OleDbDataAdapter(Sql, cn)

        ' FillSchema must come first: the new table has no columns until then, so NewRow could not
        ' set KulRef or KulAdYeni.
        da.FillSchema(ds.Tables("Kullanicilar"), SchemaType.Source)
        ' A blank row with KulRef 0 is added before Fill so it becomes item 0, which btnAra_Click
        ' and btnListe_Click treat as "all users". Because the query excludes KulRef 0, this row
        ' cannot clash with a loaded user's key.
        dr = ds.Tables("Kullanicilar").NewRow
        dr("KulRef") = 0
        dr("KulAdYeni") = ""
        ds.Tables("Kullanicilar").Rows.Add(dr)
        da.Fill(ds.Tables("Kullanicilar"))
        Finally
            cn.Dispose()
        End Try

        cbKulRef.DisplayMember = "KulAdYeni"
        cbKulRef.ValueMember = "KulRef"

        cbKulRef.DataSource = ds.Tables("Kullanicilar")

        ' Administrators start with the blank row, meaning all users; other users start filtered
        ' to their own KulRef.
        If kulAdminMi(AKulRef) = True Then
            cbKulRef.SelectedIndex = 0
        Else
            If cbKulRef.Items.Count > 0 Then
                cbKulRef.SelectedValue = AKulRef
            Else
                cbKulRef.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub cbLogIslemTipDoldur()
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim Sql As String

        cn.ConnectionString = cnnStr
        cn.Open()
        Try

        Sql = "SELECT LogIslemRef, LogIslemAd FROM LogIslemTipleri"
        ds.Tables.Add("LogIsleTip")

        da = New OleDbDataAdapter(Sql, cn)

        ' Same pattern as the user list: schema first, then a blank LogIslemRef 0 row at index 0
        ' meaning no operation-type filter, then the real rows.
        da.FillSchema(ds.Tables("LogIsleTip"), SchemaType.Source)
        dr = ds.Tables("LogIsleTip").NewRow
        dr("LogIslemRef") = 0
        dr("LogIslemAd") = ""
        ds.Tables("LogIsleTip").Rows.Add(dr)
        da.Fill(ds.Tables("LogIsleTip"))
        Finally
            cn.Dispose()
        End Try

        cbLogIslemTip.DisplayMember = "LogIslemAd"
        cbLogIslemTip.ValueMember = "LogIslemRef"


        cbLogIslemTip.DataSource = ds.Tables("LogIsleTip")
        cbLogIslemTip.SelectedIndex = 0

    End Sub

    Private Sub cbIslemYeriDoldur()
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As New DataSet
        Dim dr As DataRow
        Dim Sql As String

        cn.ConnectionString = cnnStr
        cn.Open()
        Try

        ' Administrators see every log table. Other users see only tables whose YetkiAlanRef has a
        ' KullaniciYetki row for this user and firm with YetkiIslemRef 8, and DISTINCT collapses
        ' duplicate grants.
        If kulAdminMi(AKulRef) = True Then
            Sql = "SELECT LogTabloRef, LogTabloAd FROM LogTablolari"
        Else
            Sql = "SELECT DISTINCT LogTablolari.LogTabloRef, LogTablolari.LogTabloAd, LogTablolari.YetkiAlanRef"
            Sql = Sql & " FROM LogTablolari INNER JOIN KullaniciYetki ON LogTablolari.YetkiAlanRef = KullaniciYetki.YetkiAlanRef"
            Sql = Sql & " WHERE KullaniciYetki.KulRef = " & AKulRef & " AND KullaniciYetki.FirmaRef = " & AFirmaRef
            Sql = Sql & " AND KullaniciYetki.YetkiIslemRef = " & 8
        End If

        ds.Tables.Add("LogTablolari")

        da = New OleDbDataAdapter(Sql, cn)

        da.FillSchema(ds.Tables("LogTablolari"), SchemaType.Source)


        ' The extra Kullanicilar_Log row is added only for non-administrators because only their
        ' query has a YetkiAlanRef column to set. Because it is added before Fill, it becomes the
        ' first item.
        If kulAdminMi(AKulRef) <> True Then
            dr = ds.Tables("LogTablolari").NewRow
            dr("LogTabloRef") = "Kullanicilar_Log"
            dr("LogTabloAd") = "Kullanıcılar"
            dr("YetkiAlanRef") = "0"
            ds.Tables("LogTablolari").Rows.Add(dr)
        End If

        da.Fill(ds.Tables("LogTablolari"))
        Finally
            cn.Dispose()
        End Try

        cbIslemYeri.DisplayMember = "LogTabloAd"
        cbIslemYeri.ValueMember = "LogTabloRef"


        cbIslemYeri.DataSource = ds.Tables("LogTablolari")
        ' With no rows there is no selection, and btnAra_Click then returns without searching.
        If cbIslemYeri.Items.Count > 0 Then
            cbIslemYeri.SelectedIndex = 0
        End If

    End Sub

    Private Sub frmLogs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' fLogs points other code at this open form until frmLogs_Disposed clears it.
            fLogs = Me
            YetkiIslem()

            cbKulRefDoldur()
            cbLogIslemTipDoldur()
            cbIslemYeriDoldur()

            ' The default range covers the last ten days through today.
            dtTarih1.Value = DateAdd(DateInterval.Day, -10, Date.Today)
            dtTarih2.Value = Date.Today

            ' The handler is attached only after the combos are filled and the dates are set, so
            ' binding and selecting the first log table during load does not start a search with
            ' incomplete filters; the explicit call below runs the first search instead.
            AddHandler cbIslemYeri.SelectedValueChanged, AddressOf cbIslemYeri_SelectedValueChanged
            btnAra_Click(sender, e)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & "Hata fonksiyonu : frmLogs_Load()" & Chr(13) & "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.HATA)
        End Try
    End Sub

    Private Sub btnAra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAra.Click
        Dim Sql As String
        Try
            If cbIslemYeri.SelectedIndex = -1 Then Exit Sub
            ' Sql starts as Nothing and becomes a condition without the WHERE keyword. Dates are
            ' turned into text using the current culture and parsed back by CDate inside the
            ' query.
            Sql = Sql & "LogTarih >= CDate('" & dtTarih1.Value & "')"
            ' The upper bound is the day after dtTarih2 and is exclusive, so the whole last day is
            ' included: with dtTarih2 at midnight of day N, rows up to just before midnight of day
            ' N+1 match.
            Sql = Sql & " AND LogTarih < CDate('" & DateAdd(DateInterval.Day, 1, dtTarih2.Value) & "')"

            ' Index 0 is the blank row, so the user and operation-type conditions are added only
            ' for a real selection.
            If cbKulRef.SelectedIndex > 0 Then
                Sql = Sql + (" AND LogKulRef = " & cbKulRef.SelectedValue)

            End If
            If cbLogIslemTip.SelectedIndex > 0 Then
                ' The column is qualified with LogIslemTipleri, so this condition relies on the
                ' final query containing that table.
                Sql = Sql + (" AND LogIslemTipleri.LogIslemRef = " & cbLogIslemTip.SelectedValue)
            End If

            ' The selected LogTabloRef is a log table name such as Firma_Log and is passed as
            ' text.
            frmLogSourceVer(lvLogs, Sql, CStr(cbIslemYeri.SelectedValue))

        Catch ex As Exception

            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & "Hata fonksiyonu : btnAra_Click()" & Chr(13) & "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.HATA)

        End Try
    End Sub

    Private Sub frmLogs_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        fLogs = Nothing
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Attached in frmLogs_Load, it reruns the search whenever another log table is chosen.
    ''' </summary>
    Private Sub cbIslemYeri_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        btnAra_Click(sender, e)
    End Sub

    Private Sub btnListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListe.Click
        Dim DokumantasyonAdres As String

        Try
            ' The report folder comes from the firm's DT_DOSYA_DOC parameter. Printing stops if
            ' that folder is missing or the list is empty.
            DokumantasyonAdres = parametreVer(AFirmaRef, "DT_DOSYA_DOC")
            If folderVarmi(DokumantasyonAdres) = False Then
                MessageBox.Show("İşlem Tarihçesi Liste Dosyası Adresi hatalı" & Chr(13) & "Lütfen Sistem Tanımları ekranından kontrol ediniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If lvLogs.Items.Count = 0 Then
                MessageBox.Show("Listede gösterilecek kayıt yok", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The report file and window title follow the selected log table. Any other table name
            ' leaves the report settings from the previous print in place.
            Select Case cbIslemYeri.SelectedValue
                Case "Firma_Log"
                    AxCrystalReport1.ReportFileName = DokumantasyonAdres + "\" + "Log_Liste_Firma.rpt"
                    AxCrystalReport1.WindowTitle = "İşlem Tarihçesi - Firma"
                Case "Kullanicilar_Log"
                    AxCrystalReport1.ReportFileName = DokumantasyonAdres + "\" + "Log_Liste_Kullanici.rpt"
                    AxCrystalReport1.WindowTitle = "İşlem Tarihçesi - Kullanıcı"
                Case "Odeme_Log"
                    AxCrystalReport1.ReportFileName = DokumantasyonAdres + "\" + "Log_Liste_Odeme.rpt"
                    AxCrystalReport1.WindowTitle = "İşlem Tarihçesi - Ödeme Toplu"
                Case "OdemeDetay_Log"
                    AxCrystalReport1.ReportFileName = DokumantasyonAdres + "\" + "Log_Liste_OdemeDetay.rpt"
                    AxCrystalReport1.WindowTitle = "İşlem Tarihçesi - Ödeme Detay"
                Case "Satici_Log"
                    AxCrystalReport1.ReportFileName = DokumantasyonAdres + "\" + "Log_Liste_Satici.rpt"
                    AxCrystalReport1.WindowTitle = "İşlem Tarihçesi - Satıcı"
                Case "SaticiHesap_Log"
                    AxCrystalReport1.ReportFileName = DokumantasyonAdres + "\" + "Log_Liste_SaticiHesap.rpt"
                    AxCrystalReport1.WindowTitle = "İşlem Tarihçesi - Satıcı Hesap"
            End Select
            ' Formulas 0 to 3 carry header texts into the report: firm title, date range (day,
            ' full month name, year), operation type and user, with '<Hepsi>' when the blank row
            ' is selected. Each value is wrapped in single quotes.
            AxCrystalReport1.Formulas(0) = "1TalimatUnvan=" & "'" & talimatAdVer(AFirmaRef) & "'"
            AxCrystalReport1.Formulas(1) = "2TarihAraligi=" & "'" & Format(dtTarih1.Value, "dd MMMM yyyy") & "   -  " & Format(dtTarih2.Value, "dd MMMM yyyy") & "'"
            If cbLogIslemTip.SelectedIndex > 0 Then
                AxCrystalReport1.Formulas(2) = "3IslemTipi=" & "'" & cbLogIslemTip.Text.ToString & "'"
            Else
                AxCrystalReport1.Formulas(2) = "3IslemTipi=" & "'" & "<Hepsi>" & "'"
            End If

            If cbKulRef.SelectedIndex > 0 Then
                AxCrystalReport1.Formulas(3) = "4Kullanici=" & "'" & cbKulRef.Text.ToString & "'"
            Else
                AxCrystalReport1.Formulas(3) = "4Kullanici=" & "'" & "<Hepsi>" & "'"
            End If

            Try
                ' Action 1 runs the report. A failure here is shown but not logged, and Show is
                ' still called afterwards.
                AxCrystalReport1.Action = 1
            Catch ex As Exception
                MessageBox.Show("Hata Yeri : frmLogs Action=1" & Chr(13) & "Hata fonksiyonu : btnListe_Click()" & Chr(13) & "Hata Oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            AxCrystalReport1.Show()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & Chr(13) & "Hata fonksiyonu : btnListe_Click()" & Chr(13) & "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.HATA)
        End Try

    End Sub
End Class
