Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports CysaRo

''' <summary>
''' The form loads a delimited vendor file against a saved column template and checks each row
''' against the database. It shows the result in lvSatici and, on save, inserts new vendors and
''' their bank accounts. Choosing a file or a template reruns the whole load chain; the fixed-width
''' option hands the file to frmSatici_Fixed instead.
''' </summary>
Public Class frmSatici_Delimited
    ''' <summary>
    ''' Holds the single "Satici" table built from the file. It has seven bookkeeping columns first
    ''' (UKod, two error flags, two database refs, two status texts), then one column per template
    ''' field, then any required system fields the template lacks.
    ''' </summary>
    Dim dsStc As New DataSet
    ''' <summary>
    ''' Holds the "SablonSatici" table: the field rows of the chosen template in SiraNo order,
    ''' joined with SablonTemp for caption, width, type and length. Its row order decides how each
    ''' split line maps onto columns.
    ''' </summary>
    Dim dsSblStc As New DataSet
    ''' <summary>
    ''' Current field separator used by Split when reading the file; it starts as ";" and is
    ''' overwritten by the chosen template and by the separator radio buttons and text box.
    ''' </summary>
    Dim ayirac As String = ";"

    Public Sub New()

        ' Bu çağrı Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()

        ' InitializeComponent() çağrısından sonra başlangıç bilgisi ekleyin.
        SendKeys.Send("%") : SendKeys.Send("%")
    End Sub

#Region " Yardimci Yordamlar "
    ''' <summary>
    ''' Enables saving and file selection for admin users or for users who pass permission check 4/4
    ''' for the current firm; otherwise both buttons keep the state the designer gave them.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then
            btnKaydet.Enabled = True
            btnDosya.Enabled = True
        ElseIf yetkiIslemSor(AFirmaRef, AKulRef, 4, 4) = True Then
            btnKaydet.Enabled = True
            btnDosya.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Binds cbSablon to the delimited vendor templates sorted by name, selects the first one and
    ''' mirrors its separator into ayirac and the radio buttons. If the binding raises
    ''' SelectedValueChanged, the handler stops at its empty-file check, since no file is chosen at
    ''' load time.
    ''' </summary>
    Private Sub cbSablon_Doldur()
        Dim cnnlocal As New OleDb.OleDbConnection
        Dim dta As OleDb.OleDbDataAdapter
        Dim ds As New DataSet

        cnnlocal.ConnectionString = cnnStr
        cnnlocal.Open()

        Dim strSQL As String = "SELECT * FROM Sablon WHERE"
        strSQL += " SablonYeri = " & cls_SablonYeri._Satici & " AND SablonTip = " & cls_SablonTipi.Delimited
        strSQL += " ORDER BY SablonAdi"

        dta = New OleDb.OleDbDataAdapter(strSQL, cnnlocal)
        dta.Fill(ds, "Sablon")

        cbSablon.DisplayMember = "SablonAdi"
        cbSablon.ValueMember = "SablonRef"
        cbSablon.DataSource = ds.Tables("Sablon")
        If cbSablon.Items.Count > 0 Then
            cbSablon.SelectedIndex = 0
            ' The separator is read from column index 4 of the template row; the query is SELECT
            ' *, so this index follows the Sablon table's column order.
            ayirac = CType(cbSablon.SelectedItem, DataRowView).Row.Item(4).ToString
        End If
        ' An empty or missing separator falls back to ";" so Split always has something to split
        ' on.
        If ayirac = "" Then ayirac = ";"
        If ayirac = vbTab Then
            rbTab.Checked = True
            rbDiger.Checked = False
            rbBosluk.Checked = False
            rbDiger.Checked = False
        ElseIf ayirac = " " Then
            rbTab.Checked = False
            rbBosluk.Checked = True
            rbDiger.Checked = False
        Else
            rbTab.Checked = False
            rbBosluk.Checked = False
            ' The text is set before rbDiger is checked because the rbDiger handler copies
            ' txtDiger.Text into ayirac; the reverse order would store the previous text.
            txtDiger.Text = ayirac
            rbDiger.Checked = True
        End If

        dta.Dispose()
        cnnlocal.Close()
        cnnlocal = Nothing
    End Sub
    ''' <summary>
    ''' Loads the field list of template pSblRef into dsSblStc in SiraNo order, so row K describes
    ''' field K of each file line. The join on KolonAdi and SablonYeri adds caption, width, .NET
    ''' type name and the SablonTemp length as UzunlukTmp. A template field with no SablonTemp match
    ''' drops out of the result.
    ''' </summary>
    Private Sub dsSblStc_Yarat(ByVal pSblRef As Integer)
        Dim cnnlocal As New OleDb.OleDbConnection
        cnnlocal.ConnectionString = cnnStr
        cnnlocal.Open()

        Dim strSQL As String = "SELECT SablonDetay.*, SablonTemp.KolonAciklama, SablonTemp.Genislik, SablonTemp.VeriTipi, SablonTemp.Uzunluk AS UzunlukTmp"
        strSQL += " FROM (Sablon INNER JOIN SablonDetay ON Sablon.SablonRef = SablonDetay.SablonRef)"
        strSQL += " INNER JOIN SablonTemp ON (SablonDetay.KolonAdi = SablonTemp.KolonAdi) AND (Sablon.SablonYeri = SablonTemp.SablonYeri)"
        strSQL += " WHERE Sablon.SablonRef = " & pSblRef
        strSQL += " ORDER BY SablonDetay.SiraNo"


        ' The old table is removed so Fill builds a fresh schema instead of appending rows to the
        ' previous template's table.
        If dsSblStc.Tables.Count > 0 Then dsSblStc.Tables.Remove("SablonSatici")

        Dim dta As New OleDb.OleDbDataAdapter(strSQL, cnnlocal)

        dta.Fill(dsSblStc, "SablonSatici")

        dta.Dispose()
        cnnlocal.Close()
        cnnlocal = Nothing
    End Sub
    ''' <summary>
    ''' Recreates the "Satici" table, so UKod restarts at 1 and the Nth line read gets UKod N; the
    ''' two ref-spreading routines rely on this. lvSatici_Doldur skips the first three columns and
    ''' shows the rest, in the same order in which lvSatici_Temizle and lvSaticiFormat_1 add list
    ''' columns.
    ''' </summary>
    Private Sub dsStc_Yarat()
        If dsStc.Tables.Count > 0 Then dsStc.Tables.Remove("Satici")
        dsStc.Tables.Add("Satici")

        With dsStc.Tables("Satici")
            .Columns.Add("UKod", Type.GetType("System.Int32"))
            .Columns("UKod").AutoIncrement = True
            .Columns("UKod").AutoIncrementSeed = 1
            .Columns("UKod").AutoIncrementStep = 1

            .Columns.Add("Hata_Stc", Type.GetType("System.Boolean"))
            .Columns.Add("Hata_Hsp", Type.GetType("System.Boolean"))

            .Columns.Add("SaticiRef", Type.GetType("System.Int32"))
            .Columns.Add("HesapRef", Type.GetType("System.Int32"))

            .Columns.Add("SaticiVar", Type.GetType("System.String"))
            .Columns.Add("HesapVar", Type.GetType("System.String"))

            Dim j As Integer
            For j = 0 To dsSblStc.Tables("SablonSatici").Rows.Count - 1
                ' VeriTipi holds a .NET type name such as "System.Double", which Type.GetType
                ' turns into the column type.
                .Columns.Add(dsSblStc.Tables("SablonSatici").Rows(j).Item("KolonAdi").ToString, Type.GetType(dsSblStc.Tables("SablonSatici").Rows(j).Item("VeriTipi").ToString))
            Next

        End With
    End Sub

    ''' <summary>
    ''' Compares the field count of the file's first line with the number of template fields. For
    ''' example, 6 template rows and a first line "a;b;c;d;e;f" give 6 parts and pass. Only the
    ''' first line is checked, and any read or split error returns False.
    ''' </summary>
    Private Function sablonDosyaKontrolu() As Boolean
        Dim sRead As New IO.StreamReader(txtDosya.Text, System.Text.Encoding.Default)
        Try
            Dim sTmp() As String = Split(sRead.ReadLine, ayirac)
            If sTmp.Length = dsSblStc.Tables("SablonSatici").Rows.Count Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            sRead.Close()
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Reads every line into a new "Satici" row, taking field K from template row K and ignoring
    ''' extra fields. Each value is passed through fnc_Leftim with the template's UzunlukTmp and
    ''' trimmed. A date that IsDate rejects leaves the column DBNull, numbers go through n2d, and
    ''' other types are stored as text.
    ''' </summary>
    Private Sub dsStc_Doldur()
        Dim drwTmp As DataRow
        Dim C, K As Integer
        Dim sStr As String
        Dim sRead As IO.StreamReader
        Dim sTmp() As String

        Try
            sRead = New IO.StreamReader(txtDosya.Text, System.Text.Encoding.Default)

            ' Peek returns -1 at end of stream, so the loop also picks up a last line that has no
            ' line break.
            While sRead.Peek >= 0
                sTmp = Split(sRead.ReadLine, ayirac)
                drwTmp = dsStc.Tables("Satici").NewRow

                With dsSblStc.Tables("SablonSatici")
                    For K = 0 To .Rows.Count - 1
                        sStr = Trim(fnc_Leftim(sTmp(K).ToString, .Rows(K).Item("UzunlukTmp").ToString))
                        Select Case .Rows(K).Item("VeriTipi")
                            Case "System.DateTime"
                                If IsDate(sStr) Then
                                    drwTmp.Item(.Rows(K).Item("KolonAdi").ToString) = sStr
                                End If
                            Case "System.Int32", "System.Int16", "System.Double"
                                If IsNothing(sStr) Or IsDBNull(sStr) Then
                                    drwTmp.Item(.Rows(K).Item("KolonAdi").ToString) = 0
                                Else
                                    drwTmp.Item(.Rows(K).Item("KolonAdi").ToString) = n2d(sStr)
                                End If
                            Case Else
                                If IsNothing(sStr) Or IsDBNull(sStr) Then
                                    drwTmp.Item(.Rows(K).Item("KolonAdi").ToString) = ""
                                Else
                                    drwTmp.Item(.Rows(K).Item("KolonAdi").ToString) = sStr
                                End If
                        End Select
                    Next
                End With
                dsStc.Tables("Satici").Rows.Add(drwTmp)
                C += 1
            End While
        Finally
            ' A short or unreadable line stops the load; the caller shows the error.
            sRead.Close()
        End Try

        sRead = Nothing
    End Sub
    ''' <summary>
    ''' Appends every SablonTemp field flagged Zorunlu_Sistem = 1 for vendors, so later steps can
    ''' read these columns by name even when the template does not supply them. A field the template
    ''' already created makes Columns.Add throw on the duplicate name, and the empty Catch keeps the
    ''' existing column.
    ''' </summary>
    Private Sub dsStc_AlanEkle()
        Dim cnnlocal As New OleDb.OleDbConnection
        Dim dta As OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim K As Integer

        Dim strSQL As String = "SELECT * FROM SablonTemp WHERE SablonYeri = " & cls_SablonYeri._Satici & " AND Zorunlu_Sistem = 1" & " ORDER BY SiraNo"

        cnnlocal.ConnectionString = cnnStr
        cnnlocal.Open()

        dta = New OleDb.OleDbDataAdapter(strSQL, cnnlocal)
        dta.Fill(ds, "SablonSistem")

        With dsStc.Tables("Satici")
            For K = 0 To ds.Tables("SablonSistem").Rows.Count - 1
                Try
                    .Columns.Add(ds.Tables("SablonSistem").Rows(K).Item("KolonAdi").ToString, Type.GetType(ds.Tables("SablonSistem").Rows(K).Item("VeriTipi").ToString))
                Catch ex As Exception
                End Try
            Next
        End With

        ds.Dispose()
        dta.Dispose()
        cnnlocal.Close()
        cnnlocal = Nothing
    End Sub
    ''' <summary>
    ''' Checks each row and stores two flags, Hata_Stc for vendor data and Hata_Hsp for account
    ''' data, plus the refs of a matching vendor and account. Bank, branch, account and currency are
    ''' worked out in that order, because each step reads what the previous one left in bankaKod,
    ''' subeKod and hesap. These variables are reset at the top of the loop so nothing leaks into
    ''' the next row.
    ''' </summary>
    Private Sub dsStc_Kontrol()
        Dim bHataVar_Stc As Boolean = False
        Dim bHataVar_Hsp As Boolean = False

        Dim bankaKod As Long = 0
        Dim bankaAd As String = ""
        Dim subeKod As Long = 0
        Dim subeAd As String = ""
        Dim hesap As String = ""
        Dim dovizKod As Integer = 0
        Dim grupKod As Integer = 0
        Dim vergiNo As String = ""
        Dim tcNo As String = ""

        Dim saticiRef As Long = 0
        Dim hesapRef As Long = 0


        With dsStc.Tables("Satici")
            Dim x As Integer
            For x = 0 To .Rows.Count - 1
                bHataVar_Stc = False
                bHataVar_Hsp = False

                bankaKod = 0
                bankaAd = ""
                subeKod = 0
                subeAd = ""
                hesap = ""
                dovizKod = 0
                grupKod = 0

                hesapRef = 0
                saticiRef = 0

                saticiRef = Globals.saticiRefVer_Imp(.Rows(x).Item("SaticiCode"), "SaticiCode")
                ' A vendor found by SaticiCode marks the row "Var" and replaces the file's code
                ' and title with the stored ones. Without a match, an empty code or title is a
                ' vendor error; otherwise the row is a new vendor with ref 0.
                If saticiRef > 0 Then
                    .Rows(x).Item("SaticiVar") = "Var"
                    .Rows(x).Item("SaticiRef") = saticiRef
                    .Rows(x).Item("SaticiCode") = Globals.saticiCodeVer_Imp(saticiRef)
                    .Rows(x).Item("Unvan") = Globals.saticiUnvanVer_Imp(saticiRef)
                Else
                    If .Rows(x).Item("SaticiCode") = "" Or .Rows(x).Item("Unvan") = "" Then
                        bHataVar_Stc = True
                        .Rows(x).Item("SaticiVar") = "<hatalı>"
                    End If
                    .Rows(x).Item("SaticiRef") = 0
                End If

                Try
                    ' A group name that saticiGrupRefVer cannot resolve (negative result) is
                    ' blanked; a missing SaticiGrupAd column is ignored by the empty Catch.
                    grupKod = saticiGrupRefVer(.Rows(x).Item("SaticiGrupAd").ToString)
                    If grupKod < 0 Then .Rows(x).Item("SaticiGrupAd") = ""
                Catch ex As Exception

                End Try

                Try
                    ' For an IBAN, the five characters from position 5 are the bank code: if
                    ' characters 5 to 9 are "00046", the conversion gives 46. Otherwise the
                    ' BankaKod column is used if bankaVarmi accepts it. A bank code of 0 or less,
                    ' or any conversion error, flags an account error and stores 0.
                    If fnc_Leftim(.Rows(x).Item("Hesap").ToString, 2) = "TR" Then
                        bankaKod = Mid(.Rows(x).Item("Hesap").ToString, 5, 5)
                        bankaAd = Globals.bankaAdVer(bankaKod)

                    ElseIf Globals.bankaVarmi(n2l(.Rows(x).Item("BankaKod").ToString)) Then
                        bankaKod = .Rows(x).Item("BankaKod").ToString
                        bankaAd = Globals.bankaAdVer(bankaKod)
                    End If

                    Try
                        .Rows(x).Item("BankaAd") = bankaAd
                    Catch ex As Exception
                    End Try

                    If bankaKod <= 0 Then
                        bHataVar_Hsp = True
                        .Rows(x).Item("BankaKod") = 0
                    Else
                        .Rows(x).Item("BankaKod") = bankaKod
                    End If
                Catch ex As Exception
                    bHataVar_Hsp = True
                    .Rows(x).Item("BankaKod") = 0
                End Try

                Try
                    ' The branch is read from the IBAN (four characters from position 11) only
                    ' when the bank code is 46. Otherwise it comes from SubeKod if subeVarmi
                    ' accepts it. A zero branch flags an account error here even for an IBAN row;
                    ' the IBAN step below can clear it.
                    If fnc_Leftim(.Rows(x).Item("Hesap").ToString, 2) = "TR" AndAlso bankaKod = 46 Then
                        subeKod = Mid(.Rows(x).Item("Hesap").ToString, 11, 4)
                        subeAd = Globals.subeAdVer(bankaKod, subeKod)
                    ElseIf Globals.subeVarmi(bankaKod, n2l(.Rows(x).Item("SubeKod").ToString)) Then
                        subeKod = .Rows(x).Item("SubeKod").ToString
                        subeAd = Globals.subeAdVer(bankaKod, subeKod)
                    End If

                    Try
                        .Rows(x).Item("SubeAd") = subeAd
                    Catch ex As Exception
                    End Try

                    If subeKod <= 0 Then
                        bHataVar_Hsp = True
                        .Rows(x).Item("SubeKod") = 0
                    Else
                        .Rows(x).Item("SubeKod") = subeKod
                    End If
                Catch ex As Exception
                    bHataVar_Hsp = True
                    .Rows(x).Item("SubeKod") = 0
                End Try

                Try
                    ' For an IBAN, spaces are removed before IbanKontrol, and a failing check
                    ' empties hesap. A valid IBAN resets the account error, overriding bank and
                    ' branch errors found above. If its bank code differs from bankaKod, the bank,
                    ' bank name and, for bank 46, the branch are retaken from the IBAN, with
                    ' branch 0 for other banks.
                    If fnc_Leftim(.Rows(x).Item("Hesap").ToString, 2) = "TR" Then
                        hesap = Replace(.Rows(x).Item("Hesap").ToString.Trim.ToString, " ", "")
                        If Utility.IbanKontrol(hesap) = False Then
                            hesap = ""
                        End If

                        If hesap <> "" Then
                            bHataVar_Hsp = False
                            If CLng(Mid(hesap, 5, 5)) <> bankaKod Then
                                bankaKod = Mid(hesap, 5, 5)
                                bankaAd = Globals.bankaAdVer(bankaKod)

                                .Rows(x).Item("BankaKod") = bankaKod
                                Try
                                    .Rows(x).Item("BankaAd") = bankaAd
                                Catch ex As Exception
                                End Try
                                If CLng(Mid(hesap, 5, 5)) = 46 Then
                                    subeKod = Mid(hesap, 11, 4)
                                    subeAd = Globals.subeAdVer(bankaKod, subeKod)
                                Else
                                    subeKod = 0
                                    subeAd = ""
                                End If
                                .Rows(x).Item("SubeKod") = subeKod
                                Try
                                    .Rows(x).Item("SubeAd") = subeAd
                                Catch ex As Exception
                                End Try
                            End If
                        End If

                    Else
                        ' Plain account numbers go through fnc_Leftim: for bank 46 the n2d value
                        ' with length 7, otherwise the raw text with length 18.
                        If bankaKod = 46 Then
                            hesap = fnc_Leftim(n2d(.Rows(x).Item("Hesap").ToString), 7)
                        Else
                            hesap = fnc_Leftim(.Rows(x).Item("Hesap").ToString, 18)
                        End If
                    End If
                    ' The cleaned account is written back, so the save step and the duplicate
                    ' matcher see the same text; an empty or "0" account is an account error.
                    .Rows(x).Item("Hesap") = hesap
                    If hesap = "" OrElse hesap = "0" Then
                        bHataVar_Hsp = True
                    End If
                Catch ex As Exception
                    bHataVar_Hsp = True
                End Try

                Try
                    ' For a bank-46 IBAN, the three characters from position 15 are looked up as
                    ' DovizKodWelveto in DovizTurleri. Otherwise DovizRef is tried with
                    ' dovizKodVer and, on -1, with dovizKodVer_Int. A negative result blanks the
                    ' cell and flags an error; an exception leaves dovizKod at 0 without a flag.
                    If fnc_Leftim(hesap, 2) = "TR" AndAlso CLng(Mid(hesap, 5, 5)) = 46 Then
                        dovizKod = fnc_DLookUp("DovizRef", "DovizTurleri", "DovizKodWelveto = '" & Mid(hesap, 15, 3) & "'")
                    Else
                        dovizKod = Globals.dovizKodVer(.Rows(x).Item("DovizRef").ToString)
                        If dovizKod = -1 Then dovizKod = Globals.dovizKodVer_Int(.Rows(x).Item("DovizRef").ToString)
                    End If
                    If dovizKod < 0 Then
                        .Rows(x).Item("DovizRef") = ""
                        bHataVar_Hsp = True
                    End If
                Catch ex As Exception
                    dovizKod = 0
                End Try
                If dovizKod < 0 Then bHataVar_Hsp = True

                Try
                    ' Looks for an existing account with this vendor ref, bank, branch, account
                    ' and currency; for a new vendor saticiRef is 0 here. A positive ref marks the
                    ' account "Var".
                    hesapRef = Globals.saticiHesapRefVer_Imp(saticiRef, bankaKod, subeKod, hesap, dovizKod)
                    If hesapRef > 0 Then
                        .Rows(x).Item("HesapVar") = "Var"
                        .Rows(x).Item("HesapRef") = hesapRef
                    Else
                        .Rows(x).Item("HesapRef") = 0
                    End If
                Catch ex As Exception

                End Try

                Try
                    ' Val reads the leading number and the check counts its digits: "1234567890"
                    ' gives length 10 and passes. An empty value is allowed. TCKimlikNo below is
                    ' checked the same way against 11 digits.
                    vergiNo = .Rows(x).Item("VergiNo").ToString
                    If vergiNo <> "" And Val(vergiNo).ToString.Length <> 10 Then
                        bHataVar_Stc = True
                    End If
                Catch ex As Exception
                End Try
                Try
                    tcNo = .Rows(x).Item("TCKimlikNo").ToString
                    If tcNo <> "" And Val(tcNo).ToString.Length <> 11 Then
                        bHataVar_Stc = True
                    End If
                Catch ex As Exception
                End Try

                ' "<hatalı>" overwrites an earlier "Var", so the status text shows the error even
                ' when an account match was found.
                If bHataVar_Hsp Then .Rows(x).Item("HesapVar") = "<hatalı>"

                ' The flags are written only after every check has run; satici_Aktar and
                ' lvSatici_Doldur read them.
                .Rows(x).Item("hata_Stc") = bHataVar_Stc
                .Rows(x).Item("hata_Hsp") = bHataVar_Hsp
            Next

        End With
    End Sub

    ''' <summary>
    ''' Clears items and columns and adds the fixed columns for UKod and data columns 3 to 6. The
    ''' two ref columns have width 0, so they stay hidden while subitem positions still line up.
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
    ''' Adds list columns for the template fields in the same SiraNo order dsStc_Yarat used. Doubles
    ''' are right-aligned, dates centred and the rest left-aligned, with Genislik as width. It does
    ''' nothing while no template is selected.
    ''' </summary>
    Private Sub lvSaticiFormat_1()
        Dim x As Integer
        If IsNothing(cbSablon.SelectedValue) Then Exit Sub

        Call lvSatici_Temizle()

        With dsSblStc.Tables("SablonSatici")
            For x = 0 To .Rows.Count - 1
                Select Case .Rows(x).Item("VeriTipi")
                    Case "System.Double"
                        lvSatici.Columns.Add(.Rows(x).Item("KolonAciklama").ToString, .Rows(x).Item("Genislik"), HorizontalAlignment.Right)
                    Case "System.DateTime"
                        lvSatici.Columns.Add(.Rows(x).Item("KolonAciklama").ToString, .Rows(x).Item("Genislik"), HorizontalAlignment.Center)
                    Case Else
                        lvSatici.Columns.Add(.Rows(x).Item("KolonAciklama").ToString, .Rows(x).Item("Genislik"), HorizontalAlignment.Left)
                End Select
            Next
        End With

    End Sub
    ''' <summary>
    ''' Adds list columns for required system fields the template lacks, in SiraNo order. This
    ''' mirrors dsStc_AlanEkle, which appended the same fields to the data table in the same order,
    ''' so subitems land under the right headers.
    ''' </summary>
    Private Sub lvSaticiFormat_2()
        Dim cnnlocal As New OleDb.OleDbConnection
        Dim ds As New DataSet
        Dim dta As OleDb.OleDbDataAdapter
        Dim strSQL As String
        Dim k As Integer

        strSQL = "SELECT KolonAdi, KolonAciklama, VeriTipi, Genislik FROM SablonTemp"
        strSQL += " WHERE SablonYeri = " & cls_SablonYeri._Satici & " AND Zorunlu_Sistem = 1"
        strSQL += " ORDER BY SiraNo"

        cnnlocal.ConnectionString = cnnStr
        cnnlocal.Open()

        dta = New OleDb.OleDbDataAdapter(strSQL, cnnlocal)
        dta.Fill(ds, "SaticiFormat")

        With ds.Tables("SaticiFormat")
            For k = 0 To .Rows.Count - 1
                If dsSblStc_KolonVarmi(.Rows(k).Item("KolonAdi").ToString) = False Then
                    Select Case .Rows(k).Item("VeriTipi")
                        Case "System.Double"
                            lvSatici.Columns.Add(.Rows(k).Item("KolonAciklama").ToString, .Rows(k).Item("Genislik"), HorizontalAlignment.Right)
                        Case "System.DateTime"
                            lvSatici.Columns.Add(.Rows(k).Item("KolonAciklama").ToString, .Rows(k).Item("Genislik"), HorizontalAlignment.Center)
                        Case Else
                            lvSatici.Columns.Add(.Rows(k).Item("KolonAciklama").ToString, .Rows(k).Item("Genislik"), HorizontalAlignment.Left)
                    End Select
                End If
            Next
        End With

        ds.Dispose()
        dta.Dispose()
        cnnlocal.Close()
        cnnlocal = Nothing
    End Sub
    ''' <summary>
    ''' Returns True when any field of the loaded template has the given KolonAdi.
    ''' </summary>
    Private Function dsSblStc_KolonVarmi(ByVal pKolonAd As String) As Boolean
        Dim x As Integer
        With dsSblStc.Tables("SablonSatici")
            For x = 0 To .Rows.Count - 1
                If .Rows(x).Item("KolonAdi") = pKolonAd Then Return True
            Next
        End With
        Return False

    End Function
    ''' <summary>
    ''' Adds one item per row with UKod as text and every column from index 3 on as a subitem.
    ''' Doubles use "#,##0.00" in the current culture, so 1234.5 becomes "1,234.50" in an English
    ''' setting, and DBNull becomes an empty string. pTip 0 picks icons after the check, pTip 1
    ''' after saving.
    ''' </summary>
    Private Sub lvSatici_Doldur(Optional ByVal pTip As Byte = 0)
        Dim K, C As Integer

        With dsStc.Tables("Satici")

            For K = 0 To .Rows.Count - 1
                lvSatici.Items.Add(.Rows(K).Item("UKod").ToString)

                For C = 3 To .Columns.Count - 1
                    If IsNothing(.Rows(K).Item(C).ToString) Or IsDBNull(.Rows(K).Item(C).ToString) Then
                        lvSatici.Items(K).SubItems.Add("")
                    Else
                        If .Rows(K).Item(C).GetType Is Type.GetType("System.DateTime") Then
                            lvSatici.Items(K).SubItems.Add(Format(.Rows(K).Item(C).ToString, "Short Date"))
                        ElseIf .Rows(K).Item(C).GetType Is Type.GetType("System.Double") Then
                            lvSatici.Items(K).SubItems.Add(Format(n2d(.Rows(K).Item(C).ToString), "#,##0.00"))
                        Else
                            lvSatici.Items(K).SubItems.Add(.Rows(K).Item(C).ToString)
                        End If
                    End If
                Next

                ' After checking, a vendor error gets icon 0. For a new vendor, the icon is 2 when
                ' the account is neither found nor in error, else 1. For a known vendor, it is 1
                ' when the account is new and valid, else 0.
                If pTip = 0 Then
                    If .Rows(K).Item("Hata_Stc") Then
                        lvSatici.Items(K).ImageIndex = 0
                    ElseIf .Rows(K).Item("SaticiRef") = 0 Then
                        If .Rows(K).Item("HesapRef") = 0 And Not .Rows(K).Item("Hata_Hsp") Then
                            lvSatici.Items(K).ImageIndex = 2
                        Else
                            lvSatici.Items(K).ImageIndex = 1
                        End If
                    Else
                        If .Rows(K).Item("HesapRef") = 0 And Not .Rows(K).Item("Hata_Hsp") Then
                            lvSatici.Items(K).ImageIndex = 1
                        Else
                            lvSatici.Items(K).ImageIndex = 0
                        End If
                    End If

                ElseIf pTip = 1 Then
                    ' After saving, the icon is 2 when the vendor or the account was inserted in
                    ' this run, otherwise 0; any error reading the status values also gives 0.
                    Try
                        If .Rows(K).Item("Hata_Stc") Then
                            lvSatici.Items(K).ImageIndex = 0
                        End If
                        If .Rows(K).Item("SaticiVar") = "<eklendi>" Or .Rows(K).Item("HesapVar") = "<eklendi>" Then
                            lvSatici.Items(K).ImageIndex = 2
                        Else
                            lvSatici.Items(K).ImageIndex = 0
                        End If
                    Catch ex As Exception
                        lvSatici.Items(K).ImageIndex = 0
                    End Try

                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' After a vendor insert, gives the new ref to the later error-free rows with the same
    ''' SaticiCode, so satici_Aktar sees SaticiRef &gt; 0 and skips them. pidx is the 0-based loop
    ''' index and UKod is 1-based, so "UKod &gt; pidx" includes the saved row itself, which sorts
    ''' first and supplies the code. Example: for k = 2 the saved row has UKod 3.
    ''' </summary>
    Private Sub lvSatici_StcRef_Upd(ByVal pidx As Integer, ByVal pStcRef As Long)
        Dim sCode As String
        Dim oView As New DataView

        oView.Table = dsStc.Tables("Satici")
        oView.RowFilter = "UKod > " & pidx & " AND Hata_Stc = False"
        oView.Sort = "UKod"

        If oView.Count > 0 Then
            sCode = oView(0).Item("SaticiCode").ToString
        End If
        For k As Integer = 0 To oView.Count - 1
            If sCode = oView(k).Item("SaticiCode").ToString Then
                oView(k).Item("SaticiRef") = pStcRef
                oView(k).Item("SaticiVar") = "<eklendi>"
            End If
        Next

        oView.Dispose()
    End Sub
    ''' <summary>
    ''' Does the same for accounts. It reads bank, branch, account and currency from the saved row,
    ''' first in the view as in lvSatici_StcRef_Upd, and gives the new account ref to every matching
    ''' row without an account error. IBAN rows match on bank, account and currency; plain accounts
    ''' also need the same branch.
    ''' </summary>
    Private Sub lvSatici_StcHspRef_Upd(ByVal pidx As Integer, ByVal pStcHspRef As Long)
        Dim bankaKod As Long = 0
        Dim subeKod As Long = 0
        Dim hesap As String = ""
        Dim dovizRef As String = ""
        Dim dovizRefTmp As String = ""

        Dim oView As New DataView
        oView.Table = dsStc.Tables("Satici")
        oView.RowFilter = "UKod > " & pidx & " AND Hata_Hsp = False"
        oView.Sort = "UKod"

        Try
            If oView.Count > 0 Then
                bankaKod = oView(0).Item("BankaKod")
                subeKod = oView(0).Item("SubeKod")
                hesap = oView(0).Item("Hesap").ToString
            End If
        Catch ex As Exception
        End Try


        Try
            ' A missing DovizRef column makes Item throw, and "TL" is used instead, here and for
            ' each compared row, so such rows still compare equal.
            If oView.Count > 0 Then dovizRef = oView(0).Item("DovizRef").ToString
        Catch ex As Exception
            dovizRef = "TL"
        End Try

        ' Exits without changes when a key part is empty or zero; the branch is required only for
        ' non-IBAN accounts.
        If Mid(hesap, 1, 2) = "TR" Then
            If bankaKod = 0 Then oView.Dispose() : Exit Sub
            If hesap = "" Then oView.Dispose() : Exit Sub
            If dovizRef = "" Then oView.Dispose() : Exit Sub
        Else
            If bankaKod = 0 Then oView.Dispose() : Exit Sub
            If subeKod = 0 Then oView.Dispose() : Exit Sub

            If hesap = "" Then oView.Dispose() : Exit Sub
            If dovizRef = "" Then oView.Dispose() : Exit Sub
        End If

        For k As Integer = 0 To oView.Count - 1
            Try
                dovizRefTmp = oView(k).Item("DovizRef").ToString
            Catch ex As Exception
                dovizRefTmp = "TL"
            End Try

            If Mid(hesap, 1, 2) = "TR" Then
                If bankaKod = oView(k).Item("BankaKod") _
                    And hesap = oView(k).Item("Hesap").ToString _
                    And dovizRef = dovizRefTmp Then

                    oView(k).Item("HesapRef") = pStcHspRef
                    oView(k).Item("HesapVar") = "<eklendi>"
                End If
            Else
                If bankaKod = oView(k).Item("BankaKod") _
                    And subeKod = oView(k).Item("SubeKod") _
                    And hesap = oView(k).Item("Hesap").ToString _
                    And dovizRef = dovizRefTmp Then

                    oView(k).Item("HesapRef") = pStcHspRef
                    oView(k).Item("HesapVar") = "<eklendi>"
                End If
            End If
        Next

        oView.Dispose()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal, e.g. a'b becomes a''b.
    ''' </summary>
    Private Function sqlMetin(ByVal pDeger As String) As String
        Return Replace(pDeger, "'", "''")
    End Function

#End Region

#Region " Satici Aktar "
    ''' <summary>
    ''' Writes the checked rows over one connection. For each row it inserts a vendor when there is
    ''' no vendor error and no existing ref, then an account when there is no account error and a
    ''' vendor ref exists, found earlier or just inserted. Each successful insert may add an
    ''' approval record, adds a log record built from the same values, and spreads its new ref to
    ''' duplicate rows.
    ''' </summary>
    Private Function satici_Aktar()
        Dim cnnlocal As New OleDb.OleDbConnection
        Dim cmddb As New OleDb.OleDbCommand
        Dim sSQL_1, sSQL_1_2, sSQL_1_Log, sSQL_2 As String
        Dim as_onay, ats_onay As Integer
        Dim SaticiRef, SaticiHspRef As Long
        Dim DovizRef As Integer
        Dim k As Integer

        Dim hataStc As Boolean = False
        Dim hataHsp As Boolean = False

        cnnlocal.ConnectionString = cnnStr
        cnnlocal.Open()

        cmddb.CommandType = CommandType.Text
        cmddb.Connection = cnnlocal
        Try

        With dsStc.Tables("Satici")
            For k = 0 To .Rows.Count - 1
                hataStc = .Rows(k).Item("Hata_Stc")
                hataHsp = .Rows(k).Item("Hata_Hsp")

                SaticiRef = n2l(.Rows(k).Item("SaticiRef"))
                SaticiHspRef = n2l(.Rows(k).Item("HesapRef"))

                ' A row that already has a ref, from the database check or from an earlier
                ' duplicate in this run, is not inserted again.
                If SaticiRef > 0 Then hataStc = True
                If SaticiHspRef > 0 Then hataHsp = True


                '----- SATICI AKTAR
                If Not hataStc Then
                    sSQL_1 = "" : sSQL_1_Log = "" : as_onay = 0
                    SaticiRef = SonnumVer("Satici")

                    ' Values must follow the column order of the INSERT built below, with the
                    ' payment type fixed at '99' and Silindi at 0. Each optional field sits in a
                    ' Try, so a column the table lacks gets an empty value instead of stopping the
                    ' row.
                    sSQL_1 = SaticiRef & ", '" & sqlMetin(.Rows(k).Item("SaticiCode").ToString) & "', '" & sqlMetin(.Rows(k).Item("Unvan").ToString) & "',"
                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("TCKimlikNo").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"
                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("VergiNo").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"
                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("VergiDairesi").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"
                    End Try

                    sSQL_1 += " '99',"

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("Telefon").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"

                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("Faks").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"

                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("Email").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"

                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("WebAdres").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"

                    End Try

                    Try
                        ' Sehir is written unquoted as the number from n2i; a conversion error
                        ' writes 0.
                        sSQL_1 += " " & Utility.n2i(.Rows(k).Item("Sehir").ToString) & ","
                    Catch ex As Exception
                        sSQL_1 += " 0,"

                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("Adres").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"

                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("Aciklama").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"

                    End Try

                    Try
                        ' Same group lookup as in dsStc_Kontrol; an unknown name stores group 0.
                        If saticiGrupRefVer(.Rows(k).Item("SaticiGrupAd").ToString) < 0 Then
                            sSQL_1 += " 0,"
                        Else
                            sSQL_1 += " " & saticiGrupRefVer(.Rows(k).Item("SaticiGrupAd").ToString) & ","
                        End If
                    Catch ex As Exception
                        sSQL_1 += " 0,"
                    End Try

                    Try
                        sSQL_1 += " '" & sqlMetin(.Rows(k).Item("Referans").ToString) & "',"
                    Catch ex As Exception
                        sSQL_1 += " '',"

                    End Try

                    sSQL_1 += "'" & Now.ToString & "'," & AKulRef & ","

                    ' A positive onayKuralBak result saves the vendor as unapproved and, after the
                    ' insert, adds an OnayHareket row carrying that value.
                    as_onay = onayKuralBak(0, 1, 1, 0)
                    If as_onay > 0 Then sSQL_1 += cls_Onay.Onaylanmamis & "," Else sSQL_1 += cls_Onay.Onaylanmis & ","

                    sSQL_1 += "0"

                    sSQL_2 = "INSERT INTO Satici ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                    sSQL_2 += " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi)"
                    cmddb.CommandText = sSQL_2 & " VALUES (" & sSQL_1 & ")"

                    Try
                        cmddb.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed insert drops this row's vendor; SaticiRef 0 also blocks the
                        ' account insert below.
                        hataStc = True
                        SaticiRef = 0
                    End Try

                    If Not hataStc And as_onay > 0 Then
                        sSQL_1_2 = "INSERT INTO OnayHareket"
                        sSQL_1_2 += " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        sSQL_1_2 += " VALUES (0, " & cls_OnayAlani._Satici & ", " & cls_OnayIslem._Yeni & ", " & SaticiRef
                        sSQL_1_2 += ", 0, CDate('" & Now & "'),"
                        sSQL_1_2 += " False, 0, " & as_onay & ", 0, " & cls_Onay.Onaylanmamis & ", CDate('" & Now & "'), " & AKulRef.ToString & ")"

                        cmddb.CommandText = sSQL_1_2
                        cmddb.ExecuteNonQuery()
                    End If

                    '--------------- LOG
                    sSQL_1_Log = "INSERT INTO Satici_Log ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                    sSQL_1_Log += " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi,"
                    sSQL_1_Log += " LogIslemRef, LogTarih, LogKulRef )"
                    sSQL_1_Log += " VALUES (" & sSQL_1 & "," & cls_LogIslem._Yeni & ", CDate('" & Now & "'), " & AKulRef & ")"

                    ' The log row repeats the vendor values plus log action, date and user. Errors
                    ' from the approval or log insert are not caught in the loop: they end the
                    ' import, the Finally closes the connection, and rows already written stay.
                    If Not hataStc Then
                        cmddb.CommandText = sSQL_1_Log
                        cmddb.ExecuteNonQuery()

                        .Rows(k).Item("SaticiRef") = SaticiRef
                        .Rows(k).Item("SaticiVar") = "<eklendi>"
                        lvSatici_StcRef_Upd(k, SaticiRef)
                    End If

                End If

                '----- SATICI HESABI AKTAR
                If Not hataHsp And SaticiRef > 0 Then
                    ' SaticiRef holds either the vendor just inserted or one found earlier, so the
                    ' account goes under whichever applies.
                    sSQL_2 = "" : sSQL_1_Log = "" : ats_onay = 0
                    SaticiHspRef = SonnumVer("SaticiHesap")

                    sSQL_2 = SaticiHspRef & ", " & SaticiRef & ", " & .Rows(k).Item("BankaKod").ToString & ", "
                    sSQL_2 += .Rows(k).Item("SubeKod").ToString & ","

                    ' IBAN accounts get HesapTip 1 with the value in IbanNo; others get HesapTip 0
                    ' with it in HesapNo. Hesap receives the value in both cases.
                    If Mid(.Rows(k).Item("Hesap").ToString, 1, 2) = "TR" Then
                        sSQL_2 += " 1, '' ,'" & sqlMetin(.Rows(k).Item("Hesap").ToString) & "', '" & sqlMetin(.Rows(k).Item("Hesap").ToString) & "', "
                    Else
                        sSQL_2 += " 0, '" & sqlMetin(.Rows(k).Item("Hesap").ToString) & "', '', '" & sqlMetin(.Rows(k).Item("Hesap").ToString) & "', "
                    End If

                    Try
                        ' Currency is resolved with dovizKodVer, then dovizKodVer_Int when that
                        ' returns -1; a conversion error writes 0.
                        DovizRef = Globals.dovizKodVer(.Rows(k).Item("DovizRef").ToString)
                        If DovizRef = -1 Then DovizRef = Globals.dovizKodVer_Int(.Rows(k).Item("DovizRef").ToString)
                        sSQL_2 += DovizRef & ", "
                    Catch ex As Exception
                        sSQL_2 += "0, "
                    End Try

                    sSQL_2 += AKulRef.ToString

                    ' Same approval scheme as for vendors, using rule onayKuralBak(0, 4, 1, 0).
                    ats_onay = onayKuralBak(0, 4, 1, 0)
                    If ats_onay > 0 Then sSQL_2 += ", " & cls_Onay.Onaylanmamis & "" Else sSQL_2 += ", " & cls_Onay.Onaylanmis

                    sSQL_2 += ", 0,''"
                    sSQL_1 = "INSERT INTO SaticiHesap ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                    sSQL_1 += " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama )"
                    cmddb.CommandText = sSQL_1 & " VALUES (" & sSQL_2 & ")"

                    Try
                        cmddb.ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed account insert skips approval, log and ref spreading for this
                        ' row only.
                        hataHsp = True
                    End Try

                    If Not hataHsp And ats_onay > 0 Then
                        sSQL_1_2 = "INSERT INTO OnayHareket"
                        sSQL_1_2 += " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        sSQL_1_2 += " VALUES (0, " & cls_OnayAlani._SaticiHesabi & ", " & cls_OnayIslem._Yeni & ", " & SaticiHspRef
                        sSQL_1_2 += ", 0, CDate('" & Now & "'),"
                        sSQL_1_2 += " False, 0, " & ats_onay & ", 0, " & cls_Onay.Onaylanmamis & ", CDate('" & Now & "'), " & AKulRef.ToString & ")"

                        cmddb.CommandText = sSQL_1_2
                        cmddb.ExecuteNonQuery()
                    End If

                    '--------------- LOG
                    sSQL_1_Log = "INSERT INTO SaticiHesap_Log ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                    sSQL_1_Log += " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama, LogIslemRef, LogTarih, LogKulRef )"
                    sSQL_1_Log += " VALUES (" & sSQL_2 & "," & cls_LogIslem._Yeni & ", CDate('" & Now & "'), " & AKulRef & ")"

                    If Not hataHsp Then
                        cmddb.CommandText = sSQL_1_Log
                        cmddb.ExecuteNonQuery()

                        .Rows(k).Item("HesapRef") = SaticiHspRef
                        .Rows(k).Item("HesapVar") = "<eklendi>"
                        lvSatici_StcHspRef_Upd(k, SaticiHspRef)
                    End If

                End If

            Next
        End With
        Finally
            cmddb.Dispose()
            cnnlocal.Close()
        End Try
    End Function
#End Region

#Region " Form Aksiyonlari "
    ''' <summary>
    ''' Registers the form in fSatici_delimited, calls the two list builders, applies permissions
    ''' and fills the template list; any failure is shown and logged.
    ''' </summary>
    Private Sub frmSatici_Delimited_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fSatici_delimited = Me

            SaticiListeOlustur()
            SaticiHesapListeOlustur()
            yetkiIslem()
            cbSablon_Doldur()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : frmSatici_Delimited_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "ORNEKBANK İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try

    End Sub
    Private Sub frmSatici_Delimited_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Cleared so fSatici_delimited no longer points at the disposed form.
        fSatici_delimited = Nothing
    End Sub

    Private Sub btnDosya_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDosya.Click
        Try
            ErrorProvider1.Dispose()

            If rbFixed.Checked Then
                btnKaydet.Text = "İleri>>"
            Else
                btnKaydet.Text = "Kaydet"
            End If

            Dim openfiledg As New OpenFileDialog

            With openfiledg
                .RestoreDirectory = True
                .Filter = "txt files (*.txt)|*.txt|Excel files (*.xls)|*.xls|All files (*.*)|*.*"
                ' Index 3 preselects "All files"; after a choice, the template handler reruns to
                ' read and check the file.
                .FilterIndex = 3

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtDosya.Text = .FileName.ToString
                    .Reset()
                    Call cbSablon_SelectedValueChanged(sender, e)
                End If

            End With
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : btnDosya_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "ORNEKBANK İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads everything for the selected template and file, in a fixed order. Template fields
    ''' load before the data table is built from them, and the field count is checked before
    ''' reading. System columns are added before dsStc_Kontrol reads them, and list columns exist
    ''' before rows are added. Nothing is loaded in fixed-width mode.
    ''' </summary>
    Private Sub cbSablon_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSablon.SelectedValueChanged
        Try
            If cbSablon.SelectedIndex = -1 Then Exit Sub
            If rbFixed.Checked Then Exit Sub

            ' An empty separator stops with a warning; otherwise the template's separator replaces
            ' whatever the user typed.
            If ayirac = "" Then
                MessageBox.Show("Lütfen Ayıraç belirtiniz", "ORNEKBANK İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ayirac = CType(cbSablon.SelectedItem, DataRowView).Row.Item(4).ToString
            End If


            If ayirac = "" Then ayirac = ";"
            If ayirac = vbTab Then
                rbTab.Checked = True
                rbDiger.Checked = False
                rbBosluk.Checked = False
                rbDiger.Checked = False
            ElseIf ayirac = " " Then
                rbTab.Checked = False
                rbBosluk.Checked = True
                rbDiger.Checked = False
            Else
                rbTab.Checked = False
                rbBosluk.Checked = False
                txtDiger.Text = ayirac
                rbDiger.Checked = True
            End If

            ' Without an existing file, only the separator controls are updated.
            If txtDosya.Text = "" Then Exit Sub
            If dosyaVarmi(txtDosya.Text) = False Then Exit Sub

            dsSblStc_Yarat(cbSablon.SelectedValue)
            dsStc_Yarat()

            ' On a field-count mismatch, the list and both data sets are cleared before the
            ' warning, so no rows from a previous file remain.
            If sablonDosyaKontrolu() = False Then
                lvSatici.Clear()
                dsStc.Clear()
                dsSblStc.Clear()
                MessageBox.Show("Şablon ile Dosya içeriği uyuşmuyor" & vbCr & "Lütfen kontrol ediniz", "ORNEKBANK İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            dsStc_Doldur()
            dsStc_AlanEkle()
            dsStc_Kontrol()

            lvSaticiFormat_1()
            lvSaticiFormat_2()

            lvSatici_Doldur()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : cbSablon_SelectedValueChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "ORNEKBANK İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' In delimited mode the button saves; in fixed mode it reads "İleri&gt;&gt;" and opens the
    ''' fixed-width form.
    ''' </summary>
    Private Sub rbDelim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDelim.CheckedChanged
        gbAyirac.Enabled = True
        btnKaydet.Text = "Kaydet"
    End Sub
    Private Sub rbFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFixed.CheckedChanged
        gbAyirac.Enabled = False
        btnKaydet.Text = "İleri>>"
    End Sub
    Private Sub rbTab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTab.CheckedChanged
        If rbTab.Checked = True Then ayirac = vbTab
    End Sub
    Private Sub rbBosluk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBosluk.CheckedChanged
        If rbBosluk.Checked = True Then ayirac = " "
    End Sub
    Private Sub rbDiger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDiger.CheckedChanged
        txtDiger.Enabled = rbDiger.Checked
        If rbDiger.Checked = True Then ayirac = txtDiger.Text
    End Sub
    ''' <summary>
    ''' Keeps ayirac in step with the text box on every edit, even while another separator option is
    ''' checked.
    ''' </summary>
    Private Sub txtDiger_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiger.TextChanged
        ayirac = txtDiger.Text
    End Sub

    ''' <summary>
    ''' In delimited mode, after confirmation, imports the rows and redraws the list with pTip 1;
    ''' lvSaticiFormat_1 first clears all items and columns. In fixed mode, activates the open
    ''' fixed-width form.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            ErrorProvider1.Dispose()
            If dosyaVarmi(txtDosya.Text) = False Then
                MessageBox.Show("Lütfen önce geçerli bir dosya seçiniz", "ORNEKBANK İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If rbDelim.Checked Then
                If ayirac = "" Then
                    MessageBox.Show("Lütfen Ayıraç belirtiniz", "ORNEKBANK İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                If MessageBox.Show("Seçtiğiniz dosya kaydedilecek" & vbCr & "Devam etmek istiyor musunuz?", "ORNEKBANK İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

                satici_Aktar()
                lvSaticiFormat_1()
                lvSaticiFormat_2()
                lvSatici_Doldur(1)

            Else
                Try
                    ' When fSatici_fixed is Nothing, reading Name throws, and the Catch opens a
                    ' new maximized MDI child with the chosen file path.
                    If fSatici_fixed.Name <> "" Then fSatici_fixed.Activate()
                Catch ex As Exception
                    Dim frm As New frmSatici_Fixed
                    frm.MdiParent = fAna
                    frm.Location = New Point(0, 0)
                    frm.WindowState = FormWindowState.Maximized
                    frm.file_path = txtDosya.Text
                    frm.Show()
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri: " & Name & vbCr & "Hata fonksiyonu : btnKaydet_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "ORNEKBANK İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
    Private Sub btnCikis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
#End Region
End Class
