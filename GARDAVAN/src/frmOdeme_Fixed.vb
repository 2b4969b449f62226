Imports System.IO
''' <summary>
''' Form that reads a fixed-width payment file laid out by a chosen template and shows each line
''' with a status icon. On save, it writes the valid lines as supplier, supplier-account,
''' payment-detail and payment-header records in one database transaction.
''' </summary>
Public Class frmOdeme_Fixed
    ''' <summary>
    ''' Path of the input text file; dsOdm_Doldur opens it on every template change and on rollback,
    ''' and btnKaydet_Click checks that it exists before saving.
    ''' </summary>
    Public file_path As String

    ''' <summary>
    ''' dsSblOdm holds table "SablonOdeme", the field layout of the selected template. dsOdm holds
    ''' table "Odeme", one row per file line plus status columns. Both tables are dropped and
    ''' rebuilt whenever the template changes.
    ''' </summary>
    Private dsOdm, dsSblOdm As New DataSet

    ''' <summary>
    ''' Only ever enables the save button, for an admin user or when OnayYetki.yetkiIslemSor grants
    ''' the right; otherwise the button keeps its designer state.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then
            btnKaydet.Enabled = True
        Else
            If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 4, 4) Then
                btnKaydet.Enabled = True
            End If
        End If
    End Sub

    Sub New()
        InitializeComponent()
        ' Sends two Alt keystrokes to whichever window is active while the form is being
        ' constructed.
        SendKeys.Send("%")
        SendKeys.Send("%")
    End Sub

#Region "dsOdm..."
    ''' <summary>
    ''' Called by odemeAktar right after a new supplier is inserted for row pidx. It copies the new
    ''' ref onto that row and onto every later error-free row with the same SaticiCode, so those
    ''' rows reuse the supplier instead of inserting it again.
    ''' </summary>
    Private Sub dsOdm_StcRef_Upd(ByVal pidx As Integer, _
                                 ByVal pStcRef As Int64)
        Dim SaticiCode As String
        Dim dvKontrol As New DataView

        dvKontrol.Table = dsOdm.Tables("Odeme")
        ' pidx is the zero-based row index, while UKod starts at 1, so the filter also keeps the
        ' current row. Example: pidx 0 gives "UKod > 0", which includes UKod 1 (row 0), and that
        ' row becomes item 0 and supplies the code to match.
        dvKontrol.RowFilter = "UKod > " & pidx & " AND Hata = False"
        dvKontrol.Sort = "UKod"
        If dvKontrol.Count > 0 Then
            SaticiCode = dvKontrol.Item(0)("SaticiCode").ToString
        End If
        Dim i As Integer = 0
        ' The codes are compared as strings; rows with another code, and rows with Hata set, are
        ' left untouched.
        For i = 0 To dvKontrol.Count - 1
            If SaticiCode = dvKontrol.Item(i)("SaticiCode").ToString Then
                dvKontrol.Item(i)("SaticiRef") = pStcRef
                dvKontrol.Item(i)("SaticiVar") = "<eklendi>"
            End If
        Next
        dvKontrol.Dispose()
    End Sub

    ''' <summary>
    ''' Same propagation for a newly inserted supplier account. Later rows share the new HesapRef
    ''' when they match on supplier ref, bank code, account text and currency, and also on branch
    ''' code when the account is not a "TR" IBAN.
    ''' </summary>
    Private Sub dsOdm_StcHspRef_Upd(ByVal pidx As Integer, _
                                    ByVal pStcHspRef As Int64)
        Dim BanKod As Int64
        Dim SbeKod, StcRef As Int64
        Dim Hesap As String
        Dim DvzHsp As String

        Dim dvKontrol As New DataView
        StcRef = 0
        dvKontrol.Table = dsOdm.Tables("Odeme")
        ' As in dsOdm_StcRef_Upd, item 0 of this view is the row just saved, so its values become
        ' the match key.
        dvKontrol.RowFilter = "UKod > " & pidx & " AND Hata = False"
        dvKontrol.Sort = "UKod"
        If dvKontrol.Count > 0 Then
            StcRef = dvKontrol.Item(0)("SaticiRef")
            BanKod = dvKontrol.Item(0)("BankaKod")
            SbeKod = dvKontrol.Item(0)("SubeKod")
            Hesap = dvKontrol.Item(0)("Hesap").ToString
        End If
        Dim DovizKod As String
        ' Reading item 0 fails when the view is empty or the column is missing; "TL" is then used
        ' as the key currency.
        Try
            DovizKod = dvKontrol.Item(0)("DovizRef").ToString
        Catch ex As Exception
            DovizKod = "TL"
        End Try
        ' For "TR" IBAN accounts the branch is not part of the key, so a zero branch does not stop
        ' propagation. Any other zero or empty key part ends the method without changing rows.
        If Mid(Hesap, 1, 2) = "TR" Then
            If BanKod = 0 OrElse Hesap = "" OrElse DovizKod = "" Then
                dvKontrol.Dispose()
                Exit Sub
            End If
        Else
            If BanKod = 0 OrElse SbeKod = 0 OrElse Hesap = "" OrElse DovizKod = "" Then
                dvKontrol.Dispose()
                Exit Sub
            End If
        End If

        Dim i As Integer = 0
        For i = 0 To dvKontrol.Count - 1
            ' Each row's currency gets the same "TL" fallback, so rows lacking the column still
            ' compare consistently with the key.
            Try
                DvzHsp = dvKontrol.Item(i)("DovizRef").ToString
            Catch ex As Exception
                DvzHsp = "TL"
            End Try
            If Mid(Hesap, 1, 2) = "TR" Then
                If StcRef = dvKontrol.Item(i)("SaticiRef") And _
                    BanKod = dvKontrol.Item(i)("BankaKod") And _
                    Hesap = dvKontrol.Item(i)("Hesap").ToString And _
                    DovizKod = DvzHsp Then
                    dvKontrol.Item(i)("HesapRef") = pStcHspRef
                    dvKontrol.Item(i)("HesapVar") = "<eklendi>"
                End If
            Else
                If StcRef = dvKontrol.Item(i)("SaticiRef") And _
                    BanKod = dvKontrol.Item(i)("BankaKod") And _
                    SbeKod = dvKontrol.Item(i)("SubeKod") And _
                    Hesap = dvKontrol.Item(i)("Hesap").ToString And _
                    DovizKod = DvzHsp Then
                    dvKontrol.Item(i)("HesapRef") = pStcHspRef
                    dvKontrol.Item(i)("HesapVar") = "<eklendi>"
                End If
            End If
        Next
        dvKontrol.Dispose()
    End Sub

    ''' <summary>
    ''' After the header insert, stamps the header ref onto every error-free row that has a detail
    ''' ref, which is how saved rows show their payment number.
    ''' </summary>
    Private Sub dsOdm_NoUpd(ByVal pOdmRef As Object)
        Dim i As Integer
        Dim dvFark As New DataView
        dvFark.Table = dsOdm.Tables("Odeme")
        dvFark.RowFilter = "Hata = False"
        For i = 0 To dvFark.Count - 1
            If Not dvFark.Item(i)("OdemeDetayRef").ToString = "" Then
                dvFark.Item(i)("OdemeRef") = pOdmRef
            End If
        Next
        dvFark.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the template's field definitions, joined with SablonTemp for caption, width, data type
    ''' and the length limit (UzunlukTemp). The SiraNo order fixes both the column order in dsOdm
    ''' and the order of the list-view headers.
    ''' </summary>
    Private Sub dsSblOdm_Yarat(ByVal pSblRef As Integer)
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()
        Dim str As String
        str = "SELECT SablonDetay.*, SablonTemp.KolonAciklama, SablonTemp.Genislik, SablonTemp.VeriTipi, SablonTemp.Uzunluk AS UzunlukTemp"
        str = str & " FROM (Sablon INNER JOIN SablonDetay ON Sablon.SablonRef = SablonDetay.SablonRef)"
        str = str & " INNER JOIN SablonTemp ON (SablonDetay.KolonAdi = SablonTemp.KolonAdi) AND (Sablon.SablonYeri = SablonTemp.SablonYeri)"
        str = str & " WHERE Sablon.SablonRef = " & pSblRef
        str = str & " ORDER BY SablonDetay.SiraNo"
        ' The old layout table is removed first so that Fill builds a fresh "SablonOdeme" table
        ' instead of appending to the previous template's rows.
        If dsSblOdm.Tables.Count > 0 Then
            dsSblOdm.Tables.Remove("SablonOdeme")
        End If
        Dim da As New OleDb.OleDbDataAdapter(str, cnn)
        da.Fill(dsSblOdm, "SablonOdeme")
        da.Dispose()
        cnn.Close()
        cnn = Nothing
    End Sub

    Private Sub dsOdm_Yarat()
        Dim i As Integer
        ' Rebuilds the "Odeme" schema: eight fixed bookkeeping columns, then one column per
        ' template field, typed from the VeriTipi text (for example "System.Double").
        If dsOdm.Tables.Count > 0 Then dsOdm.Tables.Remove("Odeme")
        dsOdm.Tables.Add("Odeme")
        With dsOdm.Tables("Odeme")
            ' Auto-increment with seed 1 and step 1 numbers rows 1, 2, 3 in file order; the UKod
            ' filters in dsOdm_StcRef_Upd and dsOdm_StcHspRef_Upd rely on UKod being index + 1.
            .Columns.Add("UKod", System.Type.GetType("System.Int32"))
            .Columns("UKod").AutoIncrement = True
            .Columns("UKod").AutoIncrementSeed = 1
            .Columns("UKod").AutoIncrementStep = 1
            ' lvOdeme_Doldur starts at column index 2. It skips UKod (shown as item text) and
            ' Hata, so the next six columns line up with the fixed headers made by
            ' lvOdeme_Temizle.
            .Columns.Add("Hata", System.Type.GetType("System.Boolean"))
            .Columns.Add("OdemeRef", System.Type.GetType("System.Int32"))
            .Columns.Add("OdemeDetayRef", System.Type.GetType("System.Int32"))
            .Columns.Add("SaticiRef", System.Type.GetType("System.Int32"))
            .Columns.Add("HesapRef", System.Type.GetType("System.Int32"))
            .Columns.Add("SaticiVar", System.Type.GetType("System.String"))
            .Columns.Add("HesapVar", System.Type.GetType("System.String"))
            ' Template column names become the field names that dsOdm_Kontrol and odemeAktar read,
            ' such as SaticiCode, Hesap, Tutar and OdemeTarih.
            For i = 0 To dsSblOdm.Tables("SablonOdeme").Rows.Count - 1
                .Columns.Add(dsSblOdm.Tables("SablonOdeme").Rows(i)("KolonAdi").ToString, _
                    System.Type.GetType(dsSblOdm.Tables("SablonOdeme").Rows(i)("VeriTipi").ToString))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Turns each line of the file into one "Odeme" row. For each template field it cuts the
    ''' substring starting at Baslangic with the smaller of Uzunluk and UzunlukTemp as length.
    ''' Example: Baslangic 11, Uzunluk 10, UzunlukTemp 8 take characters 11–18.
    ''' </summary>
    Private Sub dsOdm_Doldur()
        Dim i, cc, ll, j As Integer
        Dim FileString, VeriString As String
        Dim rw As DataRow
        i = 0
        cc = 0
        ' Encoding.Default reads the file in the system's ANSI code page.
        Dim fs As New StreamReader(file_path, System.Text.Encoding.Default)
        Try
        While fs.Peek >= 0
            FileString = fs.ReadLine
            rw = dsOdm.Tables("Odeme").NewRow
            With dsSblOdm.Tables("SablonOdeme")
                For j = 0 To .Rows.Count - 1
                    If .Rows(j)("Uzunluk") > .Rows(j)("UzunlukTemp") Then
                        ll = CInt(.Rows(j)("UzunlukTemp"))
                    Else
                        ll = CInt(.Rows(j)("Uzunluk"))
                    End If

                    ' Mid returns an empty string when the start lies past the end of a short
                    ' line, so missing trailing fields become "".
                    VeriString = Trim(Mid(FileString, .Rows(j)("Baslangic").ToString, ll))
                    ' Fields whose name contains "Tutar" are passed through Utility.tutarFormatla
                    ' before type conversion.
                    If .Rows(j)("KolonAdi").ToString.Contains("Tutar") Then
                        VeriString = Utility.tutarFormatla(VeriString)
                    End If
                    Select Case .Rows(j)("VeriTipi")
                        Case "System.DateTime"
                            ' Text that IsDate accepts is stored directly. Otherwise it is read as
                            ' yyyyMMdd, with characters 1–4 as year, 5–6 as month and 7–8 as day,
                            ' rebuilt as dd.MM.yyyy for CDate. An empty field leaves the cell
                            ' DBNull.
                            If IsDate(VeriString) Then
                                rw(.Rows(j)("KolonAdi").ToString) = VeriString
                            Else
                                If Not VeriString = "" Then
                                    rw(.Rows(j)("KolonAdi").ToString) = CDate(Mid(VeriString, 7, 2) & "." & Mid(VeriString, 5, 2) & "." & Mid(VeriString, 1, 4))
                                End If
                            End If
                        Case "System.Int32", "System.Int16", "System.Double"
                            If IsNothing(VeriString) Or IsDBNull(VeriString) Then
                                rw(.Rows(j)("KolonAdi").ToString) = 0
                            Else
                                ' Commas become dots, the last dot is taken as the decimal point
                                ' and earlier dots are dropped. Example: "1.234,56" becomes
                                ' "1.234.56", the last dot is at position 6, and the result is
                                ' "1234" & "." & "56" = "1234.56". Val then reads that as 1234.56,
                                ' and an empty field gives 0.
                                VeriString = Replace(VeriString, ",", ".")
                                cc = InStrRev(VeriString, ".")
                                If cc > 1 Then VeriString = Replace(Mid(VeriString, 1, cc - 1).ToString, ".", "") & "." & Mid(VeriString, cc + 1).ToString
                                rw(.Rows(j)("KolonAdi").ToString) = Utility.n2d(Val(VeriString))
                            End If
                        Case Else
                            If IsNothing(VeriString) Or IsDBNull(VeriString) Then
                                rw(.Rows(j)("KolonAdi").ToString) = ""
                            Else
                                rw(.Rows(j)("KolonAdi").ToString) = VeriString
                            End If
                    End Select
                Next
            End With
            ' The row is added only after all its fields are set; an exception while converting
            ' stops the read, and the rows added before it stay in the table.
            dsOdm.Tables("Odeme").Rows.Add(rw)
            i = i + 1
        End While
        Finally
        ' Finally closes the reader even when a line fails to convert.
        fs.Close()
        End Try
        fs = Nothing
    End Sub

    ''' <summary>
    ''' Adds the columns that SablonTemp marks as system-mandatory for payments. Columns already
    ''' created from the template make Add throw, and the empty Catch ignores that, so a template
    ''' column keeps the template's type. Columns added here are DBNull in rows already read, until
    ''' dsOdm_Kontrol fills them.
    ''' </summary>
    Private Sub dsOdm_AlanEkle()
        Dim i As Integer
        Dim cnn As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim str As String

        str = "SELECT * FROM SablonTemp WHERE SablonYeri = " & SablonYeri.Odeme
        str = str & " AND Zorunlu_Sistem = 1"
        str = str & " ORDER BY SiraNo"

        cnn.ConnectionString = cnnStr
        cnn.Open()

        da = New OleDb.OleDbDataAdapter(str, cnn)
        da.Fill(ds, "SablonSistem")

        With dsOdm.Tables("Odeme")
            For i = 0 To ds.Tables("SablonSistem").Rows.Count - 1
                Try
                    .Columns.Add(ds.Tables("SablonSistem").Rows(i)("KolonAdi").ToString, _
                            System.Type.GetType(ds.Tables("SablonSistem").Rows(i)("VeriTipi").ToString))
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
    ''' Validates and enriches every row against master data. aBskFlag collects supplier, amount and
    ''' date problems, and aHktFlag collects bank, branch, account and currency problems. SaticiRef
    ''' and HesapRef end as an existing ref or 0, and odemeAktar reads a 0 as "create a new record".
    ''' </summary>
    Private Sub dsOdm_Kontrol()
        Dim i As Integer
        Dim aBskFlag, aHktFlag As Boolean
        Dim aBanNo As Int64
        Dim aBanAd As String
        Dim aSbeNo As Int64
        Dim aSbeAd As String
        Dim aHspNo As String
        Dim aDvzKod As Integer
        Dim aTtr As Double
        Dim aSatRef, aSatHspRef As Int64

        With dsOdm.Tables("Odeme")
            For i = 0 To .Rows.Count - 1
                aBskFlag = False
                aHktFlag = False
                aBanNo = 0
                aBanAd = ""
                aSbeNo = 0
                aSbeAd = ""
                aHspNo = ""
                aDvzKod = 0
                aTtr = 0
                aSatRef = 0
                aSatHspRef = 0

                ''satıcı ref 
                aSatRef = saticiRefVer_Imp(CStr(.Rows(i)("SaticiCode")), "SaticiCode")
                ' A known supplier gets its code and title replaced from master data. An unknown
                ' one is only an error when its code or title is empty, so a row with a new but
                ' complete supplier stays valid with SaticiRef 0.
                If aSatRef > 0 Then
                    .Rows(i)("SaticiVar") = "Var"
                    .Rows(i)("SaticiRef") = aSatRef
                    .Rows(i)("SaticiCode") = saticiCodeVer_Imp(aSatRef)
                    .Rows(i)("Unvan") = saticiUnvanVer_Imp(aSatRef)
                Else
                    ' OrElse tests IsDBNull on Unvan before comparing it with "", so a null title
                    ' is flagged without that comparison being attempted.
                    If .Rows(i)("SaticiCode") = "" OrElse IsDBNull(.Rows(i)("Unvan")) OrElse .Rows(i)("Unvan") = "" Then
                        aBskFlag = True
                    End If
                    .Rows(i)("SaticiRef") = 0
                End If
                ''banka kodu
                Try
                    ' For a "TR" IBAN, the bank code is characters 5–9. Example: a "00123" there
                    ' gives bank 123. For other accounts, the BankaKod field is used only when
                    ' bankaVarmi confirms it.
                    If Utility.fnc_Leftim(.Rows(i)("Hesap").ToString, 2) = "TR" Then
                        aBanNo = CType(Mid(.Rows(i)("Hesap").ToString, 5, 5), Int64)
                        aBanAd = bankaAdVer(aBanNo)
                    Else
                        If bankaVarmi(Utility.n2l(.Rows(i)("BankaKod").ToString)) Then
                            aBanNo = CType(.Rows(i)("BankaKod").ToString, Int64)
                            aBanAd = bankaAdVer(aBanNo)
                        End If
                    End If
                    ' BankaAd may not exist as a column in this template, so a failed assignment
                    ' is ignored and the row continues.
                    Try
                        .Rows(i)("BankaAd") = aBanAd
                    Catch ex As Exception
                    End Try
                    ' A zero bank flags the row and jumps past the assignment below; a conversion
                    ' failure in the Catch has the same result.
                    If aBanNo <= 0 Then
                        aHktFlag = True
                        .Rows(i)("BankaKod") = 0
                        GoTo PasGec
                    End If
                    .Rows(i)("BankaKod") = aBanNo
                Catch ex As Exception
                    aHktFlag = True
                    .Rows(i)("BankaKod") = 0
                End Try
PasGec:
                ''sube kodu
                Try
                    ' The branch is read from IBAN characters 11–14 only for bank 46. Any other
                    ' bank's branch comes from the SubeKod field and must pass subeVarmi for that
                    ' bank; otherwise the branch stays 0 and the row is flagged.
                    If Utility.fnc_Leftim(.Rows(i)("Hesap").ToString, 2) = "TR" AndAlso aBanNo = 46 Then
                        aSbeNo = CType(Mid(.Rows(i)("Hesap").ToString, 11, 4), Int64)
                        aSbeAd = subeAdVer(aBanNo, aSbeNo)
                    ElseIf subeVarmi(aBanNo, Utility.n2l(.Rows(i)("SubeKod").ToString)) Then
                        aSbeNo = CType(.Rows(i)("SubeKod").ToString, Int64)
                        aSbeAd = subeAdVer(aBanNo, aSbeNo)
                    End If
                    Try
                        .Rows(i)("SubeAd") = aSbeAd
                    Catch ex As Exception
                    End Try
                    If aSbeNo <= 0 Then
                        aHktFlag = True
                        .Rows(i)("SubeKod") = 0
                        GoTo PasGec1
                    End If
                    .Rows(i)("SubeKod") = aSbeNo
                Catch ex As Exception
                    aHktFlag = True
                    .Rows(i)("SubeKod") = 0
                End Try
PasGec1:
                ''hesap
                Try
                    If Utility.fnc_Leftim(.Rows(i)("Hesap").ToString, 2) = "TR" Then
                        ' Spaces are removed before the IBAN check, so the compacted value can
                        ' differ in position from the raw Hesap used for the bank code above.
                        aHspNo = Replace(.Rows(i)("Hesap").ToString.Trim.ToString, " ", "")
                        If Utility.IbanKontrol(aHspNo) = False Then aHspNo = ""
                        If aHspNo <> "" Then
                            ' A valid IBAN clears every bank and branch flag set above. The bank
                            ' is then re-read from the compacted IBAN, and the branch too for bank
                            ' 46, whenever it differs from the one found earlier.
                            aHktFlag = False
                            If CType(Mid(aHspNo, 5, 5), Int64) <> aBanNo Then
                                aBanNo = CType(Mid(aHspNo, 5, 5), Int64)
                                aBanAd = bankaAdVer(aBanNo)
                                .Rows(i)("BankaKod") = aBanNo
                                Try
                                    .Rows(i)("BankaAd") = aBanAd
                                Catch ex As Exception
                                End Try

                                If CType(Mid(aHspNo, 5, 5), Int64) = 46 Then
                                    aSbeNo = CType(Mid(aHspNo, 11, 4), Int64)
                                    aSbeAd = subeAdVer(aBanNo, aSbeNo)
                                Else
                                    aSbeNo = 0
                                    aSbeAd = ""
                                End If
                                .Rows(i)("SubeKod") = aSbeNo
                                Try
                                    .Rows(i)("SubeAd") = aSbeAd
                                Catch ex As Exception
                                End Try

                            End If
                        End If
                    Else
                        ' A non-IBAN account for bank 46 is converted by Utility.n2d and CStr and
                        ' then limited to 7 characters by Utility.fnc_Leftim; other banks'
                        ' accounts are limited to 18 characters.
                        If aBanNo = 46 Then
                            aHspNo = Utility.fnc_Leftim(CStr(Utility.n2d(.Rows(i)("Hesap").ToString)), 7)
                        Else
                            aHspNo = Utility.fnc_Leftim(.Rows(i)("Hesap").ToString, 18)
                        End If
                    End If
                    ' The normalized account is written back, so odemeAktar and
                    ' dsOdm_StcHspRef_Upd work on the same text that was validated.
                    .Rows(i)("Hesap") = aHspNo
                    If aHspNo = "" OrElse aHspNo = "0" Then aHktFlag = True ''ilerde değişebilir
                Catch ex As Exception
                    aHktFlag = True
                End Try
                ''doviz
                Try
                    ' For bank-46 IBANs, the currency code comes from characters 15–17 of the IBAN
                    ' through a DovizTurleri lookup. Otherwise the DovizRef text goes through
                    ' dovizKodVer, with dovizKodVer_Int as the fallback when it returns -1.
                    If Utility.fnc_Leftim(aHspNo, 2) = "TR" AndAlso CType(Mid(aHspNo, 5, 5), Int64) = 46 Then
                        aDvzKod = Utility.fnc_DLookUp("DovizRef", "DovizTurleri", "DovizKodWelveto = '" & Mid(aHspNo, 15, 3) & "'")
                    Else
                        aDvzKod = dovizKodVer(.Rows(i)("DovizRef").ToString)
                        If aDvzKod = -1 Then
                            aDvzKod = dovizKodVer_Int(.Rows(i)("DovizRef").ToString)
                        End If
                    End If
                    ' Only the currency returned by aktifDovizRefVer passes. Any other currency
                    ' becomes -1, which clears DovizRef and flags the row.
                    If aDvzKod <> aktifDovizRefVer() Then
                        aDvzKod = -1
                    End If
                    If aDvzKod < 0 Then
                        .Rows(i)("DovizRef") = ""
                        aHktFlag = True
                    End If
                Catch ex As Exception
                    ' An exception here leaves the code at 0, which the negative check below does
                    ' not flag.
                    aDvzKod = 0
                End Try
                If aDvzKod < 0 Then aHktFlag = True
                ''tutar
                aTtr = Utility.n2d(Val(Replace(.Rows(i)("Tutar").ToString, ",", ".")))
                ' Negative amounts are stored as 0 and flagged; zero and positive amounts are kept
                ' after comma-to-dot conversion and Val.
                If aTtr < 0 Then
                    .Rows(i)("Tutar") = 0
                    aBskFlag = True
                Else
                    .Rows(i)("Tutar") = aTtr
                End If
                ''Tarih Kontrol
                Try
                    ' A missing date becomes today. Text that is not a date, a Saturday (Weekday 7
                    ' with Sunday as day 1) or a Sunday (Weekday 1) becomes DBNull, which the
                    ' check below turns into an error.
                    If IsDBNull(.Rows(i)("OdemeTarih")) OrElse _
                    IsNothing(.Rows(i)("OdemeTarih")) Then
                        .Rows(i)("OdemeTarih") = Date.Today
                    ElseIf Not IsDate(.Rows(i)("OdemeTarih")) Then
                        .Rows(i)("OdemeTarih") = DBNull.Value
                    ElseIf Weekday(.Rows(i)("OdemeTarih"), FirstDayOfWeek.Sunday) = 7 _
                            Or Weekday(.Rows(i)("OdemeTarih"), FirstDayOfWeek.Sunday) = 1 Then
                        .Rows(i)("OdemeTarih") = DBNull.Value
                    End If
                Catch ex As Exception
                    .Rows(i)("OdemeTarih") = DBNull.Value
                End Try
                If IsNothing(.Rows(i)("OdemeTarih")) Or IsDBNull(.Rows(i)("OdemeTarih")) Then aBskFlag = True

                ''tam uygunlugu sorgula
                aSatHspRef = saticiHesapRefVer_Imp(aSatRef, aBanNo, aSbeNo, aHspNo, aDvzKod)
                ' HesapRef 0 means no existing account matched all of supplier, bank, branch,
                ' account and currency, so odemeAktar will create one.
                If aSatHspRef > 0 Then
                    .Rows(i)("HesapVar") = "Var"
                    .Rows(i)("HesapRef") = aSatHspRef
                Else
                    .Rows(i)("HesapRef") = 0
                End If
                ' Hata is the single flag that the propagation helpers, the icons and odemeAktar
                ' test.
                .Rows(i)("Hata") = aBskFlag Or aHktFlag
            Next
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Adds one list item per row, addressed by the same index i. This relies on the list having
    ''' just been cleared by lvOdeme_Temizle through lvOdemeFormat_1.
    ''' </summary>
    Private Sub lvOdeme_Doldur(Optional ByVal pTip As Byte = 0)
        Dim i, j As Integer
        With dsOdm.Tables("Odeme")
            For i = 0 To .Rows.Count - 1
                lvOdeme.Items.Add(.Rows(i)("UKod").ToString)
                For j = 2 To .Columns.Count - 1
                    If IsNothing(.Rows(i).Item(j).ToString) Or _
                        IsDBNull(.Rows(i).Item(j).ToString) Then
                        lvOdeme.Items(i).SubItems.Add("")
                    ' DBNull cells are not of type DateTime or Double, so they fall through to
                    ' ToString and show as empty.
                    ElseIf .Rows(i).Item(j).GetType Is System.Type.GetType("System.DateTime") Then
                        lvOdeme.Items(i).SubItems.Add(Format(.Rows(i).Item(j).ToString, "Short Date"))
                    ElseIf .Rows(i).Item(j).GetType Is System.Type.GetType("System.Double") Then
                        ' Double values are shown with group separators and two decimals; for
                        ' example, 1234.5 shows as 1,234.50 in a culture using those separators.
                        lvOdeme.Items(i).SubItems.Add(Format(Utility.n2d(.Rows(i).Item(j).ToString), "#,##0.00"))
                    Else
                        lvOdeme.Items(i).SubItems.Add(.Rows(i).Item(j).ToString)
                    End If
                Next
                ' Mode 0 (after loading): icon 0 for an error row, 1 for a valid row that still
                ' needs a new supplier or account, 2 for a fully matched row. Mode 1 (after
                ' saving): icon 2 when the row received a detail ref, otherwise 0.
                If pTip = 0 Then
                    If .Rows(i)("Hata") Then
                        lvOdeme.Items(i).ImageIndex = 0
                    ElseIf .Rows(i)("SaticiRef") = 0 Or .Rows(i)("HesapRef") = 0 Then
                        lvOdeme.Items(i).ImageIndex = 1
                    Else
                        lvOdeme.Items(i).ImageIndex = 2
                    End If
                ElseIf pTip = 1 Then
                    Try
                        If Utility.n2l(.Rows(i)("OdemeDetayRef")) > 0 Then
                            lvOdeme.Items(i).ImageIndex = 2
                        Else
                            lvOdeme.Items(i).ImageIndex = 0
                        End If
                    Catch ex As Exception
                        lvOdeme.Items(i).ImageIndex = 0
                    End Try
                End If
            Next
        End With
    End Sub

#Region "Ekran Hazırlıkları"
    ''' <summary>
    ''' Fills the template combo with the payment templates of SablonTip 1, sorted by name.
    ''' </summary>
    Private Sub cbSablon_Doldur()
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim str As String
        str = "SELECT * FROM Sablon WHERE"
        str = str & " SablonYeri = " & SablonYeri.Odeme
        str = str & " AND SablonTip = " & 1
        str = str & " ORDER BY SablonAdi"

        da = New OleDb.OleDbDataAdapter(str, cnn)
        da.Fill(ds, "Sablon")

        ' DisplayMember and ValueMember are set before DataSource, so the SelectedValueChanged
        ' raised during binding already carries the SablonRef that dsSblOdm_Yarat expects.
        cbSablon.DisplayMember = "SablonAdi"
        cbSablon.ValueMember = "SablonRef"
        cbSablon.DataSource = ds.Tables("Sablon")
        If cbSablon.Items.Count > 0 Then
            cbSablon.SelectedIndex = 0
        End If
        da.Dispose()
        cnn.Close()
        cnn = Nothing

    End Sub

    Private Sub lvOdeme_Temizle()
        ' Clear removes both items and columns. The two ref headers have width 0, so they are
        ' hidden while their subitem positions stay aligned with the table columns.
        lvOdeme.Clear()
        lvOdeme.Columns.Add("Sıra No", 60, HorizontalAlignment.Right)
        lvOdeme.Columns.Add("Ödeme No", 70, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Ödeme Detay No", 100, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Satıcı Ref", 0, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Hesap Ref", 0, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Satıcı Var", 70, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Hesap Var", 70, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Adds one header per template field in SiraNo order, right-aligned for Double and centred for
    ''' DateTime. It returns without clearing when nothing is selected.
    ''' </summary>
    Private Sub lvOdemeFormat_1()
        If IsNothing(cbSablon.SelectedValue) Then Exit Sub
        lvOdeme_Temizle()
        Dim i As Integer
        With dsSblOdm.Tables("SablonOdeme")
            For i = 0 To .Rows.Count - 1
                Select Case .Rows(i)("VeriTipi")
                    Case "System.Double"
                        lvOdeme.Columns.Add(.Rows(i)("KolonAciklama").ToString, .Rows(i)("Genislik"), HorizontalAlignment.Right)
                    Case "System.DateTime"
                        lvOdeme.Columns.Add(.Rows(i)("KolonAciklama").ToString, .Rows(i)("Genislik"), HorizontalAlignment.Center)
                    Case Else
                        lvOdeme.Columns.Add(.Rows(i)("KolonAciklama").ToString, .Rows(i)("Genislik"), HorizontalAlignment.Left)
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Adds headers for the system-mandatory columns that the template lacks. This uses the same
    ''' SablonTemp query and order as dsOdm_AlanEkle, so the header count matches the columns that
    ''' method actually added.
    ''' </summary>
    Private Sub lvOdemeFormat_2()
        Dim i As Integer
        Dim cnn As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim str As String
        str = "SELECT KolonAdi, KolonAciklama, VeriTipi, Genislik FROM SablonTemp"
        str = str & " WHERE SablonYeri = " & SablonYeri.Odeme
        str = str & " AND Zorunlu_Sistem = 1"
        str = str & " ORDER BY SiraNo"

        cnn.ConnectionString = cnnStr
        cnn.Open()

        da = New OleDb.OleDbDataAdapter(str, cnn)
        da.Fill(ds, "OdemeFormat")

        With ds.Tables("OdemeFormat")
            For i = 0 To .Rows.Count - 1
                If Not dsSblOdm_KolonVarmi(.Rows(i)("KolonAdi").ToString) Then
                    Select Case .Rows(i)("VeriTipi")
                        Case "System.Double"
                            lvOdeme.Columns.Add(.Rows(i)("KolonAciklama").ToString, .Rows(i)("Genislik"), HorizontalAlignment.Right)
                        Case "System.DateTime"
                            lvOdeme.Columns.Add(.Rows(i)("KolonAciklama").ToString, .Rows(i)("Genislik"), HorizontalAlignment.Center)
                        Case Else
                            lvOdeme.Columns.Add(.Rows(i)("KolonAciklama").ToString, .Rows(i)("Genislik"), HorizontalAlignment.Left)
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
    ''' Linear search of the template fields by column name; it is used to skip system columns the
    ''' template already defines.
    ''' </summary>
    Private Function dsSblOdm_KolonVarmi(ByVal pKolonAd As String) As Boolean
        Dim i As Integer
        With dsSblOdm.Tables("SablonOdeme")
            For i = 0 To .Rows.Count - 1
                If .Rows(i)("KolonAdi") = pKolonAd Then Return True
            Next
        End With
        Return False
    End Function
#End Region

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal; Nothing gives "".
    ''' </summary>
    Private Function sqlMetin(ByVal pDeger As Object) As String
        If pDeger Is Nothing Then Return ""
        Return pDeger.ToString.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Saves the file in one transaction. Rows are skipped if already saved, flagged, or needing a
    ''' new supplier or account that the check boxes do not allow. For each remaining row it
    ''' inserts, as needed, the supplier and the account, then the detail, each with approval and
    ''' log rows. A single Odeme header then takes the total and the count.
    ''' </summary>
    Private Sub odemeAktar()
        Dim OdmRef, OdmDtyRef, SatRef, SatHspRef As Int64
        Dim ResKod As Integer
        Dim strAP As String
        Dim strSC As String
        Dim strLog As String
        Dim sqlStr As String
        Dim cmd As OleDb.OleDbCommand
        Dim cnn As New OleDb.OleDbConnection

        OdmRef = 0
        OdmDtyRef = 0
        SatRef = 0
        SatHspRef = 0

        Dim oTar As Date
        Dim tmpInt As Integer
        Dim j As Integer

        Dim oTut As Double = 0
        Dim itil As Integer
        Dim adet As Integer = 0

        cnn.ConnectionString = cnnStr
        cnn.Open()
        Dim trn As OleDb.OleDbTransaction = Nothing
        Try
        ' The transaction is attached to the shared command, so every insert below commits or
        ' rolls back together.
        trn = cnn.BeginTransaction()

        cmd = New OleDb.OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = cnn
        cmd.Transaction = trn

        With dsOdm.Tables("Odeme")
            For j = 0 To .Rows.Count - 1
                ' Jumping to ONCE_AKTAR acts as "continue": rows that already have a detail ref
                ' from an earlier save are not written again.
                If Not .Rows(j)("OdemeDetayRef").ToString = "" Then GoTo ONCE_AKTAR
                ''hata kontrolu
                tmpInt = .Rows(j)("Hata")
                SatRef = Utility.n2l(.Rows(j)("SaticiRef"))
                SatHspRef = Utility.n2l(.Rows(j)("HesapRef"))

                ' An unchecked chkSatici or chkSaticiHesap means rows that would need a new
                ' supplier or account are skipped rather than created.
                If SatRef = 0 And chkSatici.Checked = False Then tmpInt = -1
                If SatHspRef = 0 And chkSaticiHesap.Checked = False Then tmpInt = -1
                If Not tmpInt = 0 Then GoTo ONCE_AKTAR
                ''tarih kontrol
                If Not (IsNothing(.Rows(j)("OdemeTarih")) Or IsDBNull(.Rows(j)("OdemeTarih"))) Then oTar = .Rows(j)("OdemeTarih")
                ''tarih kontrol ends

                If SatRef = 0 Then
                    ' Utility.SonnumVer supplies the new key, which the Satici, approval and log
                    ' inserts all use.
                    SatRef = Utility.SonnumVer("Satici")
                    ' The values are positional and must stay in the exact order of the 20-column
                    ' list below: five row fields, eleven fixed defaults, then system date, user,
                    ' approval state and Silindi 0.
                    strAP = SatRef & ", '" & sqlMetin(.Rows(j)("SaticiCode")) & "', '" & sqlMetin(.Rows(j)("Unvan")) & "',"
                    ' TCKimlikNo and VergiNo may not exist as columns for this template; the Catch
                    ' writes an empty string instead.
                    Try
                        strAP = strAP & " '" & sqlMetin(.Rows(j)("TCKimlikNo")) & "',"
                    Catch ex As Exception
                        strAP = strAP & " '',"
                    End Try
                    Try
                        strAP = strAP & " '" & sqlMetin(.Rows(j)("VergiNo")) & "',"
                    Catch ex As Exception
                        strAP = strAP & " '',"
                    End Try
                    strAP = strAP & " '', '99', '', '', '', '', 0, '', '', 0, ''"

                    strAP = strAP & ", '" & Now.ToString & "', " & AKulRef
                    ' A positive result from onayKuralBak saves the record as not approved and
                    ' adds an OnayHareket row waiting for approval. That row's OnaySvyIst is set
                    ' to the result.
                    itil = OnayYetki.onayKuralBak(AFirmaRef, OnayTipi.SaticiKayit, 1, 0.0)
                    If itil > 0 Then
                        strAP = strAP & ", " & cls_Onay.Onaylanmamis
                    Else
                        strAP = strAP & ", " & cls_Onay.Onaylanmis
                    End If
                    strAP = strAP & ", 0"

                    strSC = "INSERT INTO Satici ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                    strSC = strSC & " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi )"
                    cmd.CommandText = strSC & " VALUES (" & strAP & ")"
                    cmd.ExecuteNonQuery()
                    If itil > 0 Then

                        sqlStr = "INSERT INTO OnayHareket"
                        sqlStr = sqlStr & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        sqlStr = sqlStr & " VALUES (" & AFirmaRef & ", " & OnayAlanlar.Satici & ", " & OnayIslemTip.Yeni & ", " & SatRef & ", 0, CDate('" & Date.Now & "'),"
                        sqlStr = sqlStr & " False, 0, " & itil & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Date.Now & "'), " & AKulRef.ToString & ")"
                        cmd.CommandText = sqlStr
                        cmd.ExecuteNonQuery()
                    End If

                    strLog = "INSERT INTO Satici_Log ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                    strLog = strLog & " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi,"
                    strLog = strLog & " LogIslemRef, LogTarih, LogKulRef )"

                    ' The log insert reuses the same value string plus log action, log date and
                    ' user, so the log row mirrors what was inserted.
                    strLog = strLog & " VALUES (" & strAP & "," & cls_LogIslem._Yeni & ", CDate('" & Date.Now & "'), " & AKulRef & ")"
                    cmd.CommandText = strLog
                    cmd.ExecuteNonQuery()
                    .Rows(j)("SaticiRef") = SatRef
                    .Rows(j)("SaticiVar") = "<eklendi>"
                    ' Passing index j updates this row and the later ones with the same code, so
                    ' they find SatRef set and skip the supplier insert.
                    dsOdm_StcRef_Upd(j, SatRef)
                End If
                If SatHspRef = 0 Then
                    SatHspRef = Utility.SonnumVer("SaticiHesap")
                    ' For a "TR" account, HesapTip is 1 and the text goes to IbanNo; otherwise
                    ' HesapTip is 0 and it goes to HesapNo. In both cases it also goes to Hesap.
                    strAP = SatHspRef & ", " & SatRef & ", " & .Rows(j)("BankaKod").ToString & ", " & .Rows(j)("SubeKod").ToString & ","
                    If Mid(.Rows(j)("Hesap").ToString, 1, 2) = "TR" Then
                        strAP = strAP & " 1, '', '" & sqlMetin(.Rows(j)("Hesap")) & "', '" & sqlMetin(.Rows(j)("Hesap")) & "'"
                    Else
                        strAP = strAP & " 0, '" & sqlMetin(.Rows(j)("Hesap")) & "', '', '" & sqlMetin(.Rows(j)("Hesap")) & "'"
                    End If
                    Try
                        ' Currency is resolved as in dsOdm_Kontrol; if resolution throws, 0 is
                        ' written.
                        ResKod = dovizKodVer(.Rows(j)("DovizRef").ToString)
                        If ResKod = -1 Then
                            ResKod = dovizKodVer_Int(.Rows(j)("DovizRef").ToString)
                        End If
                        strAP = strAP & ", " & ResKod & ", "
                    Catch ex As Exception
                        strAP = strAP & ", 0, "
                    End Try
                    strAP = strAP & AKulRef.ToString

                    ' Account approval rules and the matching OnayHareket row use firm 0 rather
                    ' than AFirmaRef.
                    itil = OnayYetki.onayKuralBak(0, OnayTipi.SaticiHesapKayit, 1, 0.0)
                    If itil > 0 Then
                        strAP = strAP & ", " & cls_Onay.Onaylanmamis
                    Else
                        strAP = strAP & ", " & cls_Onay.Onaylanmis
                    End If
                    strAP = strAP & ", 0, ''"

                    strSC = "INSERT INTO SaticiHesap ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                    strSC = strSC & " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama )"
                    cmd.CommandText = strSC & " VALUES (" & strAP & ")"
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Rethrowing passes the error to the outer Catch, which rolls the whole
                        ' batch back.
                        Throw
                    End Try

                    If itil > 0 Then

                        sqlStr = "INSERT INTO OnayHareket"
                        sqlStr = sqlStr & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        sqlStr = sqlStr & " VALUES (0, " & OnayAlanlar.SaticiHesap & ", " & OnayIslemTip.Yeni & ", " & SatHspRef & ", 0, CDate('" & Date.Now & "'),"
                        sqlStr = sqlStr & " False, 0, " & itil & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Date.Now & "'), " & AKulRef.ToString & ")"
                        cmd.CommandText = sqlStr
                        cmd.ExecuteNonQuery()
                    End If

                    strLog = "INSERT INTO SaticiHesap_Log ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                    strLog = strLog & " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama, LogIslemRef, LogTarih, LogKulRef )"

                    strLog = strLog & " VALUES (" & strAP & "," & cls_LogIslem._Yeni & ", CDate('" & Date.Now & "'), " & AKulRef & ")"
                    cmd.CommandText = strLog
                    cmd.ExecuteNonQuery()
                    .Rows(j)("HesapRef") = SatHspRef
                    .Rows(j)("HesapVar") = "<eklendi>"
                    ' Shares the new account ref with later matching rows so the same account is
                    ' not inserted twice.
                    dsOdm_StcHspRef_Upd(j, SatHspRef)
                End If
                ''satıcı hesap insert
                If OdmRef = 0 Then
                    ' The header ref is taken on the first saved row only. If nothing is saved it
                    ' stays 0, and no header is written.
                    OdmRef = Utility.SonnumVer("Odeme")
                End If
                OdmDtyRef = Utility.SonnumVer("OdemeDetay")
                strAP = OdmDtyRef & ", " & OdmRef & ", " & SatRef & ", " & .Rows(j)("BankaKod").ToString & ", " & .Rows(j)("SubeKod").ToString & ","
                If Mid(CStr(.Rows(j)("Hesap")), 1, 2) = "TR" Then
                    strAP = strAP & " 1, '', '" & sqlMetin(.Rows(j)("Hesap")) & "', '" & sqlMetin(.Rows(j)("Hesap")) & "'"
                Else
                    strAP = strAP & " 0, '" & sqlMetin(.Rows(j)("Hesap")) & "', '', '" & sqlMetin(.Rows(j)("Hesap")) & "'"
                End If
                Try
                    ResKod = dovizKodVer(.Rows(j)("DovizRef").ToString)
                    If ResKod = -1 Then
                        ResKod = dovizKodVer_Int(.Rows(j)("DovizRef").ToString)
                    End If
                    strAP = strAP & ", " & ResKod & ", "
                Catch ex As Exception
                    strAP = strAP & ", 0, "
                End Try
                ' The amount is written as a quoted dot-decimal string produced by Val.
                strAP = strAP & "'" & Val(Replace(CStr(.Rows(j)("Tutar")), ",", ".")) & "'"
                strAP = strAP & ", '99'"
                Try
                    strAP &= ", '', '" & sqlMetin(.Rows(j)("SatirAciklama")) & "'"
                Catch ex As Exception
                    strAP = strAP & ", '', ''"
                End Try

                ' The detail approval rule is evaluated against this row's amount.
                itil = OnayYetki.onayKuralBak(AFirmaRef, OnayTipi.OdemeDetayKayit, 1, .Rows(j)("Tutar"))
                If itil > 0 Then
                    strAP = strAP & ", " & cls_Onay.Onaylanmamis
                Else
                    strAP = strAP & ", " & cls_Onay.Onaylanmis
                End If
                ' The value string must match the 17 OdemeDetay columns in order, ending with
                ' Onay, Silindi 0 and Akibet '0'.
                strAP = strAP & ", 0, '0'"

                strSC = "INSERT INTO OdemeDetay ( OdemeDetayRef, OdemeRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo,"
                strSC = strSC & " Hesap, DovizRef, Tutar, OdemeTipi, RefBilgi, SatirAciklama, Onay, Silindi, Akibet )"
                cmd.CommandText = strSC & " VALUES (" & strAP & ")"
                cmd.ExecuteNonQuery()
                If itil > 0 Then

                    sqlStr = "INSERT INTO OnayHareket"
                    sqlStr = sqlStr & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                    sqlStr = sqlStr & " VALUES (" & AFirmaRef & ", " & OnayAlanlar.OdemeDetay & ", " & OnayIslemTip.Yeni & ", " & OdmDtyRef & ", 0, CDate('" & Date.Now & "'),"
                    sqlStr = sqlStr & " False, 0, " & itil & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Date.Now & "'), " & AKulRef.ToString & ")"
                    cmd.CommandText = sqlStr
                    cmd.ExecuteNonQuery()
                End If

                strLog = "INSERT INTO OdemeDetay_Log ( OdemeDetayRef, OdemeRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo,"
                strLog = strLog & " Hesap, DovizRef, Tutar, OdemeTipi, RefBilgi, SatirAciklama, Onay, Silindi, Akibet, LogIslemRef, LogTarih, LogKulRef )"
                strLog = strLog & " VALUES (" & strAP & "," & cls_LogIslem._Yeni & ", CDate('" & Date.Now & "'), " & AKulRef & ")"
                cmd.CommandText = strLog
                cmd.ExecuteNonQuery()

                ' Running totals for the header. Example: saved rows of 100 and 250.5 plus one
                ' skipped row give oTut 350.5 and adet 2.
                oTut = oTut + .Rows(j)("Tutar")
                adet += 1

                ' Filling the detail ref marks the row as saved, both for the icons and for the
                ' skip test on a later save.
                .Rows(j)("OdemeDetayRef") = OdmDtyRef
ONCE_AKTAR:

            Next
        End With
        If Not OdmRef = 0 Then
            ' oTar holds the date of the last saved row that had one, or the Date default if none
            ' did. The firm, branch, currency, account type and account come from the AFirmaRef,
            ' ASubeKod, ADovizRef, AHesapTipRef and AHesap values.
            strAP = OdmRef & ", '" & oTar.ToString & "', " & AFirmaRef & ", " & ASubeKod & ", " & ADovizRef
            strAP = strAP & ", " & AHesapTipRef & ", '" & AHesap & "', " & AKulRef & ", '', ''"
            strAP = strAP & ", '" & Now.ToString & "'"
            ' The header approval rule is evaluated against the batch total.
            itil = OnayYetki.onayKuralBak(AFirmaRef, OnayTipi.OdemeEftKayit, 1, oTut)
            If itil > 0 Then
                strAP = strAP & ", " & cls_Onay.Onaylanmamis
            Else
                strAP = strAP & ", " & cls_Onay.Onaylanmis
            End If
            strAP = strAP & ", 0, " & adet & ", '" & Val(Replace(CStr(oTut), ",", ".")) & "'"

            strSC = "INSERT INTO Odeme ( OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, HesapTip, Hesap, KulRef,"
            strSC = strSC & " DosyaAd, Aciklama, SistemTarihi, Onay, Silindi, Adet, Tutar )"
            cmd.CommandText = strSC & " VALUES (" & strAP & ")"
            cmd.ExecuteNonQuery()
            If itil > 0 Then

                sqlStr = "INSERT INTO OnayHareket"
                sqlStr = sqlStr & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                sqlStr = sqlStr & " VALUES (" & AFirmaRef & ", " & OnayAlanlar.Odeme & ", " & OnayIslemTip.Yeni & ", " & OdmRef & ", 0, CDate('" & Date.Now & "'),"
                sqlStr = sqlStr & " False, 0, " & itil & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Date.Now & "'), " & AKulRef.ToString & ")"
                cmd.CommandText = sqlStr
                cmd.ExecuteNonQuery()
            End If

            strLog = "INSERT INTO Odeme_Log ( OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, HesapTip, Hesap, KulRef,"
            strLog = strLog & " DosyaAd, Aciklama, SistemTarihi, Onay, Silindi, Adet, Tutar, LogIslemRef, LogTarih, LogKulRef )"
            strLog = strLog & " VALUES (" & strAP & "," & cls_LogIslem._Yeni & ", CDate('" & Date.Now & "'), " & AKulRef & ")"
            cmd.CommandText = strLog
            cmd.ExecuteNonQuery()

            ' Runs only after the header insert, so rows receive a header ref that exists in the
            ' same transaction.
            dsOdm_NoUpd(OdmRef)
        End If

        trn.Commit()
        cmd.Dispose()
        Catch
            ' After rollback, the table is rebuilt from the file and revalidated. This discards
            ' the refs and "<eklendi>" marks written to rows during the failed run, and the error
            ' is rethrown to the caller.
            If trn IsNot Nothing Then trn.Rollback()
            dsOdm_Yarat()
            dsOdm_Doldur()
            dsOdm_AlanEkle()
            dsOdm_Kontrol()
            Throw
        Finally
        ' Finally closes the connection after both commit and rollback.
        cnn.Close()
        End Try
        cnn = Nothing
    End Sub

#Region "Form Ayar"
    ''' <summary>
    ''' Registers the form in cls_Forms, builds the supplier and supplier-account lists, applies
    ''' save rights, then fills the template combo. Filling the combo triggers the first file load;
    ''' any error is shown and logged.
    ''' </summary>
    Private Sub frmOdeme_Fixed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cls_Forms.fOdm_fixed = Me
            SaticiListeOlustur()
            SaticiHesapListeOlustur()
            yetkiIslem()
            cbSablon_Doldur()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmOdeme_Fixed_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, 0)
        End Try
    End Sub

    Private Sub frmOdeme_Fixed_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Clears the shared reference so other code no longer reaches a disposed form.
        cls_Forms.fOdm_fixed = Nothing
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order matters: the layout must exist before the schema, the schema before parsing, the
    ''' system columns before validation, and the layout again before the headers. Index -1 occurs
    ''' while the combo has no selection and is ignored.
    ''' </summary>
    Private Sub cbSablon_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSablon.SelectedValueChanged
        Try
            If cbSablon.SelectedIndex = -1 Then Exit Sub

            dsSblOdm_Yarat(cbSablon.SelectedValue)
            dsOdm_Yarat()

            dsOdm_Doldur()
            dsOdm_AlanEkle()
            dsOdm_Kontrol()
            lvOdemeFormat_1()
            lvOdemeFormat_2()
            lvOdeme_Doldur(0)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : cbSablon_SelectedValueChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that the file exists and asks for confirmation, then saves and redraws the list with
    ''' post-save icons. An error during the save skips the redraw and is shown and logged.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            If Not Utility.dosyaVarmi(file_path) Then
                MessageBox.Show("Lütfen önce geçerli bir dosya seçiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If MessageBox.Show("Seçtiğiniz dosya kaydedilecek" & vbCr & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            odemeAktar()
            lvOdemeFormat_1()
            lvOdemeFormat_2()
            lvOdeme_Doldur(1)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnKaydet_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, 0)
        End Try
    End Sub
#End Region

End Class
