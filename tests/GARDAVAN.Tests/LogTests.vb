' The operation logs (cls_Log.logYukle writes them, frmLogs searches them, its report's saved
' query is rewritten through DAO).
Public Class LogTests

    ' Logs a change of a Kullanicilar row as the save code does.
    Private Sub KullaniciLogla(ByVal kulRef As Integer, ByVal islemTip As Byte, ByVal yapan As Integer)
        ' The properties name the table, its key column, the row, the action and the acting user.
        ' logYukle copies that row into the table's _Log twin, with IslemTip as LogIslemRef and
        ' KulRef as LogKulRef.
        Dim lg As New cls_Log
        lg.TabloAd = "Kullanicilar"
        lg.RefNoAd = "KulRef"
        lg.RefNo = kulRef
        lg.IslemTip = islemTip
        lg.KulRef = yapan
        lg.logYukle()
    End Sub

    <Fact>
    Public Sub LogYukleCopiesTheRecordsColumnsAndAddsTheLogColumns()
        YeniVeritabani()
        Calistir("INSERT INTO Kullanicilar VALUES (2, 'veli', 'x', 'Veli Can', 1, 0)")
        KullaniciLogla(2, 3, 1)
        Assert.Equal(1L, Deger("SELECT COUNT(*) FROM Kullanicilar_Log"))
        ' The log row repeats the record's columns in table order, then LogIslemRef and LogKulRef.
        ' LogTarih is stamped at logging time, as the range check shows.
        Assert.Equal("2|veli|x|Veli Can|1|0|3|1", Deger("SELECT KulRef || '|' || KulAd || '|' || Sifre || '|' || AdSoyad || '|' || Silindi || '|' || KulGrup || '|' || LogIslemRef || '|' || LogKulRef FROM Kullanicilar_Log"))
        Dim zaman As Date = CDate(Deger("SELECT LogTarih FROM Kullanicilar_Log"))
        Assert.InRange(zaman, Date.Now.AddMinutes(-1), Date.Now.AddSeconds(1))
        ' A record that isn't there still leaves its log row, with the record's columns empty.
        KullaniciLogla(9, 1, 1)
        ' UKod numbers log rows in insert order, so UKod 2 is the row for the missing KulRef 9.
        Assert.Equal("||1|1", Deger("SELECT ifnull(KulRef, '') || '|' || ifnull(KulAd, '') || '|' || LogIslemRef || '|' || LogKulRef FROM Kullanicilar_Log WHERE UKod = 2"))
    End Sub

    <Fact>
    Public Sub FrmLogsSearchesByDateUserAndActionAndListsTheReport()
        YeniVeritabani()
        Dim doc As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "doc_" & Guid.NewGuid().ToString("N"))).FullName
        Calistir("INSERT INTO Kullanicilar VALUES (2, 'veli', 'x', 'Veli Can', 0, 0)")
        Calistir("INSERT INTO Kullanicilar VALUES (3, 'ayse', 'y', 'Ayşe Ak', 0, 0)")
        KullaniciLogla(2, 1, 1)
        KullaniciLogla(3, 1, 2)
        KullaniciLogla(3, 2, 2)
        KullaniciLogla(2, 3, 1)
        ' One row from before the form's default ten days.
        Calistir("UPDATE Kullanicilar_Log SET LogTarih = '" & Date.Today.AddDays(-20).ToString("yyyy-MM-dd") & " 10:00:00' WHERE UKod = 4")

        ' Only three rows fall in the default range. Widening the start date to 30 days back
        ' brings in the older row, listed last, where IslemTip 3 shows as Silme.
        Dim f As frmLogs = Ac(Of frmLogs)()
        f.cbIslemYeri.SelectedValue = "Kullanicilar_Log"
        Application.DoEvents()
        Assert.Equal(3, f.lvLogs.Items.Count)
        Assert.Equal("Kullanıcı Ad", f.lvLogs.Columns(0).Text)

        f.dtTarih1.Value = Date.Today.AddDays(-30)
        f.btnAra.PerformClick()
        Assert.Equal(4, f.lvLogs.Items.Count)
        Assert.Equal("admin", f.lvLogs.Items(3).Text)
        Assert.Equal("Silme", f.lvLogs.Items(3).SubItems(2).Text)

        ' cbKulRef filters by the acting user (LogKulRef). User 2 made both logged changes of user
        ' 3, so two rows remain, and the action filter 2 leaves the Güncelleme one.
        f.cbKulRef.SelectedValue = 2
        f.btnAra.PerformClick()
        Assert.Equal(2, f.lvLogs.Items.Count)
        f.cbLogIslemTip.SelectedValue = 2
        f.btnAra.PerformClick()
        Assert.Equal(1, f.lvLogs.Items.Count)
        Assert.Equal("ayse", f.lvLogs.Items(0).SubItems(4).Text)
        Assert.Equal("Güncelleme", f.lvLogs.Items(0).SubItems(2).Text)

        ' The report's saved query now holds the search, and the report window lists its file.
        Dim sorgu As String = CStr(Deger("SELECT sql FROM sqlite_master WHERE name = 'rpt_LogList_Kullanici'"))
        ' The search is written into the saved query rpt_LogList_Kullanici, so its sql in
        ' sqlite_master shows both filters.
        Assert.Contains("LogKulRef = 2", sorgu)
        Assert.Contains("LogIslemTipleri.LogIslemRef = 2", sorgu)
        ' fnc_DCount counts the query's rows matching the condition; the rewritten query yields
        ' one Güncelleme row.
        Assert.Equal(1.0, Utility.fnc_DCount("rpt_LogList_Kullanici", "[Islem Tipi] = 'Güncelleme'"))
        ' DT_DOSYA_DOC starts empty: the list asks for the folder first.
        f.btnListe.PerformClick()
        ' This folder message is the only message so far.
        Assert.Contains("İşlem Tarihçesi Liste Dosyası Adresi hatalı", Mesajlar.Single())
        Calistir("UPDATE FirmaParametre SET Deger = '" & doc & "' WHERE FirmaRef = 1 AND ParametreRef = 'DT_DOSYA_DOC'")
        f.btnListe.PerformClick()
        Application.DoEvents()
        ' The report window is found by its caption. Its first TextBox lists the report path, then
        ' the formulas one per line.
        Dim rapor As Form = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Text = "İşlem Tarihçesi - Kullanıcı")
        Dim satirlar As String() = rapor.Controls.OfType(Of TextBox).First().Lines
        Assert.Equal("Report: " & doc & "\Log_Liste_Kullanici.rpt", satirlar(0))
        ' The formulas carry the current filters: the action name and the selected user's name.
        Assert.Contains("Formulas(2) = 3IslemTipi='Güncelleme'", satirlar)
        Assert.Contains("Formulas(3) = 4Kullanici='veli'", satirlar)
        ' The second click added no message.
        Assert.Single(Mesajlar)
        rapor.Close()
        f.Close()
    End Sub
End Class
