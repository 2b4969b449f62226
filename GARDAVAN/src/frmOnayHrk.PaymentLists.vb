' Fills two approval list views for one firm with a three-tier tree: a level header row, an
' operation header row under it, then one row per record. Each method filters and sorts a DataView
' over a form dataset table, walks it in order, and inserts a header row whenever the level or
' operation key changes from the previous record. Header rows start checked and are unchecked by
' any record beneath them whose Isaretli is 0, so a header stays checked only when all of its
' records are marked. Both methods read the form fields cnnStr, dsOdm and dsDty, which must be set
' before either is called.
Partial Public Class frmOnayHrk
    Inherits System.Windows.Forms.Form

#Region " Formu Doldur "

    ''' <summary>
    ''' Rebuilds lvOdeme from dsOdm table Onay_Odeme for the firm pFrmRef. z always holds the index
    ''' of the next item to be added; because the list is cleared first and Items.Add appends, z
    ''' must stay equal to Items.Count, or Items(z) would address the wrong row.
    ''' </summary>
    Private Sub lvOdeme_Doldur(ByVal pFrmRef As Integer)

        Dim sCnn As New OleDb.OleDbConnection
        Dim sDV As New DataView
        Dim i, iOnySev, iOnyIslm As Integer
        Dim kI_Sira As Integer = 0
        Dim kO_Sira As Integer = 0

        '.. Degisken ilk deger atamalari
        iOnySev = -1
        ' The -1 values differ from any real key read from the rows, so the first record always
        ' opens a level row and an operation row.
        iOnyIslm = -1

        '.. Listview i temizle
        lvOdeme.Items.Clear()

        '.. connection ayarla ve baglan
        sCnn.ConnectionString = cnnStr
        sCnn.Open()

        '.. dataview table daki verileri doldur
        sDV.Table = dsOdm.Tables("Onay_Odeme")
        ' The integer is concatenated into the filter text, e.g. pFrmRef 5 gives "FirmaRef = 5";
        ' if no row matches, the loop does not run and the list stays empty.
        sDV.RowFilter = "FirmaRef = " & pFrmRef
        ' Change detection only compares each row with the one before it, so this sort is what
        ' keeps rows with the same level and operation together; without it one group could get
        ' several header rows.
        sDV.Sort = "OnaySeviyeRef, OnayIslemRef, KayitRef"

        '.. dataview ı başdan sona listviewa geçir
        Dim z As Integer = 0
        For i = 0 To sDV.Count - 1
            '.. Islem Seviye degisimi degerlendir
            If iOnySev <> sDV.Item(i).Item("OnaySeviyeRef") Then
                '.. Yeni bir hiyerarsi kaydi barindiran satirini ekle
                lvOdeme.Items.Add(sDV.Item(i).Item("OnaySeviyeHrkAd"))
                ' Level rows carry the level key and field key in subitems 1 and 2, "0" in the
                ' operation and record columns, and blanks after, so that every row has the same
                ' 11 subitems as a record row.
                lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnaySeviyeRef"))
                lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnayAlanRef"))
                lvOdeme.Items(z).SubItems.Add("0")
                lvOdeme.Items(z).SubItems.Add("0")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).BackColor = System.Drawing.Color.PeachPuff
                lvOdeme.Items(z).ForeColor = System.Drawing.Color.Black
                lvOdeme.Items(z).Checked = True

                ' Remembers the level row so that later unmarked records in this level can uncheck
                ' it.
                kI_Sira = z
                iOnyIslm = -1
                z = z + 1
            End If

            '.. Islem degisimi degerlendir
            If iOnyIslm <> sDV.Item(i).Item("OnayIslemRef") Then
                '.. Butun kayitlarin bir ust satirini olusturmak icin yapilar
                '.. diger alanlar da doldurulacak
                '.. Islem tanimlari
                lvOdeme.Items.Add("      " & sDV.Item(i).Item("OnayIslemAd"))
                lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnaySeviyeRef"))
                lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnayAlanRef"))
                lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnayIslemRef"))
                lvOdeme.Items(z).SubItems.Add("0")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).SubItems.Add("")
                lvOdeme.Items(z).BackColor = System.Drawing.Color.MistyRose
                lvOdeme.Items(z).ForeColor = System.Drawing.Color.Black
                lvOdeme.Items(z).Checked = True

                ' A change of OnayIslemRef adds an operation row. A new level resets the
                ' operation tracker, so each level opens its own operation row and kO_Sira
                ' points at it.
                kO_Sira = z
                z = z + 1
            End If

            '.. kayitlar icin bos kolon ekle
            lvOdeme.Items.Add("            ")
            ' Record rows repeat the level, field and operation keys, so every row, header or not,
            ' carries its group keys in the same columns.
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnaySeviyeRef"))
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnayAlanRef"))
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("OnayIslemRef"))
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("KayitRef"))
            ' KayitRef is written a second time here, filling the fifth subitem, where
            ' lvDetay_Doldur puts OdemeRef.
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("KayitRef"))
            ' The named formats "Short Date" and "General Date" follow the current culture, so the
            ' text shown varies with the machine settings.
            lvOdeme.Items(z).SubItems.Add(Format(sDV.Item(i).Item("OdemeTarih"), "Short Date").ToString)
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("Adet"))
            lvOdeme.Items(z).SubItems.Add(Format(sDV.Item(i).Item("Tutar"), "#,##0.00"))
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("Aciklama").ToString)
            lvOdeme.Items(z).SubItems.Add(sDV.Item(i).Item("KulAd"))
            lvOdeme.Items(z).SubItems.Add(Format(sDV.Item(i).Item("OnayIstekTarih"), "General Date").ToString)

            ' An unmarked record unchecks itself and both of its headers; the Else branch only
            ' touches the record row, so a header once unchecked stays so. Example: records with
            ' Isaretli 1, 0, 1 under one operation leave that operation row unchecked.
            If sDV.Item(i).Item("Isaretli") = 0 Then
                lvOdeme.Items(z).Checked = False
                lvOdeme.Items(kI_Sira).Checked = False
                lvOdeme.Items(kO_Sira).Checked = False
            Else
                lvOdeme.Items(z).Checked = True
            End If

            '.. degisen seviye ve islemi guncelle
            iOnySev = sDV.Item(i).Item("OnaySeviyeRef")
            iOnyIslm = sDV.Item(i).Item("OnayIslemRef")

            ' One increment per record row, on top of the increments made when header rows were
            ' added.
            z = z + 1
        Next

        ' The view is disposed and the connection closed before returning.
        sDV.Dispose()
        sCnn.Close()
        sCnn = Nothing

    End Sub
    ''' <summary>
    ''' Rebuilds lvDetay from dsDty table Onay_Detay with the same grouping and checking logic as
    ''' lvOdeme_Doldur, but every row has 15 subitems to match the detail columns; a change to the
    ''' grouping in one method needs the same change in the other.
    ''' </summary>
    Private Sub lvDetay_Doldur(ByVal pFrmRef As Integer)

        Dim sCnn As New OleDb.OleDbConnection
        Dim sDV As New DataView
        Dim i, iOnySev, iOnyIslm As Integer
        Dim kI_Sira As Integer = 0
        Dim kO_Sira As Integer = 0

        '.. Degisken ilk deger atamalari
        iOnySev = -1
        iOnyIslm = -1

        '.. Listview i temizle
        lvDetay.Items.Clear()

        '.. connection ayarla ve baglan
        sCnn.ConnectionString = cnnStr
        sCnn.Open()

        '.. dataview table daki verileri doldur
        sDV.Table = dsDty.Tables("Onay_Detay")
        ' As in lvOdeme_Doldur, the firm key is concatenated into the filter, and an empty result
        ' leaves the list empty.
        sDV.RowFilter = "FirmaRef = " & pFrmRef
        sDV.Sort = "OnaySeviyeRef, OnayIslemRef, KayitRef"

        '.. dataview ı başdan sona listviewa geçir
        Dim z As Integer = 0
        For i = 0 To sDV.Count - 1
            '.. Islem Seviye degisimi degerlendir
            If iOnySev <> sDV.Item(i).Item("OnaySeviyeRef") Then
                '.. Yeni bir hiyerarsi kaydi barindiran satirini ekle
                lvDetay.Items.Add(sDV.Item(i).Item("OnaySeviyeHrkAd"))
                ' Level rows are padded to 15 subitems: level key, field key, "0" for operation
                ' and record, then 11 blanks.
                lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnaySeviyeRef"))
                lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnayAlanRef"))
                lvDetay.Items(z).SubItems.Add("0")
                lvDetay.Items(z).SubItems.Add("0")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).BackColor = System.Drawing.Color.PeachPuff
                lvDetay.Items(z).ForeColor = System.Drawing.Color.Black
                lvDetay.Items(z).Checked = True

                ' A new level also sets iOnyIslm to -1, so an operation row always follows the
                ' level row even if the operation key matches the previous level's last one.
                kI_Sira = z
                iOnyIslm = -1
                z = z + 1
            End If

            '.. Islem degisimi degerlendir
            If iOnyIslm <> sDV.Item(i).Item("OnayIslemRef") Then
                '.. Butun kayitlarin bir ust satirini olusturmak icin yapilar
                '.. diger alanlar da doldurulacak
                '.. Islem tanimlari
                lvDetay.Items.Add("      " & sDV.Item(i).Item("OnayIslemAd"))
                ' Operation rows carry level, field and operation keys, then "0" for the record
                ' column, padded to 15 subitems.
                lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnaySeviyeRef"))
                lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnayAlanRef"))
                lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnayIslemRef"))
                lvDetay.Items(z).SubItems.Add("0")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).SubItems.Add("")
                lvDetay.Items(z).BackColor = System.Drawing.Color.MistyRose
                lvDetay.Items(z).ForeColor = System.Drawing.Color.Black
                lvDetay.Items(z).Checked = True

                kO_Sira = z
                z = z + 1
            End If

            '.. kayitlar icin bos kolon ekle
            lvDetay.Items.Add("            ")

            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnaySeviyeRef"))
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnayAlanRef"))
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OnayIslemRef"))
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("KayitRef"))
            ' The fifth subitem here holds OdemeRef, the payment key, after the record key
            ' KayitRef.
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("OdemeRef"))
            lvDetay.Items(z).SubItems.Add(Format(sDV.Item(i).Item("OdemeTarih"), "Short Date").ToString)
            ' DBNull.ToString returns an empty string, so these text columns show blank for
            ' database nulls.
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("SaticiCode").ToString)
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("Unvan").ToString)
            lvDetay.Items(z).SubItems.Add(Format(sDV.Item(i).Item("Tutar"), "#,##0.00"))
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("BankaAd").ToString)
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("SubeAd").ToString)
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("Hesap").ToString)
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("DovizAd").ToString)
            lvDetay.Items(z).SubItems.Add(sDV.Item(i).Item("KulAd").ToString)
            lvDetay.Items(z).SubItems.Add(Format(sDV.Item(i).Item("OnayIstekTarih"), "General Date").ToString)

            ' Same rule as in lvOdeme_Doldur: any unmarked record unchecks its level and operation
            ' rows, which are never checked again in this pass.
            If sDV.Item(i).Item("Isaretli") = 0 Then
                lvDetay.Items(z).Checked = False
                lvDetay.Items(kI_Sira).Checked = False
                lvDetay.Items(kO_Sira).Checked = False
            Else
                lvDetay.Items(z).Checked = True
            End If
            '.. degisen seviye ve islemi guncelle
            iOnySev = sDV.Item(i).Item("OnaySeviyeRef")
            iOnyIslm = sDV.Item(i).Item("OnayIslemRef")

            z = z + 1
        Next

        ' The view and connection are released the same way as in lvOdeme_Doldur.
        sDV.Dispose()
        sCnn.Close()
        sCnn = Nothing

    End Sub


#End Region

End Class
