''' <summary>
''' Holds the state and data helpers that the forms share: the connection string, the session firm
''' and user refs, and in-memory Hashtables of banks, branches, currencies, firms, suppliers and
''' supplier accounts. Most lookups open their own OleDb connection with cnnStr, run one scalar
''' query, close it, and turn a missing row or a failure into a fallback value such as an empty
''' string, 0, -1 or -2. The list builders depend on cnnStr being set; the startup handler fills the
''' bank, branch, currency and firm lists, while the supplier caches are filled by
''' SaticiListeOlustur and SaticiHesapListeOlustur, which the cache-based supplier lookups rely on.
''' The log helpers build filtered queries over the *_Log tables, either to fill a ListView and a
''' stored report query or to count entries.
''' </summary>
Module Globals
    'Kullanıcının bilgisayarına connection string de olabilir. Kullanıcı başka
    'bir connection olacağının farkına varmasın diye
    Public cnnStr As String


#Region ""

    ''' <summary>
    ''' Fixed bank code that subeAdVer_Banka adds to its Subeler query, so that lookup only finds
    ''' branches listed under this one bank code.
    ''' </summary>
    Public Const cBankaKod As Int64 = 46

    ''' <summary>
    ''' Program name and version texts; cVersiyon repeats the number in cPrgVersiyon and adds a
    ''' suffix, so both must be changed together.
    ''' </summary>
    Public Const cPrgAd As String = "E-GARDAVAN"
    Public Const cPrgVersiyon As String = "3.7.0"
    Public Const cVersiyon As String = "3.7.0 / Ibanlı"
    Public Const cParaKod As Integer = 0
    ''' <summary>
    ''' Currency name that dovizKodVer uses in place of an empty argument; it is looked up as a
    ''' DovizTurleri key, and DovizTurleriListeOlustur builds those keys from DovizAd.
    ''' </summary>
    Public Const cDefDovizKod As String = "TL"
    ''' <summary>
    ''' The startup handler appends this to the Jet connection string as the database password, so
    ''' it must match the password set on the database file.
    ''' </summary>
    Public Const cSifre As String = "<db-password>"
    Public Const cODM_TIP_HVL As String = "99"
    Public Const cODM_TIP_HVL_AD As String = "Hvl/Eft"

    ''' <summary>
    ''' Transfer modes held in the module-wide sendtype field; the member named vbNull is an
    ''' ordinary member of this enum (Send_type.vbNull), not the VB constant of the same name.
    ''' </summary>
    Friend Enum Send_type
        sFTP
        sMAil
        sFile
        tKapakli
        tDetayli
        tExport
        vbNull
    End Enum

#End Region
    Public pFormList As Collection = New Collection
#Region "LogIslem"
    ''' <summary>
    ''' These values are written to the LogIslemRef column of the *_Log tables. The
    ''' logDosyaKytAdetVer overloads that take pIslemTip match on them, and frmLogSourceVer shows
    ''' their names by joining LogIslemTipleri on that column.
    ''' </summary>
    Public Const cLOG_ISLEM_TIP_EKLE As Byte = 1
    Public Const cLOG_ISLEM_TIP_GUNCELLE As Byte = 2
    Public Const cLOG_ISLEM_TIP_SIL As Byte = 3
    Public Const cLOG_ISLEM_TIP_DOSYA_OUT As Byte = 4
    Public Const cLOG_ISLEM_TIP_SIFRE As Byte = 5
    Public Const cLOG_ISLEM_TIP_TRANSFER As Byte = 6
    Public Const cLOG_ISLEM_TIP_TALIMAT As Byte = 7
    Public Const cLOG_ISLEM_TIP_ODM_LST As Byte = 9
    Public Const cLOG_ISLEM_TIP_VERI_IMP As Byte = 10
    Public Const cLOG_ISLEM_TIP_VERI_EXP As Byte = 11
#End Region

    'Tablo ve alan adlarıyla sabit veri KULLANMAYACAKSIN. DEĞİŞKEN KULLAN!!!
#Region "TablolarVeAlanlar"
    'Parametreler.FirmaParametre
    Public Const cPrm_DT_DOSYA_GELEN As String = "DT_DOSYA_GELEN"
    ''' <summary>
    ''' Keys for the ParametreRef column: parametreVer and parametreVarMi look them up per firm in
    ''' FirmaParametre, and ondegerVer reads their firm-independent default from Parametre.
    ''' </summary>
    Public Const cPrm_DT_DOSYA_GIDEN As String = "DT_DOSYA_GIDEN"
    Public Const cPrm_DT_DOSYA_SIFRE As String = "DT_DOSYA_SIFRE"
    Public Const cPrm_OS_ONAY_SEVIYE As String = "OS_ONAY_SEVIYE"
    Public Const cPrm_TR_DOSYA_GONDERIM As String = "TR_DOSYA_GONDERIM"
    Public Const cPrm_TR_EMAIL_MAAS As String = "TR_EMAIL_MAAS"
    Public Const cPrm_TR_EMAIL_ODM As String = "TR_EMAIL_ODM"
    ''' <summary>
    ''' These two keys have no cPrm_ prefix but are plain ParametreRef strings like the rest of this
    ''' region.
    ''' </summary>
    Public Const TR_EMAILCC_ODM As String = "TR_EMAILCC_ODM"
    Public Const TR_EMAILBCC_ODM As String = "TR_EMAILBCC_ODM"
    Public Const cPrm_TR_FTP_IP As String = "TR_FTP_IP"
    Public Const cPrm_TR_FTP_KULAD As String = "TR_FTP_KULAD"
    Public Const cPrm_TR_FTP_SIFRE As String = "TR_FTP_SIFRE"
    Public Const cPrm_DT_DOSYA_DOC As String = "DT_DOSYA_DOC"
    ''' <summary>
    ''' onaySeviyeVer_Sabit reads the Parametre default of this key to get one approval level that
    ''' does not depend on the selected firm.
    ''' </summary>
    Public Const cPrm_ONY_SATICI As String = "ONY_SATICI"
    Public Const cPrm_DT_DEKONT_KARAKTER As String = "DT_DEKONT_KARAKTER"
    Public Const cPrm_DT_SATIR_ACIKLAMA As String = "DT_SATIR_ACIKLAMA"
    Public Const cPrm_DT_SATIR_ACIKLAMA_UZUN As String = "DT_SATIR_ACIKLAMA_UZUN"
    Public Const cPrm_DT_SATIR_ACIKLAMA_EFT As String = "DT_SATIR_ACIKLAMA_EFT"
    Public Const cPrm_DT_DEKONTUNVAN_KARAKTER_LIMIT As String = "DT_DEKONTUNVAN_KARAKTER_LIMIT"
#End Region

#Region "Aciklamalar"
    ''' <summary>
    ''' Captions for MessageBox dialogs; cMsg_HATA titles the error boxes that many lookup functions
    ''' below show before they return their fallback value.
    ''' </summary>
    Public Const cMsg_BILGI As String = "ORNEKBANK İLETİ - BİLGİ"
    Public Const cMsg_UYARI As String = "ORNEKBANK İLETİ - UYARI"
    Public Const cMsg_DIKKAT As String = "ORNEKBANK İLETİ - DİKKAT"
    Public Const cMsg_HATA As String = "ORNEKBANK İLETİ - HATA"
    Public Const cMsg_SORU As String = "ORNEKBANK İLETİ - SORU"

#End Region

#Region "TalimatSablon"
    ''' <summary>
    ''' Template type and place codes; Enums.vb carries the same numbers in cls_SablonTipi,
    ''' SablonYeri and cls_SablonYeri, so changing one side alone makes the two disagree.
    ''' </summary>
    Public Const cSABLON_TIP_DELIM As Byte = 0
    Public Const cSABLON_TIP_FIXED As Byte = 1

    Public Const cSABLON_YERI_ODEME As Integer = 0
    Public Const cSABLON_YERI_SATICI As Integer = 1
#End Region


    ''' <summary>
    ''' Firm and user of the current session, read from the registry by the startup handler;
    ''' fFirmaRef and fKulRef return them, and the aktif* lookups filter Firma by AFirmaRef.
    ''' </summary>
    Public AFirmaRef As Integer
    Public AKulRef As Integer
    ''' <summary>
    ''' Further session values shared between forms; this module never assigns any of them and reads
    ''' only ASaticiRef, through fSaticiRef.
    ''' </summary>
    Public AHesapTipRef As Byte
    Public AHesap As String
    Public ADovizRef As Integer
    Public ASubeKod As Long
    Public ASaticiRef As Long


    'Transferlerde kullanılacak
    Public sendtype As Send_type

    'Transferlerde kullanılacak
    'Bankalar ile ilgili bilgileri listede tutuyoruz.
    Public BankaListe As Hashtable = New Hashtable
    ''' <summary>
    ''' Maps the key "BankaKod-SubeKod" to a branch name; for example, bank 12 and branch 345 give
    ''' the key "12-345". BankaSubeListeOlustur fills it, and subeAdVer and subeVarmi read it
    ''' without touching the database.
    ''' </summary>
    Public BankaSubeListe As Hashtable = New Hashtable
    ''' <summary>
    ''' Values are InfoSaticiHesap objects; SaticiHesapListeOlustur clears and refills it,
    ''' saticiHspVerDefault reads one entry by key, and saticiHesapRefVer_Imp scans all of them.
    ''' </summary>
    Public SaticiHesapListe As Hashtable = New Hashtable
    ''' <summary>
    ''' Keyed by DovizAd with InfoDovizTurleri values; dovizKodVer looks entries up by key, while
    ''' dovizKodagoreRefVer and dovizKodVer_Int scan all values for another field.
    ''' </summary>
    Public DovizTurleri As Hashtable = New Hashtable
    ''' <summary>
    ''' Keyed by the SaticiRef of each InfoSatici, and lookups use the ref's ToString;
    ''' SaticiListeOlustur adds entries and SaticiListe_Sil removes one.
    ''' </summary>
    Public SaticiListe As Hashtable = New Hashtable
    ''' <summary>
    ''' Maps each FirmaRef to that firm's DovizRef, both read through Utility.n2t; aktifDovizRefVer
    ''' reads the entry of the session firm.
    ''' </summary>
    Public FirmaListe As Hashtable = New Hashtable



    'Email adresinin geçerliliği test ediliyor
    Public Function emailKontrol(ByVal pstr As String) As Boolean
        If pstr = "" Then Return True

        Dim l, e, p As Integer
        l = 0 : e = 0 : p = 0
        l = Len(pstr)

        Do While l > 0
            'pstr içinde @ yoksa çık
            If InStr(pstr, "@", CompareMethod.Text) = 0 Then Exit Do
            ' Math.Sign turns the found position into 1, so e counts "@" signs rather than adding
            ' their positions.
            e += Math.Sign(InStr(pstr, "@", CompareMethod.Text))
            pstr = Mid(pstr, InStr(pstr, "@", CompareMethod.Text) + 1)
            If InStr(pstr, ".", CompareMethod.Text) > 0 Then p += Math.Sign(InStr(pstr, ".", CompareMethod.Text))
            ' The loop stops when the remainder is empty or, on the next pass, holds no further
            ' "@".
            l = Len(pstr)
        Loop

        If (e * p) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' These accessors return the session refs; the aktif* queries call fFirmaRef, so they follow
    ''' whatever AFirmaRef holds at call time.
    ''' </summary>
    Public Function fFirmaRef() As Integer
        Return AFirmaRef
    End Function

    Public Function fKulRef() As Integer
        Return AKulRef
    End Function

    Public Function fSaticiRef() As Long
        Return ASaticiRef
    End Function

#Region "util.tblAdVer"
    ''' <summary>
    ''' Looks up the display name of an approval-state code in OnayDurumlari. The connection is
    ''' opened before the Try, so a failure to open reaches the caller, while a failure inside the
    ''' Try returns an empty string.
    ''' </summary>
    Public Function onayDurumAdVer(ByVal pOnayRef As Byte) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT OnayDurumAd FROM OnayDurumlari WHERE OnayDurumRef = " & pOnayRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            ' ExecuteScalar gives Nothing when no row matches and DBNull when the column is null;
            ' both end as an empty string.
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Follows the same scalar-lookup pattern as onayDurumAdVer, returning the firm name of pFrmRef
    ''' or an empty string.
    ''' </summary>
    Public Function firmaAdVer(ByVal pFrmRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT FirmaAd FROM Firma WHERE FirmaRef = " & pFrmRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads the branch name from the database rather than from the BankaSubeListe cache, and
    ''' searches only the branches under cBankaKod; the cached subeAdVer takes the bank code as an
    ''' argument instead.
    ''' </summary>
    Public Function subeAdVer_Banka(ByVal pSubeKod As Long) As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT SubeAd FROM Subeler WHERE BankaKod = " & cBankaKod & " AND SubeKod = " & pSubeKod

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' A cache lookup with no database access: the key joins the bank and branch codes with "-", so
    ''' (12, 345) looks up "12-345". A Hashtable returns Nothing for a missing key, which gives an
    ''' empty string, so the result depends on BankaSubeListeOlustur having run, as it does at
    ''' startup.
    ''' </summary>
    Public Function subeAdVer(ByVal pBankaKod As Long, ByVal pSubeKod As Long) As String
        Dim sql As Object
        Try
            sql = BankaSubeListe.Item(pBankaKod.ToString + "-" + pSubeKod.ToString)
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Branch name of the session firm, found by joining Firma.SubeKod to Subeler_Welveto; a firm
    ''' whose branch has no row there yields no result and an empty string.
    ''' </summary>
    Public Function aktifSubeAdVer() As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT Subeler_Welveto.SubeAd"
        sql = sql & " FROM Firma INNER JOIN Subeler_Welveto ON Firma.SubeKod = Subeler_Welveto.SubeKod"
        sql = sql & " WHERE Firma.FirmaRef = " & fFirmaRef()

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Account type of the session firm. The stored value is converted with Utility.n2b, negated
    ''' and made absolute, so -1 and 1 both return 1, and a magnitude of 255 is also mapped to 1. No
    ''' row, a null value or a failure returns 0.
    ''' </summary>
    Public Function aktifHesapTipVer() As Byte
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT HesapTip FROM Firma WHERE FirmaRef = " & fFirmaRef()

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return 0
            If Math.Abs(Utility.n2b(sql) * -1) = 255 Then Return 1 Else Return Math.Abs(Utility.n2b(sql) * -1)
        Catch ex As Exception
            Return 0
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the firm's SubeKod as text, empty when nothing is found; callers that need a number
    ''' must convert it themselves.
    ''' </summary>
    Public Function aktifSubeKodVer() As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT SubeKod FROM Firma WHERE FirmaRef = " & fFirmaRef()

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' URF of the session firm as text, or an empty string on no row, a null value or a failure.
    ''' </summary>
    Public Function aktifURFVer() As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT URF FROM Firma WHERE FirmaRef = " & fFirmaRef()

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Hesap column of the session firm, with the same empty-string fallback as the neighbouring
    ''' aktif* readers.
    ''' </summary>
    Public Function aktifHesapVer() As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT Hesap FROM Firma WHERE FirmaRef = " & fFirmaRef()

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' HesapNo column of the session firm, empty when the row or the value is missing.
    ''' </summary>
    Public Function aktifHesapNoVer() As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT HesapNo FROM Firma WHERE FirmaRef = " & fFirmaRef()

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' IbanNo of the session firm; a firm without an IBAN gives an empty string, just as a failed
    ''' query does.
    ''' </summary>
    Public Function aktifIbanVer() As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT IbanNo FROM Firma WHERE FirmaRef = " & fFirmaRef()

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Currency ref of the session firm, taken from the FirmaListe cache rather than the database.
    ''' It returns -1 when the firm is missing or its DovizRef is empty, and -2 when reading or
    ''' converting throws. Because startup fills the cache before login, a firm added later is
    ''' absent until FirmaListeOlustur runs again.
    ''' </summary>
    Public Function aktifDovizRefVer() As Integer
        Dim dvzRef, dvzRefObj As Object
        Try
            dvzRefObj = FirmaListe.Item(fFirmaRef.ToString)
            If IsNothing(dvzRefObj) OrElse IsDBNull(dvzRefObj) OrElse dvzRefObj = "" Then Return -1
            dvzRef = dvzRefObj.ToString
            Return Utility.n2i(dvzRef)
        Catch ex As Exception
            Return -2
        End Try
    End Function

    ''' <summary>
    ''' Bank name from the BankaListe cache, keyed by the bank code as text; an unknown code gives
    ''' an empty string.
    ''' </summary>
    Public Function bankaAdVer(ByVal pBankaKod As Long) As String
        Dim bnkAd As Object
        Try
            bnkAd = BankaListe.Item(pBankaKod.ToString)
            If IsNothing(bnkAd) Or IsDBNull(bnkAd) Then Return ""
            Return bnkAd.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A reverse lookup by linear scan over BankaListe that returns the first key whose name equals
    ''' pBankaAd exactly, converted to a number. With no match, Exit Function leaves the default
    ''' return value 0, the same value a failure returns. When two banks share a name, Hashtable
    ''' order decides which code comes back.
    ''' </summary>
    Public Function bankaKodVer(ByVal pBankaAd As String) As Long
        Try
            For Each k As String In BankaListe.Keys
                If BankaListe.Item(k) = pBankaAd Then Return Convert.ToInt64(k)
            Next
            Exit Function
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Branch code for a bank and branch name, read from Subeler; it returns -1 for no row or an
    ''' empty value and -2 when the query or the conversion fails.
    ''' </summary>
    Public Function subeKodVer(ByVal pBnkRef As Long, ByVal pSubeAd As String) As Long
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT SubeKod FROM Subeler WHERE BankaKod = " & pBnkRef & " AND SubeAd = '" & pSubeAd & "'"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) OrElse sql = "" Then Return -1
            Return sql
        Catch ex As Exception
            Return -2
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Currency name for a DovizRef, read directly from DovizTurleri. Any failure inside the Try,
    ''' including a ref with no row, ends in the Catch as an empty string.
    ''' </summary>
    Public Function dovizAdVer(ByVal pDvzRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT DovizAd FROM DovizTurleri WHERE DovizRef = " & pDvzRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            'parametre nothing yada dbnull olduğunda exception
            sql = cmd.ExecuteScalar.ToString
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function


    ''' <summary>
    ''' Works like dovizAdVer but returns the DovizAdInt column, the field that dovizKodVer_Int
    ''' matches against in the cache.
    ''' </summary>
    Public Function dovizAdIntVer(ByVal pDvzRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT DovizAdInt FROM DovizTurleri WHERE DovizRef = " & pDvzRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            'parametre nothing yada dbnull olduğunda exception
            sql = cmd.ExecuteScalar.ToString
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps a currency name to its ref through the DovizTurleri cache, after replacing an empty
    ''' name with cDefDovizKod. It returns -1 when no usable entry is found and -2 when the stored
    ''' value cannot be read as an InfoDovizTurleri.
    ''' </summary>
    Public Function dovizKodVer(ByVal pDvzAd As String) As Integer
        Dim obj As Object
        Try
            If pDvzAd = "" Then pDvzAd = cDefDovizKod
            obj = DovizTurleri.Item(pDvzAd)
            If Not IsDBNull(obj) Then
                If Not IsNothing(obj) Then
                    If obj.ToString.Trim <> "" Then Return CType(obj, InfoDovizTurleri).DovizRef()
                End If
            End If
            Return -1
        Catch ex As Exception
            Return -2
        End Try
    End Function

    ''' <summary>
    ''' Scans the DovizTurleri values, comparing DovizKodWelveto exactly, and returns the DovizRef
    ''' of the first match; it returns -1 when nothing matches and -2 on an exception.
    ''' </summary>
    Public Function dovizKodagoreRefVer(ByVal DovizKodWelveto As String) As Integer
        Try
            Dim oEntry As DictionaryEntry
            Dim s As InfoDovizTurleri

            For Each oEntry In DovizTurleri
                s = oEntry.Value
                If s.DovizKodWelveto = DovizKodWelveto Then
                    Return s.DovizRef()
                End If
            Next oEntry
            Return -1
        Catch ex As Exception
            Return -2
        End Try
    End Function

    ''' <summary>
    ''' Works like dovizKodagoreRefVer but compares DovizAdInt, the name read by dovizAdIntVer, so
    ''' both directions of that mapping go through the same column.
    ''' </summary>
    Public Function dovizKodVer_Int(ByVal pDvzAd As String) As Integer
        Try
            Dim oEntry As DictionaryEntry
            Dim s As InfoDovizTurleri

            For Each oEntry In DovizTurleri
                s = oEntry.Value
                If s.DovizAdInt = pDvzAd Then
                    Return s.DovizRef()
                End If
            Next
            Return -1
        Catch ex As Exception
            Return -2
        End Try
    End Function


    ''' <summary>
    ''' Reads DovizKodWelveto for a currency name passed as a bound parameter, with Nothing sent as
    ''' an empty string. Because the function returns String, the -1 (no row or empty value) and -2
    ''' (failure) results arrive as the texts "-1" and "-2".
    ''' </summary>
    Public Function dovizKodWelvetoVer(ByVal pDvzAd As String) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT DovizKodWelveto FROM DovizTurleri WHERE DovizAd = ?"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pDvzAd, ""))

        Try
            sql = cmd.ExecuteScalar
            If IsDBNull(sql) OrElse IsNothing(sql) OrElse sql = "" Then Return -1
            Return sql
        Catch ex As Exception
            Return -2
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Name of the fractional unit for a DovizRef; any failure inside the Try, including a missing
    ''' row, gives an empty string.
    ''' </summary>
    Public Function kurusAdVer(ByVal pDvzRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT KurusAd FROM DovizTurleri WHERE DovizRef = " & pDvzRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            'parametre nothing yada dbnull olduğunda exception
            sql = cmd.ExecuteScalar.ToString
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the Aciklama column of SilindiDurumlari for a deletion-state ref; silindiAd2Ver reads
    ''' the SilindiAd column of the same row.
    ''' </summary>
    Public Function silindiAdVer(ByVal pSilindiRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT Aciklama FROM SilindiDurumlari WHERE SilindiRef = " & pSilindiRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar.ToString
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' SilindiAd is the column that frmLogSourceVer joins in and shows as [Iptal] in every log
    ''' list.
    ''' </summary>
    Public Function silindiAd2Ver(ByVal pSilindiRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT SilindiAd FROM SilindiDurumlari WHERE SilindiRef = " & pSilindiRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar.ToString
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' User name for a KulRef, or an empty string when the row is missing or the query fails.
    ''' </summary>
    Public Function kulAdVer(ByVal pKulRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT KulAd FROM Kullanicilar WHERE KulRef = " & pKulRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            sql = cmd.ExecuteScalar.ToString
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function
#End Region

#Region "util.doldurListView"
    'Kullanıcı ve firma logları için kullanılacak buradan
    Public Sub frmLogSourceVer(ByRef pLvLogs As ListView, ByVal pSqlW As String, ByVal pTip As String)
        ' Fills the ListView with one of six log tables chosen by pTip, then stores the same SQL
        ' in the database query named by rptAd, so that stored query holds exactly what the list
        ' shows. pSqlW is raw SQL: for Odeme_Log and OdemeDetay_Log it is ANDed to the
        ' session-firm filter, and for the other four it becomes the whole WHERE. pTip must be one
        ' of the six Case names, since no other value builds a query.
        Dim sql As String
        Dim colWidth As String
        Dim rptAd As String

        'Connectionlar
        Dim cnnGardavan As New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter
        Dim DBuyemiz As DAO.Database
        Dim db As DAO.DBEngine
        Dim ds As New DataSet
        Dim qDef As DAO.QueryDef

        ' Clear removes the old columns as well as the old rows, because the columns are added
        ' again from the query result below.
        pLvLogs.Clear()
        Select Case pTip
            Case "Firma_Log"
                rptAd = "rpt_LogList_Firma"
                sql = "SELECT Kullanicilar.KulAd AS [Kullanıcı Ad], CStr(Firma_Log.LogTarih) AS [Islem Tarihi], LogIslemTipleri.LogIslemAd AS [Islem Tipi], Firma_Log.FirmaRef AS [Firma No], "
                sql = sql & " Firma_Log.FirmaAd AS [Firma Adı], Format(Firma_Log.SubeKod,'!@@@@@') AS SubeKod, Subeler_Welveto.SubeAd AS Sube, Firma_Log.Hesap, DovizTurleri.DovizAd AS Doviz, Firma_Log.URF, Firma_Log.VergiNo, "
                sql = sql & " Firma_Log.VergiDairesi, Firma_Log.Aciklama, SilindiDurumlari.SilindiAd AS [Iptal]"
                sql = sql & " FROM ((((Firma_Log INNER JOIN Subeler_Welveto ON Firma_Log.SubeKod = Subeler_Welveto.SubeKod) "
                sql = sql & " INNER JOIN LogIslemTipleri ON Firma_Log.LogIslemRef = LogIslemTipleri.LogIslemRef) "
                sql = sql & " INNER JOIN Kullanicilar ON Firma_Log.LogKulRef = Kullanicilar.KulRef) "
                sql = sql & " INNER JOIN DovizTurleri ON Firma_Log.DovizRef = DovizTurleri.DovizRef) "
                sql = sql & " INNER JOIN SilindiDurumlari ON Firma_Log.Silindi = SilindiDurumlari.SilindiRef"
                If pSqlW <> "" Then sql = sql & " WHERE " & pSqlW
                ' One width per selected column, in select order; a width of 0 hides the SubeKod
                ' code at index 5 while the branch name next to it stays visible. Adding or
                ' removing a selected column needs the matching change here, or the width loop
                ' reads the wrong entry or runs past the array.
                colWidth = "80;120;80;65;100;0;150;70;60;70;70;80;150;60"

            Case "Kullanicilar_Log"
                rptAd = "rpt_LogList_Kullanici"
                sql = "SELECT Kullanicilar.KulAd AS [Kullanıcı Ad], CStr(Kullanicilar_Log.LogTarih) AS [Islem Tarihi], LogIslemTipleri.LogIslemAd AS [Islem Tipi], Kullanicilar_Log.KulRef AS [Kullanıcı Kodu],"
                sql = sql & " Kullanicilar_Log.KulAd AS [Kullanıcı Adı], Kullanicilar_Log.AdSoyad AS [Ad Soyad], SilindiDurumlari.SilindiAd AS [Iptal]"
                sql = sql & " FROM ((Kullanicilar_Log INNER JOIN Kullanicilar ON Kullanicilar_Log.LogKulRef = Kullanicilar.KulRef)"
                sql = sql & " INNER JOIN SilindiDurumlari ON Kullanicilar_Log.Silindi = SilindiDurumlari.SilindiRef)"
                sql = sql & " INNER JOIN LogIslemTipleri ON Kullanicilar_Log.LogIslemRef = LogIslemTipleri.LogIslemRef"
                If pSqlW <> "" Then sql = sql & " WHERE " & pSqlW
                colWidth = "80;120;80;80;80;120;60"

            Case "Odeme_Log"
                rptAd = "rpt_LogList_Odeme"
                sql = "SELECT Kullanicilar.KulAd AS [Kullanıcı Ad], CStr(Odeme_Log.LogTarih) AS [Islem Tarihi], LogIslemTipleri.LogIslemAd AS [Islem Tipi], Odeme_Log.OdemeRef AS [Odeme No],"
                sql = sql & " Format(Odeme_Log.OdemeTarih,'Short Date') AS [Odeme Tarihi], Format(Odeme_Log.SubeKod,'!@@@@@') AS SubeKod, Subeler_Welveto.SubeAd, Odeme_Log.Hesap, DovizTurleri.DovizAd AS Doviz, Odeme_Log.Adet, Format(Odeme_Log.Tutar,'Standard') AS Tutar, SilindiDurumlari.SilindiAd AS [Iptal], OnayDurumlari.OnayDurumAd AS [Onay Durumu]"
                sql = sql & " FROM (((((Odeme_Log INNER JOIN SilindiDurumlari ON Odeme_Log.Silindi = SilindiDurumlari.SilindiRef)"
                sql = sql & " INNER JOIN OnayDurumlari ON Odeme_Log.Onay = OnayDurumlari.OnayDurumRef)"
                sql = sql & " INNER JOIN Kullanicilar ON Odeme_Log.LogKulRef = Kullanicilar.KulRef)"
                sql = sql & " INNER JOIN Subeler_Welveto ON Odeme_Log.SubeKod = Subeler_Welveto.SubeKod)"
                sql = sql & " INNER JOIN DovizTurleri ON Odeme_Log.DovizRef = DovizTurleri.DovizRef)"
                sql = sql & " INNER JOIN LogIslemTipleri ON Odeme_Log.LogIslemRef = LogIslemTipleri.LogIslemRef"
                ' Payment logs are limited to AFirmaRef here, so pSqlW is joined with AND instead
                ' of starting the WHERE.
                sql = sql & " WHERE Odeme_Log.FirmaRef = " & AFirmaRef
                If pSqlW <> "" Then sql = sql & " AND " & pSqlW
                colWidth = "80;120;80;70;80;0;135;100;50;60;100;60;110"

            Case "OdemeDetay_Log"
                rptAd = "rpt_LogList_OdemeDetay"
                sql = "SELECT Kullanicilar.KulAd AS [Kullanıcı Ad], CStr(OdemeDetay_Log.LogTarih) AS [Islem Tarihi], LogIslemTipleri.LogIslemAd AS [Islem Tipi], Odeme.OdemeRef AS [Odeme No],"
                sql = sql & " OdemeDetay_Log.OdemeDetayRef AS [Satır No], Format(Odeme.OdemeTarih,'Short Date') AS [Odeme Tarihi], Satici.SaticiCode AS [Satıcı Kodu],"
                sql = sql & " Satici.Unvan, Format(OdemeDetay_Log.BankaKod,'!@@@@') AS BankaKod, Bankalar.BankaAd, Format(OdemeDetay_Log.SubeKod,'!@@@@@') AS SubeKod, Subeler.SubeAd, OdemeDetay_Log.Hesap, DovizTurleri.DovizAd AS Doviz, Format(OdemeDetay_Log.Tutar,'Standard') AS Tutar,"
                sql = sql & " SilindiDurumlari.SilindiAd AS [Iptal], OnayDurumlari.OnayDurumAd AS [Onay Durumu]"
                sql = sql & " FROM ((((((((OdemeDetay_Log INNER JOIN LogIslemTipleri ON OdemeDetay_Log.LogIslemRef = LogIslemTipleri.LogIslemRef)"
                sql = sql & " INNER JOIN OnayDurumlari ON OdemeDetay_Log.Onay = OnayDurumlari.OnayDurumRef) "
                sql = sql & " INNER JOIN SilindiDurumlari ON OdemeDetay_Log.Silindi = SilindiDurumlari.SilindiRef) "
                sql = sql & " INNER JOIN Kullanicilar ON OdemeDetay_Log.LogKulRef = Kullanicilar.KulRef) "
                sql = sql & " INNER JOIN Subeler ON (OdemeDetay_Log.BankaKod = Subeler.BankaKod) AND (OdemeDetay_Log.SubeKod = Subeler.SubeKod)) "
                sql = sql & " INNER JOIN Bankalar ON Subeler.BankaKod = Bankalar.BankaKod) "
                sql = sql & " INNER JOIN Satici ON OdemeDetay_Log.SaticiRef = Satici.SaticiRef) "
                sql = sql & " INNER JOIN DovizTurleri ON OdemeDetay_Log.DovizRef = DovizTurleri.DovizRef) "
                sql = sql & " INNER JOIN Odeme ON OdemeDetay_Log.OdemeRef = Odeme.OdemeRef"
                ' Detail logs reach the session firm through the joined Odeme row, since the
                ' filter is on Odeme.FirmaRef, not on a column of the log table.
                sql = sql & " WHERE Odeme.FirmaRef = " & AFirmaRef
                If pSqlW <> "" Then sql = sql & " AND " & pSqlW
                colWidth = "80;120;80;70;80;80;80;120;0;135;0;135;100;50;100;60;110"

            Case "Satici_Log"
                rptAd = "rpt_LogList_Satici"
                sql = "SELECT Kullanicilar.KulAd AS [Kullanıcı Ad], CStr(Satici_Log.LogTarih) AS [Islem Tarihi], LogIslemTipleri.LogIslemAd AS [Islem Tipi], Satici_Log.SaticiCode AS [Satıcı Kodu],"
                sql = sql & " Satici_Log.Unvan, SaticiGrup.SaticiGrupAd AS [Grup Ad], Satici_Log.VergiNo, Satici_Log.VergiDairesi, Satici_Log.Tel, Satici_Log.Fax, Satici_Log.EmailAdres,"
                sql = sql & " Sehirler.SehirAd AS Sehir, SilindiDurumlari.SilindiAd AS [Iptal], OnayDurumlari.OnayDurumAd AS [Onay Durumu]"
                sql = sql & " FROM (((((Satici_Log INNER JOIN SaticiGrup ON Satici_Log.SaticiGrupRef = SaticiGrup.SaticiGrupRef)"
                sql = sql & " INNER JOIN Kullanicilar ON Satici_Log.LogKulRef = Kullanicilar.KulRef)"
                sql = sql & " INNER JOIN OnayDurumlari ON Satici_Log.Onay = OnayDurumlari.OnayDurumRef)"
                sql = sql & " INNER JOIN SilindiDurumlari ON Satici_Log.Silindi = SilindiDurumlari.SilindiRef)"
                sql = sql & " INNER JOIN LogIslemTipleri ON Satici_Log.LogIslemRef = LogIslemTipleri.LogIslemRef)"
                sql = sql & " INNER JOIN Sehirler ON Satici_Log.Sehir = Sehirler.SehirKod"
                If pSqlW <> "" Then sql = sql & " WHERE " & pSqlW
                colWidth = "80;120;80;80;120;90;100;80;100;80;80;80;60;110"

            Case "SaticiHesap_Log"
                rptAd = "rpt_LogList_SaticiHesap"
                sql = "SELECT Kullanicilar.KulAd AS [Kullanıcı Ad], CStr(SaticiHesap_Log.LogTarih) AS [Islem Tarihi], LogIslemTipleri.LogIslemAd AS [Islem Tipi], Satici.SaticiCode AS [Satıcı Kodu],"
                sql = sql & " Satici.Unvan, SaticiGrup.SaticiGrupAd AS [Grup Ad], Format(SaticiHesap_Log.BankaKod,'!@@@@') AS BankaKod, Bankalar.BankaAd, Format(SaticiHesap_Log.SubeKod,'!@@@@@') AS SubeKod, Subeler.SubeAd, SaticiHesap_Log.Hesap, DovizTurleri.DovizAd AS Doviz,"
                sql = sql & " SilindiDurumlari.SilindiAd AS [Iptal], OnayDurumlari.OnayDurumAd AS [Onay Durumu]"
                sql = sql & " FROM ((((((((SaticiHesap_Log INNER JOIN Satici ON SaticiHesap_Log.SaticiRef = Satici.SaticiRef)"
                sql = sql & " INNER JOIN SaticiGrup ON Satici.SaticiGrupRef = SaticiGrup.SaticiGrupRef)"
                sql = sql & " INNER JOIN Subeler ON (SaticiHesap_Log.SubeKod = Subeler.SubeKod) AND (SaticiHesap_Log.BankaKod = Subeler.BankaKod))"
                sql = sql & " INNER JOIN Bankalar ON Subeler.BankaKod = Bankalar.BankaKod)"
                sql = sql & " INNER JOIN Kullanicilar ON SaticiHesap_Log.LogKulRef = Kullanicilar.KulRef)"
                sql = sql & " INNER JOIN OnayDurumlari ON SaticiHesap_Log.Onay = OnayDurumlari.OnayDurumRef)"
                sql = sql & " INNER JOIN SilindiDurumlari ON SaticiHesap_Log.Silindi = SilindiDurumlari.SilindiRef)"
                sql = sql & " INNER JOIN LogIslemTipleri ON SaticiHesap_Log.LogIslemRef = LogIslemTipleri.LogIslemRef)"
                sql = sql & " INNER JOIN DovizTurleri ON SaticiHesap_Log.DovizRef = DovizTurleri.DovizRef"
                If pSqlW <> "" Then sql = sql & " WHERE " & pSqlW
                colWidth = "80;120;80;80;120;90;0;135;0;135;100;80;60;110"

        End Select

        ' Newest entries come first; ORDER BY is appended after any WHERE, so pSqlW must not carry
        ' its own ORDER BY.
        sql = sql & " ORDER BY LogTarih DESC"

        Dim col() As String
        Dim c As Integer

        'Liste kolon genişlikleri
        col = Split(colWidth, ";")

        cnnGardavan.ConnectionString = cnnStr
        cnnGardavan.Open()

        ' The DataTable is named after pTip, and the Fill and both loops below address it by that
        ' name.
        ds.Tables.Add(pTip)

        da = New OleDb.OleDbDataAdapter(sql, cnnGardavan)
        ' The connection is already open, so the adapter uses it as it is. The Finally closes it
        ' even when Fill throws; that exception then reaches the caller with the ListView already
        ' cleared.
        Try
            da.Fill(ds.Tables(pTip))
        Finally
            da.Dispose()
            cnnGardavan.Close()
        End Try

        ' Column headers come from the SQL aliases, such as [Kullanıcı Ad], and each width is
        ' taken from col at the same position.
        For c = 0 To (ds.Tables(pTip).Columns.Count - 1)
            pLvLogs.Columns.Add(ds.Tables(pTip).Columns(c).ColumnName, Convert.ToInt32(col(c)), HorizontalAlignment.Left)
        Next

        ' Field 0 becomes the item text and fields 1 onward become subitems via ToString, so a
        ' DBNull field shows as an empty cell.
        For j As Integer = 0 To (ds.Tables(pTip).Rows.Count - 1)
            pLvLogs.Items.Add(ds.Tables(pTip).Rows(j).Item(0))
            For i As Integer = 1 To (ds.Tables(pTip).Columns.Count - 1)
                pLvLogs.Items(j).SubItems.Add(ds.Tables(pTip).Rows(j).Item(i).ToString)
            Next
        Next

        ds.Dispose()
        cnnGardavan = Nothing

        ' The SQL is saved through DAO into the stored query rptAd, in the database at the
        ' db_Adres registry path that the startup handler also used for cnnStr. The query named
        ' rptAd must already exist, because QueryDefs only looks it up.
        db = New DAO.DBEngine
        Dim dbAdr As String
        dbAdr = GetSetting("GARDAVAN", "Parametre", "db_Adres", "")
        DBuyemiz = db.OpenDatabase(dbAdr, False, False, ";PWD=<db-password>")
        qDef = DBuyemiz.QueryDefs(rptAd)
        qDef.SQL = sql
        qDef.Close()
        DBuyemiz.Close()
    End Sub
#End Region

#Region "util.parametreVer"
    ''' <summary>
    ''' Per-firm parameter value from FirmaParametre, with the key bound as a parameter. A missing
    ''' row ends in the Catch and a null Deger converts to text, and both give an empty string;
    ''' parametreVarMi tells an absent row apart from an empty value.
    ''' </summary>
    Public Function parametreVer(ByVal pFrmRef As Integer, ByVal pPrmRef As String) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT Deger FROM FirmaParametre"
        sql = sql & " WHERE FirmaRef = " & pFrmRef & " AND ParametreRef = ?"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pPrmRef, ""))

        Try
            'parametre nothing yada dbnull olduğunda exception
            sql = cmd.ExecuteScalar.ToString
            Return sql
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Counts the FirmaParametre rows for the firm and key, so 0 means the firm has no value of its
    ''' own; a failure inside the Try also returns 0.
    ''' </summary>
    Public Function parametreVarMi(ByVal pFrmRef As Integer, ByVal pPrmRef As String) As Integer
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT COUNT(*) FROM FirmaParametre"
        sql = sql & " WHERE FirmaRef = " & pFrmRef & " AND ParametreRef = ?"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pPrmRef, ""))

        Try
            'parametre nothing yada dbnull olduğunda exception
            Return Utility.n2i(cmd.ExecuteScalar.ToString)
        Catch ex As Exception
            Return 0 'Parametre yok
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Default value of a parameter from the Parametre table, which is queried without any firm
    ''' ref, so the value is the same for all firms. Errors are shown to the user and then give an
    ''' empty string.
    ''' </summary>
    Public Function ondegerVer(ByVal pPrmRef As String) As String
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT Ondeger FROM Parametre WHERE ParametreRef = ?"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pPrmRef, ""))

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) _
                         & "Hata fonksiyonu : ondegerVer()" & Chr(13) _
                         & "Hata oluştu." & Chr(13) _
                         & ex.Message.ToString, _
                         cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function
#End Region

#Region "util.odemeVer"

    ''' <summary>
    ''' Branch code stored on a payment; the text from ExecuteScalar is converted to Long on return,
    ''' and a missing payment or a failed conversion gives 0.
    ''' </summary>
    Public Function odemeSubeKodVer(ByVal pOdmRef As Long) As Long
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim sql As String
        sql = "SELECT SubeKod FROM Odeme WHERE OdemeRef = " & pOdmRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            Return cmd.ExecuteScalar.ToString
        Catch ex As Exception
            Return 0
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Account of a payment as text, or an empty string when the payment is missing or the query
    ''' fails.
    ''' </summary>
    Public Function odemeHesapVer(ByVal pOdmRef As Long) As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT Hesap FROM Odeme WHERE Odeme.OdemeRef = " & pOdmRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            Return cmd.ExecuteScalar.ToString
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function



    ''' <summary>
    ''' Branch name of a payment through Subeler_Welveto; a SubeKod without a matching branch row
    ''' yields no result and an empty string.
    ''' </summary>
    Public Function odemeSubeAdVer(ByVal pOdmRef As Long) As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT Subeler_Welveto.SubeAd"
        sql = sql & " FROM Odeme INNER JOIN Subeler_Welveto ON Odeme.SubeKod = Subeler_Welveto.SubeKod"
        sql = sql & " WHERE Odeme.OdemeRef = " & pOdmRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            Return cmd.ExecuteScalar.ToString
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' City of the payment's branch through two joins, Odeme to Subeler_Welveto on SubeKod and then
    ''' to Sehirler on SehirKod; a gap in either join gives an empty string.
    ''' </summary>
    Public Function odemeSubeSehirAdVer(ByVal pOdmRef As Long) As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT Sehirler.SehirAd"
        sql = sql & " FROM (Odeme INNER JOIN Subeler_Welveto ON Odeme.SubeKod = Subeler_Welveto.SubeKod) "
        sql = sql & " INNER JOIN Sehirler ON Subeler_Welveto.SehirKod = Sehirler.SehirKod"
        sql = sql & " WHERE Odeme.OdemeRef = " & pOdmRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            Return cmd.ExecuteScalar.ToString
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function
#End Region

#Region "util.varmi"

    ''' <summary>
    ''' Checks existence against the BankaListe cache only, so it reports the banks loaded at
    ''' startup; a missing key gives Nothing and False.
    ''' </summary>
    Public Function bankaVarmi(ByVal pBnkRef As Long) As Boolean
        Dim bnkRef As Object
        Try
            bnkRef = BankaListe.Item(pBnkRef.ToString)
            If IsDBNull(bnkRef) Or IsNothing(bnkRef) Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike bankaVarmi, this queries Bankalar and ignores rows whose Silindi is not 0. A found
    ''' BankaKod that Utility.n2l turns into 0 counts as absent, as does a failure.
    ''' </summary>
    Public Function bankaAdVarmi(ByVal pBnkAd As String) As Boolean
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT BankaKod FROM Bankalar WHERE BankaAd = ? AND Silindi = 0"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)
        cmd.Parameters.AddWithValue("?", If(pBnkAd, ""))

        Try
            If Utility.n2l(cmd.ExecuteScalar) = 0 Then
                Return False 'yok
            Else
                Return True 'var
            End If
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Cache check on BankaSubeListe with the same "bank-branch" key as subeAdVer. For a missing
    ''' key, Or still evaluates ToString on Nothing, which throws and ends in the Catch as False; a
    ''' blank name also gives False.
    ''' </summary>
    Public Function subeVarmi(ByVal pBnkRef As Long, ByVal pSbRef As Long) As Boolean
        Dim sbRef As Object
        Try
            sbRef = BankaSubeListe.Item(pBnkRef.ToString + "-" + pSbRef.ToString)
            If IsDBNull(sbRef) Or sbRef.ToString.Trim = String.Empty Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Database check for a branch with this name under the bank that is not deleted (Silindi = 0);
    ''' a found SubeKod that converts to 0 counts as absent.
    ''' </summary>
    Public Function subeAdVarmi(ByVal pBnkRef As Long, ByVal pSbAd As String) As Boolean
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT SubeKod FROM Subeler WHERE Silindi = 0 AND"
        sql = sql & " BankaKod = " & pBnkRef & " AND SubeAd = ?"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)
        cmd.Parameters.AddWithValue("?", If(pSbAd, ""))

        Try
            If Utility.n2l(cmd.ExecuteScalar) = 0 Then
                Return False 'yok
            Else
                Return True 'var
            End If
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' A user is an admin only when Kullanicilar.KulGrup converts to 1; no row, another group or a
    ''' failure gives False.
    ''' </summary>
    Public Function kulAdminMi(ByVal pKulRef As Integer) As Boolean
        Dim kulGrp As Integer
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT KulGrup FROM Kullanicilar WHERE KulRef = " & pKulRef

        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            kulGrp = Utility.n2i(cmd.ExecuteScalar)
            If kulGrp = 1 Then
                Return True 'Admin
            Else
                Return False 'Admin Değil
            End If
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function
#End Region

#Region "util.onaySeviyeVer"
    ''' <summary>
    ''' Approval level of one firm from Firma.OnaySeviyeRef. The scalar is assigned to an Integer,
    ''' so a missing row becomes 0; errors are shown to the user and also return 0.
    ''' </summary>
    Public Function onaySeviyeVer(ByVal pFrmRef As Integer) As Integer
        Dim ons As Integer
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim cmd As OleDb.OleDbCommand
        Dim sql As String
        sql = "SELECT OnaySeviyeRef FROM Firma WHERE FirmaRef = " & pFrmRef

        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            ons = cmd.ExecuteScalar
            If IsNothing(ons) Or IsDBNull(ons) Then Return 0
            Return Utility.n2i(ons)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : onaySeviyeVer()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    'Onay işlemlerinde bir sürü ekran var. Onaylayıcı onay yapmadan önce onaylanacağı firmayı seçiyor
    'sonra tümünü veya birkısmını seçiyor ve devam ediyor. Bu işlemlerde seçim yapılan firmanın onay
    'seviyesini almak yerine, firmadan bağımsız ONY_SATICI parametresinin değeri kullanılıyor
    Public Function onaySeviyeVer_Sabit() As Integer
        ' Reads the Ondeger of the ONY_SATICI key from Parametre, a table queried without a firm
        ' ref. An empty result gives 0, and an error is shown before returning 0.
        Dim ons As Integer
        Dim cnn As New OleDb.OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim cmd As OleDb.OleDbCommand
        Dim sql As String
        sql = "SELECT Ondeger FROM Parametre WHERE ParametreRef = '" & cPrm_ONY_SATICI & "'"
        cmd = New OleDb.OleDbCommand(sql, cnn)

        Try
            ons = cmd.ExecuteScalar
            If IsNothing(ons) Or IsDBNull(ons) Then Return 0
            Return Utility.n2i(ons)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : onaySeviyeVer_Sabit()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Reads the stored password of a user and passes it through EncrAK.Decrypt_Stream. An empty or
    ''' null stored value returns an empty string without decrypting, a failure is shown and returns
    ''' an empty string, and the EncrAK instance is disposed in Finally on every path inside the
    ''' Try.
    ''' </summary>
    Public Function kulSifreVer(ByVal pKulRef As Integer) As String
        Dim kod As String
        Dim cnn As New OleDb.OleDbConnection
        Dim encrstr As New encryptSTR.EncrAK
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT Sifre FROM Kullanicilar WHERE KulRef = " & pKulRef

        cmd = New OleDb.OleDbCommand(sql, cnn)
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) OrElse sql = "" Then Return ""
            kod = encrstr.Decrypt_Stream(sql)
            Return kod
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : kulSifreVer()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        Finally
            encrstr.Dispose()
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Payment total from Odeme.Tutar, converted with Utility.n2d. For a missing payment, ToString
    ''' on Nothing throws, so the user sees an error box and the result is 0.
    ''' </summary>
    Public Function odemeTutarVer(ByVal pOdmRef As Long) As Double
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT Tutar FROM Odeme WHERE OdemeRef = " & pOdmRef

        cmd = New OleDb.OleDbCommand(sql, cnn)
        Try
            Return Utility.n2d(cmd.ExecuteScalar.ToString)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : odemeTutarVer()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0.0
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Payment date, with today's date returned when the payment or its date is missing and also
    ''' after an error message; a caller cannot tell those cases apart from a real payment dated
    ''' today.
    ''' </summary>
    Public Function odemeTarihVer(ByVal pOdmRef As Long) As Date
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT OdemeTarih FROM Odeme WHERE OdemeRef = " & pOdmRef

        cmd = New OleDb.OleDbCommand(sql, cnn)
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) Or IsDBNull(sql) Then
                Return Date.Today
            Else
                Return CDate(sql)
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : odemeTarihVer()" & Chr(13) & _
                            "Hata oluştu." & Chr(13) & _
                            ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Date.Today
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads any one column of a payment. pAlanAd goes into the SQL as the column name, so it must
    ''' be an existing Odeme column; otherwise the query fails, a message is shown and an empty
    ''' string comes back.
    ''' </summary>
    Public Function odemeAlanVer(ByVal pOdmRef As Long, ByVal pAlanAd As String) As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim sql As String
        sql = "SELECT " & pAlanAd & " FROM Odeme WHERE OdemeRef = " & pOdmRef

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                           "Hata fonksiyonu : odemeAlanVer()" & Chr(13) & _
                           "Hata oluştu." & Chr(13) & _
                           ex.Message.ToString, _
                           cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' City code for an exact city name; 0 covers no match, an empty value and, after a message, a
    ''' failure.
    ''' </summary>
    Public Function sehirKodVer(ByVal pSehirAd As String) As Integer
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT SehirKod FROM Sehirler WHERE SehirAd = ?"

        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pSehirAd, ""))
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) OrElse sql = "" Then Return 0

            Return Utility.n2l(sql)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                                        "Hata fonksiyonu : sehirKodVer()" & Chr(13) & _
                                        "Hata oluştu" & Chr(13) & _
                                        ex.Message.ToString, _
                                        cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Ref of a supplier group by name among groups that are not deleted: -1 means no match, and -2
    ''' means a failure that has already been shown.
    ''' </summary>
    Public Function saticiGrupRefVer(ByVal pGrpAd As String) As Integer
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT SaticiGrupRef FROM SaticiGrup WHERE SaticiGrupAd = ? AND Silindi = 0"

        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pGrpAd, ""))
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) OrElse sql = "" Then Return -1

            Return Utility.n2l(sql)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                                        "Hata fonksiyonu : saticiGrupRefVer()" & Chr(13) & _
                                        "Hata oluştu" & Chr(13) & _
                                        ex.Message.ToString, _
                                        cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -2
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Finds a supplier ref in the SaticiListe cache by code or, with pAlan "Unvan", by title; the
    ''' first exact match in Hashtable order wins. It returns -1 when nothing matches or pAlan is
    ''' any other value, and -2 on an exception, so the cache must first be filled by
    ''' SaticiListeOlustur.
    ''' </summary>
    Public Function saticiRefVer_Imp(ByVal pSaticiCode As String, Optional ByVal pAlan As String = "SaticiCode") As Long
        Dim oEntry As DictionaryEntry
        Dim s As InfoSatici
        Try
            For Each oEntry In SaticiListe
                s = oEntry.Value
                If pAlan = "SaticiCode" Then
                    If s.SaticiCode = pSaticiCode Then Return Convert.ToInt64(s.SaticiRef())
                ElseIf pAlan = "Unvan" Then
                    If s.Unvan = pSaticiCode Then Return Convert.ToInt64(s.SaticiRef())
                End If
            Next
            Return -1
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : saticiRefVer_Imp()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -2
        End Try
    End Function


    ''' <summary>
    ''' Ref of a supplier's account with this account text, read from the database without any
    ''' Silindi or Onay filter; 0 means none was found or the query failed.
    ''' </summary>
    Public Function saticiHspVer(ByVal pStcRef As Long, ByVal pHesap As String) As Long
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT SaticiHspRef FROM SaticiHesap WHERE SaticiRef = " & pStcRef & " AND Hesap = ?"

        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pHesap, ""))
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) OrElse sql = "" Then Return 0

            Return Utility.n2l(sql)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                                        "Hata fonksiyonu : saticiHspVer()" & Chr(13) & _
                                        "Hata oluştu" & Chr(13) & _
                                        ex.Message.ToString, _
                                        cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fills missing account details from the supplier's cached account, looked up by
    ''' pStcRef.ToString. Each ByRef argument is overwritten only while it holds its unset marker, 0
    ''' for numbers and the text "0" for strings; for example, BankaNo 0 with an explicit Hesap
    ''' keeps that Hesap but takes the cached bank code. With no cached entry, a new empty
    ''' InfoSaticiHesap supplies the values, and the account type is the return value.
    ''' </summary>
    Public Function saticiHspVerDefault(ByVal pStcRef As Long, ByRef BankaNo As Integer, ByRef Hesap As String, ByRef SubeNo As Integer, ByRef DovizAd As String) As Integer
        Dim TipRef As Integer = 0
        Dim col As Object = SaticiHesapListe.Item(pStcRef.ToString)
        Dim r As InfoSaticiHesap = New InfoSaticiHesap
        If col IsNot Nothing Then r = DirectCast(col, InfoSaticiHesap)
        'SaticiHesapTipi := 0, "Satıcı Hesabı" / 1, "TL IBAN" /2, "Yurtdışı IBAN"
        If BankaNo = 0 Then BankaNo = Utility.n2i(r.BankaKod)
        If Hesap = "0" Then Hesap = Utility.n2t(r.HesapNo)
        If SubeNo = 0 Then SubeNo = Utility.n2i(r.SubeKod)
        If DovizAd = "0" Then DovizAd = Utility.n2t(r.DovizAd)
        TipRef = Utility.n2i(r.HesapTip)
        Return TipRef
    End Function


    Public Function saticiHesapRefVer_Imp(ByVal pStcRef As Long, ByVal pBnkRef As Long, ByVal pSbRef As Long, ByVal pHesap As String, ByVal pDvzRef As Integer) As Long
        Dim oEntry As DictionaryEntry
        Dim s As InfoSaticiHesap
        Dim iban As Boolean

        Try
            For Each oEntry In SaticiHesapListe
                s = oEntry.Value
                ' The test depends only on pHesap, so each entry takes the same branch. Text
                ' starting "TR" is matched as a TL IBAN (HesapTip "1") by account, currency and
                ' type only; any other text is matched as a plain account (HesapTip "0") by bank
                ' and branch code as well.
                iban = (Utility.fnc_Leftim(pHesap, 2) = "TR")
                If iban Then
                    If s.HesapNo = pHesap And s.DovizRef = pDvzRef.ToString And s.HesapTip = "1" Then 'Tl ıban
                        Return Convert.ToInt64(s.SaticiHspRef())
                    End If
                Else
                    If s.BankaKod = pBnkRef.ToString And s.SubeKod = pSbRef.ToString And s.HesapNo = pHesap.ToString And s.DovizRef = pDvzRef.ToString And s.HesapTip = "0" Then
                        Return Convert.ToInt64(s.SaticiHspRef())
                    End If
                End If
            Next oEntry
            Return -1
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : saticiHesapRefVer_Imp()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -2
        End Try
    End Function

    '= ---------------------------------------------------------------------
    '= Aktarım kontrolü
    '= ---------------------------------------------------------------------

    Public Function saticiCodeAdetVer_Imp(ByVal pStcCode As String) As Long
        ' Counts suppliers holding pStcCode among records still in play: not deleted and not
        ' rejected, or deleted while pending or rejected. For example, a row with Silindi 1 and
        ' Onay 3 is not counted. -1 means no result and -2 a failure already shown to the user.
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT COUNT(SaticiCode) FROM Satici WHERE SaticiCode = ? AND"
        ' With onayDurum values 1 and 2 this becomes ((Silindi = 0 AND Onay <> 2) OR (Silindi = 1
        ' AND (Onay = 1 OR Onay = 2))); saticiHesapAdetVer_Imp, SaticiHesapListeOlustur and
        ' SaticiListeOlustur use the same condition, so they agree on which rows exist.
        sql = sql & " ((Silindi = 0 AND Onay <> " & onayDurum.Reddedildi & ")"
        sql = sql & " OR (Silindi = 1 AND (Onay = " & onayDurum.Beklemede & " OR Onay = " & onayDurum.Reddedildi & ")))"

        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pStcCode, ""))
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) OrElse sql = "" Then Return -1

            Return Utility.n2l(sql)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                                        "Hata fonksiyonu : saticiCodeAdetVer_Imp()" & Chr(13) & _
                                        "Hata oluştu" & Chr(13) & _
                                        ex.Message.ToString, _
                                        cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -2
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' The same live-record count for one supplier account, identified by supplier, bank, branch
    ''' and account text, with -1 and -2 as in saticiCodeAdetVer_Imp.
    ''' </summary>
    Public Function saticiHesapAdetVer_Imp(ByVal pStcRef As Long, ByVal pBnkRef As Long, ByVal pSbRef As Long, ByVal pHesap As String) As Long
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT COUNT(SaticiHspRef) FROM SaticiHesap"
        sql = sql & " WHERE SaticiRef = " & pStcRef & " AND BankaKod = " & pBnkRef & " AND SubeKod = " & pSbRef & " AND Hesap = ? AND"
        sql = sql & " ((Silindi = 0 AND Onay <> " & onayDurum.Reddedildi & ")"
        sql = sql & " OR (Silindi = 1 AND (Onay = " & onayDurum.Beklemede & " OR Onay = " & onayDurum.Reddedildi & ")))"

        cmd = New OleDb.OleDbCommand(sql, cnn)
        cmd.Parameters.AddWithValue("?", If(pHesap, ""))
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) Or IsDBNull(sql) OrElse sql = "" Then Return -1

            Return Utility.n2l(sql)
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                                        "Hata fonksiyonu : saticiHesapAdetVer_Imp()" & Chr(13) & _
                                        "Hata oluştu" & Chr(13) & _
                                        ex.Message.ToString, _
                                        cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -2
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Instruction name of a firm; for a missing row, ToString on Nothing throws, so an error box
    ''' appears and an empty string is returned.
    ''' </summary>
    Public Function talimatAdVer(ByVal pFrmRef As Integer) As String
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String
        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT TalimatAd FROM Firma WHERE FirmaRef = " & pFrmRef

        cmd = New OleDb.OleDbCommand(sql, cnn)
        Try
            sql = cmd.ExecuteScalar.ToString
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : talimatAdVer()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Recomputes a payment header from its detail lines: odemeDetayAdetTutarVer runs first so
    ''' pAdet and pTutar hold the detail count and sum, then one UPDATE writes both. Errors are
    ''' shown and not rethrown, which leaves the header unchanged.
    ''' </summary>
    Public Sub odemeAdetTutarGuncelle(ByVal pOdmRef As Long)
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim pAdet As Integer = 0
        Dim pTutar As Double = 0
        Dim sql As String

        'Ödemedeki toplam adet ve tutar bilgisini bulalım
        odemeDetayAdetTutarVer(pOdmRef, pAdet, pTutar)

        ' The count goes in as a number and the total as a quoted literal built from pTutar's text
        ' form; for example, 3 lines totalling 1500 give SET Adet = 3 , Tutar = '1500'.
        sql = "UPDATE Odeme SET Adet = " & pAdet & " , Tutar = '" & pTutar & "'"
        sql = sql & " WHERE OdemeRef = " & pOdmRef

        cnn.ConnectionString = cnnStr
        cnn.Open()

        Try
            cmd = New OleDb.OleDbCommand(sql, cnn)
            cmd.ExecuteNonQuery()

            Exit Sub
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                                        "Hata fonksiyonu : odemeAdetTutarGuncelle()" & Chr(13) & _
                                        "Hata oluştu" & Chr(13) & _
                                        ex.Message.ToString, _
                                        cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Counts and sums the detail lines of a payment that count toward it: lines that are not
    ''' deleted and not rejected, plus deleted lines that are rejected. Unlike the supplier filter,
    ''' a deleted line still pending is left out here. Nothing is caught, so a query error reaches
    ''' the caller, and the outputs keep their incoming values only if Read finds no row.
    ''' </summary>
    Public Sub odemeDetayAdetTutarVer(ByVal pOdmRef As Long, ByRef pAdet As Integer, ByRef pTutar As Double)
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        Dim rs As System.Data.OleDb.OleDbDataReader
        sql = "SELECT COUNT(OdemeDetayRef) AS Adet, SUM(Tutar) AS ToplamTutar"
        sql = sql & " FROM OdemeDetay WHERE OdemeRef = " & pOdmRef
        sql = sql & " AND ((Silindi = 0 AND Onay <> " & onayDurum.Reddedildi & ") OR "
        sql = sql & " (Silindi = 1 AND Onay = " & onayDurum.Reddedildi & "))"

        cnn.ConnectionString = cnnStr
        cnn.Open()

        cmd = New OleDb.OleDbCommand(sql, cnn)
        rs = cmd.ExecuteReader

        If rs.Read() Then
            pAdet = Utility.n2i(rs("Adet").ToString)
            pTutar = Utility.n2d(rs("ToplamTutar").ToString)
        End If

        rs.Close()
        cmd.Dispose()
        cnn.Close()
        cnn = Nothing

        Exit Sub
    End Sub

    ''' <summary>
    ''' Supplier code from the SaticiListe cache by ref as text; a missing entry gives Nothing and
    ''' an empty string.
    ''' </summary>
    Public Function saticiCodeVer_Imp(ByVal pSaticiRef As Integer) As String
        Dim satCode As Object
        Try
            satCode = SaticiListe.Item(pSaticiRef.ToString)
            If IsDBNull(satCode) OrElse IsNothing(satCode) Then Return ""
            Return DirectCast(satCode, InfoSatici).SaticiCode
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Supplier title from the SaticiListe cache, with the same key and empty-string fallback as
    ''' saticiCodeVer_Imp.
    ''' </summary>
    Public Function saticiUnvanVer_Imp(ByVal pSaticiRef As Integer) As String
        Dim satUnvan As Object
        Try
            satUnvan = SaticiListe.Item(pSaticiRef.ToString)
            If IsDBNull(satUnvan) OrElse IsNothing(satUnvan) Then Return ""
            Return DirectCast(satUnvan, InfoSatici).Unvan
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Returns the firm's Aciklama exactly as stored; firmaMuhHesaplariVer reads the same column
    ''' and splits it into two codes.
    ''' </summary>
    Public Function firmaAciklamaVer(ByVal pFrmRef As Integer) As String

        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        sql = "SELECT Aciklama FROM Firma WHERE FirmaRef = " & pFrmRef

        cmd = New OleDb.OleDbCommand(sql, cnn)
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then Return ""
            Return sql
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : firmaAciklamaVer()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Splits Firma.Aciklama at its first ";" into two account codes: "100;200" gives "100" and
    ''' "200", "A;B;C" gives "A" and "B;C", and text without ";" goes wholly to pBnkAccCode. A
    ''' missing row, a null value or a failure sets both outputs to empty strings.
    ''' </summary>
    Public Sub firmaMuhHesaplariVer(ByVal pFrmRef As Integer, ByRef pBnkAccCode As String, ByRef pBnkMuhAccCode As String)

        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        Dim intSira As Integer

        sql = "SELECT Aciklama FROM Firma WHERE FirmaRef = " & pFrmRef

        cmd = New OleDb.OleDbCommand(sql, cnn)
        Try
            sql = cmd.ExecuteScalar
            If IsNothing(sql) OrElse IsDBNull(sql) Then
                pBnkAccCode = ""
                pBnkMuhAccCode = ""
                Exit Sub
            End If
            intSira = InStr(sql, ";")

            If intSira = 0 Then
                pBnkAccCode = sql
                pBnkMuhAccCode = ""
            Else
                pBnkAccCode = Mid(sql, 1, (intSira - 1))
                pBnkMuhAccCode = Mid(sql, intSira + 1)
            End If
            Exit Sub
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & Chr(13) & _
                            "Hata fonksiyonu : firmaMuhHesaplariVer()" & Chr(13) & _
                            "Hata oluştu" & Chr(13) & ex.Message.ToString, _
                            cMsg_HATA, MessageBoxButtons.OK, MessageBoxIcon.Error)
            pBnkAccCode = ""
            pBnkMuhAccCode = ""
            Exit Sub
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the log rows of one record; pTblAd picks the table and key column among seven *_Log
    ''' names, and any other name leaves the SQL unset. The overloads below add conditions on top of
    ''' this same base: an operation type, a non-empty field, or a field value. Nothing is caught,
    ''' so a failing query reaches the caller.
    ''' </summary>
    Public Function logDosyaKytAdetVer(ByVal pTblAd As String, ByVal pKayitRef As Long) As Long
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        Select Case pTblAd
            Case "Odeme_Log"
                sql = "SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = " & pKayitRef
            Case "Firma_Log"
                sql = "SELECT COUNT(*) FROM Firma_Log WHERE FirmaRef = " & pKayitRef
            Case "Kullanicilar_Log"
                sql = "SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = " & pKayitRef
            Case "OdemeDetay_Log"
                sql = "SELECT COUNT(*) FROM OdemeDetay_Log WHERE OdemeDetayRef = " & pKayitRef
            Case "SaticiGrup_Log"
                sql = "SELECT COUNT(*) FROM SaticiGrup_Log WHERE SaticiGrupRef = " & pKayitRef
            Case "SaticiHesap_Log"
                sql = "SELECT COUNT(*) FROM SaticiHesap_Log WHERE SaticiHspRef = " & pKayitRef
            Case "Satici_Log"
                sql = "SELECT COUNT(*) FROM Satici_Log WHERE SaticiRef = " & pKayitRef
        End Select

        cmd = New OleDb.OleDbCommand(sql, cnn)
        sql = cmd.ExecuteScalar
        cmd.Dispose()
        cnn.Close()
        cnn = Nothing

        Return Utility.n2l(sql)
    End Function

    ''' <summary>
    ''' Adds a filter on pAlanAd: "Text" keeps rows where the field is neither null nor '', "Number"
    ''' keeps rows where it is neither null nor 0, and any other pTip adds nothing. For example,
    ''' ("Satici_Log", 7, "Tel", "Text") counts the logs of supplier 7 that carry a phone number.
    ''' </summary>
    Public Function logDosyaKytAdetVer(ByVal pTblAd As String, ByVal pKayitRef As Long, ByVal pAlanAd As String, ByVal pTip As String) As Long
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        Select Case pTblAd
            Case "Odeme_Log"
                sql = "SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = " & pKayitRef
            Case "Firma_Log"
                sql = "SELECT COUNT(*) FROM Firma_Log WHERE FirmaRef = " & pKayitRef
            Case "Kullanicilar_Log"
                sql = "SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = " & pKayitRef
            Case "OdemeDetay_Log"
                sql = "SELECT COUNT(*) FROM OdemeDetay_Log WHERE OdemeDetayRef = " & pKayitRef
            Case "SaticiGrup_Log"
                sql = "SELECT COUNT(*) FROM SaticiGrup_Log WHERE SaticiGrupRef = " & pKayitRef
            Case "SaticiHesap_Log"
                sql = "SELECT COUNT(*) FROM SaticiHesap_Log WHERE SaticiHspRef = " & pKayitRef
            Case "Satici_Log"
                sql = "SELECT COUNT(*) FROM Satici_Log WHERE SaticiRef = " & pKayitRef
        End Select

        If pTip = "Text" Then
            sql = sql & " AND (" & pAlanAd & " IS NOT NULL AND " & pAlanAd & " <> '')"
        ElseIf pTip = "Number" Then
            sql = sql & " AND (" & pAlanAd & " IS NOT NULL AND " & pAlanAd & " <> 0)"
        End If

        cmd = New OleDb.OleDbCommand(sql, cnn)
        sql = cmd.ExecuteScalar
        cmd.Dispose()
        cnn.Close()
        cnn = Nothing

        Return Utility.n2l(sql)
    End Function


    ''' <summary>
    ''' Works like the previous overload but also requires LogIslemRef = pIslemTip; for example,
    ''' passing cLOG_ISLEM_TIP_GUNCELLE counts only update entries whose field is filled.
    ''' </summary>
    Public Function logDosyaKytAdetVer(ByVal pTblAd As String, ByVal pKayitRef As Long, ByVal pIslemTip As Byte, ByVal pAlanAd As String, ByVal pTip As String) As Long
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        Select Case pTblAd
            Case "Odeme_Log"
                sql = "SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = " & pKayitRef
            Case "Firma_Log"
                sql = "SELECT COUNT(*) FROM Firma_Log WHERE FirmaRef = " & pKayitRef
            Case "Kullanicilar_Log"
                sql = "SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = " & pKayitRef
            Case "OdemeDetay_Log"
                sql = "SELECT COUNT(*) FROM OdemeDetay_Log WHERE OdemeDetayRef = " & pKayitRef
            Case "SaticiGrup_Log"
                sql = "SELECT COUNT(*) FROM SaticiGrup_Log WHERE SaticiGrupRef = " & pKayitRef
            Case "SaticiHesap_Log"
                sql = "SELECT COUNT(*) FROM SaticiHesap_Log WHERE SaticiHspRef = " & pKayitRef
            Case "Satici_Log"
                sql = "SELECT COUNT(*) FROM Satici_Log WHERE SaticiRef = " & pKayitRef
        End Select
        sql = sql & " AND LogIslemRef = " & pIslemTip

        If pTip = "Text" Then
            sql = sql & " AND (" & pAlanAd & " IS NOT NULL AND " & pAlanAd & " <> '')"
        ElseIf pTip = "Number" Then
            sql = sql & " AND (" & pAlanAd & " IS NOT NULL AND " & pAlanAd & " <> 0)"
        End If

        cmd = New OleDb.OleDbCommand(sql, cnn)
        sql = cmd.ExecuteScalar
        cmd.Dispose()
        cnn.Close()
        cnn = Nothing

        Return Utility.n2l(sql)
    End Function

    ''' <summary>
    ''' Counts log rows of one operation type whose field equals pDeger. A "Text" value is bound as
    ''' a parameter, while a "Number" value goes into the SQL unchanged, so it must be valid numeric
    ''' SQL text; for any other pTip, only the record and operation filters apply.
    ''' </summary>
    Public Function logDosyaKytAdetVer(ByVal pTblAd As String, ByVal pKayitRef As Long, ByVal pIslemTip As Byte, ByVal pAlanAd As String, ByVal pTip As String, ByVal pDeger As String) As Long
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        Select Case pTblAd
            Case "Odeme_Log"
                sql = "SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = " & pKayitRef
            Case "Firma_Log"
                sql = "SELECT COUNT(*) FROM Firma_Log WHERE FirmaRef = " & pKayitRef
            Case "Kullanicilar_Log"
                sql = "SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = " & pKayitRef
            Case "OdemeDetay_Log"
                sql = "SELECT COUNT(*) FROM OdemeDetay_Log WHERE OdemeDetayRef = " & pKayitRef
            Case "SaticiGrup_Log"
                sql = "SELECT COUNT(*) FROM SaticiGrup_Log WHERE SaticiGrupRef = " & pKayitRef
            Case "SaticiHesap_Log"
                sql = "SELECT COUNT(*) FROM SaticiHesap_Log WHERE SaticiHspRef = " & pKayitRef
            Case "Satici_Log"
                sql = "SELECT COUNT(*) FROM Satici_Log WHERE SaticiRef = " & pKayitRef
        End Select
        sql = sql & " AND LogIslemRef = " & pIslemTip

        If pTip = "Text" Then
            sql = sql & " AND " & pAlanAd & " = ?"
        ElseIf pTip = "Number" Then
            sql = sql & " AND " & pAlanAd & " = " & pDeger
        End If

        cmd = New OleDb.OleDbCommand(sql, cnn)
        If pTip = "Text" Then cmd.Parameters.AddWithValue("?", If(pDeger, ""))
        sql = cmd.ExecuteScalar
        cmd.Dispose()
        cnn.Close()
        cnn = Nothing

        Return Utility.n2l(sql)
    End Function

    ''' <summary>
    ''' Counts the record's log rows of one operation type; for example, ("Odeme_Log", 15,
    ''' cLOG_ISLEM_TIP_SIL) runs SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = 15 AND LogIslemRef
    ''' = 3.
    ''' </summary>
    Public Function logDosyaKytAdetVer(ByVal pTblAd As String, ByVal pKayitRef As Long, ByVal pIslemTip As Byte) As Long
        Dim cnn As New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim sql As String

        cnn.ConnectionString = cnnStr
        cnn.Open()

        Select Case pTblAd
            Case "Odeme_Log"
                sql = "SELECT COUNT(*) FROM Odeme_Log WHERE OdemeRef = " & pKayitRef
            Case "Firma_Log"
                sql = "SELECT COUNT(*) FROM Firma_Log WHERE FirmaRef = " & pKayitRef
            Case "Kullanicilar_Log"
                sql = "SELECT COUNT(*) FROM Kullanicilar_Log WHERE KulRef = " & pKayitRef
            Case "OdemeDetay_Log"
                sql = "SELECT COUNT(*) FROM OdemeDetay_Log WHERE OdemeDetayRef = " & pKayitRef
            Case "SaticiGrup_Log"
                sql = "SELECT COUNT(*) FROM SaticiGrup_Log WHERE SaticiGrupRef = " & pKayitRef
            Case "SaticiHesap_Log"
                sql = "SELECT COUNT(*) FROM SaticiHesap_Log WHERE SaticiHspRef = " & pKayitRef
            Case "Satici_Log"
                sql = "SELECT COUNT(*) FROM Satici_Log WHERE SaticiRef = " & pKayitRef
        End Select
        sql = sql & " AND LogIslemRef = " & pIslemTip

        cmd = New OleDb.OleDbCommand(sql, cnn)
        sql = cmd.ExecuteScalar
        cmd.Dispose()
        cnn.Close()
        cnn = Nothing

        Return Utility.n2l(sql)
    End Function

    ''' <summary>
    ''' Loads Bankalar into BankaListe as code text to name, with no filter on Silindi. The list is
    ''' not cleared first and Hashtable.Add throws on an existing key, so a second call or a
    ''' duplicate code stops the load at that row and returns False, keeping the rows added before
    ''' it.
    ''' </summary>
    Public Function BankaListeOlustur() As Boolean
        Dim bnkKod, bnkAd As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim rs As System.Data.OleDb.OleDbDataReader

        Dim sql As String
        sql = "SELECT BankaKod,BankaAd FROM Bankalar"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            rs = cmd.ExecuteReader
            While rs.Read()
                If Not IsNothing(rs("BankaKod")) Or Not IsDBNull(rs("BankaKod")) Or _
                    Not IsNothing(rs("BankaAd")) Or Not IsDBNull(rs("BankaAd")) Then


                    bnkKod = rs("BankaKod").ToString
                    bnkAd = rs("BankaAd").ToString

                    BankaListe.Add(Key:=bnkKod, Value:=bnkAd)
                End If
            End While
            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads Subeler into BankaSubeListe under "BankaKod-SubeKod" keys and skips rows where any of
    ''' the three fields is null. A duplicate key or a repeated call stops the load and returns
    ''' False, as in BankaListeOlustur.
    ''' </summary>
    Public Function BankaSubeListeOlustur() As Boolean
        Dim bnkKod, sbKod, sbAd As String
        Dim cnnWelveto As New OleDb.OleDbConnection
        cnnWelveto.ConnectionString = cnnStr
        cnnWelveto.Open()

        Dim rs As System.Data.OleDb.OleDbDataReader

        Dim sql As String
        sql = "SELECT BankaKod,SubeKod,SubeAd FROM Subeler"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnnWelveto)

        Try
            rs = cmd.ExecuteReader
            While rs.Read()
                If Not IsNothing(rs("BankaKod")) And Not IsDBNull(rs("BankaKod")) And _
                    Not IsNothing(rs("SubeAd")) And Not IsDBNull(rs("SubeAd")) And _
                    Not IsNothing(rs("SubeKod")) And Not IsDBNull(rs("SubeKod")) Then

                    bnkKod = rs("BankaKod").ToString
                    sbAd = rs("SubeAd").ToString
                    sbKod = rs("SubeKod").ToString

                    ' The key must be built the way subeAdVer and subeVarmi build theirs, from
                    ' each code's ToString joined by "-", or those lookups miss.
                    BankaSubeListe.Add(Key:=bnkKod + "-" + sbKod, Value:=sbAd)
                End If
            End While

            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
            cnnWelveto.Close()
            cnnWelveto = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds SaticiHesapListe from scratch: it clears the list, then reads accounts joined to
    ''' DovizTurleri for the currency name, using the same live-record filter as the supplier
    ''' counts. A failure is shown with the full exception text, and entries read before it stay in
    ''' the list.
    ''' </summary>
    Public Sub SaticiHesapListeOlustur()

        Dim objInfoSaticiHesaplari As New InfoSaticiHesap
        Dim cnnWelveto As New OleDb.OleDbConnection
        Dim cmdWelveto As OleDb.OleDbCommand
        Dim rsWelveto As OleDb.OleDbDataReader
        Dim pSayac As Integer = 0
        Try
            SaticiHesapListe.Clear()
            Dim sql As String
            sql = "SELECT S.SaticiRef,S.BankaKod, S.SubeKod, S.Hesap, D.DovizAd, S.HesapTip,S.SaticiHspRef,D.DovizRef FROM SaticiHesap S, DovizTurleri D Where S.DovizRef=D.DovizRef "
            sql = sql & " AND ((Silindi = 0 AND Onay <> " & onayDurum.Reddedildi & ")" & " OR (Silindi = 1 AND (Onay = " & onayDurum.Beklemede & " OR Onay = " & onayDurum.Reddedildi & ")))"

            cnnWelveto.ConnectionString = cnnStr
            cnnWelveto.Open()

            cmdWelveto = New OleDb.OleDbCommand(sql, cnnWelveto)

            rsWelveto = cmdWelveto.ExecuteReader
            While rsWelveto.Read()
                ' A new object per row is needed because the Hashtable stores references; reusing
                ' one instance would make all entries show the last row read.
                objInfoSaticiHesaplari = New InfoSaticiHesap
                objInfoSaticiHesaplari.SaticiRef = Utility.n2i(rsWelveto("SaticiRef").ToString)
                objInfoSaticiHesaplari.BankaKod = Utility.n2i(rsWelveto("BankaKod").ToString)
                objInfoSaticiHesaplari.HesapNo = Utility.n2t(rsWelveto("Hesap").ToString)
                objInfoSaticiHesaplari.SubeKod = Utility.n2i(rsWelveto("SubeKod").ToString)
                objInfoSaticiHesaplari.DovizAd = Utility.n2t(rsWelveto("DovizAd").ToString)
                objInfoSaticiHesaplari.HesapTip = Utility.n2i(rsWelveto("HesapTip").ToString)
                objInfoSaticiHesaplari.SaticiHspRef = Utility.n2t(rsWelveto("SaticiHspRef").ToString)
                objInfoSaticiHesaplari.DovizRef = Utility.n2t(rsWelveto("DovizRef").ToString)
                ' A supplier's first account is keyed by SaticiRef, which saticiHspVerDefault looks up;
                ' its other accounts take SaticiRef/SaticiHspRef, so saticiHesapRefVer_Imp sees them all.
                Try
                    ' Each further account of the same supplier gets its own
                    ' "SaticiRef/SaticiHspRef" key, so the fallback Add throws only for a repeated
                    ' SaticiHspRef, which ends the load through the outer Catch.
                    SaticiHesapListe.Add(Key:=objInfoSaticiHesaplari.SaticiRef, Value:=objInfoSaticiHesaplari)
                Catch ex As Exception
                    SaticiHesapListe.Add(Key:=objInfoSaticiHesaplari.SaticiRef & "/" & objInfoSaticiHesaplari.SaticiHspRef, Value:=objInfoSaticiHesaplari)
                End Try
            End While
            rsWelveto.Close()

            cmdWelveto.Dispose()

            cnnWelveto.Close()
            cnnWelveto = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Loads currencies into DovizTurleri keyed by DovizAd without clearing the list first.
    ''' Exceptions are ignored, so a duplicate name or a repeated call stops loading at that row
    ''' without any message.
    ''' </summary>
    Public Sub DovizTurleriListeOlustur()

        Dim cmdWelveto As OleDb.OleDbCommand
        Dim cnnWelveto As New OleDb.OleDbConnection
        Dim rsWelveto As OleDb.OleDbDataReader
        Dim pSayac As Integer = 0
        Try

            Dim sql As String
            sql = "SELECT DovizRef,DovizAd,DovizAdInt,DovizKodWelveto FROM DovizTurleri"
            cnnWelveto.ConnectionString = cnnStr
            cnnWelveto.Open()

            cmdWelveto = New OleDb.OleDbCommand(sql, cnnWelveto)
            rsWelveto = cmdWelveto.ExecuteReader
            While rsWelveto.Read()
                Dim objInfoDovizTurleri As InfoDovizTurleri

                objInfoDovizTurleri = New InfoDovizTurleri
                objInfoDovizTurleri.DovizAd = Utility.n2t(rsWelveto("DovizAd").ToString)
                objInfoDovizTurleri.DovizAdInt = Utility.n2t(rsWelveto("DovizAdInt").ToString)
                objInfoDovizTurleri.DovizKodWelveto = Utility.n2t(rsWelveto("DovizKodWelveto").ToString)
                objInfoDovizTurleri.DovizRef = Utility.n2t(rsWelveto("DovizRef").ToString)
                DovizTurleri.Add(Key:=Utility.n2t(rsWelveto("DovizAd").ToString), Value:=objInfoDovizTurleri)
            End While
            rsWelveto.Close()

            cmdWelveto.Dispose()

            cnnWelveto.Close()
            cnnWelveto = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds suppliers that pass the live-record filter to SaticiListe, keyed by SaticiRef. The list
    ''' is not cleared, so entries from an earlier call stay; a ref already present throws in Add
    ''' and is skipped by the empty Catch, and failures of the query itself are also ignored.
    ''' </summary>
    Public Sub SaticiListeOlustur()

        Dim objInfoSatici As New InfoSatici
        Dim cnnWelveto As New OleDb.OleDbConnection
        Dim cmdWelveto As OleDb.OleDbCommand
        Dim rsWelveto As OleDb.OleDbDataReader
        Dim pSayac As Integer = 0
        Try
            Dim sql As String
            sql = "SELECT SaticiRef, SaticiCode, Unvan FROM Satici WHERE "
            sql = sql & " ((Silindi = 0 AND Onay <> " & onayDurum.Reddedildi & ")" & " OR (Silindi = 1 AND (Onay = " & onayDurum.Beklemede & " OR Onay = " & onayDurum.Reddedildi & ")))"

            cnnWelveto.ConnectionString = cnnStr
            cnnWelveto.Open()

            cmdWelveto = New OleDb.OleDbCommand(sql, cnnWelveto)

            rsWelveto = cmdWelveto.ExecuteReader
            While rsWelveto.Read()
                objInfoSatici = New InfoSatici
                objInfoSatici.SaticiRef = Utility.n2t(rsWelveto("SaticiRef").ToString)
                objInfoSatici.SaticiCode = Utility.n2t(rsWelveto("SaticiCode").ToString)
                objInfoSatici.Unvan = Utility.n2t(rsWelveto("Unvan").ToString)

                Try
                    SaticiListe.Add(Key:=objInfoSatici.SaticiRef, Value:=objInfoSatici)
                Catch ex As Exception
                End Try
            End While
            rsWelveto.Close()

            cmdWelveto.Dispose()

            cnnWelveto.Close()
            cnnWelveto = Nothing
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Removes one supplier from the cache by its ref text, the same key form SaticiListeOlustur
    ''' uses; Hashtable.Remove does nothing for an absent key.
    ''' </summary>
    Public Sub SaticiListe_Sil(ByVal SaticiRef As String)
        Try
            SaticiListe.Remove(SaticiRef)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears FirmaListe and reloads it with one FirmaRef to DovizRef pair per firm. Errors are
    ''' ignored, so after a failure the list holds only the pairs read before it.
    ''' </summary>
    Public Sub FirmaListeOlustur()


        Dim cmdWelveto As OleDb.OleDbCommand
        Dim cnnWelveto As New OleDb.OleDbConnection
        Dim rsWelveto As OleDb.OleDbDataReader

        Try
            Dim sql As String
            sql = "SELECT FirmaRef,DovizRef FROM Firma"
            FirmaListe.Clear()

            cnnWelveto.ConnectionString = cnnStr
            cnnWelveto.Open()

            cmdWelveto = New OleDb.OleDbCommand(sql, cnnWelveto)
            rsWelveto = cmdWelveto.ExecuteReader
            While rsWelveto.Read()
                ' The key is built with Utility.n2t from the FirmaRef text, and aktifDovizRefVer
                ' looks it up with fFirmaRef.ToString, so both must give the same key value.
                FirmaListe.Add(Key:=Utility.n2t(rsWelveto("FirmaRef").ToString), Value:=Utility.n2t(rsWelveto("DovizRef").ToString))
            End While
            rsWelveto.Close()


            cmdWelveto.Dispose()

            cnnWelveto.Close()
            cnnWelveto = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ' Bir ekranın yakaladığı hatayı gösterip uygulama günlüğüne yazar.
    Public Sub hataGoster(ByVal pForm As Form, ByVal pFonksiyon As String, ByVal ex As Exception)
        ' Shows the form name, the function name passed by the caller with "()" appended, and the
        ' full exception text including the stack trace, then writes the same exception text to
        ' the log under the form's name with the Error type.
        MessageBox.Show("Hata Yeri: " & pForm.Name & Chr(13) _
                       & "Hata fonksiyonu : " & pFonksiyon & "()" _
                       & Chr(13) & "Hata oluştu" _
                       & Chr(13) & ex.ToString, "WELVETO İLETİ - HATA", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        CysaRo.LogManager.Log(pForm.Name, ex.ToString, CysaRo.LogManager.LogType.Error)
    End Sub

End Module
