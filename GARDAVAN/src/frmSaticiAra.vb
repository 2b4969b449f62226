' Searches supplier records and lists them in lvSatici, then either hands the chosen supplier back
' to another open form or, in quick-entry mode, turns a supplier account plus an amount into a
' payment-detail row. The public pDurum value decides which path runs, so the caller must set it
' before the form loads. Load builds the two in-memory tables, fills the combos, runs one search,
' and only then attaches the change handlers. filtre refills dsStc and the list on every search,
' sort or filter change. hesapDoldur refills dsHsp for the selected supplier, and ekleDetay_ds
' writes into fOdmGiris.dsDty, reading accounts by column position from the table that dsHspYarat
' defines.
Imports System.Data.OleDb
Imports System.Globalization

Public Class frmSaticiAra
    ''' <summary>
    ''' Holds the single StcHesap table that dsHspYarat creates and binds to cbHesaplar; hesapDoldur
    ''' clears and refills it each time the selected supplier changes.
    ''' </summary>
    Dim dsHsp As New DataSet
    ''' <summary>
    ''' Holds SaticiSorgu, whose schema comes from dsStcYarat; filtre clears and refills it on each
    ''' search and reads its rows by column name.
    ''' </summary>
    Dim dsStc As New DataSet
    ''' <summary>
    ''' Mode set by the caller before showing the form. 1 and 2 return a supplier to fOdmGiris, 3
    ''' shows the quick payment entry panel, and 4 and 5 list all records with status columns and
    ''' return to fOdmDty. Load reads it once to choose handlers and the panel.
    ''' </summary>
    Public pDurum As Byte = 1
    ''' <summary>
    ''' Flipped on each column click, so repeated clicks alternate DESC and ASC; the other callers
    ''' of filtre pass the default ascending order.
    ''' </summary>
    Dim siraTip As Boolean = False
    ''' <summary>
    ''' Name of the search box that last had focus, set by the GotFocus handlers. While it is still
    ''' empty, focus returns to txtSaticiCode.
    ''' </summary>
    Dim kimde As String = ""

    Public Sub New()
        InitializeComponent()
        ' Queues two Alt keystrokes through SendKeys; they are delivered to the active window by
        ' the message loop, not during construction.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

    ''' <summary>
    ''' Only ever enables btnEkle, for an admin user or one passing the 3/2 permission check. If
    ''' neither check passes, the button keeps the Enabled state set in the designer.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then
            btnEkle.Enabled = True
        ElseIf yetkiIslemSor(AFirmaRef, AKulRef, 3, 2) Then
            btnEkle.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the query for the current mode, appends the optional text and group filters, orders
    ''' by a mapped column position, fills SaticiSorgu and rebuilds the list. pSira is the clicked
    ''' list column (0 to 7), and pSiraTip True gives DESC. The connection opens before the Try, so
    ''' a failed open reaches the caller's handler without running the Finally.
    ''' </summary>
    Private Sub filtre(Optional ByVal pSira As Integer = 0, Optional ByVal pSiraTip As Boolean = False)
        Dim cnn As New OleDbConnection, myAdp As OleDbDataAdapter
        Dim i As Integer = 0, satirRenk As System.Drawing.Color
        Dim strSql As String
        Dim prms As New List(Of OleDbParameter)

        ' The list is cleared before querying, so a failing query leaves it empty rather than
        ' stale.
        lvSatici.Items.Clear()
        cnn.ConnectionString = cnnStr
        cnn.Open()
        Try

        Select Case pDurum
            Case 1, 2, 3
                'Onay bekleyen kayıtlar
                strSql = "SELECT DISTINCTROW Satici.SaticiRef, Satici.SaticiCode, Satici.Unvan, SaticiGrup.SaticiGrupAd, Satici.OdemeTipi,Satici.Aciklama"
                strSql &= " FROM (Satici LEFT JOIN SaticiGrup ON Satici.SaticiGrupRef = SaticiGrup.SaticiGrupRef)"
                ' Only suppliers with an active account in the current currency are returned,
                ' taken from a different active-account source when ADovizRef is non-zero.
                ' DISTINCTROW collapses the duplicate rows the join produces when a supplier has
                ' several accounts.
                If ADovizRef = 0 Then
                    strSql &= " INNER JOIN SaticiHesapAktif ON Satici.SaticiRef = SaticiHesapAktif.SaticiRef"
                    strSql &= " WHERE SaticiHesapAktif.DovizRef = " & ADovizRef
                Else
                    strSql &= " INNER JOIN SaticiHesapAktif_WelvetoAdet ON Satici.SaticiRef = SaticiHesapAktif_WelvetoAdet.SaticiRef"
                    strSql &= " WHERE SaticiHesapAktif_WelvetoAdet.DovizRef = " & ADovizRef
                End If
                ' Record status rule: not deleted with Onay 0 or 3, or deleted with Onay 2.
                ' hesapDoldur applies the same rule to accounts.
                strSql &= " AND ((Satici.Silindi = 0 AND (Satici.Onay = 3 OR Satici.Onay = 0))"
                strSql &= " OR (Satici.Silindi= 1 AND Satici.Onay = 2))"
            Case 4, 5
                'Tüm kayıtlar
                strSql = "SELECT Satici.SaticiRef, Satici.SaticiCode, Satici.Unvan, SaticiGrup.SaticiGrupAd, Satici.OdemeTipi, Satici.Aciklama,"
                strSql &= " Satici.Silindi, SilindiDurumlari.SilindiAd, Satici.Onay, OnayDurumlari.OnayDurumAd"
                strSql &= " FROM ((Satici LEFT JOIN SaticiGrup ON Satici.SaticiGrupRef = SaticiGrup.SaticiGrupRef)"
                strSql &= " INNER JOIN SilindiDurumlari ON Satici.Silindi = SilindiDurumlari.SilindiRef)"
                strSql &= " INNER JOIN OnayDurumlari ON Satici.Onay = OnayDurumlari.OnayDurumRef"
                ' An always-true condition, so the filters below can always start with AND.
                strSql &= " WHERE True = True"
                ' Columns 4 and 5 show deletion and approval names, which only these modes fill.
                lvSatici.Columns(4).Width = 75
                lvSatici.Columns(5).Width = 75
        End Select

        ' Prefix match, so "AB" becomes LIKE 'AB%'. OleDb parameters bind by position, so they
        ' must be added in the same order as the ? marks they fill.
        If txtSaticiCode.Text <> "" Then
            strSql &= " AND (Satici.SaticiCode LIKE ?)"
            prms.Add(New OleDbParameter("SaticiCode", txtSaticiCode.Text & "%"))
        End If

        If txtUnvan.Text <> "" Then
            strSql &= " AND (Satici.Unvan LIKE ?)"
            ' Contains match, so "ltd" becomes LIKE '%ltd%'.
            prms.Add(New OleDbParameter("Unvan", "%" & txtUnvan.Text & "%"))
        End If

        ' Filters only when SelectedIndex is above 0, so both no selection (-1) and the first
        ' entry in the list leave groups unfiltered.
        If cbSaticiGrupRef.SelectedIndex > 0 Then
            strSql &= " AND (SaticiGrup.SaticiGrupRef = " & cbSaticiGrupRef.SelectedValue & ")"
        End If

        ' Orders by select-list position, not by name. The clicked list column index is mapped to
        ' its field's position, so clicking the Unvan column (index 2) gives "ORDER BY 3", the
        ' third selected field.
        Dim sutunSira() As Integer = {1, 2, 3, 4, 8, 10, 5, 6}
        ' In modes 4 and 5, columns 4 and 5 map to positions 8 (SilindiAd) and 10 (OnayDurumAd).
        ' Column 6 maps to OdemeTipi at 5, and column 7 to Aciklama at 6. A pSira above 7 throws
        ' IndexOutOfRangeException.
        strSql &= " ORDER BY " & sutunSira(pSira)

        If pSiraTip = True Then
            strSql &= " DESC"
        Else
            strSql &= " ASC"
        End If

        ' Clear removes the rows but keeps the schema from dsStcYarat. Fill with the default
        ' MissingSchemaAction adds any result columns the schema lacks, such as Silindi and Onay
        ' in modes 4 and 5.
        dsStc.Tables("SaticiSorgu").Clear()

        myAdp = New OleDbDataAdapter(strSql, cnn)
        myAdp.SelectCommand.Parameters.AddRange(prms.ToArray())
        myAdp.Fill(dsStc.Tables("SaticiSorgu"))

        With dsStc.Tables("SaticiSorgu")
            ' The list was cleared and items are added in row order, so i is both the row index
            ' and the list item index.
            For i = 0 To .Rows.Count - 1
                satirRenk = Color.White

                ' Later checks override earlier ones. Onay 1 gives MistyRose. Silindi 0 with Onay
                ' 2, or Silindi 1 with Onay 3 or 0, gives red. Everything else stays white; for
                ' example, Silindi 1 with Onay 2 stays white.
                If pDurum = 4 Or pDurum = 5 Then
                    If .Rows(i).Item("Onay") = 1 Then satirRenk = Color.MistyRose

                    If .Rows(i).Item("Silindi").ToString = "0" And .Rows(i).Item("Onay") = 2 Then
                        satirRenk = Color.Red
                    End If
                    If .Rows(i).Item("Silindi").ToString = "1" And .Rows(i).Item("Onay") = 3 Then
                        satirRenk = Color.Red
                    End If
                    If .Rows(i).Item("Silindi").ToString = "1" And .Rows(i).Item("Onay") = 0 Then
                        satirRenk = Color.Red
                    End If
                End If

                ' The item text is SaticiRef, which hesapDoldur, ekleDetay_ds and the double-click
                ' handler read back as the supplier key.
                lvSatici.Items.Add(.Rows(i).Item("SaticiRef"))
                lvSatici.Items(i).BackColor = satirRenk

                lvSatici.Items(i).SubItems.Add(.Rows(i).Item("SaticiCode").ToString)
                lvSatici.Items(i).SubItems.Add(.Rows(i).Item("Unvan").ToString)
                lvSatici.Items(i).SubItems.Add(.Rows(i).Item("SaticiGrupAd").ToString)

                ' Every mode adds eight cells, so SubItems(6) is always OdemeTipi and SubItems(7)
                ' is always Aciklama, as other handlers expect.
                If pDurum = 4 Or pDurum = 5 Then
                    lvSatici.Items(i).SubItems.Add(.Rows(i).Item("SilindiAd").ToString)
                    lvSatici.Items(i).SubItems.Add(.Rows(i).Item("OnayDurumAd").ToString)
                Else
                    lvSatici.Items(i).SubItems.Add("")
                    lvSatici.Items(i).SubItems.Add("")
                End If

                lvSatici.Items(i).SubItems.Add(.Rows(i).Item("OdemeTipi").ToString) 'Ödeme Tipi
                lvSatici.Items(i).SubItems.Add(.Rows(i).Item("Aciklama").ToString) 'Aciklama
            Next
        End With

        Finally
            ' Disposes the adapter and closes the connection even if the fill or list building
            ' throws; the exception still reaches the caller.
            If myAdp IsNot Nothing Then myAdp.Dispose()
            cnn.Close()
        End Try
        myAdp = Nothing : cnn = Nothing
    End Sub

    ''' <summary>
    ''' Reloads the accounts of supplier pStcRef in the current currency into StcHesap and resets
    ''' the entry fields. It is called with 0 when no supplier is selected; the reset happens in
    ''' every case.
    ''' </summary>
    Private Sub hesapDoldur(ByVal pStcRef As Long)
        Dim cnn As New OleDbConnection, myCmd As OleDbCommand, myRdr As OleDbDataReader
        Dim newRow As DataRow

        cnn.ConnectionString = cnnStr
        cnn.Open()

        dsHsp.Tables("StcHesap").Clear()

        ' txtUKod goes back to 0, so the next ekleDetay_ds looks up Ukod = 0 and adds a new line
        ' instead of overwriting the previous one.
        txtUKod.Text = 0 : txtUKod.Tag = 0
        txtRefBilgi.Text = "" : txtSatirAciklama.Text = "" : txtTutarDetay.Text = 0

        Dim strSql As String = "SELECT * FROM SaticiHesap "
        strSql &= " WHERE (SaticiRef = " & pStcRef & " AND DovizRef = " & ADovizRef & ")"

        ' With a non-zero currency, only accounts at bank cBankaKod are listed.
        If ADovizRef <> 0 Then strSql &= " AND BankaKod = " & cBankaKod

        strSql &= " AND ((Silindi = 0 AND (Onay = 0 OR Onay = 3))"
        strSql &= " OR (Silindi = 1 AND Onay = 2))"

        myCmd = New OleDbCommand(strSql, cnn)
        myRdr = myCmd.ExecuteReader

        ' Rows are built by hand so that each one gets bank, branch, currency and status names
        ' from the lookup functions and a combined display label.
        Do While myRdr.Read
            newRow = dsHsp.Tables("StcHesap").NewRow
            newRow("Hesap") = myRdr.Item("Hesap").ToString
            newRow("HesapTip") = myRdr.Item("HesapTip").ToString
            newRow("BankaKod") = myRdr.Item("BankaKod").ToString
            newRow("BankaAd") = bankaAdVer(n2l(myRdr.Item("BankaKod").ToString))
            newRow("SubeKod") = myRdr.Item("SubeKod").ToString
            newRow("SubeAd") = subeAdVer(n2l(myRdr.Item("BankaKod").ToString), n2l(myRdr.Item("SubeKod").ToString))
            newRow("DovizRef") = myRdr.Item("DovizRef").ToString
            newRow("DovizAd") = dovizAdVer(n2i(myRdr.Item("DovizRef").ToString))
            newRow("Silindi") = myRdr.Item("Silindi").ToString
            newRow("Onay") = myRdr.Item("Onay").ToString
            newRow("OnayDurumAd") = silindiAdVer(n2b(myRdr.Item("Onay").ToString))

            ' Display label for the combo; for example, Hesap 123456 gives "123456    <BankaAd /
            ' SubeAd>".
            newRow("HesapAdUzun") = newRow("Hesap") & "    <" & newRow("BankaAd") & " / " & newRow("SubeAd") & ">"
            dsHsp.Tables("StcHesap").Rows.Add(newRow)
        Loop

        ' Setting -1 and then 0 forces SelectedValueChanged even when index 0 was already
        ' selected, so lblBankaAd is refreshed for the new supplier.
        If dsHsp.Tables("StcHesap").Rows.Count > 0 Then
            cbHesaplar.SelectedIndex = -1
            cbHesaplar.SelectedIndex = 0
        End If

        myRdr.Close() : myCmd.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Defines StcHesap and binds it to cbHesaplar. Column order is a contract: ekleDetay_ds reads
    ''' SelectedItem(0) to (7) as Hesap, HesapTip, BankaKod, BankaAd, SubeKod, SubeAd, DovizRef and
    ''' DovizAd. It must run once before hesapDoldur, because a second call would add a duplicate
    ''' table name and throw.
    ''' </summary>
    Private Sub dsHspYarat()
        dsHsp.Tables.Add("StcHesap")

        dsHsp.Tables("StcHesap").Columns.Add("Hesap", Type.GetType("System.String"))
        dsHsp.Tables("StcHesap").Columns.Add("HesapTip", Type.GetType("System.Byte"))
        dsHsp.Tables("StcHesap").Columns.Add("BankaKod", Type.GetType("System.Int32"))
        dsHsp.Tables("StcHesap").Columns.Add("BankaAd", Type.GetType("System.String"))
        dsHsp.Tables("StcHesap").Columns.Add("SubeKod", Type.GetType("System.Int32"))
        dsHsp.Tables("StcHesap").Columns.Add("SubeAd", Type.GetType("System.String"))
        dsHsp.Tables("StcHesap").Columns.Add("DovizRef", Type.GetType("System.Int16"))
        dsHsp.Tables("StcHesap").Columns.Add("DovizAd", Type.GetType("System.String"))
        dsHsp.Tables("StcHesap").Columns.Add("Silindi", Type.GetType("System.Byte"))
        dsHsp.Tables("StcHesap").Columns.Add("Onay", Type.GetType("System.Byte"))
        dsHsp.Tables("StcHesap").Columns.Add("OnayDurumAd", Type.GetType("System.String"))

        dsHsp.Tables("StcHesap").Columns.Add("HesapAdUzun", Type.GetType("System.String"))

        ' DisplayMember and ValueMember are set before DataSource, so the binding uses them from
        ' the start.
        cbHesaplar.DisplayMember = "HesapAdUzun"
        cbHesaplar.ValueMember = "Hesap"
        cbHesaplar.DataSource = dsHsp.Tables("StcHesap")
    End Sub

    ''' <summary>
    ''' Copies the column types and key of the base supplier query into SaticiSorgu with FillSchema,
    ''' which loads no rows. It must run before filtre, which looks the table up by name.
    ''' </summary>
    Private Sub dsStcYarat()
        Dim cnn As New OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim myAdp As OleDbDataAdapter
        Dim sqlStr As String
        sqlStr = "SELECT Satici.SaticiRef, Satici.SaticiCode, Satici.Unvan, SaticiGrup.SaticiGrupAd"
        sqlStr &= " FROM Satici LEFT JOIN SaticiGrup ON Satici.SaticiGrupRef = SaticiGrup.SaticiGrupRef"
        sqlStr &= " WHERE Satici.SaticiRef = 0"

        myAdp = New OleDbDataAdapter(sqlStr, cnn)
        dsStc.Tables.Add("SaticiSorgu")
        myAdp.FillSchema(dsStc.Tables("SaticiSorgu"), SchemaType.Source)

        myAdp.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Inserts or updates one payment-detail row in fOdmGiris's OdemeDetayQuery, keyed by the Ukod
    ''' held in pUkod. pUkod.Text must be numeric for the RowFilter; hesapDoldur sets it to 0. When
    ''' no row matches, a new row is added, its Ukod is read back after Rows.Add, and Tag "-1" marks
    ''' it as new. Otherwise the matching row is updated in place through the view.
    ''' </summary>
    Private Sub ekleDetay_ds(ByRef pUkod As TextBox)
        Dim dv As New DataView
        Dim newRow As DataRow

        dv.Table = fOdmGiris.dsDty.Tables("OdemeDetayQuery")
        dv.RowFilter = "Ukod = " & pUkod.Text

        If dv.Count = 0 Then
            newRow = fOdmGiris.dsDty.Tables("OdemeDetayQuery").NewRow
            newRow("OdemeDetayRef") = 0
            ' Reads the supplier's ref, code and title from the selected list item in filtre's
            ' column layout.
            newRow("SaticiRef") = lvSatici.SelectedItems(0).Text
            newRow("SaticiCode") = lvSatici.SelectedItems(0).SubItems(1).Text
            newRow("Unvan") = lvSatici.SelectedItems(0).SubItems(2).Text
            newRow("Tutar") = n2d(txtTutarDetay.Text.ToString)
            newRow("OdemeTipi") = cbOdemeTipi.SelectedValue.ToString
            newRow("OdemeTipAd") = cbOdemeTipi.Text.ToString

            ' Positional reads from the bound account row, relying on the column order set in
            ' dsHspYarat.
            newRow("BankaKod") = cbHesaplar.SelectedItem(2).ToString
            newRow("BankaAd") = cbHesaplar.SelectedItem(3).ToString
            newRow("SubeKod") = cbHesaplar.SelectedItem(4).ToString
            newRow("SubeAd") = cbHesaplar.SelectedItem(5).ToString
            newRow("HesapTip") = cbHesaplar.SelectedItem(1).ToString
            newRow("DovizRef") = cbHesaplar.SelectedItem(6).ToString
            newRow("DovizAd") = cbHesaplar.SelectedItem(7).ToString
            newRow("Hesap") = cbHesaplar.SelectedItem(0).ToString
            ' HesapTip 0 stores the account in HesapNo; any other type stores it in IbanNo. The
            ' string is compared to 0 by numeric late-bound conversion.
            If cbHesaplar.SelectedItem(1).ToString = 0 Then
                newRow("HesapNo") = cbHesaplar.SelectedItem(0).ToString
            Else
                newRow("IbanNo") = cbHesaplar.SelectedItem(0).ToString
            End If

            newRow("Silindi") = 0
            newRow("SilindiAd2") = silindiAdVer(0)

            ' The approval state comes from onayKuralBak, based on the amount, so a changed amount
            ' can change the approval.
            Dim onay As Integer = onayKuralBak(AFirmaRef, 3, 1, n2d(txtTutarDetay.Text.ToString))
            newRow("Onay") = onay
            newRow("OnayDurumAd") = onayDurumAdVer(onay)

            ' Apostrophes become spaces. With the parameter on, the supplier title is appended;
            ' for example, "Fatura 12" and "ABC Ltd" give "Fatura 12 ABC Ltd".
            If CBool(parametreVer(AFirmaRef, "DT_SATIR_ACIKLAMA_EFT")) = True Then
                newRow("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ") + " " + newRow("Unvan")
            Else
                newRow("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ")
            End If

            newRow("RefBilgi") = txtRefBilgi.Text.ToString
            ' Only new rows get Akibet, AkibetAd and OdemeDetayRef; the update branch leaves those
            ' fields as they are.
            newRow("Akibet") = "0"
            newRow("AkibetAd") = ""
            fOdmGiris.dsDty.Tables("OdemeDetayQuery").Rows.Add(newRow)
            pUkod.Text = newRow.Item("Ukod").ToString
            pUkod.Tag = "-1"
        Else
            dv.Item(0)("SaticiRef") = lvSatici.SelectedItems(0).Text
            dv.Item(0)("SaticiCode") = lvSatici.SelectedItems(0).SubItems(1).Text
            dv.Item(0)("Unvan") = lvSatici.SelectedItems(0).SubItems(2).Text
            dv.Item(0)("Tutar") = n2d(txtTutarDetay.Text.ToString)
            dv.Item(0)("OdemeTipi") = cbOdemeTipi.SelectedValue.ToString
            dv.Item(0)("OdemeTipAd") = cbOdemeTipi.Text.ToString

            dv.Item(0)("BankaKod") = cbHesaplar.SelectedItem(2).ToString
            dv.Item(0)("BankaAd") = cbHesaplar.SelectedItem(3).ToString
            dv.Item(0)("SubeKod") = cbHesaplar.SelectedItem(4).ToString
            dv.Item(0)("SubeAd") = cbHesaplar.SelectedItem(5).ToString
            dv.Item(0)("HesapTip") = cbHesaplar.SelectedItem(1).ToString
            dv.Item(0)("DovizRef") = cbHesaplar.SelectedItem(6).ToString
            dv.Item(0)("DovizAd") = cbHesaplar.SelectedItem(7).ToString
            dv.Item(0)("Hesap") = cbHesaplar.SelectedItem(0).ToString
            If cbHesaplar.SelectedItem(1).ToString = 0 Then
                dv.Item(0)("HesapNo") = cbHesaplar.SelectedItem(0).ToString
            Else
                dv.Item(0)("IbanNo") = cbHesaplar.SelectedItem(0).ToString
            End If

            dv.Item(0)("Silindi") = 0
            dv.Item(0)("SilindiAd2") = silindiAdVer(0)

            Dim onay As Integer = onayKuralBak(AFirmaRef, 3, 1, n2d(txtTutarDetay.Text.ToString))
            dv.Item(0)("Onay") = onay
            dv.Item(0)("OnayDurumAd") = onayDurumAdVer(onay)

            If CBool(parametreVer(AFirmaRef, "DT_SATIR_ACIKLAMA_EFT")) = True Then
                dv.Item(0)("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ") + " " + dv.Item(0)("Unvan")
            Else
                dv.Item(0)("SatirAciklama") = Replace(txtSatirAciklama.Text.ToString, "'", " ")
            End If

            dv.Item(0)("RefBilgi") = txtRefBilgi.Text.ToString
        End If
    End Sub

    ''' <summary>
    ''' Lists the non-deleted supplier groups sorted by name and starts with no selection, so the
    ''' first search is not filtered by group. Load attaches SelectedValueChanged after this runs,
    ''' so binding here does not trigger filtre.
    ''' </summary>
    Private Sub cbSaticiGrupRefDoldur()
        Dim cnn As New OleDbConnection, myAdp As OleDbDataAdapter
        Dim ds As New DataSet, strSql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        strSql = "SELECT SaticiGrupRef, SaticiGrupAd FROM SaticiGrup WHERE Silindi = 0 ORDER BY SaticiGrupAd"
        myAdp = New OleDbDataAdapter(strSql, cnn)
        myAdp.Fill(ds, "SaticiGrup")

        cbSaticiGrupRef.DisplayMember = "SaticiGrupAd"
        cbSaticiGrupRef.ValueMember = "SaticiGrupRef"
        cbSaticiGrupRef.DataSource = ds.Tables("SaticiGrup")
        cbSaticiGrupRef.SelectedIndex = -1

        myAdp.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Payment types are listed in SiraNo order, with the first one selected by default; btnEkle
    ''' refuses an empty selection.
    ''' </summary>
    Private Sub cbOdemeTipiDoldur()
        Dim cnn As New OleDbConnection, myAdp As OleDbDataAdapter
        Dim ds As New DataSet, strSql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        strSql = "SELECT OdemeTipi, OdemeTipAd FROM OdemeTipleri ORDER BY SiraNo"
        myAdp = New OleDbDataAdapter(strSql, cnn)
        myAdp.Fill(ds, "OdemeTipleri")

        cbOdemeTipi.DisplayMember = "OdemeTipAd"
        cbOdemeTipi.ValueMember = "OdemeTipi"
        cbOdemeTipi.DataSource = ds.Tables("OdemeTipleri")

        cbOdemeTipi.SelectedIndex = 0

        ds.Dispose()
        myAdp.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' The order matters. The tables must exist before filtre and hesapDoldur use them, and the
    ''' change handlers are attached only after the combos and list are filled, so populating them
    ''' does not start extra searches. fStcAra exposes this instance to other code.
    ''' </summary>
    Private Sub frmSaticiAra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            yetkiIslem()

            fStcAra = Me

            dsHspYarat() : dsStcYarat() : cbSaticiGrupRefDoldur() : cbOdemeTipiDoldur()
            filtre()

            AddHandler txtSaticiCode.TextChanged, AddressOf txtSaticiCode_TextChanged
            AddHandler txtUnvan.TextChanged, AddressOf txtUnvan_TextChanged
            AddHandler cbSaticiGrupRef.SelectedValueChanged, AddressOf cbSaticiGrupRef_SelectedValueChanged
            AddHandler cbHesaplar.SelectedValueChanged, AddressOf cbHesaplar_SelectedValueChanged

            ' Mode 3 loads accounts on selection change and shows the entry panel. The other modes
            ' return a supplier on double-click. Any other value attaches no list handler.
            Select Case pDurum
                Case 1, 2, 4, 5
                    AddHandler lvSatici.DoubleClick, AddressOf lvSatici_DoubleClick

                    pnlGiris.Visible = False : lblBaslik.Text = "Satıcı Ara"
                Case 3
                    AddHandler lvSatici.SelectedIndexChanged, AddressOf lvSatici_SelectedIndexChanged

                    pnlGiris.Visible = True : lblBaslik.Text = "Hızlı Ödeme Girişi"
            End Select
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : frmSaticiAra_Load()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the search in the default ascending order of column 0; siraTip is not reset, so the
    ''' next column click continues from its last value.
    ''' </summary>
    Private Sub btnAra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAra.Click
        Try
            filtre()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : btnAra_Click()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub txtSaticiCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Runs a new search on every keystroke in the code box.
            filtre()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : txtSaticiCode_TextChanged()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub txtUnvan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            filtre()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : txtUnvan_TextChanged()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub cbSaticiGrupRef_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Re-runs the search when the group selection changes.
            filtre()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : cbSaticiGrupRef_SelectedValueChanged()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the bank and branch names of the bound account row on two lines, or clears the label
    ''' when nothing is selected.
    ''' </summary>
    Private Sub cbHesaplar_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If cbHesaplar.SelectedIndex = -1 Then
                lblBankaAd.Text = ""
            Else
                lblBankaAd.Text = cbHesaplar.Items(cbHesaplar.SelectedIndex).Item("BankaAd").ToString
                lblBankaAd.Text &= vbNewLine & cbHesaplar.Items(cbHesaplar.SelectedIndex).Item("SubeAd").ToString
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : cbHesaplar_SelectedValueChanged()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    ''' <summary>
    ''' WinForms raises this event with no selected item while the selection moves between rows, so
    ''' accounts are cleared first and then loaded for the new row. SubItems(6) is the supplier's
    ''' OdemeTipi, which preselects its payment type.
    ''' </summary>
    Private Sub lvSatici_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If lvSatici.SelectedItems.Count = 0 Then
                hesapDoldur(0)
                cbOdemeTipi.SelectedIndex = 0
            Else
                hesapDoldur(n2l(lvSatici.SelectedItems(0).Text.ToString))
                cbOdemeTipi.SelectedValue = lvSatici.SelectedItems(0).SubItems(6).Text
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : lvSatici_SelectedIndexChanged()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    ''' <summary>
    ''' Validates in order: an account is selected, the account passes its type check, the amount is
    ''' above zero, and a payment type is selected. The first failure shows a warning and stops
    ''' without writing anything.
    ''' </summary>
    Private Sub btnEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEkle.Click
        Try
            Dim index As Integer = cbHesaplar.SelectedIndex
            If index = -1 Then
                MessageBox.Show("Lütfen hesap seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If n2i(cbHesaplar.Items(index).Item("HesapTip").ToString) = 0 Then
                ' For HesapTip 0 at bank code 46, the Hesap value must convert to a non-zero
                ' number; accounts of that type at other banks are not checked here.
                If n2i(cbHesaplar.Items(index).Item("BankaKod").ToString) = 46 Then
                    If n2i(cbHesaplar.Items(index).Item("Hesap").ToString) = 0 Then
                        MessageBox.Show("Eklemek istediğiniz kayıttaki Welveto hesabı uygun değil" + vbCr + "Lütfen Satıcı Giriş ekranından düzeltiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Else
                ' HesapTip 1 accounts must pass IbanKontrol; other types skip this check.
                If n2i(cbHesaplar.Items(index).Item("HesapTip").ToString) = 1 Then
                    If IbanKontrol(cbHesaplar.Items(index).Item("Hesap").ToString) = False Then
                        MessageBox.Show("Eklemek istediğiniz kayıttaki IBAN hesabı uygun değil" + vbCr + "Lütfen Satıcı Giriş ekranından düzeltiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            End If

            If n2d(txtTutarDetay.Text.ToString) <= 0 Then
                MessageBox.Show("Lütfen tutar giriniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If cbOdemeTipi.SelectedIndex = -1 Then
                MessageBox.Show("Lütfen Ödeme Tipi seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' ekleDetay_ds runs first because it writes the new row's Ukod into txtUKod, which
            ' ekleDetay_lv then receives.
            ekleDetay_ds(txtUKod)
            fOdmGiris.ekleDetay_lv(txtUKod)

            ' Reloading the accounts resets the amount, the description and txtUKod to 0, so the
            ' next add starts a fresh line for the same supplier.
            If lvSatici.SelectedItems.Count = 0 Then
                hesapDoldur(0)
                cbOdemeTipi.SelectedIndex = 0
            Else
                hesapDoldur(n2l(lvSatici.SelectedItems(0).Text.ToString))
                cbOdemeTipi.SelectedValue = lvSatici.SelectedItems(0).SubItems(6).Text
            End If

            ' Returns focus to the search box used last, so the next supplier can be typed at
            ' once.
            Select Case kimde
                Case "txtSaticiCode"
                    txtSaticiCode.Focus()
                Case "txtUnvan"
                    txtUnvan.Focus()
                Case Else
                    txtSaticiCode.Focus()
            End Select

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : btnEkle_Click()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    Private Sub lvSatici_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Mode 3 never attaches this handler; lvSatici_KeyDown calls it directly for Enter in
            ' the other modes.
            If lvSatici.SelectedItems.Count = 0 Then Exit Sub

            Select Case pDurum
                ' SubItems(6) and (7) carry the supplier's payment type and description into the
                ' calling form; the Tag holds SaticiRef.
                Case 1, 2 'Fatura ve Hızlı ödeme girişinden açılıyor
                    fOdmGiris.txtSaticiCode.Text = lvSatici.SelectedItems(0).SubItems(1).Text
                    fOdmGiris.txtSaticiCode.Tag = lvSatici.SelectedItems(0).Text
                    fOdmGiris.txtUnvan.Text = lvSatici.SelectedItems(0).SubItems(2).Text
                    fOdmGiris.cbOdemeTipi.SelectedValue = lvSatici.SelectedItems(0).SubItems(6).Text
                    fOdmGiris.txtSatirAciklama.Text = lvSatici.SelectedItems(0).SubItems(7).Text

                    fOdmGiris.cbHesaplarDoldur(lvSatici.SelectedItems(0).Text)

                    'Combo seçili olan item boyunun textbox'a sığması için refresh ediliyor...
                    fOdmGiris.cbHesaplar.Refresh()
                    fOdmGiris.AciklamaLimitGoster()
                Case 4, 5 'Detay takibinden açılıyor
                    fOdmDty.txtSaticiCode.Text = lvSatici.SelectedItems(0).SubItems(1).Text
                    fOdmDty.txtUnvan.Text = lvSatici.SelectedItems(0).SubItems(2).Text
            End Select

            ' Closes in every mode once the values have been copied; an exception skips the close.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : lvSatici_DoubleClick()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub lvSatici_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvSatici.ColumnClick
        Try
            ' The direction flips before the query, so the first click after load gives DESC,
            ' because siraTip goes from False to True.
            siraTip = Not (siraTip)
            ' e.Column is passed as a string and converted back to Integer for pSira.
            filtre(e.Column.ToString, siraTip)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : lvSatici_ColumnClick()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the form is activated, so focus goes back to the search box that fits the
    ''' mode; modes 4 and 5 keep the current focus.
    ''' </summary>
    Private Sub frmSaticiAra_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Select Case pDurum
            Case 1, 3
                txtSaticiCode.Focus()
            Case 2
                txtUnvan.Focus()
        End Select
    End Sub

    Private Sub txtTutarDetay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTutarDetay.KeyPress
        Try
            Dim key As String = e.KeyChar.ToString()
            Dim decSep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim groupSep As String = CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator

            ' On a decimal or group separator, the caret moves just past the existing decimal
            ' separator. For "1250,00" with comma as the decimal separator, IndexOf gives 4, so
            ' the caret goes to 5. With no separator in the text, IndexOf gives -1 and the caret
            ' goes to 0.
            If (key.Equals(decSep) OrElse key.Equals(groupSep)) Then
                Me.txtTutarDetay.SelectionStart = Me.txtTutarDetay.Text.IndexOf(decSep) + 1
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : txtTutarDetay_KeyPress()" + vbCr + _
                "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub lvSatici_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvSatici.KeyDown
        Try
            ' Keys act only when a row is selected. Enter goes to the amount box in mode 3 and
            ' behaves as a double-click in the other modes. Up on row 0 returns focus to the last
            ' search box.
            If lvSatici.SelectedItems.Count > 0 Then
                If e.KeyCode = Keys.Enter Then
                    If pDurum = 3 Then
                        txtTutarDetay.Focus()
                    Else
                        lvSatici_DoubleClick(sender, e)
                    End If
                End If

                If e.KeyCode = Keys.Up Then
                    If lvSatici.SelectedItems(0).Index = 0 Then
                        Select Case kimde
                            Case "txtSaticiCode"
                                txtSaticiCode.Focus()
                            Case "txtUnvan"
                                txtUnvan.Focus()
                            Case Else
                                txtSaticiCode.Focus()
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : lvSatici_KeyDown()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub txtSaticiCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSaticiCode.KeyDown
        Try
            ' Down moves focus into the list and keeps the current selection, or selects row 0
            ' when none is selected; an empty list only receives focus.
            If e.KeyCode = Keys.Down Then
                lvSatici.Focus()

                If lvSatici.Items.Count > 0 Then
                    If lvSatici.SelectedItems.Count > 0 Then
                        lvSatici.Items(lvSatici.SelectedItems(0).Index).Selected = True
                    Else
                        lvSatici.Items(0).Selected = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : txtSaticiCode_KeyDown()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub txtUnvan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnvan.KeyDown
        Try
            ' Same Down-arrow behaviour as in the code box.
            If e.KeyCode = Keys.Down Then
                lvSatici.Focus()

                If lvSatici.Items.Count > 0 Then
                    If lvSatici.SelectedItems.Count > 0 Then
                        lvSatici.Items(lvSatici.SelectedItems(0).Index).Selected = True
                    Else
                        lvSatici.Items(0).Selected = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " + Me.Name + vbCr + "Hata fonksiyonu : txtUnvan_KeyDown()" + vbCr + _
              "Hata oluştu" + vbCr + ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Path)
        End Try
    End Sub

    Private Sub btnCikis2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis2.Click
        Me.Close()
    End Sub

    Private Sub txtTutarDetay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTutarDetay.KeyDown
        ' Enter only moves focus to the Add button; the user still presses it to add the line.
        If e.KeyCode = Keys.Enter Then
            btnEkle.Focus()
        End If
    End Sub

    Private Sub txtSaticiCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSaticiCode.GotFocus
        ' Recorded for btnEkle_Click and lvSatici_KeyDown, which send focus back to this box.
        kimde = "txtSaticiCode"
    End Sub

    Private Sub txtUnvan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnvan.GotFocus
        ' Recorded so focus can return to the title box after an add or Up on row 0.
        kimde = "txtUnvan"
    End Sub

End Class
