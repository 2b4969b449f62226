Imports System.Data.OleDb

'Kullanıcı yetkileri (KullaniciYetki, KullaniciOnay), onay kuralları (OnayKural), onay hareketleri
'(OnayHareket) ve onay seviyeleri (OnaySeviye, OnaySeviyeSabit) ile ilgili ortak işlemler.
'Formlar bunları hem OnayYetki.x olarak hem de doğrudan çağırıyor.
'Onay alanları : 1 Satıcı, 2 Ödeme, 3 Ödeme Detay, 4 Satıcı Hesap (Satıcı ve Satıcı Hesap FirmaRef = 0)
'OnayHareket   : Tip 0 onay talebi, Tip 1 onaylayıcının adımı (frmOnayHrk.kaydet)
'                Onay 0 onay gerekmedi, 1 onay bekliyor, 2 reddedildi, 3 onaylandı
Module OnayYetki

    'İşlem tarihçelerini görme yetkisi (frmLogs)
    Private Const cYETKI_ISLEM_LOG As Integer = 8

#Region "Yetki"
    'Kullanıcının firmada bu yetki alanında herhangi bir yetkisi var mı (ekrana giriş)
    Public Function yetkiGirisSor(ByVal pFrmRef As Integer, ByVal pKulRef As Integer, ByVal pYetkiAlanRef As Integer) As Boolean
        Try
            Return n2i(degerVer("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = ? AND FirmaRef = ? AND YetkiAlanRef = ?", _
                                pKulRef, pFrmRef, pYetkiAlanRef)) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Kullanıcının firmada bu yetki alanında bu işlemi yapma yetkisi var mı
    Public Function yetkiIslemSor(ByVal pFrmRef As Integer, ByVal pKulRef As Integer, ByVal pYetkiAlanRef As Integer, ByVal pYetkiIslemRef As Integer) As Boolean
        Try
            Return n2i(degerVer("SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = ? AND FirmaRef = ? AND YetkiAlanRef = ? AND YetkiIslemRef = ?", _
                                pKulRef, pFrmRef, pYetkiAlanRef, pYetkiIslemRef)) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Kullanıcının onaylama yetkisi var mı. Firma ya da alan 0 ise hepsine bakılır
    Public Function kulOnayYetkiVarmi(ByVal pKulRef As Integer, ByVal pFrmRef As Integer, ByVal pOnayAlanRef As Integer) As Boolean
        Dim sql As String = "SELECT COUNT(*) FROM KullaniciOnay WHERE KulRef = ?"
        Dim prm As New ArrayList
        prm.Add(pKulRef)
        If pFrmRef <> 0 Then sql &= " AND FirmaRef = ?" : prm.Add(pFrmRef)
        If pOnayAlanRef <> 0 Then sql &= " AND OnayAlanRef = ?" : prm.Add(pOnayAlanRef)
        Try
            Return n2i(degerVer(sql, prm.ToArray)) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Kullanıcının firmada işlem tarihçelerini görme yetkisi var mı. Alan 0 ise herhangi bir alanda
    Public Function kulLogYetkiVarmi(ByVal pKulRef As Integer, ByVal pFrmRef As Integer, ByVal pYetkiAlanRef As Integer) As Boolean
        Dim sql As String = "SELECT COUNT(*) FROM KullaniciYetki WHERE KulRef = ? AND FirmaRef = ? AND YetkiIslemRef = ?"
        Dim prm As New ArrayList
        prm.Add(pKulRef) : prm.Add(pFrmRef) : prm.Add(cYETKI_ISLEM_LOG)
        If pYetkiAlanRef <> 0 Then sql &= " AND YetkiAlanRef = ?" : prm.Add(pYetkiAlanRef)
        Try
            Return n2i(degerVer(sql, prm.ToArray)) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "OnayKural / OnayHareket"
    'Bu alan ve işlem için tutara uyan kuralın istediği onay seviyesi, kural yoksa 0.
    'Kural tutar >= OnayLimit olduğunda geçerli (OnayLimit 0 = limitsiz), limit büyüdükçe seviye büyüyor.
    'Satıcı kuralları firmadan bağımsız (FirmaRef = 0)
    Public Function onayKuralBak(ByVal pFrmRef As Integer, ByVal pOnayAlanRef As Integer, ByVal pOnayIslemRef As Integer, ByVal pTutar As Double) As Integer
        Try
            Return n2i(degerVer("SELECT MAX(OnaySeviyeRef) FROM OnayKural WHERE (FirmaRef = ? OR FirmaRef = 0)" & _
                                " AND OnayAlanRef = ? AND OnayIslemRef = ? AND OnayLimit <= ?", _
                                pFrmRef, pOnayAlanRef, pOnayIslemRef, Math.Abs(pTutar)))
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : OnayYetki" & Chr(13) & _
                            "Hata fonksiyonu : onayKuralBak()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try
    End Function

    'Kayıt için onay hareketi (Tip 0 talep) yazılıyor. Aynı işlemin açık talepleri kapanıyor.
    'Seviye > 0 ise talep açık kalıyor ve frmOnayHrk'da onaylanmayı bekliyor (Onay 1),
    'seviye 0 ise onay gerekmediği kapalı hareket olarak yazılıyor (Onay 0).
    'İşlem 1 (ekle/güncelle) ve 2 (sil) kaydın kendi Onay alanına da yazılıyor (frmOnayHrk.kaydet gibi).
    Public Sub onayHrkIsle_Tekli(ByVal pKulRef As Integer, ByVal pKayitRef As Long, ByVal pFrmRef As Integer, ByVal pOnayAlanRef As Integer, _
                                 ByVal pOnayIslemRef As Integer, ByVal pTutar As Double, ByVal pSeviye As Integer)
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim sql As String
        Dim tarih As Date = Date.Now
        'frmOnayHrk.kaydet talebi Tarih = cDate('...') ile buluyor, salise olmamalı
        tarih = tarih.AddTicks(-(tarih.Ticks Mod TimeSpan.TicksPerSecond))
        If pSeviye < 0 Then pSeviye = 0

        cnn.ConnectionString = cnnStr
        cnn.Open()
        cmd = New OleDbCommand
        cmd.Connection = cnn

        Try
            'Önceki açık talepler ve adımları kapanıyor (ekle/güncelle ile sil kaydın aynı durumunu değiştiriyor)
            sql = "UPDATE OnayHareket SET Kapali = True WHERE FirmaRef = ? AND OnayAlanRef = ? AND KayitRef = ? AND Kapali = False"
            cmd.Parameters.AddWithValue("?", pFrmRef)
            cmd.Parameters.AddWithValue("?", pOnayAlanRef)
            cmd.Parameters.AddWithValue("?", pKayitRef)
            If pOnayIslemRef = 1 Or pOnayIslemRef = 2 Then
                sql &= " AND OnayIslemRef IN (1, 2)"
            Else
                sql &= " AND OnayIslemRef = ?"
                cmd.Parameters.AddWithValue("?", pOnayIslemRef)
            End If
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            sql = "INSERT INTO OnayHareket (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali,"
            sql &= " OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
            sql &= " VALUES (?, ?, ?, ?, 0, ?, ?, ?, ?, 0, ?, ?, ?)"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("?", pFrmRef)
            cmd.Parameters.AddWithValue("?", pOnayAlanRef)
            cmd.Parameters.AddWithValue("?", pOnayIslemRef)
            cmd.Parameters.AddWithValue("?", pKayitRef)
            cmd.Parameters.AddWithValue("?", tarih)
            cmd.Parameters.AddWithValue("?", (pSeviye = 0))
            cmd.Parameters.AddWithValue("?", pTutar)
            cmd.Parameters.AddWithValue("?", pSeviye)
            cmd.Parameters.AddWithValue("?", Math.Sign(pSeviye))
            cmd.Parameters.AddWithValue("?", tarih)
            cmd.Parameters.AddWithValue("?", pKulRef)
            cmd.ExecuteNonQuery()

            If pOnayIslemRef = 1 Or pOnayIslemRef = 2 Then
                cmd.Parameters.Clear()
                cmd.CommandText = kayitOnaySql(pOnayAlanRef)
                cmd.Parameters.AddWithValue("?", Math.Sign(pSeviye))
                cmd.Parameters.AddWithValue("?", pKayitRef)
                If cmd.CommandText <> "" Then cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : OnayYetki" & Chr(13) & _
                            "Hata fonksiyonu : onayHrkIsle_Tekli()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Sub

    'Kaydın açık onay hareketi var mı: pTip 0 talep (onaya gitmiş), pTip 1 onaylayıcı adımı (onaylama başlamış)
    '1 var, -1 yok, -2 hata
    Public Function onayHrkSor(ByVal pKayitRef As Long, ByVal pFrmRef As Integer, ByVal pOnayAlanRef As Integer, ByVal pOnayIslemRef As Integer, ByVal pTip As Integer) As Integer
        Try
            If n2i(degerVer("SELECT COUNT(*) FROM OnayHareket WHERE FirmaRef = ? AND OnayAlanRef = ? AND OnayIslemRef = ?" & _
                            " AND KayitRef = ? AND Tip = ? AND Kapali = False", _
                            pFrmRef, pOnayAlanRef, pOnayIslemRef, pKayitRef, pTip)) > 0 Then
                Return 1
            End If
            Return -1
        Catch ex As Exception
            Return -2
        End Try
    End Function

    'Kaydın bu işlem için son onay hareketinin sonucu: 3 onaylandı, 2 reddedildi, 1 bekliyor, 0 onay gerekmedi
    '-1 hareket yok, -2 hata
    Public Function onayHrkSor_SonIslem(ByVal pKayitRef As Long, ByVal pFrmRef As Integer, ByVal pOnayAlanRef As Integer, ByVal pOnayIslemRef As Integer, ByVal pTip As Integer) As Integer
        Dim obj As Object
        Try
            obj = degerVer("SELECT Onay FROM OnayHareket WHERE FirmaRef = ? AND OnayAlanRef = ? AND OnayIslemRef = ?" & _
                           " AND KayitRef = ? AND Tip = ? ORDER BY Tarih DESC", _
                           pFrmRef, pOnayAlanRef, pOnayIslemRef, pKayitRef, pTip)
            If IsNothing(obj) OrElse IsDBNull(obj) Then Return -1
            Return n2i(obj)
        Catch ex As Exception
            Return -2
        End Try
    End Function

    'Bu işlemin son kararı hâlâ geçerli mi: kararın ardından kayıt değişmemiş (sonrasında ekle/güncelle
    'ya da sil hareketi yok) ise True
    Public Function onayHrkSor_SonUygun(ByVal pKayitRef As Long, ByVal pFrmRef As Integer, ByVal pOnayAlanRef As Integer, ByVal pOnayIslemRef As Integer, ByVal pTip As Integer) As Boolean
        Try
            Return n2i(degerVer("SELECT COUNT(*) FROM OnayHareket WHERE FirmaRef = ? AND OnayAlanRef = ? AND KayitRef = ? AND Tip = ?" & _
                                " AND OnayIslemRef IN (1, 2) AND OnayIslemRef <> ? AND Tarih >" & _
                                " (SELECT MAX(Tarih) FROM OnayHareket WHERE FirmaRef = ? AND OnayAlanRef = ? AND KayitRef = ? AND Tip = ? AND OnayIslemRef = ?)", _
                                pFrmRef, pOnayAlanRef, pKayitRef, pTip, pOnayIslemRef, _
                                pFrmRef, pOnayAlanRef, pKayitRef, pTip, pOnayIslemRef)) = 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Kaydın açık onay talebinde en son onaylanan seviye (0 = henüz onaylanmadı), açık talep yoksa -1
    Public Function onayHrkSvySonSor(ByVal pKayitRef As Long, ByVal pFrmRef As Integer, ByVal pOnayAlanRef As Integer, ByVal pOnayIslemRef As Integer) As Integer
        Dim obj As Object
        Try
            obj = degerVer("SELECT OnaySvySon FROM OnayHareket WHERE FirmaRef = ? AND OnayAlanRef = ? AND OnayIslemRef = ?" & _
                           " AND KayitRef = ? AND Tip = 0 AND Kapali = False ORDER BY Tarih DESC", _
                           pFrmRef, pOnayAlanRef, pOnayIslemRef, pKayitRef)
            If IsNothing(obj) OrElse IsDBNull(obj) Then Return -1
            Return n2i(obj)
        Catch ex As Exception
            Return -2
        End Try
    End Function
#End Region

#Region "OnaySeviye"
    'OnaySeviye tablosu firmanın onay seviye sayısına (Firma.OnaySeviyeRef) göre yeniden yazılıyor
    Public Sub OnaySeviyeHazirla(ByVal pFrmRef As Integer)
        seviyeTabloYaz("OnaySeviye", onaySeviyeVer(pFrmRef))
    End Sub

    'OnaySeviyeSabit tablosu satıcı onay seviye sayısına (Parametre ONY_SATICI) göre yeniden yazılıyor
    Public Sub OnaySeviyeHazirla_Sabit()
        seviyeTabloYaz("OnaySeviyeSabit", onaySeviyeVer_Sabit())
    End Sub

    'Açık onay talepleri güncel kurallara ve seviye sayısına göre yeniden değerlendiriliyor (-1 tüm firmalar).
    'İstenen seviyeye zaten ulaşılmış ya da artık onay gerekmiyorsa talep kapanıyor,
    'kayıtların Onay durumunu onayDurumGuncelle yazıyor.
    Public Sub onayHrkGuncelle(ByVal pFrmRef As Integer)
        Dim dt As DataTable
        Dim dr As DataRow
        Dim svy As Integer
        Dim sql As String = "SELECT FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tarih, OnaySvyIst, OnaySvySon FROM OnayHareket WHERE Tip = 0 AND Kapali = False"
        Try
            If pFrmRef = -1 Then
                dt = tabloVer(sql)
            Else
                dt = tabloVer(sql & " AND FirmaRef = ?", pFrmRef)
            End If

            For Each dr In dt.Rows
                svy = Math.Min(onayKuralBak(dr("FirmaRef"), dr("OnayAlanRef"), dr("OnayIslemRef"), kayitTutarVer(dr("OnayAlanRef"), dr("KayitRef"))), _
                               seviyeAdetVer(dr("FirmaRef")))
                If svy = n2i(dr("OnaySvyIst")) Then Continue For

                sql = " WHERE FirmaRef = ? AND OnayAlanRef = ? AND OnayIslemRef = ? AND KayitRef = ? AND Tarih = ?"
                If svy > n2i(dr("OnaySvySon")) Then
                    komutCalistir("UPDATE OnayHareket SET OnaySvyIst = ?" & sql & " AND Tip = 0", _
                                  svy, dr("FirmaRef"), dr("OnayAlanRef"), dr("OnayIslemRef"), dr("KayitRef"), dr("Tarih"))
                Else
                    'Onaylanan son seviye yetiyor (onaylandı) ya da hiç onay gerekmiyor
                    komutCalistir("UPDATE OnayHareket SET Kapali = True, OnaySvyIst = ?, Onay = ?" & sql & " AND Tip = 0", _
                                  svy, IIf(n2i(dr("OnaySvySon")) > 0, 3, 0), dr("FirmaRef"), dr("OnayAlanRef"), dr("OnayIslemRef"), dr("KayitRef"), dr("Tarih"))
                    komutCalistir("UPDATE OnayHareket SET Kapali = True" & sql & " AND Tip = 1", _
                                  dr("FirmaRef"), dr("OnayAlanRef"), dr("OnayIslemRef"), dr("KayitRef"), dr("Tarih"))
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : OnayYetki" & Chr(13) & _
                            "Hata fonksiyonu : onayHrkGuncelle()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Satıcı (FirmaRef = 0) açık onay talepleri ve satıcı kayıtlarının onay durumu güncelleniyor
    Public Sub onayHrkGuncelle_Sabit()
        onayHrkGuncelle(0)
        onayDurumGuncelle(0)
    End Sub

    'Onayda bekleyen (Onay = 1) kayıtların son talebi kapanmışsa kayda talebin sonucu yazılıyor (-1 tüm firmalar)
    Public Sub onayDurumGuncelle(ByVal pFrmRef As Integer)
        Dim dt As DataTable
        Dim dr As DataRow
        Dim sonTalep As New Hashtable
        Dim sql As String = "SELECT OnayAlanRef, KayitRef, Kapali, Onay FROM OnayHareket WHERE Tip = 0 AND OnayIslemRef IN (1, 2)"
        Try
            If pFrmRef = -1 Then
                dt = tabloVer(sql & " ORDER BY Tarih")
            Else
                dt = tabloVer(sql & " AND FirmaRef = ? ORDER BY Tarih", pFrmRef)
            End If

            'Tarih sırasıyla okunduğu için her kayıtta en son talep kalıyor
            For Each dr In dt.Rows
                sonTalep(dr("OnayAlanRef").ToString & "-" & dr("KayitRef").ToString) = dr
            Next

            For Each dr In sonTalep.Values
                If CBool(dr("Kapali")) And kayitOnaySql(n2i(dr("OnayAlanRef"))) <> "" Then
                    komutCalistir(kayitOnaySql(n2i(dr("OnayAlanRef"))) & " AND Onay = 1", n2i(dr("Onay")), dr("KayitRef"))
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : OnayYetki" & Chr(13) & _
                            "Hata fonksiyonu : onayDurumGuncelle()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Kuralların seviyesi firmanın onay seviye sayısını aşamaz (-1 tüm firmalar)
    Public Sub onayKuralGuncelle(ByVal pFrmRef As Integer)
        Dim dr As DataRow
        Try
            If pFrmRef = -1 Then
                For Each dr In tabloVer("SELECT DISTINCT FirmaRef FROM OnayKural").Rows
                    kuralSeviyeSinirla(n2i(dr("FirmaRef")))
                Next
            Else
                kuralSeviyeSinirla(pFrmRef)
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : OnayYetki" & Chr(13) & _
                            "Hata fonksiyonu : onayKuralGuncelle()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Satıcı kuralları (FirmaRef = 0) ONY_SATICI seviye sayısını aşamaz
    Public Sub onayKuralGuncelle_Sabit()
        onayKuralGuncelle(0)
    End Sub

    'Firmanın açık onay talebi sayısı
    Public Function firmaOnayAcikAdet(ByVal pFrmRef As Integer) As Integer
        Try
            Return n2i(degerVer("SELECT COUNT(*) FROM OnayHareket WHERE FirmaRef = ? AND Tip = 0 AND Kapali = False", pFrmRef))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    'Silinen firmanın açık onay hareketleri kapatılıyor
    Public Sub firmaOnayHrkKapat(ByVal pFrmRef As Integer)
        Try
            komutCalistir("UPDATE OnayHareket SET Kapali = True WHERE FirmaRef = ? AND Kapali = False", pFrmRef)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : OnayYetki" & Chr(13) & _
                            "Hata fonksiyonu : firmaOnayHrkKapat()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Yardımcı"
    'Firma 0 satıcı onaylarıdır, seviye sayısı ONY_SATICI parametresinden
    Private Function seviyeAdetVer(ByVal pFrmRef As Integer) As Integer
        If pFrmRef = 0 Then Return onaySeviyeVer_Sabit()
        Return onaySeviyeVer(pFrmRef)
    End Function

    Private Sub kuralSeviyeSinirla(ByVal pFrmRef As Integer)
        Dim adet As Integer = seviyeAdetVer(pFrmRef)
        komutCalistir("UPDATE OnayKural SET OnaySeviyeRef = ? WHERE FirmaRef = ? AND OnaySeviyeRef > ?", adet, pFrmRef, adet)
    End Sub

    Private Sub seviyeTabloYaz(ByVal pTablo As String, ByVal pAdet As Integer)
        Try
            komutCalistir("DELETE FROM " & pTablo)
            For i As Integer = 1 To pAdet
                komutCalistir("INSERT INTO " & pTablo & " (OnaySeviyeRef, OnaySeviyeAd) VALUES (?, ?)", i, CStr(i) & " Seviyeli Onay")
            Next
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : OnayYetki" & Chr(13) & _
                            "Hata fonksiyonu : OnaySeviyeHazirla()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Onay alanının kaydındaki Onay alanını yazan komut (frmOnayHrk.kaydet ile aynı tablolar)
    Private Function kayitOnaySql(ByVal pOnayAlanRef As Integer) As String
        Select Case pOnayAlanRef
            Case 1 : Return "UPDATE Satici SET Onay = ? WHERE SaticiRef = ?"
            Case 4 : Return "UPDATE SaticiHesap SET Onay = ? WHERE SaticiHspRef = ?"
            Case 2 : Return "UPDATE Odeme SET Onay = ? WHERE OdemeRef = ?"
            Case 3 : Return "UPDATE OdemeDetay SET Onay = ? WHERE OdemeDetayRef = ?"
        End Select
        Return ""
    End Function

    'Onay kuralına bakılacak tutar: ödeme ve ödeme detayında kaydın tutarı, satıcıda 0
    Private Function kayitTutarVer(ByVal pOnayAlanRef As Integer, ByVal pKayitRef As Long) As Double
        Select Case pOnayAlanRef
            Case 2 : Return n2d(degerVer("SELECT Tutar FROM Odeme WHERE OdemeRef = ?", pKayitRef))
            Case 3 : Return n2d(degerVer("SELECT Tutar FROM OdemeDetay WHERE OdemeDetayRef = ?", pKayitRef))
        End Select
        Return 0
    End Function

    Private Function degerVer(ByVal pSql As String, ByVal ParamArray pDeger() As Object) As Object
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        cnn.ConnectionString = cnnStr
        cnn.Open()
        cmd = New OleDbCommand(pSql, cnn)
        For Each d As Object In pDeger
            cmd.Parameters.AddWithValue("?", d)
        Next
        Try
            Return cmd.ExecuteScalar
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    Private Function tabloVer(ByVal pSql As String, ByVal ParamArray pDeger() As Object) As DataTable
        Dim cnn As New OleDbConnection
        Dim da As OleDbDataAdapter
        Dim dt As New DataTable
        cnn.ConnectionString = cnnStr
        cnn.Open()
        da = New OleDbDataAdapter(pSql, cnn)
        For Each d As Object In pDeger
            da.SelectCommand.Parameters.AddWithValue("?", d)
        Next
        Try
            da.Fill(dt)
            Return dt
        Finally
            da.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    Private Sub komutCalistir(ByVal pSql As String, ByVal ParamArray pDeger() As Object)
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        cnn.ConnectionString = cnnStr
        cnn.Open()
        cmd = New OleDbCommand(pSql, cnn)
        For Each d As Object In pDeger
            cmd.Parameters.AddWithValue("?", d)
        Next
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Sub
#End Region

End Module
