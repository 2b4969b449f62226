' Finds a supplier for the payment-entry form by code prefix or by part of its title, and adds or
' updates rows in the payment-detail list. Each supplier search first runs a COUNT query. Only
' when exactly one joined row matches does it rerun the same filter as SELECT Satici.* and fill
' the code, title, payment type and account combo. Zero or several matches reset the fields and
' open frmSaticiAra through ara. ADovizRef is shared by both searches: it picks the joined view
' and adds a DovizRef filter when nonzero. ekleDetay_lv reads one row of dsDty's OdemeDetayQuery
' table and writes it into lvOdemeDetay.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

#Region " Windows Form Tasarımcısı tarafından oluşturulan kod "
#End Region
    ''' <summary>
    ''' Opens its own connection and closes it at the end. The COUNT step decides the path: with 1
    ''' the fields are filled from the database, while 0 and any larger count take the same
    ''' reset-and-dialog path seeded with the typed code.
    ''' </summary>
    Private Sub saticiAra_Code(ByVal pCode As String)
        'Static doldurulacak
        'SaticiCode
        'Unvan
        'OdemeTipi
        'cbHesaplar

        Dim cnn As New OleDbConnection
        cnn.ConnectionString = Globals.cnnStr
        cnn.Open()


        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim sorgu As String
        Dim sonuc As Integer

        sorgu = "SELECT COUNT(Satici.SaticiRef) AS Say"

        ' When ADovizRef is 0 the query joins SaticiHesapAktifAdet. Any other value joins
        ' SaticiHesapAktif_WelvetoAdet and also gets the DovizRef condition appended below, so
        ' both parts must change together.
        If ADovizRef = 0 Then
            sorgu &= " FROM" & _
                " Satici INNER JOIN" & _
                " SaticiHesapAktifAdet ON" & _
                " Satici.SaticiRef = SaticiHesapAktifAdet.SaticiRef"
        Else
            sorgu &= " FROM" & _
                " Satici INNER JOIN" & _
                " SaticiHesapAktif_WelvetoAdet ON" & _
                " Satici.SaticiRef = SaticiHesapAktif_WelvetoAdet.SaticiRef"
        End If


        If pCode <> "" Then
            sorgu &= " WHERE SaticiCode LIKE ? AND"
            ' The status filter keeps suppliers that are not deleted and are in one of two
            ' approved states, plus deleted ones in the approved-but-rejected state. The enum
            ' values go into the SQL text as numbers; only the code is passed as a parameter.
            sorgu &= " ((Silindi = 0 AND (Onay = " & eOnayDurum.OnaylandıBakiyeyeİşlendi & " OR Onay = " & eOnayDurum.BekliyorAmaOnaylandı & "))"
            sorgu &= " OR (Silindi = 1 AND Onay = " & eOnayDurum.OnaylandıAmaReddedildi & "))"
        End If

        If ADovizRef <> 0 Then
            sorgu &= " AND DovizRef = " & ADovizRef
        End If


        cmd = New OleDbCommand(sorgu, cnn)
        If pCode <> "" Then
            ' OleDb binds ? placeholders by position, so the name "@SaticiCode" is not what links
            ' the value. The trailing % makes a prefix match: "12" matches "12", "120" and "12A".
            cmd.Parameters.AddWithValue("@SaticiCode", pCode & "%")
        End If
        ' The count comes back as an Object; Option Strict Off lets it convert to Integer without
        ' a cast.
        sonuc = cmd.ExecuteScalar

        Select Case sonuc
            Case 0
                'hersey sıfırlanacak
                txtUnvan.Text = ""
                ' Called with 0 where the single-match path passes the real SaticiRef.
                cbHesaplarDoldur(0)
                ara(1, "SaticiCode") 'bulunamadı penceresi
                cbHesaplar.SelectedIndex = -1
                If cbHesaplar.Items.Count > 0 Then
                    cbHesaplar.SelectedIndex = 0
                Else
                    cbHesaplar.SelectedIndex = -1
                End If

            ' Rebuilds the same join and filter so the row read matches the row counted. The
            ' command is reused, so its parameters are cleared before the code pattern is added
            ' again; otherwise a second value would be left bound. With an empty pCode the pattern
            ' is just "%", which matches every code.
            Case 1
                'Unvan txt doldurulacak
                If ADovizRef = 0 Then
                    sorgu = "SELECT Satici.* FROM" & _
                    " Satici INNER JOIN" & _
                    " SaticiHesapAktifAdet ON" & _
                    " Satici.SaticiRef = SaticiHesapAktifAdet.SaticiRef"
                Else
                    sorgu = "SELECT Satici.* FROM" & _
                    " Satici INNER JOIN" & _
                    " SaticiHesapAktif_WelvetoAdet ON" & _
                    " Satici.SaticiRef = SaticiHesapAktif_WelvetoAdet.SaticiRef"
                End If

                sorgu &= " WHERE SaticiCode LIKE ? AND"
                sorgu &= " ((Silindi = 0 AND (Onay = " & eOnayDurum.OnaylandıBakiyeyeİşlendi & " OR Onay = " & eOnayDurum.BekliyorAmaOnaylandı & "))"
                sorgu &= " OR (Silindi = 1 AND Onay = " & eOnayDurum.OnaylandıAmaReddedildi & "))"
                If ADovizRef <> 0 Then
                    sorgu &= " AND DovizRef = " & ADovizRef
                End If

                cmd.CommandText = sorgu
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@SaticiCode", pCode & "%")

                dr = cmd.ExecuteReader
                ' The count was taken over joined rows, so a count of 1 means the reader yields a
                ' single row here.
                Do While dr.Read
                    txtSaticiCode.Text = CStr(dr("SaticiCode"))
                    ' Tag keeps the supplier ref while Text shows the code.
                    txtSaticiCode.Tag = dr("SaticiRef")
                    txtUnvan.Text = CStr(dr("Unvan"))
                    cbOdemeTipi.SelectedValue = dr("OdemeTipi")
                    ' The reader returns SaticiRef as an Object, so it is converted to Long for
                    ' the call.
                    cbHesaplarDoldur(CLng(dr("SaticiRef")))
                    If cbHesaplar.Items.Count > 0 Then
                        ' Going to -1 first makes the move to 0 a real change even if index 0 was
                        ' already selected, so selection-change handlers run again for the new
                        ' supplier's accounts.
                        cbHesaplar.SelectedIndex = -1
                        cbHesaplar.SelectedIndex = 0
                    End If
                    cbHesaplar.Refresh()
                Loop
                dr.Close()

                ' Runs only after a single match has filled the fields.
                AciklamaLimitGoster()
                'bulundu
            Case Else
                'hersey sıfırlanacak
                txtUnvan.Text = ""
                cbHesaplarDoldur(0)
                ara(1, "SaticiCode") 'bulunamadı penceresi
                cbHesaplar.SelectedIndex = -1
                If cbHesaplar.Items.Count > 0 Then
                    cbHesaplar.SelectedIndex = 0
                Else
                    cbHesaplar.SelectedIndex = -1
                End If
        End Select

        ' txtUnvan is cleared on the reset path before the dialog opens, so focus moves to
        ' txtTutarDetay only when a title is present afterwards, as after a single match.
        If txtUnvan.Text <> "" Then
            txtTutarDetay.Focus()
        End If
        cmd.Dispose()

        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Follows saticiAra_Code step for step, with three differences. It matches the title anywhere
    ''' in the text, it clears the code rather than the title on reset, and it calls ara with 2 and
    ''' "Unvan".
    ''' </summary>
    Private Sub saticiAra_Unvan(ByVal pUnvan As String)
        'Static doldurulacak
        'SaticiCode
        'Unvan
        'OdemeTipi
        'cbHesaplar

        Dim cnn As New OleDbConnection
        cnn.ConnectionString = Globals.cnnStr
        cnn.Open()


        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim sorgu As String
        Dim sonuc As Integer

        sorgu = "SELECT COUNT(Satici.SaticiRef) AS Say"

        If ADovizRef = 0 Then
            sorgu &= " FROM" & _
                " Satici INNER JOIN" & _
                " SaticiHesapAktifAdet ON" & _
                " Satici.SaticiRef = SaticiHesapAktifAdet.SaticiRef"
        Else
            sorgu &= " FROM" & _
                " Satici INNER JOIN" & _
                " SaticiHesapAktif_WelvetoAdet ON" & _
                " Satici.SaticiRef = SaticiHesapAktif_WelvetoAdet.SaticiRef"
        End If


        If pUnvan <> "" Then
            sorgu &= " WHERE Unvan LIKE ? AND"
            sorgu &= " ((Silindi = 0 AND (Onay = " & eOnayDurum.OnaylandıBakiyeyeİşlendi & " OR Onay = " & eOnayDurum.BekliyorAmaOnaylandı & "))"
            sorgu &= " OR (Silindi = 1 AND Onay = " & eOnayDurum.OnaylandıAmaReddedildi & "))"
        End If

        If ADovizRef <> 0 Then
            sorgu &= " AND DovizRef = " & ADovizRef
        End If
        cmd = New OleDbCommand(sorgu, cnn)
        If pUnvan <> "" Then
            ' The pattern is wrapped on both sides: "ab" becomes "%ab%" and matches "Xabc" as well
            ' as "ab".
            cmd.Parameters.AddWithValue("@Unvan", "%" & pUnvan & "%")
        End If
        sonuc = cmd.ExecuteScalar

        Select Case sonuc
            Case 0
                'hersey sıfırlanacak
                txtSaticiCode.Text = ""
                cbHesaplarDoldur(0)
                ara(2, "Unvan") 'bulunamadı penceresi
                cbHesaplar.SelectedIndex = -1
                If cbHesaplar.Items.Count > 0 Then
                    cbHesaplar.SelectedIndex = 0
                Else
                    cbHesaplar.SelectedIndex = -1
                End If
            Case 1
                'Unvan txt doldurulacak
                If ADovizRef = 0 Then
                    sorgu = "SELECT Satici.* FROM" & _
                    " Satici INNER JOIN" & _
                    " SaticiHesapAktifAdet ON" & _
                    " Satici.SaticiRef = SaticiHesapAktifAdet.SaticiRef"
                Else
                    sorgu = "SELECT Satici.* FROM" & _
                    " Satici INNER JOIN" & _
                    " SaticiHesapAktif_WelvetoAdet ON" & _
                    " Satici.SaticiRef = SaticiHesapAktif_WelvetoAdet.SaticiRef"
                End If

                sorgu &= " WHERE Unvan LIKE ? " & " AND"
                sorgu &= " ((Silindi = 0 AND (Onay = " & eOnayDurum.OnaylandıBakiyeyeİşlendi & " OR Onay = " & eOnayDurum.BekliyorAmaOnaylandı & "))"
                sorgu &= " OR (Silindi = 1 AND Onay = " & eOnayDurum.OnaylandıAmaReddedildi & "))"
                If ADovizRef <> 0 Then
                    sorgu &= " AND DovizRef = " & ADovizRef
                End If

                cmd.CommandText = sorgu
                ' Clearing first stops the title pattern from being bound twice when the command
                ' is reused.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Unvan", "%" & pUnvan & "%")
                dr = cmd.ExecuteReader
                Do While dr.Read
                    txtSaticiCode.Text = CStr(dr("SaticiCode"))
                    txtSaticiCode.Tag = dr("SaticiRef")
                    txtUnvan.Text = CStr(dr("Unvan"))
                    cbOdemeTipi.SelectedValue = dr("OdemeTipi")
                    cbHesaplarDoldur(CLng(dr("SaticiRef")))
                    If cbHesaplar.Items.Count > 0 Then
                        cbHesaplar.SelectedIndex = -1
                        cbHesaplar.SelectedIndex = 0
                    End If
                    cbHesaplar.Refresh()
                Loop
                dr.Close()
                txtTutarDetay.Focus()

                AciklamaLimitGoster()
                'bulundu
            Case Else
                'hersey sıfırlanacak
                txtSaticiCode.Text = ""
                cbHesaplarDoldur(0)
                ara(2, "Unvan") 'bulunamadı penceresi
                cbHesaplar.SelectedIndex = -1
                If cbHesaplar.Items.Count > 0 Then
                    cbHesaplar.SelectedIndex = 0
                Else
                    cbHesaplar.SelectedIndex = -1
                End If
        End Select

        ' The code box is emptied on the reset path, so this focus call only takes effect when a
        ' supplier code is present.
        If txtSaticiCode.Text <> "" Then
            txtTutarDetay.Focus()
        End If

        cmd.Dispose()

        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Copies the typed code or title into the matching box of the search dialog. An unknown
    ''' pNereden leaves both boxes blank. pDurum is 1 from the code search and 2 from the title
    ''' search.
    ''' </summary>
    Private Sub ara(ByVal pDurum As Byte, ByVal pNereden As String)
        'pNereden => satıcı kodundan mı yoksa unvandan mı aramıştır...
        'pNereden = SaticiCode>> code dan geliyor Unvan>> unvan dan geliyor
        Dim f As New frmSaticiAra

        'code dan geliyorsa buraya txt_code girecek
        'unvan dan geliyorsa buraya txt_unvan girecek

        Select Case pNereden
            Case "SaticiCode"
                f.txtSaticiCode.Text = txtSaticiCode.Text
            Case "Unvan"
                f.txtUnvan.Text = txtUnvan.Text
        End Select

        f.pDurum = pDurum

        ' This form is stored in cls_Forms.fOdmGiris before the modal dialog opens, so the
        ' reference is already set while the dialog runs.
        cls_Forms.fOdmGiris = Me
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A Tag of "-1" on pUkod means a new list row, appended at index Items.Count. Any other Tag
    ''' means an existing row, found by its UKod through lvOdemeDetayIndexbul_UKod. Both branches
    ''' read dt_f(0), so a row with that UKod must already be in OdemeDetayQuery. The add and edit
    ''' branches must keep the same column order, 0 through 18.
    ''' </summary>
    Public Sub ekleDetay_lv(ByVal pUkod As TextBox)
        Dim i As Integer
        Dim iAdd As Boolean
        Dim dt_f As New DataView

        If pUkod.Tag = "-1" Then
            'eklenecek
            i = lvOdemeDetay.Items.Count
            iAdd = True
        Else
            'düzenlenecek
            i = lvOdemeDetayIndexbul_UKod(CLng(pUkod.Text))
            iAdd = False
        End If


        dt_f.Table = dsDty.Tables("OdemeDetayQuery")
        ' The filter is built from the box text, so it must be numeric: "42" gives "UKod = 42".
        dt_f.RowFilter = "UKod = " & pUkod.Text

        If iAdd Then
            'eklenecek
            With lvOdemeDetay
                ' The item text is column 0; each SubItems.Add then takes the next index in call
                ' order.
                .Items.Add(dt_f(0).Item("SaticiCode")) 'indis 0
            End With
            With lvOdemeDetay.Items(i)
                .SubItems.Add(dt_f(0).Item("UKod")) 'indis 1
                .SubItems.Add(dt_f(0).Item("OdemeDetayRef")) 'indis 2
                .SubItems.Add(dt_f(0).Item("SaticiRef")) 'indis 3
                .SubItems.Add(dt_f(0).Item("Unvan")) 'indis 4
                ' Tutar goes through Utility.n2d and is shown with grouping and two decimals. For
                ' example, 1234.5 becomes "1,234.50", with separators taken from the current
                ' culture.
                .SubItems.Add(Format(Utility.n2d(dt_f(0).Item("Tutar").ToString), "#,##0.00")) 'indis 5
                .SubItems.Add(dt_f(0).Item("BankaAd").ToString) 'indis 6
                .SubItems.Add(dt_f(0).Item("SubeAd").ToString) 'indis 7
                .SubItems.Add(dt_f(0).Item("DovizAd").ToString) 'indis 8
                .SubItems.Add(dt_f(0).Item("Hesap").ToString) 'indis 9
                .SubItems.Add(dt_f(0).Item("OdemeTipi").ToString) 'indis 10
                .SubItems.Add(dt_f(0).Item("OdemeTipAd").ToString) 'indis 11
                .SubItems.Add(dt_f(0).Item("Silindi").ToString) 'indis 12
                .SubItems.Add(dt_f(0).Item("SilindiAd2").ToString) 'indis13
                .SubItems.Add(dt_f(0).Item("OnayDurumAd").ToString) 'indis14
                ' A pending row shows the next approval step. An OnaySvySonHrk of 2 gives "3. Onay
                ' Bekliyor"; other states repeat OnayDurumAd, the column 14 text.
                If dt_f(0).Item("Onay") = eOnayDurum.OnayBekliyor Then
                    .SubItems.Add(Utility.n2i(dt_f(0).Item("OnaySvySonHrk").ToString) + 1 & ". Onay Bekliyor") 'indis15
                Else
                    .SubItems.Add(dt_f(0).Item("OnayDurumAd").ToString) 'indis15
                End If
                .SubItems.Add(dt_f(0).Item("SatirAciklama").ToString)
                .SubItems.Add(dt_f(0).Item("RefBilgi").ToString)
                .SubItems.Add(dt_f(0).Item("AkibetAd").ToString)


            End With
        Else
            'düzenlenecek
            With lvOdemeDetay.Items(i)
                ' Editing overwrites existing subitems by index, so the row must already have all
                ' 18 subitems that the add branch creates.
                .Text = dt_f(0).Item("SaticiCode")  'indis 0
                .SubItems(1).Text = dt_f(0).Item("UKod") 'indis 1
                .SubItems(2).Text = dt_f(0).Item("OdemeDetayRef") 'indis 2
                .SubItems(3).Text = dt_f(0).Item("SaticiRef") 'indis 3
                .SubItems(4).Text = dt_f(0).Item("Unvan") 'indis 4
                .SubItems(5).Text = Format(Utility.n2d(dt_f(0).Item("Tutar").ToString), "#,##0.00") 'indis 5
                .SubItems(6).Text = dt_f(0).Item("BankaAd").ToString 'indis 6
                .SubItems(7).Text = dt_f(0).Item("SubeAd").ToString 'indis 7
                .SubItems(8).Text = dt_f(0).Item("DovizAd").ToString 'indis 8
                .SubItems(9).Text = dt_f(0).Item("Hesap").ToString 'indis 9
                .SubItems(10).Text = dt_f(0).Item("OdemeTipi").ToString 'indis 10
                .SubItems(11).Text = dt_f(0).Item("OdemeTipAd").ToString 'indis 11
                .SubItems(12).Text = dt_f(0).Item("Silindi").ToString 'indis 12
                .SubItems(13).Text = dt_f(0).Item("SilindiAd2").ToString 'indis 13
                .SubItems(14).Text = dt_f(0).Item("OnayDurumAd").ToString 'indis 14
                If dt_f(0).Item("Onay") = eOnayDurum.OnayBekliyor Then
                    .SubItems(15).Text = Utility.n2i(dt_f(0).Item("OnaySvySonHrk").ToString) + 1 & ". Onay Bekliyor"
                Else
                    .SubItems(15).Text = dt_f(0).Item("OnayDurumAd").ToString 'indis 15
                End If
                .SubItems(16).Text = dt_f(0).Item("SatirAciklama").ToString
                .SubItems(17).Text = dt_f(0).Item("RefBilgi").ToString
                .SubItems(18).Text = dt_f(0).Item("AkibetAd").ToString

            End With
        End If

        ' Tag now holds the list index instead of "-1", so a later call with the same box takes
        ' the edit branch.
        pUkod.Tag = i 'index

        lvOdemeDetay.Items(i).Selected = True

        dt_f.Dispose()

        ' Totals are recomputed after every add or edit.
        toplamHesapla()
    End Sub

End Class
