' Saves a payment's detail lines, then records an approval action and a log entry for each line
' that was written. It also holds the confirmation checks run before save, delete and exit, the
' change checks, lookups in the detail list, and a routine that turns the form into a new payment.
' kaydetOdemeDetay walks the OdemeDetayQuery table in dsDty and tags each row in its "yenimi"
' column as new (1), updated (2) or deleted (3). After the database writes, that tag chooses the
' approval action and the log operation type. The change checks compare the header controls with
' the Odeme row in dsOdm and read the row states in OdemeDetayQuery, so they only find edits while
' those row states are still Added or Modified.
Imports System.Data.OleDb
Imports GARDAVAN.Utility
Partial Public Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two passes over the detail rows. The first writes each current row over one connection
    ''' with either an INSERT or an UPDATE. The second runs after the connection is closed and
    ''' records the approval action and log entry for each row. The "yenimi" column carries each
    ''' row's outcome from the first pass to the second: 1 for new, 2 for updated, 3 for
    ''' soft-deleted and DBNull for a failed write.
    ''' </summary>
    Private Sub kaydetOdemeDetay()
        Dim olog As cls_Log, i As Integer, k As OleDbCommand
        Dim f As OleDbConnection = New OleDbConnection, _
        sorgu As String, OnayKod As Integer, ylgno As Long, dv As DataView = New DataView, ui As Integer
        ' The log object is filled once with the table, user and key column. For each row, only
        ' IslemTip and RefNo change before logYukle is called.
        olog = New cls_Log
        olog.TabloAd = "OdemeDetay"
        olog.KulRef = AKulRef
        olog.RefNoAd = "OdemeDetayRef"
        k = New OleDbCommand

        f.ConnectionString = cnnStr
        f.Open()
        k.Connection = f
        k.CommandType = CommandType.Text
        dv.Table = dsDty.Tables("OdemeDetayQuery")
        ' ModifiedCurrent selects edited rows that were already in the table. Silindi "1" is
        ' checked first, so an edited row flagged as deleted gets tag 3 whatever its key. A key
        ' that n2l turns into 0 gets tag 1. Any other key gets tag 2; for example, Silindi "0"
        ' with OdemeDetayRef 57 gives tag 2.
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        Dim j As Integer
        For j = 0 To dv.Count - 1
            If dv.Item(j).Item("Silindi").ToString() = "1" Then
                dv.Item(j).Item("yenimi") = 3
            ElseIf n2l(dv.Item(j).Item("OdemeDetayRef").ToString()) = 0 Then
                dv.Item(j).Item("yenimi") = 1
            Else
                dv.Item(j).Item("yenimi") = 2
            End If
        Next
        ' Rows added since the last accept are always tagged 1, even if Silindi is set, because
        ' they have no stored record yet.
        dv.RowStateFilter = DataViewRowState.Added
        For j = 0 To dv.Count - 1
            dv.Item(j).Item("yenimi") = 1
        Next

        ' CurrentRows covers added, modified and unchanged rows, so rows that were not edited are
        ' written again too. Their existing "yenimi" value, which neither tagging loop above sets,
        ' decides how they are handled in the second pass.
        dv.RowStateFilter = DataViewRowState.CurrentRows

        ' A key that reads as 0 means the line has no database record yet, so it is inserted under
        ' a new number. Any other key means the existing record is updated.
        For i = 0 To dv.Count - 1
            '--------sql kodu husussunda---------
            If n2l(dv.Item(i).Item("OdemeDetayRef").ToString()) = 0 Then
                ' SonnumVer supplies the new key. That key and pOdemeRef, the header key, are
                ' concatenated into the statement as literals, and the remaining 15 columns are
                ' left as placeholders.
                ylgno = SonnumVer("OdemeDetay")
                sorgu = "INSERT INTO OdemeDetay (OdemeDetayRef, OdemeRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo, Hesap,"
                sorgu &= " DovizRef, Tutar, OdemeTipi, RefBilgi, SatirAciklama, Onay, Silindi, Akibet)"
                sorgu &= " VALUES ("
                sorgu &= ylgno & ", " & pOdemeRef & ", "
                ' OleDb binds ? placeholders by position, not by name. The INSERT and the UPDATE
                ' both list the same 15 columns in the same order, so the single parameter list
                ' built below serves both statements.
                sorgu &= "?, ?, ?, "
                sorgu &= "?, ?, ?, ?, "
                sorgu &= "?, ?, ?, ?,"
                sorgu &= " ?, ?, ?, ?)"

            Else
                ' An existing row keeps its key, and that key goes into the WHERE clause as a
                ' literal.
                ylgno = CLng(dv.Item(i).Item("OdemeDetayRef"))
                sorgu = "UPDATE OdemeDetay SET"
                sorgu &= " SaticiRef = ?, BankaKod = ?, SubeKod = ?,"
                sorgu &= " HesapTip = ?, HesapNo = ?, IbanNo = ?,"
                sorgu &= " Hesap = ?, DovizRef = ?, Tutar = ?,"
                sorgu &= " OdemeTipi = ?, RefBilgi = ?, SatirAciklama = ?,"

                sorgu &= " Onay = ?, Silindi = ?, Akibet = ?"
                sorgu &= " WHERE OdemeDetayRef = " & ylgno
            End If
            ' The same command object is reused for every row, so the parameters from the previous
            ' row must be cleared first.
            k.Parameters.Clear()
            k.Parameters.AddWithValue("SaticiRef", dv.Item(i).Item("SaticiRef"))
            k.Parameters.AddWithValue("BankaKod", dv.Item(i).Item("BankaKod"))
            k.Parameters.AddWithValue("SubeKod", dv.Item(i).Item("SubeKod"))
            k.Parameters.AddWithValue("HesapTip", dv.Item(i).Item("HesapTip"))
            ' Text columns go through ToString, so a DBNull value is sent as an empty string.
            ' Reference columns such as SaticiRef and DovizRef are passed unchanged, so DBNull is
            ' sent as a database null.
            k.Parameters.AddWithValue("HesapNo", dv.Item(i).Item("HesapNo").ToString())
            k.Parameters.AddWithValue("IbanNo", dv.Item(i).Item("IbanNo").ToString())
            k.Parameters.AddWithValue("Hesap", dv.Item(i).Item("Hesap").ToString())
            k.Parameters.AddWithValue("DovizRef", dv.Item(i).Item("DovizRef"))
            ' The amount is converted with n2d and then passed as text produced by CStr.
            k.Parameters.AddWithValue("Tutar", CStr(n2d(dv.Item(i).Item("Tutar"))))
            k.Parameters.AddWithValue("OdemeTipi", dv.Item(i).Item("OdemeTipi").ToString())
            k.Parameters.AddWithValue("RefBilgi", dv.Item(i).Item("RefBilgi").ToString())
            k.Parameters.AddWithValue("SatirAciklama", dv.Item(i).Item("SatirAciklama").ToString())
            k.Parameters.AddWithValue("Onay", dv.Item(i).Item("Onay"))
            k.Parameters.AddWithValue("Silindi", dv.Item(i).Item("Silindi"))
            k.Parameters.AddWithValue("Akibet", dv.Item(i).Item("Akibet").ToString())
            Try
                k.CommandText = sorgu
                k.ExecuteNonQuery()
                ' The key is written back only after the command succeeds, so the approval and log
                ' steps below use the stored OdemeDetayRef. A failed row shows a message, is left
                ' out of the approval and log steps, and the loop goes on with the next line.
                dv.Item(i).Item("OdemeDetayRef") = ylgno
            Catch ex As Exception
                ' Setting the tag to DBNull makes its ToString return "", so the second pass skips
                ' this row for both approval and logging.
                MessageBox.Show(ylgno & " Detay referanslı kayıt veritabanına yazılırken hata oluştu", "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dv.Item(i).Item("yenimi") = DBNull.Value
            End Try
        Next
        ' The connection is closed before the second pass because the approval and log calls below
        ' do not use it.
        k.Dispose()
        f.Close()
        f = Nothing
        dv.RowStateFilter = DataViewRowState.CurrentRows
        ' Rows tagged 3 call OnayYetki with action 2. Rows tagged 1 or 2 call it with action 1. In
        ' both cases onayKuralBak gets the row amount, and its result is passed on to
        ' onayHrkIsle_Tekli together with the row key.
        For i = 0 To dv.Count - 1
            If dv.Item(i).Item("yenimi").ToString() = "3" Then
                OnayKod = OnayYetki.onayKuralBak(AFirmaRef, 3, 2, dv.Item(i).Item("Tutar"))
                OnayYetki.onayHrkIsle_Tekli(AKulRef, dv.Item(i).Item("OdemeDetayRef"), AFirmaRef, 3, 2, dv.Item(i).Item("Tutar"), OnayKod)
            ElseIf dv.Item(i).Item("yenimi").ToString() = "1" Or dv.Item(i).Item("yenimi").ToString() = "2" Then
                OnayKod = OnayYetki.onayKuralBak(AFirmaRef, 3, 1, dv.Item(i).Item("Tutar"))
                OnayYetki.onayHrkIsle_Tekli(AKulRef, dv.Item(i).Item("OdemeDetayRef"), AFirmaRef, 3, 1, dv.Item(i).Item("Tutar"), OnayKod)
            End If
            ' IslemTip takes the same number as the tag; a row tagged "2" is logged with IslemTip
            ' 2.
            Select Case dv.Item(i).Item("yenimi").ToString()
                Case "1"
                    olog.IslemTip = 1
                Case "2"
                    olog.IslemTip = 2
                Case "3"
                    olog.IslemTip = 3
            End Select
            ' Any non-empty tag, including a leftover value on an unedited row, is logged under
            ' the row's stored key.
            If dv.Item(i).Item("yenimi").ToString() <> "" Then
                olog.RefNo = CLng(dv.Item(i).Item("OdemeDetayRef"))
                olog.logYukle()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Looks up a vendor by code and, on a match, shows its Unvan in txtUnvan. It returns True
    ''' whenever reading finishes, even when no row matched, and False only if reading throws. With
    ''' an empty pCode no WHERE clause is added, so the first row of the whole Satici table is
    ''' shown. Failures in Open or ExecuteReader happen outside the Try and reach the caller.
    ''' </summary>
    Private Function kontrolSaticiCode(ByVal pCode As String) As Boolean
        Dim f As OleDbConnection = New OleDbConnection, _
        c As OleDbDataReader, k As OleDbCommand, _
        sorgu As String
        f.ConnectionString = cnnStr
        f.Open()
        sorgu = "SELECT SaticiRef, Unvan FROM Satici"
        If pCode <> "" Then
            sorgu &= " WHERE SaticiCode = ? AND"
            ' Only the code is a parameter; the approval status values are concatenated as
            ' constants. A row qualifies if it is not deleted and approved, or deleted and
            ' rejected.
            sorgu &= " ((Silindi = 0 AND (Onay = " & cls_Onay.Onaylanmis & " OR Onay = " & onayDurum.Onaylandı & "))"
            sorgu &= " OR (Silindi = 1 AND Onay = " & onayDurum.Reddedildi & "))"
        End If
        k = New OleDbCommand(sorgu, f)
        If pCode <> "" Then k.Parameters.AddWithValue("SaticiCode", pCode)
        c = k.ExecuteReader()

        Try
            If c.Read() Then
                txtUnvan.Text = c.Item("Unvan").ToString()
            End If
            kontrolSaticiCode = True
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : frmOdemeGiris" & vbCr & "Hata fonksiyonu : kontrolSaticiCode()" & vbCr & "Hata oluştu" & vbCr & ex.Message.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            kontrolSaticiCode = False
        Finally
            c.Close()
            f.Close()
            f = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Finds the list item whose third column holds pRef, selects it, switches to the detail tab
    ''' and shows the line using its second-column text and its index. If no item matches, nothing
    ''' changes.
    ''' </summary>
    Private Sub detayListeKonumlan(ByVal pRef As Long)
        Dim ind As Integer
        ind = lvOdemeDetayIndexbul(pRef)
        If ind > -1 Then
            lvOdemeDetay.Items.Item(ind).Selected = True
            tcBaslik.SelectedTab = tpDetay
            kayitGosterDetay(lvOdemeDetay.Items.Item(ind).SubItems.Item(1).Text, lvOdemeDetay.Items.Item(ind).Index)
        End If
    End Sub

    ''' <summary>
    ''' Scans the list in order and returns the index of the first match, or -1. Because the column
    ''' text goes through n2l, a pRef of 0 matches the first item whose text n2l turns into 0.
    ''' </summary>
    Private Function lvOdemeDetayIndexbul(ByVal pRef As Long) As Integer
        Dim i As Integer
        For i = 0 To lvOdemeDetay.Items.Count - 1
            If pRef = n2l(lvOdemeDetay.Items.Item(i).SubItems.Item(2).Text.ToString()) Then
                Return i
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Does the same scan as the method above, but against the second column.
    ''' </summary>
    Private Function lvOdemeDetayIndexbul_UKod(ByVal pUKod As Long) As Integer
        Dim i As Integer
        For i = 0 To lvOdemeDetay.Items.Count - 1
            If pUKod = n2l(lvOdemeDetay.Items.Item(i).SubItems.Item(1).Text.ToString()) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Decides whether the header may be saved. A deleted header is refused outright. If onayHrkSor
    ''' returns 1, it is called again with a last argument of 1: any result other than -1 leads to a
    ''' prompt, and -1 allows the save. Codes not listed leave pMesaj as Nothing, and VB treats
    ''' Nothing = "" as True, so those cases also go on to the last-action check below.
    ''' </summary>
    Private Function kaydetSor() As Boolean
        Dim x As Integer, pMesaj As String
        kaydetSor = False
        If chkSilindi.Checked Then
            pMesaj = "Silinmiş bir kayıt üzerinde değişiklik yapamazsınız!"
            MessageBox.Show(pMesaj, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        '*************onay aksiyonu sorgulaniyor***************
        x = OnayYetki.onayHrkSor(CLng(txtOdemeRef.Text), AFirmaRef, 2, 1, 0)
        Select Case x
            Case 1 'kayit onaya gitmis ayni kullanici giris yapmis
                x = OnayYetki.onayHrkSor(CLng(txtOdemeRef.Text), AFirmaRef, 2, 1, 1)
                If x <> -1 Then
                    pMesaj = "Kayıt Onaylama İşlemine başlamış" & Chr(13) & "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & "Devam etmek istiyor musunuz?"
                Else
                    kaydetSor = True
                End If
            Case -1 'aksiyon yetkisi yok
                pMesaj = ""
                kaydetSor = True
            Case -2
                pMesaj = ""
        End Select

        If pMesaj = "" Then
            ' The last-action check can override an earlier True. Code 3 (approved) or 2
            ' (rejected) leads to a prompt, -2 refuses the save, and -1 keeps the current result.
            x = OnayYetki.onayHrkSor_SonIslem(CLng(txtOdemeRef.Text), AFirmaRef, 2, 1, 0)
            Select Case x
                Case 3
                    pMesaj = "ONAYLANMIŞ bir Ödeme üzerinde değişiklik yapıyorsunuz" & Chr(13) & "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & "Devam etmek istiyor musunuz?"
                Case 2
                    pMesaj = "REDDEDİLMİŞ bir Ödeme üzerinde değişiklik yapıyorsunuz" & Chr(13) & "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & "Devam etmek istiyor musunuz?"
                Case -1
                    pMesaj = ""
                Case -2
                    Return False
            End Select
        End If
        If pMesaj <> "" Then
            ' The default button is No, so pressing Enter cancels. The user's answer replaces any
            ' result set earlier.
            If MessageBox.Show(pMesaj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                kaydetSor = False
            Else
                kaydetSor = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Follows the same flow as kaydetSor, but passes action 2 to OnayYetki for deletion and uses
    ''' its own message for a header that is already deleted.
    ''' </summary>
    Private Function silSor() As Boolean
        Dim x As Integer, pMesaj As String
        silSor = False
        If chkSilindi.Checked Then
            pMesaj = "Kayıt zaten silinmiş!"
            MessageBox.Show(pMesaj, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        '*************onay aksiyonu sorgulaniyor***************
        x = OnayYetki.onayHrkSor(CLng(txtOdemeRef.Text), AFirmaRef, 2, 2, 0)
        Select Case x
            Case 1 'kayit onaya gitmis ayni kullanici giris yapmis
                x = OnayYetki.onayHrkSor(CLng(txtOdemeRef.Text), AFirmaRef, 2, 2, 1)
                If x <> -1 Then
                    pMesaj = "Kayıt Onaylama İşlemine başlamış" & Chr(13) & "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & "Devam etmek istiyor musunuz?"
                Else
                    silSor = True
                End If
            Case -1 'aksiyon yetkisi yok
                pMesaj = ""
                silSor = True
            Case -2
                pMesaj = ""
        End Select

        If pMesaj = "" Then
            x = OnayYetki.onayHrkSor_SonIslem(CLng(txtOdemeRef.Text), AFirmaRef, 2, 2, 0)
            Select Case x
                Case 3
                    pMesaj = "ONAYLANMIŞ bir Ödeme üzerinde değişiklik yapıyorsunuz" & Chr(13) & "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & "Devam etmek istiyor musunuz?"
                Case 2
                    pMesaj = "REDDEDİLMİŞ bir Ödeme üzerinde değişiklik yapıyorsunuz" & Chr(13) & "Kayıt tekrar ONAY İŞLEMLERİNE girecektir" & Chr(13) & "Devam etmek istiyor musunuz?"
                Case -1
                    pMesaj = ""
                Case -2
                    Return False
            End Select
        End If

        If pMesaj <> "" Then
            If MessageBox.Show(pMesaj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                silSor = False
            Else
                silSor = True
            End If
        End If

    End Function
    ''' <summary>
    ''' Returns True if the form may close, either because nothing was edited or because the user
    ''' agrees to discard the edits. For an unsaved header, a non-zero count or amount, a date other
    ''' than today, or any description counts as an edit. If none of these is present, it jumps to
    ''' kont and checks only the detail rows. Each GoTo Devam skips the remaining checks and goes
    ''' straight to the prompt.
    ''' </summary>
    Private Function cikisSor() As Boolean
        Dim df As DataView = New DataView, msj As String, suser As Boolean = False

        If n2l(txtOdemeRef.Text) = 0 Then
            If n2i(lblAdet.Text.ToString()) <> 0 Then
                suser = True
                GoTo Devam
            ElseIf n2d(lblTutar.Text.ToString()) <> 0 Then
                suser = True
                GoTo Devam
            ElseIf dtOdemeTarih.Value <> Format(Date.Now, "Short Date") Then
                suser = True
                GoTo Devam
            ElseIf txtAciklama.Text.ToString() <> "" Then
                suser = True
                GoTo Devam
            Else
                GoTo kont
            End If
        End If

        df.Table = dsOdm.Tables("Odeme")
        df.RowFilter = "OdemeRef = " & n2l(txtOdemeRef.Text)
        ' Reads the first row matched by the filter. The comparisons use VB's late-bound
        ' conversion between the stored values and the control text.
        If df.Item(0).Item("OdemeTarih") <> dtOdemeTarih.Value Then suser = True : GoTo Devam
        If df.Item(0).Item("Aciklama").ToString() <> txtAciklama.Text.ToString() Then suser = True : GoTo Devam
        If df.Item(0).Item("Adet") <> lblAdet.Text Then suser = True : GoTo Devam
        If df.Item(0).Item("Tutar") <> lblTutar.Text Then suser = True : GoTo Devam
        ' CInt(True) is -1, so a checked box becomes 1 and an unchecked box becomes 0, matching a
        ' Silindi value stored as 0 or 1.
        If df.Item(0).Item("Silindi") <> -CInt(chkSilindi.Checked) Then suser = True : GoTo Devam

kont:
        df.Table = dsDty.Tables("OdemeDetayQuery")
        ' Only added or edited detail rows count as changes; rows removed from the DataTable are
        ' not included in this filter.
        df.RowStateFilter = DataViewRowState.Added Or DataViewRowState.ModifiedCurrent
        If df.Count > 0 Then suser = True : GoTo Devam

Devam:
        Try
            df.Dispose()
        Catch ex As Exception
        End Try

        If suser Then
            msj = "Yaptığınız değişiklikler iptal edilecek" & Chr(13) & _
            "Devam etmek istiyor musunuz?"
            If MessageBox.Show(msj, "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Uses the same header comparison as cikisSor without prompting, and an unsaved header (key 0)
    ''' always counts as changed.
    ''' </summary>
    Private Function odemeDegistiMi() As Boolean
        Dim df As DataView = New DataView
        odemeDegistiMi = False
        If n2l(txtOdemeRef.Text) = 0 Then
            odemeDegistiMi = True
        Else
            df.Table = dsOdm.Tables("Odeme")
            df.RowFilter = "OdemeRef = " & n2l(txtOdemeRef.Text)
            If df.Item(0).Item("OdemeTarih") <> dtOdemeTarih.Value Then
                odemeDegistiMi = True
            ElseIf df.Item(0).Item("Aciklama").ToString() <> txtAciklama.Text.ToString() Then
                odemeDegistiMi = True
            ElseIf df.Item(0).Item("Adet") <> lblAdet.Text Then
                odemeDegistiMi = True
            ElseIf df.Item(0).Item("Tutar") <> lblTutar.Text Then
                odemeDegistiMi = True
            ElseIf df.Item(0).Item("Silindi") <> -CInt(chkSilindi.Checked) Then
                odemeDegistiMi = True
            End If
        End If

        Try
            df.Dispose()
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Returns True when any detail row has been added or edited since the row states were last
    ''' accepted.
    ''' </summary>
    Private Function odemeDetayDegistiMi() As Boolean
        Dim df As DataView = New DataView
        odemeDetayDegistiMi = False
        df.Table = dsDty.Tables("OdemeDetayQuery")
        df.RowStateFilter = DataViewRowState.Added Or DataViewRowState.ModifiedCurrent
        If df.Count > 0 Then
            odemeDetayDegistiMi = True
        End If
        df.Dispose()

    End Function
    ''' <summary>
    ''' Counts this payment's detail lines whose Onay value is Beklemede. It returns 0 for a key of
    ''' 0, for an empty or null result and for any error during execution.
    ''' </summary>
    Private Function odmOnayBekleyenVarmi(ByVal pOdmRef As Long) As Integer
        If pOdmRef = 0 Then Return 0
        Dim f As OleDbConnection = New OleDbConnection, m As String, k As OleDbCommand
        f.ConnectionString = cnnStr
        f.Open()

        m = "SELECT COUNT(*) FROM OdemeDetay" & _
            " WHERE OdemeRef = " & pOdmRef & " AND Onay = " & onayDurum.Beklemede


        k = New OleDbCommand(m, f)

        Try
            ' The scalar result is stored back into m, the string that held the query, and then
            ' n2l converts it to the count.
            m = k.ExecuteScalar()
            If IsNothing(m) OrElse IsDBNull(m) OrElse m = "" Then
                Return 0
            Else
                Return n2l(m)
            End If
        Catch ex As Exception
            Return 0
        Finally
            k.Dispose()
            f.Close()
            f = Nothing
        End Try
    End Function

    'Yeniden Odeme
    Public Sub kopyalaOdm()
        ' Turns the form into a new, unsaved payment that keeps the current detail lines. It
        ' clears the header, sets the current user and resets each line's keys.
        txtOdemeRef.Text = ""
        dtOdemeTarih.Value = Date.Today
        txtOnay.Text = ""
        txtOnay.Tag = CByte(0)

        chkSilindi.Checked = False
        txtDosyaAd.Text = ""
        txtAciklama.Text = ""
        txtKulRef.Text = kulAdVer(AKulRef)
        txtKulRef.Tag = AKulRef
        txtSistemTarihi.Text = CStr(Date.Now)

        temizleDetay()
        Dim i As Integer, r As DataTable
        r = dsDty.Tables("OdemeDetayQuery")
        For i = 0 To r.Rows.Count - 1
            ' Zeroing the keys makes kaydetOdemeDetay insert every line under a new key with the
            ' new header's pOdemeRef. Rows that were unchanged become modified, so the first pass
            ' tags them 1 unless Silindi is "1".
            r.Rows(i)("OdemeRef") = 0
            r.Rows(i)("OdemeDetayRef") = 0
        Next
        r = Nothing
        tcBaslik.SelectedIndex = 1
    End Sub

End Class
