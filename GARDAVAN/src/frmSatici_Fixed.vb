Imports System.Data
Imports System.Data.Oledb
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.IO
Imports CysaRo

''' <summary>
''' Form that reads a fixed-width text file at file_path, splits each line into fields described by
''' the template chosen in cbSablon, and checks every record against stored data. It shows the
''' outcome in lvSatici, and on save inserts the missing Satici and SaticiHesap records. Choosing a
''' template runs the whole read-and-check chain. Because binding cbSablon during Load can already
''' fire that chain, file_path has to be set before the form is shown.
''' </summary>
Public Class frmSatici_Fixed
    ''' <summary>
    ''' Path of the fixed-width input file. dsStc_Doldur reads it whenever a template is chosen, and
    ''' btnKaydet_Click checks that it exists with dosyaVarmi before saving.
    ''' </summary>
    Public file_path As String
    ''' <summary>
    ''' Holds the single table "Satici": one row per input line, plus the lookup refs and error
    ''' flags written by dsStc_Kontrol. It is rebuilt from scratch each time the template changes.
    ''' </summary>
    Dim dsStc As New DataSet
    ''' <summary>
    ''' Holds "SablonSatici", the field layout of the selected template in SiraNo order. That order
    ''' fixes the parse order, the dsStc column order and the list headers.
    ''' </summary>
    Dim dsSblStc As New DataSet

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Queues two Alt keystrokes through SendKeys to whichever window has focus while the form
        ' is being constructed.
        SendKeys.Send("%")
        SendKeys.Send("%")

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a '...' literal in the concatenated
    ''' SQL. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function sqlMetin(ByVal pDeger As String) As String
        Return Replace(pDeger, "'", "''")
    End Function

    ''' <summary>
    ''' Only ever enables btnKaydet and never disables it, so the button's starting state comes from
    ''' the designer. Admins always get it; other users get it only when yetkiIslemSor answers true
    ''' for the arguments 4, 4.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then
            btnKaydet.Enabled = True
        Else
            If yetkiIslemSor(AFirmaRef, AKulRef, 4, 4) Then btnKaydet.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills cbSablon with the templates where SablonYeri = 1 and SablonTip = 1, sorted by name,
    ''' showing SablonAdi and using SablonRef as the value. Binding the source and selecting the
    ''' first item can raise cbSablon_SelectedValueChanged, which parses the file.
    ''' </summary>
    Private Sub cbSablon_Doldur()
        Dim cnn As New OleDb.OleDbConnection
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        Dim metin As String

        cnn.ConnectionString = cnnStr
        cnn.Open()
        metin = "SELECT * FROM Sablon WHERE"
        metin = metin & " SablonYeri = 1"
        metin = metin & " AND SablonTip = 1"
        metin = metin & " ORDER BY SablonAdi"
        da = New OleDb.OleDbDataAdapter(metin, cnn)
        da.Fill(ds, "Sablon")
        cbSablon.DisplayMember = "SablonAdi"
        cbSablon.ValueMember = "SablonRef"
        cbSablon.DataSource = ds.Tables("Sablon")
        ' With no matching template, nothing is selected and no parsing starts.
        If cbSablon.Items.Count > 0 Then cbSablon.SelectedIndex = 0

        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Loads the layout of template pSblRef. Each SablonDetay row is joined to its SablonTemp
    ''' definition by column name and SablonYeri, adding the description, display width, .NET type
    ''' name and the defined maximum length, aliased UzunlukTemp so it does not clash with
    ''' SablonDetay's own Uzunluk.
    ''' </summary>
    Private Sub dsSblStc_Yarat(ByVal pSblRef As Integer)
        Dim cnn As New OleDb.OleDbConnection()
        Dim metin As String
        Dim da As OleDb.OleDbDataAdapter

        cnn.ConnectionString = cnnStr
        cnn.Open()

        metin = "SELECT SablonDetay.*, SablonTemp.KolonAciklama, SablonTemp.Genislik, SablonTemp.VeriTipi, SablonTemp.Uzunluk AS UzunlukTemp"
        metin = metin & " FROM (Sablon INNER JOIN SablonDetay ON Sablon.SablonRef = SablonDetay.SablonRef)"
        metin = metin & " INNER JOIN SablonTemp ON (SablonDetay.KolonAdi = SablonTemp.KolonAdi)"
        metin = metin & " AND (Sablon.SablonYeri = SablonTemp.SablonYeri)"
        metin = metin & " WHERE Sablon.SablonRef = " & pSblRef
        metin = metin & " ORDER BY SablonDetay.SiraNo"

        ' Drops the previous template's table first. Without this, Fill would append the new
        ' layout rows to the old ones in the same table.
        If dsSblStc.Tables.Count > 0 Then dsSblStc.Tables.Remove("SablonSatici")

        da = New OleDb.OleDbDataAdapter(metin, cnn)
        da.Fill(dsSblStc, "SablonSatici")

        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the empty "Satici" table. Seven fixed columns come first (UKod, the two error
    ''' flags, the two refs and the two status texts), then one typed column per template field.
    ''' lvSatici_Doldur depends on this order, since it starts its subitems at column index 3
    ''' (SaticiRef).
    ''' </summary>
    Private Sub dsStc_Yarat()
        Dim nCol As Integer
        If dsStc.Tables.Count > 0 Then dsStc.Tables.Remove("Satici")

        dsStc.Tables.Add("Satici")
        With dsStc.Tables("Satici")

            .Columns.Add("UKod", System.Type.GetType("System.Int32"))
            ' UKod counts from 1 in insertion order, so UKod equals row index + 1. The "UKod >
            ' pidx" filters in the *_Upd methods rely on this to include the current row onward.
            .Columns("UKod").AutoIncrement = True
            .Columns("UKod").AutoIncrementSeed = 1
            .Columns("UKod").AutoIncrementStep = 1

            .Columns.Add("Hata_Stc", System.Type.GetType("System.Boolean"))
            .Columns.Add("Hata_Hsp", System.Type.GetType("System.Boolean"))

            .Columns.Add("SaticiRef", System.Type.GetType("System.Int32"))
            .Columns.Add("HesapRef", System.Type.GetType("System.Int32"))
            .Columns.Add("SaticiVar", System.Type.GetType("System.String"))
            .Columns.Add("HesapVar", System.Type.GetType("System.String"))


            ' VeriTipi must hold a full type name such as "System.Double" so that Type.GetType can
            ' resolve it for the column type.
            For nCol = 0 To dsSblStc.Tables("SablonSatici").Rows.Count - 1
                .Columns.Add(dsSblStc.Tables("SablonSatici").Rows(nCol).Item("KolonAdi").ToString, System.Type.GetType(dsSblStc.Tables("SablonSatici").Rows(nCol).Item("VeriTipi").ToString))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Turns each line of file_path into one dsStc row. Each template field is cut out with Mid at
    ''' its 1-based Baslangic, trimmed, and stored according to VeriTipi.
    ''' </summary>
    Private Sub dsStc_Doldur()
        Dim dr As DataRow
        Dim nCol, nRow As Integer

        Dim metin, metinTmp As String
        Dim nLen As Integer

        nRow = 0
        nCol = 0

        ' The file is decoded with Encoding.Default, so its code page has to match that encoding.
        ' The Finally block closes the reader even when a row fails to convert.
        Dim sr As StreamReader = New StreamReader(file_path, System.Text.Encoding.Default)
        Try
        ' Reads until Peek reports end of stream. Blank lines still produce a row whose fields are
        ' empty.
        While (sr.Peek() >= 0)
            metin = sr.ReadLine()
            dr = dsStc.Tables("Satici").NewRow()

            'satıcı bilgilerini oku
            With dsSblStc.Tables("SablonSatici")
                For nCol = 0 To .Rows.Count - 1
                    ' The field length is the smaller of the template length and the SablonTemp
                    ' maximum. For example, Uzunluk 40 and UzunlukTemp 30 give nLen = 30.
                    If .Rows(nCol).Item("Uzunluk") > .Rows(nCol).Item("UzunlukTemp") Then
                        nLen = .Rows(nCol).Item("UzunlukTemp")
                    Else
                        nLen = .Rows(nCol).Item("Uzunluk")
                    End If
                    ' Mid is 1-based. With Baslangic 11 and nLen 5, the line "ABCDEFGHIJKLMNOP"
                    ' yields "KLMNO". A start beyond the line's end yields "".
                    metinTmp = Trim(Mid(metin, .Rows(nCol).Item("Baslangic").ToString, nLen))
                    Select Case .Rows(nCol).Item("VeriTipi")
                        Case "System.DateTime"
                            ' Text that IsDate rejects is left out, so that date column stays
                            ' DBNull for the row.
                            If IsDate(metinTmp) Then
                                dr(.Rows(nCol).Item("KolonAdi").ToString) = metinTmp
                            End If
                        Case "System.Int32", "System.Int16", "System.Double"
                            If IsNothing(metinTmp) Or IsDBNull(metinTmp) Then
                                dr(.Rows(nCol).Item("KolonAdi").ToString) = 0
                            Else
                                ' Numeric fields go through n2d before being stored in the Int32,
                                ' Int16 or Double column.
                                dr(.Rows(nCol).Item("KolonAdi").ToString) = n2d(metinTmp)
                            End If
                        Case Else
                            If IsNothing(metinTmp) Or IsDBNull(metinTmp) Then
                                dr(.Rows(nCol).Item("KolonAdi").ToString) = ""
                            Else
                                dr(.Rows(nCol).Item("KolonAdi").ToString) = metinTmp
                            End If
                    End Select
                Next
            End With

            ' Rows are added in file order, so the first line gets UKod 1.
            dsStc.Tables("Satici").Rows.Add(dr)
            nRow = nRow + 1
        End While
        Finally
        sr.Close()
        End Try
        sr = Nothing
    End Sub

    ''' <summary>
    ''' Adds every system-required SablonTemp column (SablonYeri = 1, Zorunlu_Sistem = 1) to
    ''' "Satici". Names the template already created make Columns.Add throw a duplicate-name error,
    ''' which is swallowed, so parsed values are kept and only the missing columns are added,
    ''' holding DBNull in every row.
    ''' </summary>
    Private Sub dsStc_AlanEkle()
        Dim nCol As Integer
        Dim cnn As New OleDb.OleDbConnection()
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim metin As String

        ' Uses the same filter and SiraNo order as lvSaticiFormat_2, so the columns added here
        ' line up with the headers added there.
        metin = "SELECT * FROM SablonTemp WHERE SablonYeri = 1 AND Zorunlu_Sistem = 1" & " ORDER BY SiraNo"

        cnn.ConnectionString = cnnStr
        cnn.Open()

        da = New OleDb.OleDbDataAdapter(metin, cnn)
        da.Fill(ds, "SablonSistem")

        With dsStc.Tables("Satici")

            For nCol = 0 To ds.Tables("SablonSistem").Rows.Count - 1
                Try
                    .Columns.Add(ds.Tables("SablonSistem").Rows(nCol).Item("KolonAdi").ToString, System.Type.GetType(ds.Tables("SablonSistem").Rows(nCol).Item("VeriTipi").ToString))
                Catch ex As Exception
                End Try
            Next

        End With


        ds.Dispose()
        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Runs the checks on every parsed row: finds an existing Satici by SaticiCode, resolves the
    ''' bank and branch codes, normalises Hesap, resolves the currency and looks for an existing
    ''' account. Hata_Stc and Hata_Hsp record the result. These flags, the refs and the status texts
    ''' drive the icons in lvSatici_Doldur and the skip decisions in Satici_Aktar.
    ''' </summary>
    Private Sub dsStc_Kontrol()
        Dim lbKontrolHata, lbHspKontrolHata As Boolean '----kontrolde hata olmuşsa bu true olacak.

        Dim lnBKodu, lnSKodu As Long
        Dim lsBAdi, lsSAdi As String

        Dim lsHspNo As String

        Dim nDvz, nGrupRef As Integer

        Dim saticiRef, hesapRef As Long

        lbKontrolHata = False : lbHspKontrolHata = False
        lnBKodu = 0 : lsBAdi = ""
        lnSKodu = 0 : lsSAdi = ""

        lsHspNo = ""

        nDvz = 0
        nGrupRef = 0

        saticiRef = 0 : hesapRef = 0

        Dim nRow As Integer
        With dsStc.Tables("Satici")
            For nRow = 0 To .Rows.Count - 1
                ' All working values are reset for each row so that codes, names and flags from
                ' the previous row cannot leak into this one.
                lbKontrolHata = False : lbHspKontrolHata = False
                lnBKodu = 0 : lsBAdi = ""
                lnSKodu = 0 : lsSAdi = ""

                lsHspNo = ""

                nDvz = 0
                nGrupRef = 0

                saticiRef = 0 : hesapRef = 0

                ' Any result above 0 counts as an existing record. In that case the code and Unvan
                ' from the database replace the values read from the file.
                saticiRef = saticiRefVer_Imp(.Rows(nRow).Item("SaticiCode"), "SaticiCode")

                If saticiRef > 0 Then
                    .Rows(nRow).Item("SaticiVar") = "Var"
                    .Rows(nRow).Item("SaticiRef") = saticiRef
                    .Rows(nRow).Item("SaticiCode") = saticiCodeVer_Imp(saticiRef)
                    .Rows(nRow).Item("Unvan") = saticiUnvanVer_Imp(saticiRef)
                Else
                    ' A record that is not found can only be inserted later if both SaticiCode and
                    ' Unvan are non-empty; otherwise the row gets Hata_Stc. SaticiRef 0 marks it
                    ' as new.
                    If .Rows(nRow).Item("SaticiCode") = "" Or .Rows(nRow).Item("Unvan") = "" Then

                        lbKontrolHata = True
                        .Rows(nRow).Item("SaticiVar") = "<hatalı>"

                    End If
                    .Rows(nRow).Item("SaticiRef") = 0
                End If

                Try
                    ' A group name that saticiGrupRefVer reports as negative is blanked.
                    ' Exceptions, such as the column being absent, are ignored and leave the value
                    ' as it is.
                    nGrupRef = saticiGrupRefVer(.Rows(nRow).Item("SaticiGrupAd").ToString)

                    If nGrupRef < 0 Then .Rows(nRow).Item("SaticiGrupAd") = ""

                Catch ex As Exception

                End Try

                Try
                    ' For a Hesap starting with "TR", the bank code is read from characters 5–9 of
                    ' the raw text. Spaces are still present at this point, so a spaced value can
                    ' shift these positions; the block at 322 re-reads them from the compact form.
                    If fnc_Leftim(.Rows(nRow).Item("Hesap").ToString, 2) = "TR" Then
                        ' A non-numeric slice makes this assignment throw, which sends the row to
                        ' the Catch: Hata_Hsp is set and BankaKod becomes 0.
                        lnBKodu = Mid(.Rows(nRow).Item("Hesap").ToString, 5, 5)
                        lsBAdi = bankaAdVer(lnBKodu)
                    Else
                        ' Without the "TR" prefix, the BankaKod column is used only when
                        ' bankaVarmi accepts it; otherwise the code stays 0 and is flagged below.
                        If bankaVarmi(n2l(.Rows(nRow).Item("BankaKod").ToString)) Then
                            lnBKodu = .Rows(nRow).Item("BankaKod").ToString
                            lsBAdi = bankaAdVer(lnBKodu)
                        End If
                    End If

                    ' BankaAd may not be a column of the table; a failed assignment is ignored.
                    Try
                        .Rows(nRow).Item("BankaAd") = lsBAdi
                    Catch ex As Exception
                    End Try

                    If lnBKodu <= 0 Then
                        lbHspKontrolHata = True
                        .Rows(nRow).Item("BankaKod") = 0
                    Else
                        .Rows(nRow).Item("BankaKod") = lnBKodu
                    End If

                Catch ex As Exception
                    lbHspKontrolHata = True
                    .Rows(nRow).Item("BankaKod") = 0
                End Try
                Try
                    ' The branch code is taken from characters 11–14 only for "TR" values with
                    ' bank code 46. For example, "TR330004600123…" gives bank 46 and branch 123.
                    ' In every other case the SubeKod column must pass subeVarmi for that bank.
                    If fnc_Leftim(.Rows(nRow).Item("Hesap").ToString, 2) = "TR" AndAlso lnBKodu = 46 Then
                        lnSKodu = Mid(.Rows(nRow).Item("Hesap").ToString, 11, 4)
                        lsSAdi = subeAdVer(lnBKodu, lnSKodu)
                    Else
                        If subeVarmi(lnBKodu, n2l(.Rows(nRow).Item("SubeKod").ToString)) Then
                            lnSKodu = .Rows(nRow).Item("SubeKod").ToString
                            lsSAdi = subeAdVer(lnBKodu, lnSKodu)
                        End If
                    End If

                    Try
                        .Rows(nRow).Item("SubeAd") = lsSAdi
                    Catch ex As Exception
                    End Try

                    ' A missing branch code flags the account. For "TR" values, the IBAN block
                    ' below can clear this flag again.
                    If lnSKodu <= 0 Then
                        lbHspKontrolHata = True
                        .Rows(nRow).Item("SubeKod") = 0
                    Else
                        .Rows(nRow).Item("SubeKod") = lnSKodu
                    End If

                Catch ex As Exception
                    lbHspKontrolHata = True
                    .Rows(nRow).Item("SubeKod") = 0
                End Try

                Try
                    If fnc_Leftim(.Rows(nRow).Item("Hesap").ToString, 2) = "TR" Then
                        ' kodu tr ise hesap nosu kısmını iban no olarak düzenle               
                        lsHspNo = Replace(.Rows(nRow).Item("Hesap").ToString.Trim.ToString, Chr(32), "", 1, -1, vbBinaryCompare)

                        ' A value that IbanKontrol rejects becomes "". The Hesap column then ends
                        ' up empty and is flagged at 364.
                        If Not IbanKontrol(lsHspNo) Then lsHspNo = ""

                        If lsHspNo <> "" Then
                            ' A value that passes the check clears every account error set by the
                            ' bank and branch steps above, including a missing branch code.
                            lbHspKontrolHata = False
                            ' When the compact string gives a different bank code than the earlier
                            ' read, BankaKod, BankaAd, SubeKod and SubeAd are recomputed. The
                            ' branch is taken from characters 11–14 for bank 46; otherwise it is
                            ' set to 0 and the branch name to "".
                            If CLng(Mid(lsHspNo, 5, 5)) <> lnBKodu Then
                                lnBKodu = CLng(Mid(lsHspNo, 5, 5))
                                lsBAdi = bankaAdVer(lnBKodu)

                                .Rows(nRow).Item("BankaKod") = lnBKodu

                                Try
                                    .Rows(nRow).Item("BankaAd") = lsBAdi
                                Catch ex As Exception
                                End Try


                                If CLng(Mid(lsHspNo, 5, 5)) = 46 Then
                                    lnSKodu = CLng(Mid(lsHspNo, 11, 4))
                                    lsSAdi = subeAdVer(lnBKodu, lnSKodu)
                                Else
                                    lnSKodu = 0
                                    lsSAdi = ""
                                End If

                                .Rows(nRow).Item("SubeKod") = lnSKodu

                                Try
                                    .Rows(nRow).Item("SubeAd") = lsSAdi
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    ElseIf lnBKodu = 46 Then
                        'hesap nosu kısmını fast standart hesap no olarak düzenle
                        lsHspNo = fnc_Leftim(n2d(.Rows(nRow).Item("Hesap").ToString), 7)
                    Else
                        ' Other accounts without the "TR" prefix keep their first 18 characters
                        ' through fnc_Leftim. Bank 46 values take a different path: they go
                        ' through n2d and keep 7 characters.
                        lsHspNo = fnc_Leftim(.Rows(nRow).Item("Hesap").ToString, 18)
                    End If
                    ' Hesap now holds the normalised value. Satici_Aktar and
                    ' lvSatici_StcHspRef_Upd later compare this stored text.
                    .Rows(nRow).Item("Hesap") = lsHspNo

                    ' Both "" and "0" count as a missing account number.
                    If lsHspNo = "" OrElse lsHspNo = "0" Then
                        lbHspKontrolHata = True
                    End If

                Catch ex As Exception
                    ' Any conversion failure in the account block flags the account as an error.
                    lbHspKontrolHata = True
                End Try

                Try
                    ' For compact "TR" values with bank 46, the currency is characters 15–17,
                    ' looked up in DovizTurleri through fnc_DLookUp. Other rows try dovizKodVer
                    ' first and fall back to dovizKodVer_Int when it returns -1.
                    If fnc_Leftim(lsHspNo, 2) = "TR" AndAlso CLng(Mid(lsHspNo, 5, 5)) = 46 Then
                        nDvz = fnc_DLookUp("DovizRef", "DovizTurleri", "DovizKodWelveto = '" & sqlMetin(Mid(lsHspNo, 15, 3)) & "'")
                    Else
                        nDvz = dovizKodVer(.Rows(nRow).Item("DovizRef").ToString)
                        If nDvz = -1 Then
                            nDvz = dovizKodVer_Int(.Rows(nRow).Item("DovizRef").ToString)
                        End If
                    End If

                    ' A negative currency result blanks DovizRef and flags the account.
                    If nDvz < 0 Then
                        .Rows(nRow).Item("DovizRef") = ""
                        lbHspKontrolHata = True
                    End If

                Catch ex As Exception
                    ' An exception during the lookup sets currency 0 and does not by itself set
                    ' the error flag.
                    nDvz = 0
                End Try
                If nDvz < 0 Then
                    lbHspKontrolHata = True
                End If

                Try
                    ' Looks for an existing account using the resolved Satici ref (0 for new
                    ' records), bank, branch, normalised number and currency. Only a result above
                    ' 0 sets HesapVar to "Var".
                    hesapRef = saticiHesapRefVer_Imp(saticiRef, lnBKodu, lnSKodu, lsHspNo, nDvz)


                    If hesapRef > 0 Then
                        .Rows(nRow).Item("HesapVar") = "Var"
                        .Rows(nRow).Item("HesapRef") = hesapRef
                    Else
                        .Rows(nRow).Item("HesapRef") = 0
                    End If

                Catch ex As Exception

                End Try
                ' An error overrides any "Var" written above, so flagged rows always show
                ' "<hatalı>".
                If lbHspKontrolHata Then
                    .Rows(nRow).Item("HesapVar") = "<hatalı>"
                End If

                ' The lowercase names still reach Hata_Stc and Hata_Hsp, because
                ' DataColumnCollection lookups fall back to a case-insensitive match.
                .Rows(nRow).Item("hata_Stc") = lbKontrolHata
                .Rows(nRow).Item("hata_Hsp") = lbHspKontrolHata

            Next

        End With

    End Sub

    ''' <summary>
    ''' Clear removes both the items and the columns. The five fixed headers match UKod and the four
    ''' status columns of dsStc; the two ref columns have width 0, so they are present but hidden.
    ''' </summary>
    Private Sub lvSatici_Temizle()
        lvSatici.Clear()
        lvSatici.Columns.Add("Sıra No", 60, HorizontalAlignment.Right)
        lvSatici.Columns.Add("Satıcı Ref", 0, HorizontalAlignment.Left)
        lvSatici.Columns.Add("Hesap Ref", 0, HorizontalAlignment.Left)
        lvSatici.Columns.Add("Satıcı Var", 70, HorizontalAlignment.Left)
        lvSatici.Columns.Add("Hesap Var", 70, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Adds one header per template field in SiraNo order, using the field's width and aligning it
    ''' by VeriTipi: Double right, DateTime centred, anything else left. When nothing is selected it
    ''' returns before clearing, so the list keeps its old contents.
    ''' </summary>
    Private Sub lvSaticiFormat_1() '----------------sablonsetaci'da olanlar
        Dim nCol As Integer

        If IsNothing(cbSablon.SelectedValue) Then Exit Sub

        lvSatici_Temizle()
        With dsSblStc.Tables("SablonSatici")

            For nCol = 0 To .Rows.Count - 1
                Select Case .Rows(nCol).Item("VeriTipi")
                    Case "System.Double"
                        lvSatici.Columns.Add(.Rows(nCol).Item("KolonAciklama").ToString, .Rows(nCol).Item("Genislik"), HorizontalAlignment.Right)
                    Case "System.DateTime"
                        lvSatici.Columns.Add(.Rows(nCol).Item("KolonAciklama").ToString, .Rows(nCol).Item("Genislik"), HorizontalAlignment.Center)
                    Case Else
                        lvSatici.Columns.Add(.Rows(nCol).Item("KolonAciklama").ToString, .Rows(nCol).Item("Genislik"), HorizontalAlignment.Left)
                End Select
            Next

        End With
    End Sub

    ''' <summary>
    ''' Adds headers only for the required system columns the template lacks, in the same order
    ''' dsStc_AlanEkle appended them. This keeps each header over the matching dsStc column.
    ''' </summary>
    Private Sub lvSaticiFormat_2() '----------------sablonsetaci'da OLMAYANLAR
        Dim ds As New DataSet
        Dim nCol As Integer
        Dim cnn As New OleDb.OleDbConnection()
        Dim da As OleDb.OleDbDataAdapter
        Dim metin As String

        metin = "SELECT KolonAdi, KolonAciklama, VeriTipi, Genislik FROM SablonTemp"
        metin = metin & " WHERE SablonYeri = 1 AND Zorunlu_Sistem = 1"
        metin = metin & " ORDER BY SiraNo"

        cnn.ConnectionString = cnnStr
        cnn.Open()

        da = New OleDb.OleDbDataAdapter(metin, cnn)
        da.Fill(ds, "SaticiFormat")


        With ds.Tables("SaticiFormat")
            For nCol = 0 To .Rows.Count - 1
                If Not dsSblStc_KolonVarmi(.Rows(nCol).Item("KolonAdi").ToString) Then
                    Select Case .Rows(nCol).Item("VeriTipi")
                        Case "System.Double"
                            lvSatici.Columns.Add(.Rows(nCol).Item("KolonAciklama").ToString, .Rows(nCol).Item("Genislik"), HorizontalAlignment.Right)
                        Case "System.DateTime"
                            lvSatici.Columns.Add(.Rows(nCol).Item("KolonAciklama").ToString, .Rows(nCol).Item("Genislik"), HorizontalAlignment.Center)
                        Case Else
                            lvSatici.Columns.Add(.Rows(nCol).Item("KolonAciklama").ToString, .Rows(nCol).Item("Genislik"), HorizontalAlignment.Left)
                    End Select
                End If
            Next
        End With

        ds.Dispose()
        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' Linear scan of the template layout for a KolonAdi equal to pKolonAd. An empty layout returns
    ''' False.
    ''' </summary>
    Private Function dsSblStc_KolonVarmi(ByVal pKolonAd As String) As Boolean
        Dim nCol As Integer

        With dsSblStc.Tables("SablonSatici")
            For nCol = 0 To .Rows.Count - 1
                If .Rows(nCol).Item("KolonAdi") = pKolonAd Then Return True
            Next
        End With

        Return False
    End Function

    ''' <summary>
    ''' Appends one item per dsStc row, using UKod as the item text and adding a subitem for every
    ''' column from index 3. Items are added in row order, so Items(nRow) is the item just added.
    ''' Callers must clear the list first, which lvSaticiFormat_1 does through lvSatici_Temizle.
    ''' </summary>
    Private Sub lvSatici_Doldur(Optional ByVal pTip As Byte = 0)
        Dim nRow, nCol As Integer

        With dsStc.Tables("Satici")
            For nRow = 0 To .Rows.Count - 1
                lvSatici.Items.Add(.Rows(nRow).Item("UKod").ToString)
                For nCol = 3 To .Columns.Count - 1
                    If IsNothing(.Rows(nRow).Item(nCol).ToString) Or IsDBNull(.Rows(nRow).Item(nCol).ToString) Then
                        lvSatici.Items.Item(nRow).SubItems.Add("")
                    Else
                        ' DBNull cells have type DBNull, so they take the plain-text branch.
                        ' Doubles are formatted with "#,##0.00"; for example, 1234.5 shows as
                        ' 1,234.50 under the current culture's separators.
                        If .Rows(nRow).Item(nCol).GetType Is System.Type.GetType("System.DateTime") Then
                            lvSatici.Items.Item(nRow).SubItems.Add(Format(.Rows(nRow).Item(nCol).ToString, "Short Date"))
                        ElseIf .Rows(nRow).Item(nCol).GetType Is System.Type.GetType("System.Double") Then
                            lvSatici.Items.Item(nRow).SubItems.Add(Format(n2d(.Rows(nRow).Item(nCol).ToString), "#,##0.00"))
                        Else
                            lvSatici.Items.Item(nRow).SubItems.Add(.Rows(nRow).Item(nCol).ToString)
                        End If
                    End If
                Next
                ' With pTip 0, after the checks: a Hata_Stc row gets icon 0. A new Satici row gets
                ' 2 when its account is new and valid, otherwise 1. An existing Satici row gets 1
                ' when its account is new and valid, otherwise 0.
                If pTip = 0 Then
                    If .Rows(nRow).Item("Hata_Stc") Then
                        lvSatici.Items.Item(nRow).ImageIndex = 0
                    Else
                        If .Rows(nRow).Item("SaticiRef") = 0 Then
                            If .Rows(nRow).Item("HesapRef") = 0 And Not .Rows(nRow).Item("Hata_Hsp") Then
                                lvSatici.Items.Item(nRow).ImageIndex = 2
                            Else
                                lvSatici.Items.Item(nRow).ImageIndex = 1
                            End If
                        Else
                            If .Rows(nRow).Item("HesapRef") = 0 And Not .Rows(nRow).Item("Hata_Hsp") Then
                                lvSatici.Items.Item(nRow).ImageIndex = 1
                            Else
                                lvSatici.Items.Item(nRow).ImageIndex = 0
                            End If
                        End If
                    End If
                ElseIf pTip = 1 Then
                    ' With pTip 1, after saving: icon 2 goes to rows whose Satici or account was
                    ' marked "<eklendi>"; every other row, or any comparison that throws, gets 0.
                    Try
                        If .Rows(nRow).Item("Hata_Stc") Then
                            lvSatici.Items.Item(nRow).ImageIndex = 0
                        End If
                        If .Rows(nRow).Item("SaticiVar") = "<eklendi>" Or .Rows(nRow).Item("HesapVar") = "<eklendi>" Then
                            lvSatici.Items.Item(nRow).ImageIndex = 2
                        Else
                            lvSatici.Items.Item(nRow).ImageIndex = 0
                        End If

                    Catch ex As Exception
                        lvSatici.Items.Item(nRow).ImageIndex = 0
                    End Try
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' After the Satici of row pidx is inserted, copies the new ref to that row and to later rows
    ''' with the same SaticiCode and no Hata_Stc. This makes Satici_Aktar treat them as existing.
    ''' For example, if rows 0 and 3 share "A100", inserting row 0 filters UKod &gt; 0, and row 3
    ''' receives the ref and "&lt;eklendi&gt;".
    ''' </summary>
    Private Sub lvSatici_StcRef_Upd(ByVal pidx As Integer, ByVal pStcRef As Long)
        Dim lsStcCode As String

        Dim dv As New DataView

        dv.Table = dsStc.Tables("Satici")
        dv.RowFilter = "UKod > " & pidx & " AND Hata_Stc = False"
        dv.Sort = "UKod"

        ' The inserted row itself has Hata_Stc false and UKod = pidx + 1, so it is dv(0) and
        ' supplies the code that the later rows are compared against.
        If dv.Count > 0 Then lsStcCode = dv(0).Item("SaticiCode").ToString

        Dim nRow As Integer
        For nRow = 0 To dv.Count - 1
            If lsStcCode = dv(nRow).Item("SaticiCode").ToString Then
                dv(nRow).Item("SaticiRef") = pStcRef
                dv(nRow).Item("SaticiVar") = "<eklendi>"
            End If
        Next

        dv.Dispose()
    End Sub

    ''' <summary>
    ''' After an account is inserted for row pidx, gives its ref to the same row and to later rows
    ''' without Hata_Hsp that share its SaticiRef, BankaKod, Hesap and currency. For non-"TR" values
    ''' they must also share SubeKod. This stops Satici_Aktar from inserting the same account twice.
    ''' </summary>
    Private Sub lvSatici_StcHspRef_Upd(ByVal pidx As Integer, ByVal pStcHspRef As Long)
        Dim lnBKod, lnSKod, lnStcRef As Long
        Dim lsHspNo, lsPrmDvzRef, lsHspDvz As String

        Dim dv As New DataView

        lnStcRef = 0

        dv.Table = dsStc.Tables("Satici")
        dv.RowFilter = "UKod > " & pidx & " AND Hata_Hsp = False"
        dv.Sort = "UKod"

        Try
            If dv.Count > 0 Then

                ' dv(0) is the row just inserted. Its SaticiRef was already written by
                ' Satici_Aktar or copied by lvSatici_StcRef_Upd.
                lnStcRef = dv(0).Item("SaticiRef")
                lnBKod = dv(0).Item("BankaKod")
                lnSKod = dv(0).Item("SubeKod")
                lsHspNo = dv(0).Item("Hesap").ToString
            End If
        Catch ex As Exception
        End Try

        Try
            ' If DovizRef cannot be read, "TL" is used. The per-row read falls back the same way,
            ' so two unreadable values still compare equal.
            If dv.Count > 0 Then lsPrmDvzRef = dv(0).Item("DovizRef").ToString
        Catch ex As Exception
            lsPrmDvzRef = "TL"
        End Try

        ' Returns without changes when the first row lacks a bank code, account number or
        ' currency. For non-"TR" values it also returns when the branch code is missing.
        If Mid(lsHspNo, 1, 2) = "TR" Then
            If lnBKod = 0 Then
                dv.Dispose()
                Exit Sub
            End If
            If lsHspNo = "" Then
                dv.Dispose()
                Exit Sub
            End If
            If lsPrmDvzRef = "" Then
                dv.Dispose()
                Exit Sub
            End If
        Else
            If lnBKod = 0 Or lnSKod = 0 Then
                dv.Dispose()
                Exit Sub
            End If
            If lsHspNo = "" Then
                dv.Dispose()
                Exit Sub
            End If
            If lsPrmDvzRef = "" Then
                dv.Dispose()
                Exit Sub
            End If
        End If

        Dim nRow As Integer
        For nRow = 0 To dv.Count - 1
            Try
                lsHspDvz = dv(nRow).Item("DovizRef").ToString
            Catch ex As Exception
                lsHspDvz = "TL"
            End Try

            If Mid(lsHspNo, 1, 2) = "TR" Then
                ' "TR" accounts are matched without the branch code, because that code can
                ' legitimately be 0 for them.
                If lnStcRef = dv(nRow).Item("SaticiRef") And lnBKod = dv(nRow).Item("BankaKod") And lsHspNo = dv(nRow).Item("Hesap").ToString And lsPrmDvzRef = lsHspDvz Then
                    dv(nRow).Item("HesapRef") = pStcHspRef
                    dv(nRow).Item("HesapVar") = "<eklendi>"
                End If
            Else
                If lnStcRef = dv(nRow).Item("SaticiRef") And lnBKod = dv(nRow).Item("BankaKod") And lnSKod = dv(nRow).Item("SubeKod") And lsHspNo = dv(nRow).Item("Hesap").ToString And lsPrmDvzRef = lsHspDvz Then
                    dv(nRow).Item("HesapRef") = pStcHspRef
                    dv(nRow).Item("HesapVar") = "<eklendi>"
                End If
            End If
        Next

        dv.Dispose()
    End Sub

    ''' <summary>
    ''' Walks the rows in file order. For each row it inserts the Satici when the row has no error
    ''' and no ref, then inserts the account when that has no error and no ref and a Satici ref is
    ''' known. Every statement runs on its own with no transaction, so rows written before an
    ''' exception stay written; the exception then ends the loop.
    ''' </summary>
    Private Function Satici_Aktar()
        Dim cmm As OleDb.OleDbCommand
        Dim cnn As OleDb.OleDbConnection
        Dim bVarmi, bHspVarmi As Boolean
        Dim metin, metinLog, strVrs As String
        Dim nOpr As Integer
        Dim nDovizRef As Integer
        Dim lngStcRef, lngHspRef As Long
        Dim i As Integer

        cnn = New OleDb.OleDbConnection
        bVarmi = False : bHspVarmi = False
        cnn.ConnectionString = cnnStr
        cnn.Open()

        cmm = New OleDb.OleDbCommand
        cmm.CommandType = CommandType.Text
        cmm.Connection = cnn
        Try

        With dsStc.Tables("Satici")
            For i = 0 To .Rows.Count - 1
                ' Error rows start as "already present", so they are never inserted. A ref above 0
                ' also skips the insert.
                bVarmi = .Rows(i).Item("Hata_Stc") : bHspVarmi = .Rows(i).Item("Hata_Hsp")
                lngStcRef = n2l(.Rows(i).Item("SaticiRef")) : lngHspRef = n2l(.Rows(i).Item("HesapRef"))
                If lngStcRef > 0 Then bVarmi = True
                If lngHspRef > 0 Then bHspVarmi = True



                If Not bVarmi Then
                    metin = "" : metinLog = ""
                    nOpr = 0


                    ' SonnumVer("Satici") supplies the key for the new record.
                    lngStcRef = SonnumVer("Satici")

                    ' metin becomes the VALUES list, reused for both the Satici insert and the
                    ' Satici_Log insert. Its order must match both column lists below.
                    metin = lngStcRef & ", '" _
                        & sqlMetin(.Rows(i).Item("SaticiCode").ToString) & "', '" _
                        & sqlMetin(.Rows(i).Item("Unvan").ToString) & "',"

                    ' Each optional field is read inside a Try. If the column is absent from
                    ' dsStc, reading it throws and an empty literal is written instead, so the
                    ' template does not need these fields.
                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("TCKimlikNo").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try
                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("VergiNo").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try
                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("VergiDairesi").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    metin = metin & " '99',"

                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("Telefon").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("Faks").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("Email").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("WebAdres").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    Try
                        ' Sehir is written unquoted as the number returned by n2i, with 0 when the
                        ' read throws.
                        metin = metin & " " & n2i(.Rows(i).Item("Sehir").ToString) & ","
                    Catch ex As Exception
                        metin = metin & " 0,"
                    End Try

                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("Adres").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("Aciklama").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    Try
                        ' The group is resolved again here; a negative result or an exception
                        ' writes 0.
                        If saticiGrupRefVer(.Rows(i).Item("SaticiGrupAd")) < 0 Then
                            metin = metin & " 0,"
                        Else
                            metin = metin & " " & saticiGrupRefVer(.Rows(i).Item("SaticiGrupAd")) & ","
                        End If
                    Catch ex As Exception
                        metin = metin & " 0,"
                    End Try

                    Try
                        metin = metin & " '" & sqlMetin(.Rows(i).Item("Referans").ToString) & "',"
                    Catch ex As Exception
                        metin = metin & " '',"
                    End Try

                    ' SistemTarihi is the current time as text in the current culture's format,
                    ' followed by the user ref.
                    metin = metin & "'" & Now.ToString & "'," & AKulRef & ","
                    ' When onayKuralBak returns a value above 0, Onay is written as 1 and an
                    ' OnayHareket row is added after the insert.
                    nOpr = onayKuralBak(0, 1, 1, 0)
                    If nOpr > 0 Then
                        metin = metin & CByte(1) & ","
                    Else
                        metin = metin & CByte(0) & ","
                    End If
                    ' Silindi is always written as 0.
                    metin = metin & "0"

                    strVrs = "INSERT INTO Satici ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                    strVrs = strVrs & " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi )"
                    cmm.CommandText = strVrs & " VALUES (" & metin & ")"

                    ' A failed insert marks the row as present and resets the ref to 0. No
                    ' approval or log row follows, and the account insert below is skipped because
                    ' lngStcRef is 0.
                    Try
                        cmm.ExecuteNonQuery()
                    Catch ex As Exception
                        bVarmi = True
                        lngStcRef = 0
                    End Try

                    ' This insert and the log insert are not caught here. A failure leaves the
                    ' Satici row written and stops the loop.
                    If Not bVarmi And nOpr > 0 Then

                        strVrs = "INSERT INTO OnayHareket"
                        strVrs = strVrs & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        strVrs = strVrs & " VALUES (0, 1, 1, " & lngStcRef & ", 0, CDate('" & Date.Now & "'),"
                        strVrs = strVrs & " False, 0, " & nOpr & ", 0, 1, CDate('" & Date.Now & "'), " & AKulRef & ")"

                        cmm.CommandText = strVrs
                        cmm.ExecuteNonQuery()
                    End If

                    metinLog = "INSERT INTO Satici_Log ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                    metinLog = metinLog & " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi,"
                    metinLog = metinLog & " LogIslemRef, LogTarih, LogKulRef )"
                    ' The log row repeats the same values and adds LogIslemRef 10, the current
                    ' time and the user ref.
                    metinLog = metinLog & " VALUES (" & metin & ",10, CDate('" & Date.Now & "'), " & AKulRef & ")"

                    If Not bVarmi Then
                        cmm.CommandText = metinLog
                        cmm.ExecuteNonQuery()

                        ' Writing the ref back and copying it to later rows with the same code
                        ' means those rows reuse this record instead of inserting it again.
                        .Rows(i).Item("SaticiRef") = lngStcRef
                        .Rows(i).Item("SaticiVar") = "<eklendi>"
                        lvSatici_StcRef_Upd(i, lngStcRef)
                    End If

                End If

                ' lngStcRef comes from an existing record, this row's insert, or an earlier copy.
                ' A Satici row with an error and no ref leaves it at 0, so no account is written
                ' for that row.
                If Not bHspVarmi And lngStcRef > 0 Then
                    metin = "" : metinLog = ""
                    nOpr = 0

                    lngHspRef = SonnumVer("SaticiHesap")

                    ' BankaKod and SubeKod are written unquoted; dsStc_Kontrol has already set
                    ' both to numbers, with 0 when unresolved.
                    metin = lngHspRef & ", " & lngStcRef & ", " _
                            & .Rows(i).Item("BankaKod").ToString & ", " _
                            & .Rows(i).Item("SubeKod").ToString & ","

                    ' A "TR" value is written with HesapTip 1, an empty HesapNo, and the text in
                    ' both IbanNo and Hesap. Any other value gets HesapTip 0, the text in HesapNo
                    ' and Hesap, and an empty IbanNo.
                    If Mid(.Rows(i).Item("Hesap").ToString, 1, 2) = "TR" Then
                        metin = metin & " 1, '' ,'" & sqlMetin(.Rows(i).Item("Hesap").ToString) & "', '" & sqlMetin(.Rows(i).Item("Hesap").ToString) & "', "
                    Else

                        metin = metin & " 0, '" & sqlMetin(.Rows(i).Item("Hesap").ToString) & "', '', '" & sqlMetin(.Rows(i).Item("Hesap").ToString) & "', "
                    End If

                    ' The currency is resolved again from the DovizRef column with the dovizKodVer
                    ' / dovizKodVer_Int lookup; an exception writes 0.
                    Try
                        nDovizRef = dovizKodVer(.Rows(i).Item("DovizRef").ToString)
                        If nDovizRef = -1 Then
                            nDovizRef = dovizKodVer_Int(.Rows(i).Item("DovizRef").ToString)
                        End If

                        metin = metin & nDovizRef & ", "
                    Catch ex As Exception
                        metin = metin & "0, "
                    End Try

                    metin = metin & AKulRef.ToString

                    nOpr = onayKuralBak(0, 4, 1, 0)
                    If nOpr > 0 Then
                        metin = metin & ", " & CByte(1)
                    Else
                        metin = metin & ", " & CByte(0)
                    End If

                    ' Silindi is written as 0 and Aciklama as an empty string.
                    metin = metin & ", 0,''"

                    strVrs = "INSERT INTO SaticiHesap ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                    strVrs = strVrs & " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama )"
                    cmm.CommandText = strVrs & " VALUES (" & metin & ")"

                    ' A failed account insert skips the approval and log rows and leaves HesapRef
                    ' unset for this row.
                    Try
                        cmm.ExecuteNonQuery()
                    Catch ex As Exception
                        bHspVarmi = True
                    End Try

                    If Not bHspVarmi And nOpr > 0 Then
                        strVrs = "INSERT INTO OnayHareket"
                        strVrs = strVrs & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        strVrs = strVrs & " VALUES (0, 4, 1, " & lngHspRef & ", 0, CDate('" & Date.Now & "'),"
                        strVrs = strVrs & " False, 0, " & nOpr & ", 0, 1, CDate('" & Date.Now & "'), " & AKulRef & ")"

                        cmm.CommandText = strVrs
                        cmm.ExecuteNonQuery()
                    End If

                    metinLog = "INSERT INTO SaticiHesap_Log ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                    metinLog = metinLog & " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama, LogIslemRef, LogTarih, LogKulRef )"
                    metinLog = metinLog & " VALUES (" & metin & ",10, CDate('" & Date.Now & "'), " & AKulRef & ")"

                    If Not bHspVarmi Then
                        cmm.CommandText = metinLog
                        cmm.ExecuteNonQuery()

                        ' The new account ref is written back and copied to later matching rows,
                        ' so each distinct account is inserted only once per run.
                        .Rows(i).Item("HesapRef") = lngHspRef
                        .Rows(i).Item("HesapVar") = "<eklendi>"
                        lvSatici_StcHspRef_Upd(i, lngHspRef)
                    End If
                End If

            Next
        End With
        Finally
            ' Runs even when a statement throws, closing the connection before the exception
            ' reaches btnKaydet_Click's handler.
            cmm.Dispose()
            cnn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Registers the form in cls_Forms, calls SaticiListeOlustur and SaticiHesapListeOlustur,
    ''' applies permissions, and fills the templates. The last step can start parsing. Any exception
    ''' is shown to the user and logged.
    ''' </summary>
    Private Sub frmSatici_Fixed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            ' Cleared again in frmSatici_Fixed_Disposed, so the reference lasts only while this
            ' form exists.
            cls_Forms.fSatici_fixed = Me

            SaticiListeOlustur()
            SaticiHesapListeOlustur()
            yetkiIslem()

            cbSablon_Doldur()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & "Hata fonksiyonu : " & "frmSatici_Fixed_Load()" & Chr(13) & "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.WinForm)
        End Try
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        ' ErrorProvider1 is disposed before the form closes.
        ErrorProvider1.Dispose()
        Me.Close()
    End Sub

    Private Sub frmSatici_Fixed_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fSatici_fixed = Nothing
    End Sub

    ''' <summary>
    ''' The step order matters. The layout must exist before the schema, the schema before parsing,
    ''' and the system columns are added after parsing, so their cells stay DBNull. The checks need
    ''' those columns, and the headers must be built before the rows are listed. An exception stops
    ''' the chain and leaves whatever the earlier steps built.
    ''' </summary>
    Private Sub cbSablon_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cbSablon.SelectedValueChanged
        Try
            ' -1 means nothing is selected, for example while the source is empty, so nothing is
            ' rebuilt.
            If cbSablon.SelectedIndex = -1 Then Exit Sub

            ' SelectedValue is the SablonRef bound in cbSablon_Doldur, converted to Integer for
            ' the query.
            dsSblStc_Yarat(cbSablon.SelectedValue)

            dsStc_Yarat()
            dsStc_Doldur()

            dsStc_AlanEkle()
            dsStc_Kontrol()

            lvSaticiFormat_1()
            lvSaticiFormat_2()

            lvSatici_Doldur()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & "Hata fonksiyonu : " & "cbSablon_SelectedValueChanged()" & Chr(13) & "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.WinForm)
        End Try

    End Sub

    ''' <summary>
    ''' Saves only when the file still exists and the user confirms. It then inserts from the dsStc
    ''' already built and redraws the list with pTip 1, without reading the file again.
    ''' </summary>
    Private Sub btnKaydet_Click(sender As System.Object, e As System.EventArgs) Handles btnKaydet.Click
        Try
            If Not dosyaVarmi(file_path) Then
                MessageBox.Show("Lütfen önce geçerli bir dosya seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Answering No leaves the database and the list unchanged.
            If MessageBox.Show("Seçtiğiniz dosya kaydedilecek" & Chr(13) & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Satici_Aktar()

            lvSaticiFormat_1()
            lvSaticiFormat_2()
            lvSatici_Doldur(1)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Me.Name & Chr(13) & "Hata fonksiyonu : " & "btnKaydet_Click()" & Chr(13) & "Hata oluştu" & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.WinForm)
        End Try
    End Sub
End Class
