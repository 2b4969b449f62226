' Exports the current firm's payment records (payment header fields plus detail rows) to a file in
' the firm's outgoing-file folder, either as a delimited .csv, a fixed-width .txt or an XML bank
' voucher file. Rows are selected by an optional date range or, when neither date box is ticked,
' by a single payment reference. The separator field is set by the radio-button and text-box
' handlers and read by both export buttons. After a file is written, each exported payment and
' each detail row is recorded through cls_Log with operation type 11.
Option Strict Off
Option Explicit On
Imports CysaRo
Public Class frmOdemeExp
    ''' <summary>
    ''' Separator for the delimited export. It starts as a semicolon and changes only through the
    ''' rbTab, rbBosluk, rbDiger and txtDiger handlers below; none of them sets it back to a
    ''' semicolon.
    ''' </summary>
    Dim ayirac As String = ";"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmOdemeExp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Stores the open instance in a variable outside this class; the Disposed handler
            ' clears it again.
            fOdm_Exp = Me

            ' The default window runs from ten days before today to three days after. For example,
            ' if today is the 15th, the range is the 5th to the 18th. Because both boxes are
            ' unchecked next, the range does not filter anything until the user ticks a box.
            dtOdemeTarih1.Value = DateAdd(DateInterval.Day, -10, System.DateTime.Today)
            dtOdemeTarih2.Value = DateAdd(DateInterval.Day, 3, System.DateTime.Today)

            dtOdemeTarih1.Checked = False
            dtOdemeTarih2.Checked = False
        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : frmOdemeExp_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub frmOdemeExp_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the shared reference so it does not keep pointing at a disposed form.
        fOdm_Exp = Nothing
    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes either a delimited or a fixed-width text export of OdemeDetayExportSource rows, then
    ''' logs every exported payment and detail record.
    ''' </summary>
    Private Sub btnDosya_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosya.Click
        Try

            Dim cnnOle As New OleDb.OleDbConnection
            Dim dtpOle As OleDb.OleDbDataAdapter
            Dim dm2 As DataSet = New DataSet
            Dim strSql, strDosya, path As String
            Dim indis As Integer
            Dim dr As DataRow
            Dim cls_Log As New cls_Log
            Dim eskiRef As Long = 0

            ' The target folder is a per-firm parameter. When folderVarmi rejects it, nothing is
            ' queried or written.
            path = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")
            If Not folderVarmi(path) Then
                MessageBox.Show("Giden Dosya Adresi uygun değil." & vbCr & path & vbCr & "Lütfen Sistem Tanımları ekranından tanımlama yapınız", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The separator can only be empty when the other-separator option is chosen with an
            ' empty text box.
            If rbDelim.Checked And ayirac = "" Then
                MessageBox.Show("Lütfen Ayıraç belirtiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If rbDelim.Checked Then
                ' The file name has minute precision. A second export in the same minute with the
                ' same extension overwrites the first, because the writer below opens with append
                ' set to False.
                strDosya = "OD_EXP_" & Format(Date.Now, "yyyyMMddHHmm") & ".csv"
            Else
                strDosya = "OD_EXP_" & Format(Date.Now, "yyyyMMddHHmm") & ".txt"
            End If

            path = path & "\" & strDosya
            ' Ticked date boxes take precedence, and the payment reference box is then ignored.
            ' Either bound may be used alone, and the dates are inlined as text for CDate on the
            ' database side.
            If dtOdemeTarih1.Checked OrElse dtOdemeTarih2.Checked Then
                strSql = "SELECT * FROM OdemeDetayExportSource WHERE FirmaRef = " & AFirmaRef
                If dtOdemeTarih1.Checked Then
                    strSql &= " AND OdemeTarih >= CDate('" & CStr(dtOdemeTarih1.Value) & "')"
                End If
                If dtOdemeTarih2.Checked Then
                    strSql &= " AND OdemeTarih <= CDate('" & CStr(dtOdemeTarih2.Value) & "')"
                End If
            Else
                If txtOdemeRef.Text = "" Then
                    strSql = "Lütfen Ödeme numarası yada Ödeme tarihi giriniz."
                    MessageBox.Show(strSql, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    strSql = "SELECT * FROM OdemeDetayExportSource WHERE FirmaRef = " & AFirmaRef
                    ' Non-numeric text makes CLng throw; the outer Catch shows it as an error.
                    strSql &= " AND OdemeRef = " & CLng(txtOdemeRef.Text)
                End If
            End If
            ' This ordering keeps each payment's detail rows together, which the logging loop
            ' below relies on to log each payment header once.
            strSql &= " ORDER BY OdemeRef, OdemeDetayRef"

            cnnOle.ConnectionString = cnnStr
            cnnOle.Open()
            ' The inner Try/Finally closes the connection even if the fill or the file write
            ' fails; the outer Catch still reports the error.
            Try
            dtpOle = New OleDb.OleDbDataAdapter(strSql, cnnOle)
            dtpOle.Fill(dm2, "OdemeExp")

            With dm2.Tables("OdemeExp")
                If .Rows.Count = 0 Then
                    MessageBox.Show("Şeçtiğiniz kriterde hiç kayıt bulunamadı", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' The writer uses the system's default ANSI encoding and replaces any existing
                    ' file with the same name.
                    Dim swF As New System.IO.StreamWriter(path, False, System.Text.Encoding.Default)
                    Try
                    If rbDelim.Checked Then
                        For indis = 0 To .Rows.Count - 1
                            dr = .Rows(indis)
                            ' Each delimited line has 26 fields joined by the separator, with no
                            ' trailing separator after the last one. Values are written as they
                            ' are, without quoting or escaping. The date is written as dd.MM.yyyy
                            ' and the amount goes through n2d.
                            strSql = dr("OdemeRef") & ayirac
                            strSql &= Format(dr("OdemeTarih"), "dd.MM.yyyy") & ayirac
                            strSql += dr("SubeKodOdm") & ayirac
                            strSql += dr("SubeAdOdm") & ayirac
                            strSql += dr("HesapOdm") & ayirac
                            strSql += dr("DovizAdOdm") & ayirac
                            strSql += dr("SaticiRef") & ayirac
                            strSql += dr("SaticiCode") & ayirac
                            strSql += dr("Unvan") & ayirac
                            strSql += dr("BankaKodDty") & ayirac
                            strSql += dr("BankaAdDty") & ayirac
                            strSql += dr("SubeKodDty") & ayirac
                            strSql += dr("SubeAdDty") & ayirac
                            strSql += dr("HesapDty") & ayirac
                            strSql += dr("DovizAdDty") & ayirac
                            strSql &= n2d(dr("TutarDty")) & ayirac
                            strSql += dr("RefBilgi") & ayirac
                            strSql += dr("SatirAciklama") & ayirac
                            strSql += dr("OnayDty") & ayirac
                            strSql += dr("SilindiDty") & ayirac
                            strSql += dr("OnayOdm") & ayirac
                            strSql += dr("SilindiOdm") & ayirac
                            strSql += dr("Aciklama") & ayirac
                            strSql += dr("DosyaAd") & ayirac
                            strSql += dr("SistemTarihi") & ayirac
                            strSql += dr("Akibet")
                            swF.WriteLine(strSql)
                        Next
                    Else
                        For indis = 0 To .Rows.Count - 1
                            dr = .Rows(indis)
                            ' In the fixed-width layout, each field is padded by a
                            ' composite-format alignment: a negative width left-aligns with
                            ' trailing spaces, and a positive width right-aligns. Padding sets
                            ' only a minimum width, so longer values are not cut. "0000000"
                            ' zero-pads the reference, so 42 becomes 0000042.
                            strSql = Format(dr("OdemeRef"), "0000000")
                            strSql &= Format(dr("OdemeTarih"), "dd.MM.yyyy")
                            ' The "00000" specifier zero-pads numeric values, so 123 becomes
                            ' 00123. If the column holds a string, only the width applies.
                            strSql &= String.Format("{0,5:00000}", dr("SubeKodOdm"))
                            strSql &= String.Format("{0,-50}", dr("SubeAdOdm"))
                            strSql &= String.Format("{0,-7}", dr("HesapOdm"))
                            strSql &= String.Format("{0,-5}", dr("DovizAdOdm"))
                            strSql &= Format(dr("SaticiRef"), "0000000")
                            strSql &= String.Format("{0,-35}", dr("SaticiCode"))
                            strSql &= String.Format("{0,-100}", dr("Unvan"))
                            strSql &= String.Format("{0,4:0000}", dr("BankaKodDty"))
                            strSql &= String.Format("{0,-50}", dr("BankaAdDty"))
                            ' Four zero digits inside a width of five, so 123 becomes " 0123" with
                            ' a leading space.
                            strSql &= String.Format("{0,5:0000}", dr("SubeKodDty"))
                            strSql &= String.Format("{0,-50}", dr("SubeAdDty"))
                            strSql &= String.Format("{0,-26}", dr("HesapDty"))
                            strSql &= String.Format("{0,-5}", dr("DovizAdDty"))
                            ' The amount always has 15 integer digits and 2 decimals, so 1234.5
                            ' becomes 000000000001234.50.
                            strSql &= Format(n2d(dr("TutarDty")), "000000000000000.00")
                            strSql &= String.Format("{0,-50}", dr("RefBilgi"))
                            strSql &= String.Format("{0,-60}", dr("SatirAciklama"))
                            strSql &= String.Format("{0,1}", dr("OnayDty"))
                            strSql &= String.Format("{0,1}", dr("SilindiDty"))
                            strSql &= String.Format("{0,1}", dr("OnayOdm"))
                            strSql &= String.Format("{0,1}", dr("SilindiOdm"))
                            strSql &= String.Format("{0,-100}", dr("Aciklama"))
                            strSql &= String.Format("{0,-50}", dr("DosyaAd"))
                            strSql &= String.Format("{0,-25}", dr("SistemTarihi"))
                            strSql &= String.Format("{0,-2}", dr("Akibet"))
                            swF.WriteLine(strSql)
                        Next
                    End If
                    Finally
                        ' Closes the file even when formatting a row throws, so a partly written
                        ' file is not left locked.
                        swF.Close()
                    End Try
                    ' Logging starts only after the file has been fully written and closed. The
                    ' user and operation type are set once and reused for every log call.
                    cls_Log.KulRef = AKulRef
                    cls_Log.IslemTip = 11
                    For indis = 0 To .Rows.Count - 1
                        dr = .Rows(indis)
                        ' eskiRef holds the previous row's OdemeRef, so a header entry is written
                        ' only when the reference changes. Rows (5,101), (5,102), (7,103) log
                        ' Odeme 5, detail 101, detail 102, Odeme 7, detail 103.
                        If eskiRef <> dr("OdemeRef") Then
                            cls_Log.TabloAd = "Odeme"
                            cls_Log.RefNoAd = "OdemeRef"
                            cls_Log.RefNo = CLng(dr.Item("OdemeRef"))
                            cls_Log.logYukle()
                        End If
                        cls_Log.TabloAd = "OdemeDetay"
                        cls_Log.RefNoAd = "OdemeDetayRef"
                        cls_Log.RefNo = CLng(dr.Item("OdemeDetayRef"))
                        cls_Log.logYukle()
                        eskiRef = CLng(dr.Item("OdemeRef"))
                    Next
                    MessageBox.Show("Dosyanız aşağıdaki adreste oluşturulmuştur." & vbCr & path, "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With

            ' These disposals run only on the success path; the connection is closed in the
            ' Finally either way.
            dm2.Dispose()
            dtpOle.Dispose()

            Finally
                cnnOle.Close()
            End Try
            cnnOle = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : btnDosya_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each separator handler acts only when its own button becomes checked, so the event raised by
    ''' the button being unchecked does not overwrite the value.
    ''' </summary>
    Private Sub rbTab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTab.CheckedChanged
        If rbTab.Checked = True Then
            ayirac = vbTab
        End If
    End Sub

    Private Sub rbBosluk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBosluk.CheckedChanged
        If rbBosluk.Checked = True Then
            ayirac = " "
        End If
    End Sub

    Private Sub rbDiger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDiger.CheckedChanged
        ' The text box is editable only while this option is selected. Selecting the option copies
        ' its current text, which may be empty, into the separator.
        txtDiger.Enabled = rbDiger.Checked
        If rbDiger.Checked Then
            ayirac = txtDiger.Text
        End If
    End Sub

    Private Sub txtDiger_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiger.TextChanged
        ' Keeps the separator in step with every edit; because the box is disabled otherwise,
        ' edits normally arrive only while the other-separator option is selected.
        ayirac = txtDiger.Text

    End Sub

    ''' <summary>
    ''' Builds an XML bank voucher file from OdemeDetayExportXmlSource and logs the exported records
    ''' the same way as the text export.
    ''' </summary>
    Private Sub btnDosyaXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosyaXml.Click
        Try

            Dim parPath As String
            Dim kasaRef As String
            Dim ptsRef As String



            parPath = parametreVer(AFirmaRef, "DT_DOSYA_GIDEN")

            If Not folderVarmi(parPath) Then
                MessageBox.Show("Giden Dosya Adresi uygun değil." & vbCr & parPath & vbCr & "Lütfen Sistem Tanımları ekranından tanımlama yapınız", _
                    "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The separator check also runs here, even though the XML output never uses the
            ' separator.
            If rbDelim.Checked And ayirac = "" Then
                MessageBox.Show("Lütfen Ayıraç belirtiniz", "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' kasaRef and ptsRef have no initial value and are read only after this call. An empty
            ' kasaRef stops the export before any query runs.
            firmaMuhHesaplariVer(AFirmaRef, kasaRef, ptsRef)
            If kasaRef = "" Then
                MessageBox.Show("Kullandığınız Muhasebe Sistemindeki Banka Kodunu" _
                        & vbCr & "Firmalar Ekranındaki Açıklama alanına tanımlamalısınız" _
                        , _
                        "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The question defaults to No (Button2), so pressing Enter cancels the export.
            If MessageBox.Show("Oluşturulacak Gönderilen Havale Fişininde Kullanılacak Banka Kodu" & vbCr & kasaRef _
                    & " dir." & vbCr & "Devam etmek istiyor musunuz?", "WELVETO İLETİ - DİKKAT", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim cnnOle As OleDb.OleDbConnection
            Dim dtpOle As OleDb.OleDbDataAdapter
            Dim dm1, dm2 As DataSet
            Dim dv1 As DataView
            Dim strSql, strDosya, path, whereStr As String
            Dim indis, indis2 As Integer
            Dim eskiId As Long
            Dim drR As DataRow

            strDosya = "OD_EXP_" & Format(Date.Now, "yyyyMMddHHmm") & ".xml"
            path = parPath & "\" & strDosya

            ' The same WHERE clause feeds the voucher query, the detail query and the logging
            ' query, so all three see the same set of rows.
            whereStr = " WHERE FirmaRef = " & AFirmaRef

            If dtOdemeTarih1.Checked OrElse dtOdemeTarih2.Checked Then
                If dtOdemeTarih1.Checked Then
                    whereStr &= " AND OdemeTarih >= CDate('" & CStr(dtOdemeTarih1.Value) & "')"
                End If
                If dtOdemeTarih2.Checked Then
                    whereStr &= " AND OdemeTarih <= CDate('" & CStr(dtOdemeTarih2.Value) & "')"
                End If
            Else
                If txtOdemeRef.Text = "" Then
                    strSql = "Lütfen Ödeme numarası yada Ödeme tarihi giriniz."
                    MessageBox.Show(strSql, "WELVETO İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    whereStr &= " AND OdemeRef = " & CLng(txtOdemeRef.Text)
                End If
            End If
            cnnOle = New OleDb.OleDbConnection
            dm2 = New DataSet
            dm1 = New DataSet
            dv1 = New DataView
            cnnOle.ConnectionString = cnnStr
            cnnOle.Open()
            Try
            ' This choice sets how vouchers are grouped. rbFis1 makes one voucher per payment,
            ' rbFis2 makes one per payment and supplier code, and otherwise there is one voucher
            ' per detail row. DISTINCT merges the repeated rows in the first two modes.
            If rbFis1.Checked Then
                strSql = "SELECT DISTINCT OdemeRef, OdemeTarih, Aciklama FROM OdemeDetayExportXmlSource"
                strSql &= whereStr & " ORDER BY OdemeRef"
            ElseIf rbFis2.Checked Then
                strSql = "SELECT DISTINCT OdemeRef, SaticiCode, OdemeTarih, Aciklama FROM OdemeDetayExportXmlSource"
                strSql &= whereStr & " ORDER BY OdemeRef, SaticiCode"
            Else
                strSql = "SELECT OdemeRef, OdemeDetayRef, OdemeTarih, Aciklama FROM OdemeDetayExportXmlSource"
                strSql &= whereStr & " ORDER BY OdemeRef, OdemeDetayRef"
            End If
            dtpOle = New OleDb.OleDbDataAdapter(strSql, cnnOle)
            dtpOle.Fill(dm2, "OdemeExp_Ms")
            dtpOle.Dispose()

            With dm2.Tables("OdemeExp_Ms")
                If .Rows.Count = 0 Then
                    MessageBox.Show("Şeçtiğiniz kriterde hiç kayıt bulunamadı", "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' All detail rows are read once, and each voucher picks its own rows through
                    ' the DataView filter instead of running a separate query.
                    strSql = "SELECT * FROM OdemeDetayExportXmlSource" & whereStr & " ORDER BY OdemeRef, OdemeDetayRef"
                    dtpOle = New OleDb.OleDbDataAdapter(strSql, cnnOle)
                    dtpOle.Fill(dm1, "OdemeExp_Dt")
                    Dim swF As New System.IO.StreamWriter(path, False, System.Text.Encoding.Default)
                    Try

                    ' Every element is written on its own line followed by an extra LF; XML
                    ' readers treat this as whitespace.
                    swF.WriteLine("<?xml version='1.0' encoding='ISO-8859-9' ?>" & vbLf)
                    swF.WriteLine("<BANK_VOUCHERS>" & vbLf)
                    With dm2.Tables("OdemeExp_Ms")
                        For indis = 0 To .Rows.Count - 1
                            drR = .Rows(indis)
                            swF.WriteLine("<BANK_VOUCHER DBOP='INS'>" & vbLf)
                            ' "Short Date" uses the current culture's short date pattern.
                            swF.WriteLine("<DATE>" & Format(drR("OdemeTarih"), "Short Date") & "</DATE>" & vbLf)
                            swF.WriteLine("<TYPE>4</TYPE>" & vbLf)
                            swF.WriteLine("<SIGN>1</SIGN>" & vbLf)
                            ' SecurityElement.Escape replaces <, >, &, quote and apostrophe with
                            ' entities. It runs after fnc_Leftim, so the escaped text can be
                            ' longer than 51 characters.
                            swF.WriteLine("<NOTES1>" & System.Security.SecurityElement.Escape(fnc_Leftim(drR("Aciklama").ToString, 51)) & "</NOTES1>" & vbLf)
                            dv1.Table = dm1.Tables("OdemeExp_Dt")
                            If rbFis1.Checked Then
                                ' The filter matches the grouping chosen for the voucher query, so
                                ' each voucher lists only its own detail rows. In the per-detail
                                ' mode, the filter selects exactly one row.
                                dv1.RowFilter = "OdemeRef = " & drR("OdemeRef")
                            ElseIf rbFis2.Checked Then
                                dv1.RowFilter = "OdemeRef = " & drR("OdemeRef") & " AND SaticiCode = '" & drR("SaticiCode") & "'"
                            Else
                                dv1.RowFilter = "OdemeDetayRef = " & drR("OdemeDetayRef")
                            End If
                            ' A fixed sort keeps the order of transactions inside a voucher the
                            ' same from one run to the next.
                            dv1.Sort = "OdemeRef, SaticiCode, OdemeDetayRef"
                            swF.WriteLine("<TRANSACTIONS>" & vbLf)
                            For indis2 = 0 To dv1.Count - 1
                                swF.WriteLine("<TRANSACTION>" & vbLf)
                                swF.WriteLine("<TYPE>1</TYPE>" & vbLf)
                                swF.WriteLine("<BANKACC_CODE>" & fnc_Leftim(kasaRef, 17) & "</BANKACC_CODE>" & vbLf)
                                swF.WriteLine("<ARP_CODE>" & System.Security.SecurityElement.Escape(fnc_Leftim(dv1(indis2)("SaticiCode").ToString, 17)) & "</ARP_CODE>" & vbLf)
                                swF.WriteLine("<GL_CODE1>" & System.Security.SecurityElement.Escape(fnc_Leftim(dv1(indis2)("Referans").ToString, 25)) & "</GL_CODE1>" & vbLf)
                                swF.WriteLine("<GL_CODE2>" & fnc_Leftim(ptsRef, 25) & "</GL_CODE2>" & vbLf)
                                swF.WriteLine("<DESCRIPTION>" & System.Security.SecurityElement.Escape(fnc_Leftim(dv1(indis2)("SatirAciklama").ToString, 51)) & "</DESCRIPTION>" & vbLf)
                                ' The amount is turned into text with the current culture, and
                                ' commas are replaced with dots, so "1234,50" becomes "1234.50".
                                swF.WriteLine("<CREDIT>" & Replace(dv1(indis2)("TutarDty").ToString, ",", ".") & "</CREDIT>" & vbLf)
                                swF.WriteLine("<TC_XRATE>1</TC_XRATE>" & vbLf)
                                swF.WriteLine("<TC_AMOUNT>" & Replace(dv1(indis2)("TutarDty").ToString, ",", ".") & "</TC_AMOUNT>" & vbLf)
                                ' The bank and branch codes are joined with a hyphen; 12 and 345
                                ' give "12-345".
                                swF.WriteLine("<ARP_BNKDIV_NR>" & dv1(indis2)("BankaKodDty").ToString & "-" & dv1(indis2)("SubeKodDty").ToString & "</ARP_BNKDIV_NR>" & vbLf)
                                swF.WriteLine("<ARP_BNKACCOUNT_NR>" & dv1(indis2)("HesapDty").ToString & "</ARP_BNKACCOUNT_NR>" & vbLf)
                                swF.WriteLine("<BANK_PROC_TYPE>2</BANK_PROC_TYPE>" & vbLf)
                                swF.WriteLine("<DUE_DATE>" & Format(dv1(indis2)("OdemeTarih"), "Short Date") & "</DUE_DATE>" & vbLf)
                                swF.WriteLine("</TRANSACTION>" & vbLf)
                            Next
                            swF.WriteLine("</TRANSACTIONS>" & vbLf)
                            swF.WriteLine("</BANK_VOUCHER>" & vbLf)
                        Next
                        swF.WriteLine("</BANK_VOUCHERS>")
                        ' The file is closed before logging starts. The second Close in the
                        ' Finally has no further effect on an already closed StreamWriter.
                        swF.Close()
                        Dim cls_Log As New cls_Log
                        eskiId = 0
                        ' The voucher table may hold DISTINCT-merged rows without detail
                        ' references, so the references are queried again. The old table is
                        ' removed first so that Fill builds a new table with only these two
                        ' columns.
                        strSql = "SELECT OdemeRef, OdemeDetayRef FROM OdemeDetayExportXmlSource" & whereStr & " ORDER BY OdemeRef, OdemeDetayRef"
                        dtpOle = New OleDb.OleDbDataAdapter(strSql, cnnOle)
                        dm2.Tables.Remove("OdemeExp_Ms")
                        dtpOle.Fill(dm2, "OdemeExp_Ms")
                        dtpOle.Dispose()
                        cls_Log.KulRef = AKulRef
                        cls_Log.IslemTip = 11
                        With dm2.Tables("OdemeExp_Ms")
                            ' Uses the same change-of-reference rule as the text export: one Odeme
                            ' entry per payment and one OdemeDetay entry per detail row.
                            For indis = 0 To .Rows.Count - 1
                                drR = .Rows(indis)
                                If eskiId <> drR.Item("OdemeRef") Then
                                    cls_Log.TabloAd = "Odeme"
                                    cls_Log.RefNoAd = "OdemeRef"
                                    cls_Log.RefNo = CLng(drR.Item("OdemeRef"))
                                    cls_Log.logYukle()
                                End If
                                cls_Log.TabloAd = "OdemeDetay"
                                cls_Log.RefNoAd = "OdemeDetayRef"
                                cls_Log.RefNo = CLng(drR.Item("OdemeDetayRef"))
                                cls_Log.logYukle()
                                eskiId = CLng(drR.Item("OdemeRef"))
                            Next
                        End With
                        MessageBox.Show("Dosyanız aşağıdaki adreste oluşturulmuştur." & vbCr & path, "WELVETO İLETİ - BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End With
                    Finally
                        swF.Close()
                    End Try

                End If
            End With
            ' Errors while disposing the view or adapter are ignored, so they never reach the
            ' error message; the connection is still closed by the Finally.
            Try
                dv1.Dispose()
            Catch ex As Exception

            End Try
            Try
                dtpOle.Dispose()
            Catch ex As Exception

            End Try
            dm2.Dispose()
            dm1.Dispose()
            Finally
                cnnOle.Close()
            End Try
            cnnOle = Nothing
        Catch ex As Exception
            MessageBox.Show("Hata Yeri 2: " & Me.Name & vbCr & "Hata fonksiyonu : btnDosyaXml_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogManager.Log(Me.Name, ex.ToString, LogManager.LogType.Error)
        End Try
    End Sub
End Class
