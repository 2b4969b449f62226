' Loads a delimited payment file against a column template chosen from the database, checks each
' line, shows the result in a list view and, on request, stores the payments. Picking a template
' or a file rebuilds the template table dsSblOdm, then the Odeme table in dsOdm, fills it from the
' file, adds the system columns, checks every row and redraws lvOdeme, in that order. Both
' datasets and the separator held in ayirac are shared by every step, so each step expects the
' earlier ones to have run. Saving walks the same Odeme rows. Inside a single transaction it
' inserts missing suppliers and accounts, one detail per row and one header, then redraws the list
' with stored rows marked.
Imports System.Data.OleDb
Imports System.IO
Imports Shorty.Windows.Forms

Public Class frmOdeme_Delimited
    ''' <summary>
    ''' Holds the single Odeme table, whose columns are the fixed bookkeeping columns, then the
    ''' template's columns, then the system columns. It is rebuilt on each template or file change
    ''' and is read by the checks, the list and the save.
    ''' </summary>
    Dim dsOdm As DataSet = New DataSet
    ''' <summary>
    ''' Holds the single SablonOdeme table of the chosen template's columns in SiraNo order. Its row
    ''' count is the number of fields expected on each file line.
    ''' </summary>
    Dim dsSblOdm As DataSet = New DataSet
    ''' <summary>
    ''' Field separator for file lines, ";" by default. Template selection and the separator radio
    ''' buttons and text box change it.
    ''' </summary>
    Dim ayirac As String = ";"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        'Calls that fix for the MDI child focus problem(2 alt alta gelmeli)
        System.Windows.Forms.SendKeys.Send("%")
        System.Windows.Forms.SendKeys.Send("%")

    End Sub
    ''' <summary>
    ''' Enables the save and file buttons for an admin user, or when yetkiIslemSor returns True for
    ''' the firm and user. Otherwise the buttons keep the state the designer gave them.
    ''' </summary>
    Private Sub yetkiIslem()
        If kulAdminMi(AKulRef) Then
            btnKaydet.Enabled = True
            btnDosya.Enabled = True
        ElseIf yetkiIslemSor(AFirmaRef, AKulRef, 3, 4) Then
            btnKaydet.Enabled = True
            btnDosya.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads the Odeme templates of the delimited type, ordered by name, into cbSablon. SablonAdi
    ''' is shown and SablonRef is the value.
    ''' </summary>
    Private Sub cbSablon_Doldur()
        Dim cnn As New OleDbConnection
        Dim dad As OleDbDataAdapter
        Dim ds As New DataSet
        Dim sSQL As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sSQL = "SELECT * FROM Sablon WHERE"
        sSQL = sSQL & " SablonYeri = " & SablonYeri.Odeme
        sSQL += " AND SablonTip = " & cls_SablonTipi.Delimited
        sSQL += " ORDER BY SablonAdi"

        dad = New OleDbDataAdapter(sSQL, cnn)

        dad.Fill(ds, "Sablon")

        cbSablon.DisplayMember = "SablonAdi"
        cbSablon.ValueMember = "SablonRef"
        ' DisplayMember and ValueMember are set before DataSource, so binding uses them from the
        ' start.
        cbSablon.DataSource = ds.Tables("Sablon")

        If cbSablon.Items.Count > 0 Then
            ' Selecting the first entry raises SelectedValueChanged. That handler sets the
            ' separator from this template and reads a file only when one is already chosen. An
            ' empty list leaves no selection.
            cbSablon.SelectedIndex = 0

        End If

        dad.Dispose()
        cnn.Close()

        cnn = Nothing

    End Sub

    ''' <summary>
    ''' Called after a new supplier is inserted for the row at loop index pidx. UKod starts at 1 in
    ''' a freshly built table, so UKod is always index plus one. For pidx = 2 the view therefore
    ''' starts at UKod 3, the row just stored, and that row is item 0.
    ''' </summary>
    Private Sub dsOdm_StcRef_Upd(ByVal pidx As Integer, ByVal pStcRef As Int64)
        Dim dvOdeme As DataView = New DataView
        Dim sStcCode As String

        dvOdeme.Table = dsOdm.Tables("Odeme")
        dvOdeme.RowFilter = "UKod > " & pidx & " AND Hata = False"
        dvOdeme.Sort = "UKod"

        If dvOdeme.Count > 0 Then
            sStcCode = dvOdeme.Item(0)("SaticiCode").ToString
        End If

        Dim ix As Integer
        ' Starts at 1 to leave out the current row, which the caller already updated. Every later
        ' row with the same SaticiCode is marked, so the save loop finds a nonzero SaticiRef there
        ' and inserts no second supplier.
        For ix = 1 To dvOdeme.Count - 1
            If sStcCode = dvOdeme.Item(ix)("SaticiCode").ToString Then
                dvOdeme.Item(ix)("SaticiRef") = pStcRef
                dvOdeme.Item(ix)("SaticiVar") = "<eklendi>"
            End If
        Next

        dvOdeme.Dispose()

    End Sub
    ''' <summary>
    ''' After a new account is inserted, copies its ref to later error-free rows that have the same
    ''' supplier ref, bank, account text and currency text. Item 0 is the current row, through the
    ''' same UKod filter as dsOdm_StcRef_Upd.
    ''' </summary>
    Private Sub dsOdm_StcHspRef_Upd(ByVal pidx As Integer, ByVal pStcHspRef As Int64)

        Dim dvOdeme As DataView = New DataView
        Dim sStcCode As Int64 = 0
        Dim lBankaKod As Int64
        Dim lSubeKod As Int64
        Dim sHesap As String
        Dim sDovizCode As String
        Dim sDovizCode2 As String
        Dim sStcHspDvzCode As String

        dvOdeme.Table = dsOdm.Tables("Odeme")
        dvOdeme.RowFilter = "UKod > " & pidx & " AND Hata = False"
        dvOdeme.Sort = "UKod"

        If dvOdeme.Count > 0 Then
            sStcCode = dvOdeme.Item(0)("SaticiRef")
            lBankaKod = dvOdeme.Item(0)("BankaKod")
            lSubeKod = dvOdeme.Item(0)("SubeKod")
            sHesap = dvOdeme.Item(0)("Hesap").ToString
        End If

        ' A missing DovizRef column, or an empty view, makes the read throw, and "TL" is used as
        ' the currency text for matching.
        Try
            sDovizCode = dvOdeme.Item(0)("DovizRef").ToString
        Catch ex As Exception
            sDovizCode = "TL"
        End Try

        ' TR accounts need a bank code, account text and currency. Other accounts also need a
        ' nonzero branch. When any of these is missing the method returns, and later rows keep
        ' HesapRef 0 and are handled one by one in the save loop.
        If Mid(sHesap, 1, 2) = "TR" Then
            If lBankaKod = 0 OrElse sHesap = "" OrElse sDovizCode = "" Then
                dvOdeme.Dispose()
                Exit Sub
            End If

        Else
            If lBankaKod = 0 OrElse lSubeKod = 0 OrElse sHesap = "" OrElse sDovizCode = "" Then
                dvOdeme.Dispose()
                Exit Sub
            End If

        End If

        Dim ix As Integer
        For ix = 1 To dvOdeme.Count - 1
            Try
                sDovizCode2 = dvOdeme.Item(ix)("DovizRef").ToString
            Catch ex As Exception
                sDovizCode2 = "TL"

            End Try
            If Mid(sHesap, 1, 2) = "TR" Then
                ' TR accounts match without comparing the branch. The non-TR test below adds
                ' SubeKod to the key.
                If sStcCode = dvOdeme.Item(ix)("SaticiRef") And lBankaKod = dvOdeme.Item(ix)("BankaKod") And sHesap = dvOdeme.Item(ix)("Hesap").ToString And sDovizCode = sDovizCode2 Then
                    dvOdeme.Item(ix)("HesapRef") = pStcHspRef
                    dvOdeme.Item(ix)("HesapVar") = "<eklendi>"
                End If
            Else
                If sStcCode = dvOdeme.Item(ix)("SaticiRef") And lBankaKod = dvOdeme.Item(ix)("BankaKod") And lSubeKod = dvOdeme.Item(ix)("SubeKod") And sHesap = dvOdeme.Item(ix)("Hesap").ToString And sDovizCode = sDovizCode2 Then
                    dvOdeme.Item(ix)("HesapRef") = pStcHspRef
                    dvOdeme.Item(ix)("HesapVar") = "<eklendi>"
                End If

            End If

        Next

        dvOdeme.Dispose()
    End Sub
    ''' <summary>
    ''' Called after the header insert. Every row not marked Hata whose OdemeDetayRef is set
    ''' receives the header ref. A DBNull ref gives "" through ToString, so rows that were not
    ''' stored are left alone.
    ''' </summary>
    Private Sub dsOdm_NoUpd(ByVal pOdmRef As Object)

        Dim dvOdeme As DataView = New DataView
        dvOdeme.Table = dsOdm.Tables("Odeme")
        dvOdeme.RowFilter = "Hata = False"

        Dim ix As Integer
        For ix = 0 To dvOdeme.Count - 1
            If dvOdeme.Item(ix)("OdemeDetayRef").ToString <> "" Then
                dvOdeme.Item(ix)("OdemeRef") = pOdmRef
            End If
        Next

        dvOdeme.Dispose()
    End Sub
    ''' <summary>
    ''' Reads the chosen template's columns in SiraNo order. The join with SablonTemp on column name
    ''' and template place supplies the description, width, type and UzunlukTmp of each column.
    ''' </summary>
    Private Sub dsSblOdm_Yarat(ByVal pSblRef As Integer)

        Dim dadSblOdm As OleDbDataAdapter
        Dim cnn As New OleDbConnection
        Dim sSQLSblOdm As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sSQLSblOdm = "SELECT SablonDetay.*, SablonTemp.KolonAciklama, SablonTemp.Genislik, SablonTemp.VeriTipi, SablonTemp.Uzunluk AS UzunlukTmp"
        sSQLSblOdm += " FROM (Sablon INNER JOIN SablonDetay ON Sablon.SablonRef = SablonDetay.SablonRef)"
        sSQLSblOdm += " INNER JOIN SablonTemp ON (SablonDetay.KolonAdi = SablonTemp.KolonAdi) AND (Sablon.SablonYeri = SablonTemp.SablonYeri)"
        sSQLSblOdm += " WHERE Sablon.SablonRef = " & pSblRef
        sSQLSblOdm += " ORDER BY SablonDetay.SiraNo"


        ' Fill would merge rows into an existing SablonOdeme table, so the old table is removed
        ' first. It is the only table this dataset holds, so a table count above 0 means it
        ' exists.
        If dsSblOdm.Tables.Count > 0 Then
            dsSblOdm.Tables.Remove("SablonOdeme")
        End If
        dadSblOdm = New OleDbDataAdapter(sSQLSblOdm, cnn)
        dadSblOdm.Fill(dsSblOdm, "SablonOdeme")

        dadSblOdm.Dispose()
        cnn.Close()

        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Recreates Odeme with eight fixed columns, then adds one column per template row, named by
    ''' KolonAdi and typed by Type.GetType of VeriTipi. VeriTipi must therefore be a full type name
    ''' such as System.Double.
    ''' </summary>
    Private Sub dsOdm_Yarat()

        ' Removing the table and adding it again restarts UKod at 1. The UKod filters in the ref
        ' update methods depend on this.
        If dsOdm.Tables.Count > 0 Then
            dsOdm.Tables.Remove("Odeme")
        End If
        dsOdm.Tables.Add("Odeme")
        With dsOdm.Tables("Odeme")
            .Columns.Add("UKod", System.Type.GetType("System.Int32"))
            .Columns("UKod").AutoIncrement = True
            .Columns("UKod").AutoIncrementSeed = 1
            .Columns("UKod").AutoIncrementStep = 1
            .Columns.Add("Hata", System.Type.GetType("System.Boolean"))
            .Columns.Add("OdemeRef", System.Type.GetType("System.Int32"))
            .Columns.Add("OdemeDetayRef", System.Type.GetType("System.Int32"))
            .Columns.Add("SaticiRef", System.Type.GetType("System.Int32"))
            .Columns.Add("HesapRef", System.Type.GetType("System.Int32"))
            .Columns.Add("SaticiVar", System.Type.GetType("System.String"))
            .Columns.Add("HesapVar", System.Type.GetType("System.String"))

            Dim i As Integer = 0
            ' Template columns follow the fixed ones in SiraNo order. lvOdemeFormat_1 adds its
            ' headers in that same order.
            For count As Integer = 0 To dsSblOdm.Tables("SablonOdeme").Rows.Count - 1
                .Columns.Add(dsSblOdm.Tables("SablonOdeme").Rows.Item(i).Item("KolonAdi").ToString, Type.GetType(dsSblOdm.Tables("SablonOdeme").Rows.Item(i).Item("VeriTipi").ToString))
                i = i + 1
            Next
        End With
    End Sub
    ''' <summary>
    ''' Compares only the first line's field count with the template's row count. A six-column
    ''' template accepts a first line such as a;b;c;d;e;f. Later lines are not checked here, and any
    ''' read error returns False.
    ''' </summary>
    Private Function sablonDosyaKontrolu() As Boolean
        Dim d As New StreamReader(txtDosya.Text, System.Text.Encoding.Default)

        Try
            Dim kolon() As String = Split(d.ReadLine, ayirac)
            If kolon.Length = dsSblOdm.Tables("SablonOdeme").Rows.Count Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        Finally
            d.Close()
        End Try
    End Function
    ''' <summary>
    ''' Turns every file line into one Odeme row by splitting it on ayirac and taking the fields by
    ''' position in template order. Extra fields are ignored. A line with fewer fields throws: the
    ''' rows added before it stay, the stream is closed and the exception goes to the caller.
    ''' </summary>
    Private Sub dsOdm_Doldur()
        Dim sd As Integer
        Dim drOdeme As DataRow

        sd = 0
        Dim colsd As Integer = 0

        'Dosyadan okunacak ve Odeme DataTable'ı içine yazılacak
        Dim sStrm As New StreamReader(txtDosya.Text, System.Text.Encoding.Default)
        Try
        Do While sStrm.Peek >= 0
            Dim sRead As String = sStrm.ReadLine
            Dim kolon() As String = Split(sRead, ayirac)
            drOdeme = dsOdm.Tables("Odeme").NewRow
            Dim t As DataTable
            t = dsSblOdm.Tables("SablonOdeme")
            Dim sFld As String
            For colsd = 0 To t.Rows.Count - 1
                ' Each field goes through fnc_Leftim with the template's UzunlukTmp and is then
                ' trimmed. Columns whose name contains Tutar also pass through tutarFormatla.
                sFld = Trim(fnc_Leftim(kolon(colsd).ToString, t.Rows(colsd).Item("UzunlukTmp").ToString))
                If t.Rows(colsd).Item("KolonAdi").ToString.Contains("Tutar") Then
                    sFld = tutarFormatla(sFld)
                End If

                ' A DateTime cell is set only when IsDate accepts the text, so a bad date stays
                ' DBNull for dsOdm_Kontrol to catch. Any other non-numeric type keeps the text as
                ' it is.
                Select Case t.Rows(colsd).Item("VeriTipi")
                    Case "System.DateTime"
                        If IsDate(sFld) Then
                            drOdeme(t.Rows(colsd).Item("KolonAdi").ToString) = sFld
                        End If

                    Case "System.Int32", "System.Int16", "System.Double"

                        If IsNothing(sFld) Or IsDBNull(sFld) Then
                            drOdeme(t.Rows(colsd).Item("KolonAdi").ToString) = 0
                        Else
                            ' The comma is turned into a dot because Val reads only a dot as the
                            ' decimal mark: "12,50" becomes "12.50", which gives 12.5.
                            drOdeme(t.Rows(colsd).Item("KolonAdi").ToString) = n2d(Val(Replace(sFld, ",", ".")))
                        End If

                    Case Else
                        If IsNothing(sFld) Or IsDBNull(sFld) Then
                            drOdeme(t.Rows(colsd).Item("KolonAdi").ToString) = ""
                        Else
                            drOdeme(t.Rows(colsd).Item("KolonAdi").ToString) = sFld
                        End If
                End Select

            Next
            t = Nothing

            dsOdm.Tables("Odeme").Rows.Add(drOdeme)
            sd = sd + 1
        Loop

        Finally
            sStrm.Close()
        End Try
        sStrm = Nothing
    End Sub
    'Dosyadan okunacak odemeleri içine yazılacak datatable'ea sistem tarafında kullanılacak alanlar eklenecek
    Private Sub dsOdm_AlanEkle()
        Dim dadSbl As OleDbDataAdapter
        Dim cnn As New OleDbConnection
        Dim dsSysOdm As New DataSet
        Dim sSQL As String
        Dim lp As Integer
        Dim ex As Exception

        ' Selects the SablonTemp columns flagged Zorunlu_Sistem = 1 for Odeme, in SiraNo order.
        ' They are appended after the template columns.
        sSQL = "SELECT * FROM SablonTemp WHERE SablonYeri = " & SablonYeri.Odeme & " AND Zorunlu_Sistem = 1" & " ORDER BY SiraNo"

        cnn.ConnectionString = cnnStr
        cnn.Open()

        dadSbl = New OleDbDataAdapter(sSQL, cnn)
        dadSbl.Fill(dsSysOdm, "SablonSistem")

        With dsOdm.Tables("Odeme")
            For lp = 0 To dsSysOdm.Tables("SablonSistem").Rows.Count - 1
                Try
                    ' A column the template already added makes Columns.Add throw a duplicate name
                    ' error. That error is swallowed here, so the column keeps the template's type
                    ' and position.
                    .Columns.Add(dsSysOdm.Tables("SablonSistem").Rows.Item(lp).Item("KolonAdi").ToString, Type.GetType(dsSysOdm.Tables("SablonSistem").Rows.Item(lp).Item("VeriTipi").ToString))
                Catch ex
                End Try
            Next
        End With

        dsSysOdm.Dispose()
        dadSbl.Dispose()
        cnn.Close()
        cnn = Nothing

    End Sub
    ''' <summary>
    ''' Checks and completes every Odeme row against the database: supplier, bank, branch, account,
    ''' currency, amount, tax and identity numbers, and payment date. Derived values are written
    ''' back into the row. Hata is set when any check fails, which keeps the row from being stored
    ''' and gives it icon 0 in the list.
    ''' </summary>
    Private Sub dsOdm_Kontrol()
        Dim sBankaAd As String
        Dim lBankaKod As Long
        Dim lDovizRef As Integer
        Dim sSubeAd As String
        Dim drOdm As DataRow
        Dim ix As Integer
        Dim sHesapTx As String
        Dim lSubeKod, lHesapRef As Long
        Dim lStcRef As Long
        Dim sSbHsp As String
        Dim sTCKimlikNo As String
        Dim sVergiNo As String
        Dim dTutar As Double
        Dim sAd As String
        Dim sRefBilgi As String
        Dim sTarih As String

        Dim bHata As Boolean = False
        Dim bHesapHata As Boolean = False


        sBankaAd = ""
        sSubeAd = ""
        sHesapTx = ""
        ' Each step appends a timestamp to sXX, so the text grows by one entry per step for every
        ' row. It is shown in TextBox1 once the loop ends.
        Dim sXX As String = ""

        With dsOdm.Tables("Odeme")
            For ix = 0 To .Rows.Count - 1
                sXX = sXX & "1: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"
                ' Per-row state is reset because a value left from the previous row would
                ' otherwise feed the lookups below.
                bHata = False
                bHesapHata = False
                lBankaKod = 0
                sBankaAd = ""
                lSubeKod = 0
                sSubeAd = ""
                sHesapTx = ""
                lDovizRef = 0
                dTutar = 0
                lStcRef = 0
                lHesapRef = 0


                ' A positive result means the file's SaticiCode is already a known supplier. Zero
                ' or less takes the unknown-supplier branch.
                lStcRef = saticiRefVer_Imp(.Rows(ix).Item("SaticiCode"), "SaticiCode")
                ' Columns.Add with only a name creates a String column. These five columns are
                ' added on the first row when neither the template nor the system columns supply
                ' them, because the steps below read and write them.
                If Not dsOdm.Tables("Odeme").Columns.Contains("Unvan") Then
                    dsOdm.Tables("Odeme").Columns.Add("Unvan")
                End If
                If Not dsOdm.Tables("Odeme").Columns.Contains("Hesap") Then
                    dsOdm.Tables("Odeme").Columns.Add("Hesap")
                End If
                If Not dsOdm.Tables("Odeme").Columns.Contains("BankaKod") Then
                    dsOdm.Tables("Odeme").Columns.Add("BankaKod")
                End If
                If Not dsOdm.Tables("Odeme").Columns.Contains("SubeKod") Then
                    dsOdm.Tables("Odeme").Columns.Add("SubeKod")
                End If
                If Not dsOdm.Tables("Odeme").Columns.Contains("DovizRef") Then
                    dsOdm.Tables("Odeme").Columns.Add("DovizRef")
                End If

                ' For a known supplier, the stored code and Unvan are written over the file's
                ' values, and the row is marked Var.
                If lStcRef > 0 Then
                    .Rows(ix).Item("SaticiVar") = "Var"
                    .Rows(ix).Item("SaticiRef") = lStcRef
                    .Rows(ix).Item("SaticiCode") = saticiCodeVer_Imp(lStcRef)
                    .Rows(ix).Item("Unvan") = saticiUnvanVer_Imp(lStcRef)

                    'Satıcı DB'de var ise ve hesap bilgileri girilmemis ise DB'deki hesap bilgileri alınacak
                    If IsDBNull(.Rows(ix).Item("BankaKod")) Then
                        .Rows(ix).Item("BankaKod") = "0"
                    End If
                    If IsDBNull(.Rows(ix).Item("Hesap")) Then
                        .Rows(ix).Item("Hesap") = "0"
                    End If
                    If IsDBNull(.Rows(ix).Item("SubeKod")) Then
                        .Rows(ix).Item("SubeKod") = "0"
                    End If
                    If IsDBNull(.Rows(ix).Item("DovizRef")) Then
                        .Rows(ix).Item("DovizRef") = "0"
                    End If
                    ' DBNull bank, account, branch and currency cells were first set to "0".
                    ' saticiHspVerDefault then receives those cells together with the supplier
                    ' ref.
                    saticiHspVerDefault(lStcRef, .Rows(ix).Item("BankaKod"), .Rows(ix).Item("Hesap"), .Rows(ix).Item("SubeKod"), .Rows(ix).Item("DovizRef"))
                Else
                    'Satıcı kodu eksik ise, ad bilgisinide kontrol ediyoruz 
                    Try
                        ' For an unknown supplier, the row is an error when the code is empty or
                        ' Unvan is DBNull or empty. Any exception during this test also marks an
                        ' error. SaticiRef 0 later tells the save loop to insert the supplier.
                        If .Rows(ix).Item("SaticiCode") = "" Or IsDBNull(.Rows(ix).Item("Unvan")) Or .Rows(ix).Item("Unvan") = "" Then
                            bHata = True
                        End If
                    Catch ex As Exception
                        bHata = True
                    End Try
                    .Rows(ix).Item("SaticiRef") = 0 'Satıcı kodu okunan programda yok
                End If
                sXX = sXX & "2: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"
                Try
                    ' For TR accounts the bank code is taken from the account text. Other accounts
                    ' take BankaKod from the file only when bankaVarmi returns True for it;
                    ' otherwise lBankaKod stays 0.
                    If fnc_Leftim(.Rows(ix).Item("Hesap").ToString, 2) = "TR" Then
                        ' Mid takes characters 5 to 9, and assigning them to a Long converts them:
                        ' "00046" becomes 46. Non-numeric text throws and falls into the Catch.
                        lBankaKod = Mid(.Rows(ix).Item("Hesap").ToString, 5, 5)
                        sBankaAd = bankaAdVer(lBankaKod)
                    Else
                        If bankaVarmi(n2l(.Rows(ix).Item("BankaKod").ToString)) Then
                            lBankaKod = .Rows(ix).Item("BankaKod").ToString
                            sBankaAd = bankaAdVer(lBankaKod)
                        End If
                    End If

                    ' BankaAd exists only when the template or system columns supply it. Writing
                    ' to a missing column throws, and that is ignored.
                    Try
                        .Rows(ix).Item("BankaAd") = sBankaAd
                    Catch ex As Exception
                    End Try
                    ' A bank code of zero or less flags the account and stores 0. The Catch below
                    ' does the same for any conversion or lookup error.
                    If lBankaKod <= 0 Then
                        bHesapHata = True
                        .Rows(ix).Item("BankaKod") = 0
                    Else
                        .Rows(ix).Item("BankaKod") = lBankaKod
                    End If
                Catch ex As Exception
                    bHesapHata = True
                    .Rows(ix).Item("BankaKod") = 0
                End Try
                sXX = sXX & "3: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"

                Try
                    ' The branch is read from characters 11 to 14 of the account only for a TR
                    ' account of bank 46; for example, "0123" gives branch 123. Other rows take
                    ' SubeKod from the file when subeVarmi returns True for that bank and branch.
                    If fnc_Leftim(.Rows(ix).Item("Hesap").ToString, 2) = "TR" AndAlso lBankaKod = 46 Then
                        lSubeKod = Mid(.Rows(ix).Item("Hesap").ToString, 11, 4)
                        sSubeAd = subeAdVer(lBankaKod, lSubeKod)
                    Else
                        If subeVarmi(lBankaKod, n2l(.Rows(ix).Item("SubeKod").ToString)) Then
                            lSubeKod = .Rows(ix).Item("SubeKod").ToString
                            sSubeAd = subeAdVer(lBankaKod, lSubeKod)
                        End If
                    End If

                    Try
                        .Rows(ix).Item("SubeAd") = sSubeAd
                    Catch ex As Exception

                    End Try

                    If lSubeKod <= 0 Then
                        bHesapHata = True
                        .Rows(ix).Item("SubeKod") = 0
                    Else
                        .Rows(ix).Item("SubeKod") = lSubeKod
                    End If
                Catch ex As Exception
                    bHesapHata = True
                    .Rows(ix).Item("SubeKod") = 0
                End Try
                sXX = sXX & "4: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"

                Try
                    ' A TR value has its spaces removed and must pass IbanKontrol; otherwise it
                    ' becomes empty.
                    If fnc_Leftim(.Rows(ix).Item("Hesap").ToString, 2) = "TR" Then
                        sHesapTx = Replace(.Rows(ix).Item("Hesap").ToString.Trim.ToString, " ", "")
                        If Not IbanKontrol(sHesapTx) Then sHesapTx = ""

                        If sHesapTx <> "" Then
                            ' A value that passes clears bHesapHata, so bank or branch errors
                            ' flagged above no longer count for this row.
                            bHesapHata = False
                            ' Mid returns text and lBankaKod is a Long, so "00046" and 46 compare
                            ' equal numerically. Only a different code causes the bank name and
                            ' the branch to be derived again from the cleaned value.
                            If Mid(sHesapTx, 5, 5) <> lBankaKod Then
                                lBankaKod = Mid(sHesapTx, 5, 5)
                                'Banka Ad
                                sBankaAd = bankaAdVer(lBankaKod)

                                .Rows(ix).Item("BankaKod") = lBankaKod
                                Try
                                    .Rows(ix).Item("BankaAd") = sBankaAd
                                Catch ex As Exception
                                End Try


                                If Mid(sHesapTx, 5, 5) = 46 Then  'GETCO şube kodlarını içermiyor.46 içerdiğine göre öncesiyle birlikte 4 lü alarak arşiv funcunu gönderiyorum
                                    ' Characters 11 to 14 give the branch for bank 46 only. Any
                                    ' other bank gets branch 0 and an empty branch name.
                                    lSubeKod = Mid(sHesapTx, 11, 4)
                                    'Şube Ad
                                    sSubeAd = subeAdVer(lBankaKod, lSubeKod)
                                Else
                                    lSubeKod = 0
                                    sSubeAd = ""
                                End If

                                .Rows(ix).Item("SubeKod") = lSubeKod
                                Try
                                    .Rows(ix).Item("SubeAd") = sSubeAd
                                Catch ex As Exception
                                End Try

                            End If
                        End If
                    Else
                        ' Non-TR accounts keep what fnc_Leftim returns for 7 characters of the n2d
                        ' result when the bank is 46, and for 18 characters of the raw text
                        ' otherwise.
                        If lBankaKod = 46 Then
                            sHesapTx = fnc_Leftim(n2d(.Rows(ix).Item("Hesap").ToString), 7)
                        Else
                            sHesapTx = fnc_Leftim(.Rows(ix).Item("Hesap").ToString, 18)
                        End If
                    End If

                    ' The result is written back to Hesap. A TR value that failed IbanKontrol is
                    ' therefore stored as empty and flags the row, and so does "0", the
                    ' placeholder set above for known suppliers.
                    .Rows(ix).Item("Hesap") = sHesapTx
                    If sHesapTx = "" OrElse sHesapTx = "0" Then bHesapHata = True
                Catch ex As Exception
                    bHesapHata = True
                End Try
                sXX = sXX & "5: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"

                Try
                    ' For a TR account of bank 46, the currency comes from characters 15 to 17
                    ' through dovizKodagoreRefVer. Otherwise the DovizRef text is looked up with
                    ' dovizKodVer, and then with dovizKodVer_Int when the first returns -1.
                    If fnc_Leftim(sHesapTx, 2) = "TR" AndAlso Mid(sHesapTx, 5, 5) = 46 Then
                        lDovizRef = dovizKodagoreRefVer(n2l(Mid(sHesapTx, 15, 3)))
                    Else
                        lDovizRef = dovizKodVer(.Rows(ix).Item("DovizRef").ToString)
                        If lDovizRef = -1 Then lDovizRef = dovizKodVer_Int(.Rows(ix).Item("DovizRef").ToString)
                    End If

                    ' Any currency other than the one aktifDovizRefVer returns becomes -1, so only
                    ' that one currency passes. For a failing currency the cell is emptied and the
                    ' row flagged. An exception instead leaves 0, and this step sets no flag.
                    If lDovizRef <> aktifDovizRefVer() Then
                        lDovizRef = -1
                    End If


                    If lDovizRef < 0 Then
                        .Rows(ix).Item("DovizRef") = ""
                        bHesapHata = True
                    End If
                Catch ex As Exception
                    'Döviz kodu bos ise, bankanın desteklediği dovizlerin hepsini db'deki relation tablosundan bankaya göre alan bir dataset'te mi var onu kontrol etmeli!!!
                    lDovizRef = 0
                End Try
                If lDovizRef < 0 Then bHesapHata = True

                sXX = sXX & "6: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"

                ' The amount uses the same comma-to-dot form for Val: "12,50" becomes 12.5. A
                ' negative amount is stored as 0 and flags the row. Zero is accepted.
                dTutar = n2d(Val(Replace(.Rows(ix).Item("Tutar").ToString, ",", ".")))
                If dTutar < 0 Then
                    .Rows(ix).Item("Tutar") = 0
                    bHata = True
                Else
                    .Rows(ix).Item("Tutar") = dTutar
                End If

                sXX = sXX & "7: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"
                Try
                    sVergiNo = .Rows(ix).Item("VergiNo").ToString
                    ' Val drops leading zeros, so the value is also compared with its ten-digit
                    ' zero-padded form and "0123456789" passes. An empty value passes and a missing
                    ' column is ignored. The next step checks TCKimlikNo for 11 digits.
                    If Not sVergiNo = "" And Not Val(sVergiNo).ToString.Length = 10 And Not Val(sVergiNo).ToString("0000000000") = sVergiNo Then
                        bHata = True
                    End If
                Catch ex As Exception
                End Try

                sXX = sXX & "8: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"
                Try
                    sTCKimlikNo = .Rows(ix).Item("TCKimlikNo").ToString
                    ' TCKimlikNo passes when it is empty or when Val of it has 11 digits. For
                    ' example, "12345678901" passes and "123" is flagged. A missing column throws,
                    ' and that is ignored.
                    If Not sTCKimlikNo = "" And Not Val(sTCKimlikNo).ToString.Length = 11 Then
                        bHata = True
                    End If
                Catch ex As Exception
                End Try

                sXX = sXX & "9: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"
                Try
                    ' A missing date becomes today's date, even when today is a weekend day,
                    ' because the weekend test runs only for dates that came from the file. A
                    ' value that is not a date becomes DBNull.
                    If IsDBNull(.Rows(ix).Item("OdemeTarih")) OrElse IsNothing(.Rows(ix).Item("OdemeTarih")) Then
                        .Rows(ix).Item("OdemeTarih") = Date.Today
                    Else
                        If Not IsDate(.Rows(ix).Item("OdemeTarih")) Then
                            .Rows(ix).Item("OdemeTarih") = System.DBNull.Value
                        Else
                            'Tarihi kontrol ediyoruz
                            If Weekday(.Rows(ix).Item("OdemeTarih"), FirstDayOfWeek.Sunday) = 7 Or Weekday(.Rows(ix).Item("OdemeTarih"), FirstDayOfWeek.Sunday) = 1 Then
                                ' Weekday with FirstDayOfWeek.Sunday returns 1 for Sunday and 7
                                ' for Saturday. Weekend dates are therefore cleared, and the test
                                ' below flags them.
                                .Rows(ix).Item("OdemeTarih") = System.DBNull.Value
                            End If
                        End If
                    End If
                Catch ex As Exception
                    .Rows(ix).Item("OdemeTarih") = System.DBNull.Value
                End Try

                'Tarih Bos ise hata
                If IsNothing(.Rows(ix).Item("OdemeTarih")) Or IsDBNull(.Rows(ix).Item("OdemeTarih")) Then bHata = True

                sXX = sXX & "10: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"
                ' The account lookup uses the values derived above, not the raw file cells, and
                ' lStcRef is 0 for an unknown supplier. A positive result marks the account Var. A
                ' result of 0 tells the save loop to insert an account.
                lHesapRef = saticiHesapRefVer_Imp(lStcRef, lBankaKod, lSubeKod, sHesapTx, lDovizRef)
                If lHesapRef > 0 Then
                    .Rows(ix).Item("HesapVar") = "Var"
                    .Rows(ix).Item("HesapRef") = lHesapRef
                Else
                    'Satıcı Hesap kodu okunan programda yok
                    .Rows(ix).Item("HesapRef") = 0
                End If
                sXX = sXX & "11: " & DateTime.Now.ToString("dd.MM.yyyy hh:mm:ss:fff") + " -"

                ' Hata combines the supplier, amount, tax number, identity number and date errors
                ' with the account errors. Only rows with Hata False are stored.
                .Rows(ix).Item("Hata") = bHata Or bHesapHata

            Next
        End With
        TextBox1.Text = sXX

    End Sub
    ''' <summary>
    ''' ListView.Clear removes items and columns, so every redraw starts here. The seven headers
    ''' match the item text UKod and then the Odeme columns from OdemeRef to HesapVar.
    ''' </summary>
    Private Sub lvOdeme_Temizle()
        lvOdeme.Clear()

        lvOdeme.Columns.Add("Sıra No", 60, HorizontalAlignment.Right)
        lvOdeme.Columns.Add("Ödeme No", 70, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Ödeme Detay No", 100, HorizontalAlignment.Left)
        ' Width 0 hides the two ref columns but keeps them in place, so the later subitems stay
        ' aligned.
        lvOdeme.Columns.Add("Satıcı Ref", 0, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Hesap Ref", 0, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Satıcı Var", 70, HorizontalAlignment.Left)
        lvOdeme.Columns.Add("Hesap Var", 70, HorizontalAlignment.Left)
    End Sub
    ''' <summary>
    ''' Adds one header per template column in the order dsOdm_Yarat used, with Genislik as the
    ''' width and the alignment chosen by VeriTipi. With no template selected it returns before
    ''' clearing, and the list stays as it was.
    ''' </summary>
    Private Sub lvOdemeFormat_1()
        If IsNothing(cbSablon.SelectedValue) Then Exit Sub
        lvOdeme_Temizle()

        Dim ix As Integer
        With dsSblOdm.Tables("SablonOdeme")
            For ix = 0 To .Rows.Count - 1
                Select Case .Rows(ix).Item("VeriTipi")
                    Case "System.Double"
                        lvOdeme.Columns.Add(.Rows(ix).Item("KolonAciklama").ToString, .Rows(ix).Item("Genislik"), HorizontalAlignment.Right)
                    Case "System.DateTime"
                        lvOdeme.Columns.Add(.Rows(ix).Item("KolonAciklama").ToString, .Rows(ix).Item("Genislik"), HorizontalAlignment.Center)
                    Case Else
                        lvOdeme.Columns.Add(.Rows(ix).Item("KolonAciklama").ToString, .Rows(ix).Item("Genislik"), HorizontalAlignment.Left)
                End Select
            Next
        End With
    End Sub
    ''' <summary>
    ''' Adds headers for the system columns the template does not already contain. It uses the same
    ''' filter and SiraNo order as dsOdm_AlanEkle, so the headers line up with the columns that
    ''' method added.
    ''' </summary>
    Private Sub lvOdemeFormat_2()
        Dim cnn As New OleDbConnection
        Dim dad As OleDbDataAdapter
        Dim ds As New DataSet
        Dim sSQL As String
        Dim i As Integer


        sSQL = "SELECT KolonAdi, KolonAciklama, VeriTipi, Genislik FROM SablonTemp"
        sSQL = sSQL & " WHERE SablonYeri = " & SablonYeri.Odeme
        sSQL += " AND Zorunlu_Sistem = 1"
        sSQL += " ORDER BY SiraNo"


        cnn.ConnectionString = cnnStr
        cnn.Open()

        dad = New OleDbDataAdapter(sSQL, cnn)
        dad.Fill(ds, "OdemeFormat")
        With ds.Tables("OdemeFormat")
            For i = 0 To .Rows.Count - 1
                If Not dsSblOdm_KolonVarmi(.Rows(i).Item("KolonAdi").ToString) Then
                    Select Case .Rows(i).Item("VeriTipi")
                        Case "System.Double"
                            lvOdeme.Columns.Add(.Rows(i).Item("KolonAciklama").ToString, .Rows(i).Item("Genislik"), HorizontalAlignment.Right)
                        Case "System.DateTime"
                            lvOdeme.Columns.Add(.Rows(i).Item("KolonAciklama").ToString, .Rows(i).Item("Genislik"), HorizontalAlignment.Center)
                        Case Else
                            lvOdeme.Columns.Add(.Rows(i).Item("KolonAciklama").ToString, .Rows(i).Item("Genislik"), HorizontalAlignment.Left)

                    End Select
                End If
            Next

        End With
        ds.Dispose()
        dad.Dispose()

        cnn.Close()
        cnn = Nothing
    End Sub
    ''' <summary>
    ''' Searches the template rows for an exact KolonAdi match. An empty template returns False.
    ''' </summary>
    Private Function dsSblOdm_KolonVarmi(ByVal pKolonAd As String) As Boolean

        Dim s As Integer
        With dsSblOdm.Tables("SablonOdeme")
            For s = 0 To .Rows.Count - 1
                If .Rows(s).Item("KolonAdi") = pKolonAd Then
                    Return True
                End If
            Next
        End With
        Return False
    End Function
    ''' <summary>
    ''' Writes one list item per Odeme row: UKod as the item text and every column from index 2 as a
    ''' subitem. Subitems line up with headers only when lvOdemeFormat_1 and lvOdemeFormat_2 ran
    ''' first, in that order.
    ''' </summary>
    Private Sub lvOdeme_Doldur(Optional ByVal pTip As Byte = 0)
        Dim c As Integer
        Dim s As Integer

        With dsOdm.Tables("Odeme")

            For c = 0 To .Rows.Count - 1
                lvOdeme.Items.Add(.Rows(c).Item("UKod").ToString)
                For s = 2 To .Columns.Count - 1
                    If IsNothing(.Rows(c).Item(s).ToString) Or IsDBNull(.Rows(c).Item(s).ToString) Then
                        lvOdeme.Items(c).SubItems.Add("")
                    Else
                        ' Dates use the short date form. Doubles use #,##0.00, so 1234.5 shows as
                        ' 1,234.50 under comma grouping.
                        If .Rows(c).Item(s).GetType Is System.Type.GetType("System.DateTime") Then
                            lvOdeme.Items(c).SubItems.Add(Format(.Rows(c).Item(s).ToString, "Short Date"))
                        ElseIf .Rows(c).Item(s).GetType Is System.Type.GetType("System.Double") Then
                            lvOdeme.Items(c).SubItems.Add(Format(n2d(.Rows(c).Item(s).ToString), "#,##0.00"))
                        Else
                            lvOdeme.Items(c).SubItems.Add(.Rows(c).Item(s).ToString)
                        End If
                    End If
                Next

                ' pTip 0 shows check results: icon 0 for rows marked Hata, 1 when a supplier or
                ' account ref is 0 and saving would create it, and 2 otherwise.
                If pTip = 0 Then
                    If .Rows(c).Item("Hata") Then
                        lvOdeme.Items(c).ImageIndex = 0
                    ElseIf .Rows(c).Item("SaticiRef") = 0 Or .Rows(c).Item("HesapRef") = 0 Then
                        lvOdeme.Items(c).ImageIndex = 1
                    Else
                        lvOdeme.Items(c).ImageIndex = 2
                    End If
                ElseIf pTip = 1 Then
                    ' pTip 1 shows save results: rows holding an OdemeDetayRef get icon 2, and the
                    ' rest get 0. Any exception from n2l also gives 0.
                    Try
                        If n2l(.Rows(c).Item("OdemeDetayRef")) > 0 Then
                            lvOdeme.Items(c).ImageIndex = 2
                        Else
                            lvOdeme.Items(c).ImageIndex = 0
                        End If
                    Catch ex As Exception
                        lvOdeme.Items(c).ImageIndex = 0
                    End Try
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the text can sit between quotes in the SQL that odemeAktar
    ''' builds: a'b becomes a''b. Convert.ToString turns DBNull and Nothing into an empty string.
    ''' </summary>
    Private Function sqlMetin(ByVal pDeger As Object) As String
        Return Replace(Convert.ToString(pDeger), "'", "''")
    End Function
    ''' <summary>
    ''' Stores every row not marked Hata, and also skips rows that would need a new supplier or
    ''' account when the matching check box is cleared. Each row adds a missing supplier, then a
    ''' missing account, then the payment detail, each with an optional approval entry and a log
    ''' row. One Odeme header with the count and total comes last. Statements run in one
    ''' transaction, so a failure stores nothing and the file's rows are read again.
    ''' </summary>
    Private Sub odemeAktar()
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim sSQL2 As String
        Dim sKolonVal As String
        Dim lOdemeRef, lOdmDtyRef, lStcRef, lStcHspRef As Long
        Dim dOdemeTarih As Date
        Dim rw As Integer
        Dim rwMx As Integer
        Dim kRes As Integer
        Dim lDovizRef As Integer
        Dim sNotVal As String
        Dim iTotalOperations As Integer = 0

        cnn.ConnectionString = cnnStr
        cnn.Open()
        cmd.CommandType = CommandType.Text
        cmd.Connection = cnn
        Dim trn As OleDbTransaction = Nothing
        Try
        trn = cnn.BeginTransaction()
        ' OleDb requires every command on a connection with an open transaction to carry that
        ' transaction. The single shared command is therefore bound before any statement runs.
        cmd.Transaction = trn
        ' lOdemeRef stays 0 until the first stored row, so the header number is taken once, and
        ' only when something is stored.
        lOdemeRef = 0
        lOdmDtyRef = 0
        lStcRef = 0
        lStcHspRef = 0
        Dim dTotalBody As Double = 0
        Dim iRecordCount As Integer = 0


        With dsOdm.Tables("Odeme")
            For rw = 0 To .Rows.Count - 1
                ' kRes starts from Hata: True converts to -1 and False to 0. Each skip condition
                ' below sets -1.
                kRes = .Rows(rw).Item("Hata")
                lStcRef = n2l(.Rows(rw).Item("SaticiRef"))
                lStcHspRef = n2l(.Rows(rw).Item("HesapRef"))
                If lStcRef = 0 And Not chkSatici.Checked Then kRes = -1 'hata

                If lStcHspRef = 0 And Not chkSaticiHesap.Checked Then kRes = -1 'hata
                ' A row that holds an OdemeDetayRef was stored by an earlier save on this table
                ' and is not stored twice.
                If .Rows(rw).Item("OdemeDetayRef").ToString <> "" Then kRes = -1
                ' Not on an Integer is bitwise. Not 0 is -1, which counts as True, so a row still
                ' at 0 is stored. Not -1 is 0, so a flagged row is skipped.
                If Not kRes Then
                    ' The header date is the last non-empty OdemeTarih among the stored rows.
                    If Not (IsNothing(.Rows(rw).Item("OdemeTarih")) Or IsDBNull(.Rows(rw).Item("OdemeTarih"))) Then
                        dOdemeTarih = .Rows(rw).Item("OdemeTarih")
                    End If

                    If lStcRef = 0 Then
                        lStcRef = SonnumVer("Satici")
                        ' sKolonVal follows the exact order of the Satici column list and is
                        ' reused for Satici_Log, which appends three log values. Adding a column
                        ' means changing both column lists and this string together.
                        sKolonVal = lStcRef & ", '" & sqlMetin(.Rows(rw).Item("SaticiCode")) & "', '" & sqlMetin(.Rows(rw).Item("Unvan")) & "',"
                        Try
                            sKolonVal = sKolonVal & " '" & sqlMetin(.Rows(rw).Item("TCKimlikNo")) & "',"
                        Catch ex As Exception
                            sKolonVal = sKolonVal & " '',"
                        End Try

                        Try
                            sKolonVal = sKolonVal & " '" & sqlMetin(.Rows(rw).Item("VergiNo")) & "',"
                        Catch ex As Exception
                            sKolonVal = sKolonVal & " '',"
                        End Try

                        sKolonVal = sKolonVal & " '', '99',"
                        sKolonVal = sKolonVal & " '', '', '', '', 0, '', '', 0, ''"
                        sKolonVal = sKolonVal & ", '" & Now.ToString & "', " & AKulRef

                        ' kRes is reused once the skip test is done. A positive approval result
                        ' stores the supplier as Onaylanmamis and adds an OnayHareket row that
                        ' carries the result in OnaySvyIst. Zero or less stores it as Onaylanmis.
                        kRes = onayKuralBak(0, 1, 1, 0)
                        If kRes > 0 Then
                            sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmamis
                        Else
                            sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmis
                        End If

                        sKolonVal = sKolonVal & ", 0"


                        sSQL = "INSERT INTO Satici ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                        sSQL = sSQL & " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi )"

                        cmd.CommandText = sSQL & " VALUES (" & sKolonVal & ")"
                        cmd.ExecuteNonQuery()

                        If kRes > 0 Then
                            sSQL2 = "INSERT INTO OnayHareket"
                            sSQL2 = sSQL2 & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                            sSQL2 = sSQL2 & " VALUES (0, " & OnayAlanlar.Satici & ", " & OnayIslemTip.Yeni & ", " & lStcRef & ", 0, CDate('" & Now & "'),"
                            sSQL2 = sSQL2 & " False, 0, " & kRes & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Now & "'), " & AKulRef.ToString & ")"
                            cmd.CommandText = sSQL2
                            cmd.ExecuteNonQuery()
                        End If

                        sNotVal = "INSERT INTO Satici_Log ( SaticiRef, SaticiCode, Unvan, TCKimlikNo, VergiNo, VergiDairesi, OdemeTipi, Tel, Fax, EmailAdres,"
                        sNotVal = sNotVal & " WebAdres, Sehir, Adres, Aciklama, SaticiGrupRef, Referans, SistemTarihi, KulRef, Onay, Silindi,"
                        sNotVal = sNotVal & " LogIslemRef, LogTarih, LogKulRef )"
                        sNotVal = sNotVal & " VALUES (" & sKolonVal & "," & cls_LogIslem._Yeni & ", CDate('" & Now & "'), " & AKulRef & ")"

                        cmd.CommandText = sNotVal
                        cmd.ExecuteNonQuery()


                        .Rows(rw).Item("SaticiRef") = lStcRef
                        .Rows(rw).Item("SaticiVar") = "<eklendi>"
                        ' Later rows with the same SaticiCode receive the new ref, so they reuse
                        ' this supplier.
                        dsOdm_StcRef_Upd(rw, lStcRef)

                    End If

                    If lStcHspRef = 0 Then
                        lStcHspRef = SonnumVer("SaticiHesap")

                        sKolonVal = lStcHspRef & ", " & lStcRef & ", " & .Rows(rw).Item("BankaKod").ToString & ", " & .Rows(rw).Item("SubeKod").ToString & ","
                        ' A value starting with TR is stored as HesapTip 1, with the text in
                        ' IbanNo and Hesap. Other values are stored as HesapTip 0, with the text
                        ' in HesapNo and Hesap. BankaKod and SubeKod go in unquoted, so they must
                        ' hold the numbers dsOdm_Kontrol left there.
                        If Mid(.Rows(rw).Item("Hesap").ToString, 1, 2) = "TR" Then
                            sKolonVal = sKolonVal & " 1, " & "'', '" & sqlMetin(.Rows(rw).Item("Hesap")) & "', '" & sqlMetin(.Rows(rw).Item("Hesap")) & "'"
                        Else
                            sKolonVal = sKolonVal & " 0, " & "'" & sqlMetin(.Rows(rw).Item("Hesap")) & "', '', '" & sqlMetin(.Rows(rw).Item("Hesap")) & "'"
                        End If

                        Try
                            ' The same two-step currency lookup as in dsOdm_Kontrol is used. An
                            ' exception writes currency 0.
                            lDovizRef = dovizKodVer(.Rows(rw).Item("DovizRef").ToString)
                            If lDovizRef = -1 Then lDovizRef = dovizKodVer_Int(.Rows(rw).Item("DovizRef").ToString)
                            sKolonVal = sKolonVal & ", " & lDovizRef & ", "

                        Catch ex As Exception
                            sKolonVal = sKolonVal & ", 0, "
                        End Try

                        sKolonVal = sKolonVal & AKulRef.ToString

                        kRes = onayKuralBak(0, 4, 1, 0)
                        If kRes > 0 Then
                            sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmamis
                        Else
                            sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmis
                        End If


                        sKolonVal = sKolonVal & ", 0, ''"

                        sSQL = "INSERT INTO SaticiHesap ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                        sSQL = sSQL & " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama )"

                        cmd.CommandText = sSQL & " VALUES (" & sKolonVal & ")"
                        ' A failed account insert is passed on, so the approval entry, log row and
                        ' HesapRef update below do not run.
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Throw
                        End Try

                        If kRes > 0 Then
                            sSQL2 = "INSERT INTO OnayHareket"
                            sSQL2 = sSQL2 & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                            sSQL2 = sSQL2 & " VALUES (0, " & OnayAlanlar.SaticiHesap & ", " & OnayIslemTip.Yeni & ", " & lStcHspRef & ", 0, CDate('" & Now & "'),"
                            sSQL2 = sSQL2 & " False, 0, " & kRes & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Now & "'), " & AKulRef.ToString & ")"
                            cmd.CommandText = sSQL2
                            cmd.ExecuteNonQuery()
                        End If

                        sNotVal = "INSERT INTO SaticiHesap_Log ( SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo,"
                        sNotVal = sNotVal & " IbanNo, Hesap, DovizRef, KulRef, Onay, Silindi, Aciklama, LogIslemRef, LogTarih, LogKulRef )"
                        sNotVal = sNotVal & " VALUES (" & sKolonVal & "," & cls_LogIslem._Yeni & ", CDate('" & Now & "'), " & AKulRef & ")"

                        cmd.CommandText = sNotVal
                        cmd.ExecuteNonQuery()

                        .Rows(rw).Item("HesapRef") = lStcHspRef
                        .Rows(rw).Item("HesapVar") = "<eklendi>"
                        ' Later rows with the same supplier, bank, account, currency and, for
                        ' non-TR accounts, branch receive this account ref.
                        dsOdm_StcHspRef_Upd(rw, lStcHspRef)

                    End If

                    ' Each stored row gets its own detail number, and all of them share one header
                    ' ref.
                    If lOdemeRef = 0 Then lOdemeRef = SonnumVer("Odeme")
                    lOdmDtyRef = SonnumVer("OdemeDetay")

                    sKolonVal = lOdmDtyRef & ", " & lOdemeRef & ", " & lStcRef & ", " & .Rows(rw).Item("BankaKod").ToString & ", " & .Rows(rw).Item("SubeKod").ToString & ","

                    If Mid(.Rows(rw).Item("Hesap"), 1, 2) = "TR" Then
                        sKolonVal = sKolonVal & " 1, " & "'', '" & sqlMetin(.Rows(rw).Item("Hesap")) & "', '" & sqlMetin(.Rows(rw).Item("Hesap")) & "'"
                    Else
                        sKolonVal = sKolonVal & " 0, " & "'" & sqlMetin(.Rows(rw).Item("Hesap")) & "', '', '" & sqlMetin(.Rows(rw).Item("Hesap")) & "'"
                    End If

                    Try
                        lDovizRef = dovizKodVer(.Rows(rw).Item("DovizRef").ToString)
                        If lDovizRef = -1 Then lDovizRef = dovizKodVer_Int(.Rows(rw).Item("DovizRef").ToString)
                        sKolonVal = sKolonVal & ", " & lDovizRef & ", "

                    Catch ex As Exception
                        sKolonVal = sKolonVal & ", 0, "

                    End Try
                    ' The amount is written as quoted text after the comma-to-dot change and Val.
                    ' For example, 12,5 becomes '12.5'.
                    sKolonVal = sKolonVal & "'" & Val(Replace(.Rows(rw).Item("Tutar"), ",", ".")) & "'"
                    sKolonVal = sKolonVal & ", '99'"
                    Try
                        sKolonVal = sKolonVal & ", '', '" & sqlMetin(.Rows(rw).Item("SatirAciklama")) & "'"
                    Catch ex As Exception
                        sKolonVal = sKolonVal & ", '', ''"
                    End Try

                    ' Approval for the detail depends on the firm and this row's amount.
                    kRes = onayKuralBak(AFirmaRef, 3, 1, .Rows(rw).Item("Tutar"))
                    If kRes > 0 Then
                        sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmamis
                    Else
                        sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmis
                    End If

                    sKolonVal = sKolonVal & ", 0, '0'"


                    sSQL = "INSERT INTO OdemeDetay ( OdemeDetayRef, OdemeRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo,"
                    sSQL = sSQL & " Hesap, DovizRef, Tutar, OdemeTipi, RefBilgi, SatirAciklama, Onay, Silindi, Akibet )"

                    cmd.CommandText = sSQL & " VALUES (" & sKolonVal & ")"
                    cmd.ExecuteNonQuery()

                    If kRes > 0 Then
                        sSQL2 = "INSERT INTO OnayHareket"
                        sSQL2 = sSQL2 & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        sSQL2 = sSQL2 & " VALUES (" & AFirmaRef & ", " & OnayAlanlar.OdemeDetay & ", " & OnayIslemTip.Yeni & ", " & lOdmDtyRef & ", 0, CDate('" & Now & "'),"
                        sSQL2 = sSQL2 & " False, 0, " & kRes & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Now & "'), " & AKulRef.ToString & ")"
                        cmd.CommandText = sSQL2
                        cmd.ExecuteNonQuery()
                    End If

                    sNotVal = "INSERT INTO OdemeDetay_Log ( OdemeDetayRef, OdemeRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, IbanNo,"
                    sNotVal = sNotVal & " Hesap, DovizRef, Tutar, OdemeTipi, RefBilgi, SatirAciklama, Onay, Silindi, Akibet, LogIslemRef, LogTarih, LogKulRef )"
                    sNotVal = sNotVal & " VALUES (" & sKolonVal & "," & cls_LogIslem._Yeni & ", CDate('" & Now & "'), " & AKulRef & ")"

                    cmd.CommandText = sNotVal
                    cmd.ExecuteNonQuery()

                    ' The header total and count cover only stored rows. Setting OdemeDetayRef
                    ' marks the row as stored, both for the skip test and for lvOdeme_Doldur(1).
                    dTotalBody += .Rows(rw).Item("Tutar")
                    iRecordCount += 1
                    .Rows(rw).Item("OdemeDetayRef") = lOdmDtyRef

                End If

            Next

        End With

        ' The header is written only when at least one row was stored. It takes the firm, branch,
        ' currency, account type and account from AFirmaRef, ASubeKod, ADovizRef, AHesapTipRef and
        ' AHesap.
        If lOdemeRef <> 0 Then
            sKolonVal = lOdemeRef & ", '" & dOdemeTarih.ToString & "', " & AFirmaRef & ", " & ASubeKod & ", " & ADovizRef
            sKolonVal = sKolonVal & ", " & AHesapTipRef & ", '" & sqlMetin(AHesap) & "', " & AKulRef & ", '', ''"
            sKolonVal = sKolonVal & ", '" & Now.ToString & "'"
            ' Approval for the header depends on the firm and the stored total.
            kRes = onayKuralBak(AFirmaRef, 2, 1, dTotalBody)
            If kRes > 0 Then
                sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmamis
            Else
                sKolonVal = sKolonVal & ", " & cls_Onay.Onaylanmis
            End If

            ' Replace first turns dTotalBody into text in the current culture. A total of 1234.5
            ' written as "1234,5" becomes "1234.5", and Val gives 1234.5.
            sKolonVal = sKolonVal & ", 0, " & iRecordCount & ", '" & Val(Replace(dTotalBody, ",", ".")) & "'"

            sSQL = "INSERT INTO Odeme ( OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, HesapTip, Hesap, KulRef,"
            sSQL = sSQL & " DosyaAd, Aciklama, SistemTarihi, Onay, Silindi, Adet, Tutar )"

            cmd.CommandText = sSQL & " VALUES (" & sKolonVal & ")"
            cmd.ExecuteNonQuery()

            If kRes > 0 Then
                sSQL2 = "INSERT INTO OnayHareket"
                sSQL2 = sSQL2 & " (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali, OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                sSQL2 = sSQL2 & " VALUES (" & AFirmaRef & ", " & OnayAlanlar.Odeme & ", " & OnayIslemTip.Yeni & ", " & lOdemeRef & ", 0, CDate('" & Now & "'),"
                sSQL2 = sSQL2 & " False, 0, " & kRes & ", 0, " & OnayDrmlar.OnayBekliyor & ", CDate('" & Now & "'), " & AKulRef.ToString & ")"
                cmd.CommandText = sSQL2
                cmd.ExecuteNonQuery()
            End If

            sNotVal = "INSERT INTO Odeme_Log ( OdemeRef, OdemeTarih, FirmaRef, SubeKod, DovizRef, HesapTip, Hesap, KulRef,"
            sNotVal = sNotVal & " DosyaAd, Aciklama, SistemTarihi, Onay, Silindi, Adet, Tutar, LogIslemRef, LogTarih, LogKulRef )"
            sNotVal = sNotVal & " VALUES (" & sKolonVal & "," & cls_LogIslem._Yeni & ", CDate('" & Now & "'), " & AKulRef & ")"

            cmd.CommandText = sNotVal
            cmd.ExecuteNonQuery()

            ' Stored rows receive the header ref only once the header insert has run.
            dsOdm_NoUpd(lOdemeRef)
        End If

        ' All inserts of this save become visible together only here.
        trn.Commit()
        Catch
            ' Rollback discards the inserts, but the in-memory rows already hold refs, "<eklendi>"
            ' marks and OdemeDetayRef values from this attempt. Rebuilding from the file clears
            ' them before the exception goes on to btnKaydet_Click.
            If trn IsNot Nothing Then trn.Rollback()
            dsOdm_Yarat()
            dsOdm_Doldur()
            dsOdm_AlanEkle()
            dsOdm_Kontrol()
            Throw
        Finally
            ' The command and connection are released whether the save succeeded or not.
            cmd.Dispose()
            cnn.Close()
        End Try
        cnn = Nothing
    End Sub

#Region " Non-Visual Ctrls"
    ''' <summary>
    ''' Builds the supplier and account lists and applies permissions. Templates load last, since
    ''' selecting one raises SelectedValueChanged. Any error is shown and logged.
    ''' </summary>
    Private Sub frmOdeme_Delimited_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The registration lets other forms find this one; the Disposed handler clears it
            ' again.
            cls_Forms.fOdm_delimited = Me
            SaticiHesapListeOlustur()
            SaticiListeOlustur()
            yetkiIslem()
            cbSablon_Doldur()

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmOdeme_Delimited_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "NOVA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub

    Private Sub frmOdeme_Delimited_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fOdm_delimited = Nothing
    End Sub

    ''' <summary>
    ''' Sets the save button caption for the chosen mode and asks for a file with "All files"
    ''' preselected, since FilterIndex counts from 1. On OK it reruns the template handler, so the
    ''' new file is read and checked at once.
    ''' </summary>
    Private Sub btnDosya_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDosya.Click
        Try
            ErrorProvider1.Dispose()
            If rbFixed.Checked Then
                btnKaydet.Text = "İleri>>"
            Else
                btnKaydet.Text = "Kaydet"
            End If
            Dim o As New OpenFileDialog
            o.RestoreDirectory = True
            o.Filter = "txt files (*.txt)|*.txt|Excel files (*.xls)|*.xls|All files (*.*)|*.*"
            o.FilterIndex = 3

            If o.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtDosya.Text = o.FileName.ToString
                o.Reset()
                cbSablon_SelectedValueChanged(sender, e)
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnDosya_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "NOVA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The file must exist first. In delimited mode the separator must not be empty and the user
    ''' must confirm. odemeAktar then stores the rows, and the list is rebuilt with pTip 1 to mark
    ''' stored rows. Fixed mode hands over to the fixed-width form.
    ''' </summary>
    Private Sub btnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaydet.Click
        Try
            ErrorProvider1.Dispose()

            If Not dosyaVarmi(txtDosya.Text) Then
                MessageBox.Show("Lütfen önce geçerli bir dosya seçiniz", "NOVA İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If rbDelim.Checked Then
                If ayirac = "" Then
                    MessageBox.Show("Lütfen Ayıraç belirtiniz", "NOVA İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If MessageBox.Show("Seçtiğiniz dosya kaydedilecek" & vbCr & "Devam etmek istiyor musunuz?", "NOVA İLETİ - DİKKAT", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub

                End If

                odemeAktar()
                lvOdemeFormat_1()
                lvOdemeFormat_2()
                lvOdeme_Doldur(1)
            Else
                Try
                    ' Activates an open fixed-width form. When none is registered, the access
                    ' throws, and the Catch opens a new maximized child form with the file path.
                    If cls_Forms.fOdm_fixed.Name <> "" Then cls_Forms.fOdm_fixed.Activate()
                Catch ex As Exception
                    Dim frm As New GARDAVAN.frmOdeme_Fixed
                    frm.MdiParent = cls_Forms.fAna
                    frm.Location = New Point(0, 0)
                    frm.WindowState = FormWindowState.Maximized
                    frm.file_path = txtDosya.Text
                    frm.Show()
                End Try

            End If
            ' Shown after either branch when nothing threw. An error from odemeAktar skips it and
            ' ends in the Catch below.
            MessageBox.Show("Ödeme yükleme tamamlandı.", "NOVA İLETİ - BİLGİ")

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnKaydet_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "NOVA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try

    End Sub
    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Delimited mode enables the separator group and saves directly.
    ''' </summary>
    Private Sub rbDelim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDelim.CheckedChanged
        gbAyirac.Enabled = True
        btnKaydet.Text = "Kaydet"

    End Sub
    ''' <summary>
    ''' Fixed mode disables the separator group and moves on to another form instead of saving.
    ''' </summary>
    Private Sub rbFixed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFixed.CheckedChanged
        gbAyirac.Enabled = False
        btnKaydet.Text = "İleri>>"
    End Sub
    ''' <summary>
    ''' Runs on a template change and when called from btnDosya_Click; in fixed mode it does
    ''' nothing. Otherwise it takes the template's separator and syncs the radio buttons. When a
    ''' file exists, it also rebuilds and checks the payment table and redraws the list.
    ''' </summary>
    Private Sub cbSablon_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSablon.SelectedValueChanged
        Try
            If cbSablon.SelectedIndex = -1 Then Exit Sub

            If rbFixed.Checked Then
                Exit Sub
            Else
                ' ayirac becomes empty when txtDiger is cleared, since its TextChanged handler
                ' copies the text whatever option is selected.
                If ayirac = "" Then
                    MessageBox.Show("Lütfen Ayıraç belirtiniz", "NOVA İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The separator is the fifth column of the Sablon row, taken by position from
                ' SELECT *, so column order in Sablon matters. An empty value falls back to ";".
                ayirac = CType(cbSablon.SelectedItem, DataRowView).Row(4).ToString
                If ayirac = "" Then ayirac = ";"

                ' Checking a radio button raises its CheckedChanged handler, which writes the same
                ' separator back into ayirac.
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
                    ' txtDiger is filled before rbDiger is checked, so rbDiger_CheckedChanged
                    ' copies the new text and not the old one.
                    txtDiger.Text = ayirac
                    rbDiger.Checked = True
                End If

                ' Without an existing file, only the separator is updated.
                If txtDosya.Text = "" OrElse Not dosyaVarmi(txtDosya.Text) Then
                    Exit Sub
                End If


                ' The template table must exist before dsOdm_Yarat builds columns from it and
                ' before the file check counts its rows.
                dsSblOdm_Yarat(cbSablon.SelectedValue)
                dsOdm_Yarat()

                'Dosya ile şablon kontrolunu yap
                If Not sablonDosyaKontrolu() Then
                    ' On a mismatch the rows are dropped, but both tables keep their columns.
                    lvOdeme.Clear()
                    dsOdm.Clear()
                    dsSblOdm.Clear()
                    MessageBox.Show("Şablon ile Dosya içeriği uyuşmuyor" & vbCr & "Lütfen kontrol ediniz", "NOVA İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The rows are filled first, then the system columns are added, then the checks
                ' run. The checks write to system columns such as BankaAd and SubeAd where they
                ' exist.
                dsOdm_Doldur()
                dsOdm_AlanEkle()
                dsOdm_Kontrol()

                ' Headers come before rows, because lvOdeme_Doldur writes subitems by column
                ' position.
                lvOdemeFormat_1()
                lvOdemeFormat_2()
                lvOdeme_Doldur()
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : cbSablon_SelectedValueChanged()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "NOVA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CysaRo.LogManager.Log(Me.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
        End Try

    End Sub
    Private Sub rbTab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTab.CheckedChanged
        ' Clearing a radio button leaves ayirac alone; only the newly checked option writes it.
        If rbTab.Checked Then ayirac = vbTab
    End Sub
    Private Sub rbBosluk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBosluk.CheckedChanged
        If rbBosluk.Checked Then ayirac = " "
    End Sub
    Private Sub rbDiger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDiger.CheckedChanged
        ' The free-text separator box is usable only while its option is selected.
        txtDiger.Enabled = rbDiger.Checked

        If rbDiger.Checked Then ayirac = txtDiger.Text
    End Sub
    Private Sub txtDiger_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiger.TextChanged
        ' Any edit changes the separator at once, even when another option is selected.
        ayirac = txtDiger.Text
    End Sub

#End Region

End Class
