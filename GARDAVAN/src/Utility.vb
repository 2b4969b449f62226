#Region "Imports"
Imports System.Data.OleDb
Imports System.IO
#End Region

''' <summary>
''' Collects shared helpers: Turkish spelling of amounts, null-tolerant numeric conversions, mod-97
''' IBAN arithmetic, check-digit tests for 10- and 11-digit numbers, and OleDb helpers that open a
''' fresh connection from cnnStr on each call. Yazi_Cevir cuts a numeric string into three-digit
''' groups and hands each to UcluOku. IbanKontrol and hesap2IbanWelveto share the letter codes of
''' CharToNum and the chunked remainder of ModSpe. The Sonnum table holds counters: SonnumVer
''' increments and stores one, sonnumGoster only reads the next value, and sonnumGuncelle recomputes
''' them from each row's own SqlGuncelle query. fnc_DLookUp, fnc_DCount and fnc_DSum build SQL by
''' joining their arguments, so callers pass field, table and filter as SQL text.
''' </summary>
Module Utility

    ''' <summary>
    ''' Spells the last three digits of Num as concatenated Turkish words, units first, then
    ''' prepends tens and hundreds: 345 gives "Beş", then "KırkBeş", then "ÜçYüzKırkBeş". A zero
    ''' digit adds nothing, so 0 yields an empty string and 105 yields "YüzBeş".
    ''' </summary>
    Private Function UcluOku(ByVal Num As Integer) As String
        Dim tmp As Integer, tmp1 As String, birler As Integer
        birler = Num Mod 10
        Select Case birler
            Case 1
                tmp1 = "Bir"
            Case 2
                tmp1 = "İki"
            Case 3
                tmp1 = "Üç"
            Case 4
                tmp1 = "Dört"
            Case 5
                tmp1 = "Beş"
            Case 6
                tmp1 = "Altı"
            Case 7
                tmp1 = "Yedi"
            Case 8
                tmp1 = "Sekiz"
            Case 9
                tmp1 = "Dokuz"
        End Select

        ' Num - birler is a multiple of ten, so the division is exact before the Integer
        ' assignment; Mod 10 keeps only the tens digit.
        tmp = ((Num - birler) / 10) Mod 10
        Select Case tmp
            Case 1
                tmp1 = "On" & tmp1
            Case 2
                tmp1 = "Yirmi" & tmp1
            Case 3
                tmp1 = "Otuz" & tmp1
            Case 4
                tmp1 = "Kırk" & tmp1
            Case 5
                tmp1 = "Elli" & tmp1
            Case 6
                tmp1 = "Altmış" & tmp1
            Case 7
                tmp1 = "Yetmis" & tmp1
            Case 8
                tmp1 = "Seksen" & tmp1
            Case 9
                tmp1 = "Doksan" & tmp1
        End Select
        ' Subtracting tens and units leaves a multiple of 100 for inputs up to 999, which is the
        ' range Yazi_Cevir passes.
        tmp = ((Num - (tmp * 10 + birler)) / 100) Mod 10

        Dim tmp2 As String
        ' A hundreds digit of 1 has no case, so it adds only "Yüz" below rather than "BirYüz".
        Select Case tmp
            Case 2
                tmp2 = "İki"
            Case 3
                tmp2 = "Üç"
            Case 4
                tmp2 = "Dört"
            Case 5
                tmp2 = "Beş"
            Case 6
                tmp2 = "Altı"
            Case 7
                tmp2 = "Yedi"
            Case 8
                tmp2 = "Sekiz"
            Case 9
                tmp2 = "Dokuz"
        End Select

        If tmp <> 0 Then
            tmp2 = tmp2 & "Yüz"
        End If
        tmp1 = tmp2 & tmp1

        Return tmp1
    End Function

    ''' <summary>
    ''' Spells a numeric string in Turkish words. When x is True, up to two digits after the first
    ''' "." (or "," if there is no dot) become the fractional amount and the currency texts from
    ''' Globals for pDvzRef are appended; when False the whole string is read as an integer and
    ''' returned bare.
    ''' </summary>
    Public Function Yazi_Cevir(ByVal Num As String, ByVal x As Boolean, Optional ByVal pDvzRef As Integer = 0) As String
        Dim tmp As Integer, tmp1 As String, tmp2 As Integer, tmp3 As String, txt As String
        If x = True Then
            tmp = InStr(Num, ".")
            If tmp = 0 Then
                tmp = InStr(Num, ",")
            End If
            If tmp > 0 Then
                ' A single fractional digit means tenths, so "12.5" gives tmp2 = 50; two digits
                ' such as "05" give 5, and digits past the second are ignored.
                If Len(Mid(Num, tmp + 1, 2)) = 1 Then
                    tmp2 = CInt(Mid(Num, tmp + 1, 2))
                    tmp2 = tmp2 * 10
                Else
                    If Mid(Num, tmp + 1, 1) = "0" Then
                        tmp2 = CInt(Mid(Num, tmp + 1, 2))
                    Else
                        tmp2 = CInt(Mid(Num, tmp + 1, 2))
                    End If
                End If
                ' From here Num holds only the integer part, which the grouping loop reads.
                Num = Mid(Num, 1, tmp - 1)
            Else
                tmp2 = CInt("0")
            End If
        End If
        tmp3 = Num
        Dim i, ind, grup As Integer, kurus As String, kurusYazi As String
        ind = Len(tmp3)
        ' grup is the count of three-digit groups, the length divided by three rounded up: seven
        ' digits give three groups.
        If ind / 3 = Int(ind / 3) Then
            grup = ind / 3
        Else
            grup = Int(ind / 3) + 1
        End If
        ' Each pass reads the rightmost three digits (or what is left), prepends their words with
        ' the scale word for that pass, then drops them from tmp3; "1234567" yields
        ' "BirMilyonİkiYüzOtuzDörtBinBeşYüzAltmışYedi".
        For i = 1 To grup
            If Len(tmp3) >= 3 Then
                tmp = CInt(Right(tmp3, 3))
            Else
                tmp = CInt(tmp3)
            End If

            Select Case i
                Case 1
                    txt = UcluOku(tmp)
                Case 2
                    ' A thousands group of exactly 1 is written "Bin" without "Bir", and a zero
                    ' group adds nothing.
                    If tmp > 1 Then
                        txt = UcluOku(tmp) & "Bin" & txt
                    ElseIf tmp = 1 Then
                        txt = "Bin" & txt
                    End If
                Case 3
                    If tmp <> 0 Then
                        txt = UcluOku(tmp) & "Milyon" & txt
                    End If
                Case 4
                    If tmp <> 0 Then
                        txt = UcluOku(tmp) & "Milyar" & txt
                    End If
                Case 5
                    ' Groups past the fifth match no Case, so their digits add no words.
                    txt = UcluOku(tmp) & "Trilyon" & txt
            End Select

            ' On the last pass fewer than three characters may remain, and Left with a negative
            ' length raises an error; Resume Next skips it, leaving tmp3 unchanged, which no later
            ' pass reads.
            On Error Resume Next
            tmp3 = Left(tmp3, Len(tmp3) - 3)
        Next

        If x = True Then
            If tmp2 > 0 Then
                kurusYazi = UcluOku(tmp2)
                kurus = Globals.kurusAdVer(pDvzRef)
                ' When Globals.kurusAdVer returns an empty string or "%", that text is placed
                ' before the spelled fraction instead of after it.
                If kurus = "" Or kurus = "%" Then Return txt & " " & Globals.dovizAdVer(pDvzRef) & " " & kurus & " " & kurusYazi
                Return txt & " " & Globals.dovizAdVer(pDvzRef) & " " & kurusYazi & " " & kurus
            Else
                Return txt & " " & Globals.dovizAdVer(pDvzRef)
            End If
        Else
            Return txt
        End If
    End Function

    ''' <summary>
    ''' Key arrives as a string holding a key code and is compared numerically; it accepts 37–40,
    ''' 48–57 and 8, which in Windows key codes are the arrow keys, the digit keys and Backspace. A
    ''' non-numeric string raises a conversion error.
    ''' </summary>
    Public Function rakamsay(ByVal Key As String) As Boolean
        If Key >= 37 And Key <= 40 Then
            Return True
        ElseIf Key >= 48 And Key <= 57 Then
            Return True
        ElseIf Key = 8 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The n2* overloads turn possibly empty values into numbers: Nothing, DBNull and empty text
    ''' give 0, and any conversion failure is caught and also gives 0, so "abc" becomes 0 rather
    ''' than an exception.
    ''' </summary>
    Public Function n2d(ByVal pGir As Object) As Double
        Try
            If IsNothing(pGir) OrElse IsDBNull(pGir) OrElse pGir.ToString = "" Then
                Return 0
            Else
                Return CDbl(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2d(ByVal pGir As String) As Double
        Try
            If IsNothing(pGir) Or pGir = "" Or pGir = "0" Then
                Return 0
            Else
                Return CDbl(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' For value-type arguments the zero test and Try leave the result equal to the argument
    ''' widened to Double.
    ''' </summary>
    Public Function n2d(ByVal pGir As Integer) As Double
        Try
            If IsNothing(pGir) Or pGir = 0 Then
                Return 0
            Else
                Return pGir
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2d(ByVal pGir As Long) As Double
        Try
            If IsNothing(pGir) Or pGir = 0 Then
                Return 0
            Else
                Return pGir
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2d(ByVal pGir As Double) As Double
        Try
            If IsNothing(pGir) Or pGir = 0 Then
                Return 0
            Else
                Return pGir
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2l(ByVal pGir As Object) As Long
        Try
            If IsNothing(pGir) OrElse IsDBNull(pGir) OrElse pGir.ToString = "" Then
                Return 0
            Else
                Return CLng(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2l(ByVal pGir As String) As Long
        Try
            If IsNothing(pGir) Or pGir = "" Or pGir = "0" Then
                Return 0
            Else
                Return CLng(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2l(ByVal pGir As Long) As Long
        Try
            If IsNothing(pGir) Or pGir = 0 Then
                Return 0
            Else
                Return pGir
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2i(ByVal pGir As Object) As Integer
        Try
            If IsNothing(pGir) OrElse IsDBNull(pGir) OrElse pGir.ToString = "" Then
                Return 0
            Else
                Return CInt(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2i(ByVal pGir As Integer) As Integer
        Try
            If IsNothing(pGir) Or pGir = 0 Then
                Return 0
            Else
                Return pGir
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2i(ByVal pGir As String) As Integer
        Try
            If IsNothing(pGir) Or pGir = "" Or pGir = "0" Then
                Return 0
            Else
                Return CInt(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2b(ByVal pGir As Object) As Byte
        Try
            If IsNothing(pGir) OrElse IsDBNull(pGir) OrElse pGir.ToString = "" Then
                Return 0
            Else
                Return CByte(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function n2b(ByVal pGir As Byte) As Byte
        Try
            If IsNothing(pGir) Or pGir = 0 Then
                Return 0
            Else
                Return pGir
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' CInt accepts values beyond the Byte range; the narrowing on return then overflows for values
    ''' above 255, which the Catch turns into 0.
    ''' </summary>
    Public Function n2b(ByVal pGir As String) As Byte
        Try
            If IsNothing(pGir) Or pGir = "" Or pGir = "0" Then
                Return 0
            Else
                Return CInt(pGir)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Nothing and DBNull become an empty string; other values go through CStr.
    ''' </summary>
    Public Function n2t(ByVal pGir As Object) As String
        Try
            If IsNothing(pGir) Or IsDBNull(pGir) Then
                Return ""
            Else
                Return CStr(pGir)
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Maps an uppercase letter to its two-digit code, A as 10 through Z as 35, the digit
    ''' substitution IbanKontrol needs; any other input returns Nothing.
    ''' </summary>
    Public Function CharToNum(ByVal str As String) As String
        Select Case str
            Case "A" : Return "10"
            Case "B" : Return "11"
            Case "C" : Return "12"
            Case "D" : Return "13"
            Case "E" : Return "14"
            Case "F" : Return "15"
            Case "G" : Return "16"
            Case "H" : Return "17"
            Case "I" : Return "18"
            Case "J" : Return "19"
            Case "K" : Return "20"
            Case "L" : Return "21"
            Case "M" : Return "22"
            Case "N" : Return "23"
            Case "O" : Return "24"
            Case "P" : Return "25"
            Case "Q" : Return "26"
            Case "R" : Return "27"
            Case "S" : Return "28"
            Case "T" : Return "29"
            Case "U" : Return "30"
            Case "V" : Return "31"
            Case "W" : Return "32"
            Case "X" : Return "33"
            Case "Y" : Return "34"
            Case "Z" : Return "35"
        End Select
    End Function

    ''' <summary>
    ''' Computes pIban, a digit string too long for integer types, modulo pMod six digits at a time:
    ''' each step appends the next six digits to the previous remainder and reduces again. For
    ''' "123456789" mod 97, 123456 leaves 72, then 72789 leaves 39, the full number's remainder.
    ''' Strings of six characters or fewer go through n2i, so non-numeric text there counts as 0.
    ''' </summary>
    Public Function ModSpe(ByVal pIban As String, ByVal pMod As Integer) As Integer
        Dim sayac As Integer, tmp As String, txt As String, ii As Integer

        txt = pIban
        ii = Len(txt)
        If ii > 6 Then
            sayac = 1
            tmp = ""
            Do
                tmp = CDec(tmp & Mid(txt, sayac, 6)) Mod pMod
                sayac = sayac + 6
            Loop Until sayac > ii
            Return CInt(tmp)
        Else
            Return n2i(txt) Mod pMod
        End If
    End Function

    ''' <summary>
    ''' Moves the first four characters to the end, replaces each letter with its CharToNum code (T
    ''' becomes 29, R becomes 27) and accepts the value when the resulting number mod 97 is 1.
    ''' Characters CharToNum doesn't map, such as lowercase letters, add nothing to the digit
    ''' string.
    ''' </summary>
    Public Function IbanKontrol(ByVal pIban As String) As Boolean
        Dim i As Integer, k As Char, txt As String, kontrol As String

        i = 1
        txt = Mid$(pIban, 5) & Mid$(pIban, 1, 4)
        While (i < Len(txt) + 1)
            k = CChar(Mid(txt, i, 1))
            Select Case k
                Case "0" To "9"
                    kontrol = kontrol & k
                Case Else
                    kontrol = kontrol & CharToNum(CStr(k))
            End Select
            i = i + 1
        End While
        If ModSpe(kontrol, 97) = 1 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Builds a 22-digit account part from a fixed prefix, the branch padded to four digits, the
    ''' code looked up for pDovizRef padded to three, "00" and the account padded to seven, then
    ''' prefixes "TR" and two check digits.
    ''' </summary>
    Public Function hesap2IbanWelveto(ByVal pSube As Long, ByVal pHesap As Long, ByVal pDovizRef As Integer) As String
        Dim sayi As Integer, isaret As Integer
        Dim iban As String = ""

        ' Any error, including a DovizKodWelveto value that can't become an Integer, jumps to L0,
        ' which shows the error and returns an empty string.
        On Error GoTo L0

        sayi = 1
        isaret = fnc_DLookUp("DovizKodWelveto", "DovizTurleri", "DovizRef = " & pDovizRef)
        iban = "000460" & Format(pSube, "0000") & Format(isaret, "000") & "00" & Format(pHesap, "0000000")
        ' The appended "292700" is "TR00" in CharToNum codes, so 98 minus the mod-97 remainder
        ' gives check digits that make IbanKontrol's test come out as 1.
        Dim ibanKont As String = "000460" & Format(pSube, "0000") & Format(isaret, "000") & "00" & Format(pHesap, "0000000") & "292700"
        ibanKont = CStr(98 - ModSpe(ibanKont, 97))
        ' Remainders of 89 or more leave a one-digit result, which the "00" format pads, so 5
        ' becomes "05".
        ibanKont = CStr(Format(CLng(ibanKont), "00"))
        iban = "TR" & ibanKont & iban

        Return iban
L0:
        iban = "Hata Yeri : Utility" & vbCr & "Hata fonksiyonu : hesap2IbanWelveto()" & vbCr & "Hata oluştu" & vbCr & Err.Number & vbCr & Err.Description
        MessageBox.Show(iban, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return ""
    End Function

    ''' <summary>
    ''' Returns characters five to nine, the five digits after "TR" and the check digits, without
    ''' leading zeros; for a value built by hesap2IbanWelveto that is "00046", giving "46".
    ''' </summary>
    Public Function ibanBankasiVer(ByVal pIban As String) As String
        If Trim(pIban) = "" Then Return ""
        Return CStr(CLng(Mid(pIban, 5, 5)))
    End Function

    ''' <summary>
    ''' Reserves the next number for pTebloAd: reads SonNo, adds one, writes the new value back and
    ''' returns it. The read and the write are separate commands on one connection.
    ''' </summary>
    Public Function SonnumVer(ByVal pTebloAd As String) As Long
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim tutar As Long
        Dim sqlTxt As String

        cnn.ConnectionString = cnnStr
        Try
        cnn.Open()
        sqlTxt = "SELECT SonNo FROM Sonnum WHERE TabloAd = ?"
        cmd.CommandText = sqlTxt
        cmd.CommandType = CommandType.Text
        cmd.Connection = cnn
        cmd.Parameters.AddWithValue("@TabloAd", pTebloAd)

        tutar = cmd.ExecuteScalar + 1

        ' The @TabloAd parameter added for the SELECT stays on the command and fills this
        ' statement's placeholder, since OleDb binds "?" by position.
        sqlTxt = "UPDATE Sonnum SET SonNo = " & tutar & " WHERE TabloAd = ?"
        cmd.CommandText = sqlTxt
        cmd.ExecuteNonQuery()
        Finally
        cmd.Dispose()
        cnn.Close()
        End Try
        cnn = Nothing
        Return tutar
    End Function

    ''' <summary>
    ''' Returns the number SonnumVer would hand out next, without storing anything.
    ''' </summary>
    Public Function sonnumGoster(ByVal pTabloAd As String) As Long
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim tutar As Long
        Dim sqlSTR As String
        Dim sonuc As Long

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlSTR = "SELECT SonNo FROM Sonnum WHERE TabloAd = ?"
        cmd = New OleDbCommand(sqlSTR, cnn)
        cmd.Parameters.AddWithValue("@TabloAd", pTabloAd)
        Try
            ' ExecuteScalar's result converts to Long, so a missing row gives 0 and a result of 1;
            ' a DBNull value fails the conversion and reaches the Catch, which also returns 1.
            sonuc = cmd.ExecuteScalar
            If IsNothing(sonuc) OrElse IsDBNull(sonuc) Then
                tutar = 1
                Return tutar
            Else
                tutar = n2l(sonuc) + 1
                Return tutar
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & vbCr & _
                            "Hata fonksiyonu : sonnumGoster()" & vbCr & _
                            "Hata oluştu", _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

            Return 1
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Recomputes SonNo for every Sonnum row, or only pTabloAd's row when one is given, by running
    ''' the SQL text stored in that row's SqlGuncelle column as a scalar query, then saves all
    ''' results in one adapter update.
    ''' </summary>
    Public Sub sonnumGuncelle(Optional ByVal pTabloAd As String = "")
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim daSonnum As OleDbDataAdapter
        Dim dsSonnum As New DataSet
        Dim cmdBuilderSonnum As OleDbCommandBuilder
        Dim sqlSTR As String
        Dim i As Integer

        cnn.ConnectionString = cnnStr
        cnn.Open()
        Try
        sqlSTR = "SELECT * FROM Sonnum"
        If pTabloAd <> "" Then
            sqlSTR += " WHERE TabloAd = ?"
        End If
        daSonnum = New OleDbDataAdapter(sqlSTR, cnn)
        If pTabloAd <> "" Then daSonnum.SelectCommand.Parameters.AddWithValue("@TabloAd", pTabloAd)
        daSonnum.Fill(dsSonnum, "Sonnum")

        cmd.CommandType = CommandType.Text
        cmd.Connection = cnn

        For i = 0 To dsSonnum.Tables("Sonnum").Rows.Count - 1
            cmd.CommandText = dsSonnum.Tables("Sonnum").Rows(i).Item("SqlGuncelle").ToString
            dsSonnum.Tables("Sonnum").Rows(i).Item("SonNo") = cmd.ExecuteScalar
        Next

        ' The command builder derives the UPDATE from the adapter's SELECT, which needs Sonnum to
        ' expose a primary key or unique column. Errors in any step are shown and swallowed, so
        ' callers can't tell whether the counters were stored.
        cmdBuilderSonnum = New OleDbCommandBuilder(daSonnum)
        daSonnum.UpdateCommand = cmdBuilderSonnum.GetUpdateCommand()

            daSonnum.Update(dsSonnum.Tables("Sonnum"))
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : Globals" & vbCr & _
                            "Hata fonksiyonu : sonnumGuncelle()" & vbCr & _
                            "Hata oluştu" & vbCr & ex.Message.ToString, _
                            "WELVETO İLETİ - HATA", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        Finally
            dsSonnum.Dispose()
            cmd.Dispose()
            If cmdBuilderSonnum IsNot Nothing Then cmdBuilderSonnum.Dispose()
            daSonnum.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' An invalid path makes FileInfo throw, which is reported as not existing; folderVarmi does
    ''' the same for directories.
    ''' </summary>
    Public Function dosyaVarmi(ByVal pDosyaAd As String) As Boolean
        Try
            Dim ff As New IO.FileInfo(pDosyaAd)
            Return ff.Exists
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function folderVarmi(ByVal FolderAdres As String) As Boolean
        Try
            Dim flr As New DirectoryInfo(FolderAdres)
            Return flr.Exists
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cuts pGir to pUzn characters and pads it to exactly pUzn with pDoldur, on the right when
    ''' pSaSol is "-" and on the left otherwise: ("AB", "0", 5, "") gives "000AB".
    ''' </summary>
    Public Function formatla(ByVal pGir As String, ByVal pDoldur As Char, ByVal pUzn As Byte, ByVal pSaSol As String) As String
        Dim str As String
        If pSaSol = "-" Then str = Left(pGir, pUzn).PadRight(pUzn, pDoldur) Else str = Left(pGir, pUzn).PadLeft(pUzn, pDoldur)
        Return str
    End Function

    ''' <summary>
    ''' Uppercases one character at a time through fnc_UCase_Harf so Turkish dotted and dotless i
    ''' map correctly: "ışık" gives "IŞIK" and "iş" gives "İŞ".
    ''' </summary>
    Public Function fnc_UCase(ByVal pStr As String) As String
        Dim i As Integer
        Dim tmpStr As String

        If pStr = "" Then Return ""
        tmpStr = ""
        For i = 1 To Len(pStr)
            tmpStr = tmpStr + fnc_UCase_Harf(Mid(pStr, i, 1))
        Next

        Return tmpStr
    End Function

    Public Function fnc_UCase_Harf(ByVal pStr As String) As String
        If pStr = "" Then Return ""
        Select Case pStr
            Case "ı"
                Return "I"
            Case "i"
                Return "İ"
            Case "ş"
                Return "Ş"
            Case "ğ"
                Return "Ğ"
            Case "ç"
                Return "Ç"
            Case "ü"
                Return "Ü"
            Case "ö"
                Return "Ö"
            Case Else
                Return UCase(pStr)
        End Select
    End Function

    ''' <summary>
    ''' With pKontrolTam False an empty value passes. Otherwise the value must be 11 characters; the
    ''' first ten digits get weights alternating 1 and 3 from the left, and the last digit must
    ''' equal (10 - sum mod 10) mod 10. For "1234567890" the sum is 85, so the last digit must be 5.
    ''' Non-digit characters make the multiplication throw.
    ''' </summary>
    Public Function tcknKontrol(ByVal pTckn As String, ByVal pKontrolTam As Boolean) As Boolean
        If pKontrolTam = False AndAlso pTckn.Length = 0 Then Return True
        If pTckn.Length <> 11 Then Return False
        Dim tmp As Double
        Dim i As Integer
        Dim sira As Double
        For i = 1 To 10
            sira = 11 - i - 1
            tmp += Mid(pTckn, i, 1) * IIf(sira Mod 2 = 0, 3, 1)
        Next
        If (10 - tmp Mod 10) Mod 10 = CDbl(Right(pTckn, 1)) Then Return True

        Return False
    End Function

    ''' <summary>
    ''' With pKontrolTam False an empty value passes. Otherwise the value must be exactly ten
    ''' digits; the Format-Val comparison rejects signs, spaces and other characters while keeping
    ''' leading zeros.
    ''' </summary>
    Public Function vknKontrol(ByVal pVkn As String, ByVal pKontrolTam As Boolean) As Boolean
        If pKontrolTam = False AndAlso pVkn.Length = 0 Then Return True

        If pVkn.Length <> 10 OrElse Format(Val(pVkn), "0000000000") <> pVkn Then Return False
        pVkn = Format(n2d(pVkn), "0000000000")
        Dim V1 As Double
        Dim t1 As Double
        Dim v2 As Double
        Dim i As Integer
        ' For i from 1 to 9 the digit i places left of the last one is shifted by i mod 10,
        ' multiplied by 2^i and reduced to 1..9; a shifted value of 0 gives t1 = 0 and (-1 Mod 9)
        ' + 1 = 0, so it adds nothing. The last digit must equal (10 - v2 mod 10) mod 10;
        ' otherwise the function ends without Return and yields False.
        For i = 1 To 9
            V1 = ((CDec(Mid(pVkn, 10 - i, 1)) + i) Mod 10)
            t1 = V1 * (2 ^ i)
            v2 = v2 + ((t1 - 1) Mod 9) + 1
        Next
        If CDbl(Right(pVkn, 1)) = (10 - v2 Mod 10) Mod 10 Then Return True
    End Function

    ''' <summary>
    ''' Returns the first column of the first row of a SELECT assembled from the arguments, with
    ''' pFiltre inserted after WHERE as raw SQL text. No row, DBNull or a failing query give an
    ''' empty string, while a failure to open the connection propagates since Open is outside the
    ''' Try.
    ''' </summary>
    Public Function fnc_DLookUp(ByVal pAlanAd As String, ByVal pTabloAd As String, Optional ByVal pFiltre As String = "") As String
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sqlStr As String

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlStr = "SELECT " & pAlanAd & " FROM " & pTabloAd
        If pFiltre <> "" Then sqlStr += " WHERE " & pFiltre
        cmd = New OleDbCommand(sqlStr, cnn)

        Try
            sqlStr = cmd.ExecuteScalar
            If IsNothing(sqlStr) OrElse IsDBNull(sqlStr) Then
                Return ""
            Else
                Return sqlStr
            End If
        Catch ex As Exception
            Return ""
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Counts rows matching pFiltre; unlike fnc_DLookUp it rethrows query errors.
    ''' </summary>
    Public Function fnc_DCount(ByVal pTabloAd As String, Optional ByVal pFiltre As String = "") As Double
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sqlStr As String

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlStr = "SELECT COUNT(*) AS Say FROM " & pTabloAd
        If pFiltre <> "" Then sqlStr += " WHERE " & pFiltre
        cmd = New OleDbCommand(sqlStr, cnn)

        Try
            sqlStr = cmd.ExecuteScalar
            If IsNothing(sqlStr) OrElse IsDBNull(sqlStr) Then
                Return 0
            Else
                Return CDbl(sqlStr)
            End If
        Catch ex As Exception
            Throw
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' SUM over no matching rows yields NULL, which the check below turns into 0.
    ''' </summary>
    Public Function fnc_DSum(ByVal pAlanAd As String, ByVal pTabloAd As String, Optional ByVal pFiltre As String = "") As Double
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim sqlStr As String

        cnn.ConnectionString = cnnStr
        cnn.Open()
        sqlStr = "SELECT SUM(" & pAlanAd & ") AS Say FROM " & pTabloAd
        If pFiltre <> "" Then sqlStr += " WHERE " & pFiltre
        cmd = New OleDbCommand(sqlStr, cnn)

        Try
            sqlStr = cmd.ExecuteScalar
            If IsNothing(sqlStr) OrElse IsDBNull(sqlStr) Then
                Return 0
            Else
                Return CDbl(sqlStr)
            End If
        Catch ex As Exception
            Throw
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' pGir must not be Nothing, since its Length is read before the Try; a negative pUzn makes
    ''' Left throw and yields "".
    ''' </summary>
    Public Function fnc_Leftim(ByVal pGir As String, ByVal pUzn As Int32) As String
        If pGir.Length = 0 Then Return ""
        Try
            Return Left(pGir, pUzn)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Passing pGir through n2t lets Nothing count as empty here.
    ''' </summary>
    Public Function fnc_Rightim(ByVal pGir As String, ByVal pUzn As Int32) As String
        If n2t(pGir).Length = 0 Then Return ""
        Try
            Return Right(pGir, pUzn)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Replaces control characters 8 to 13 and both quote characters with spaces, so the length
    ''' stays the same; pStr must not be Nothing.
    ''' </summary>
    Public Function fnc_temizleStr(ByVal pStr As String) As String
        Dim tmp As String
        If pStr.Length = 0 Then Return ""
        tmp = Replace(pStr, Chr(8), " ")
        tmp = Replace(tmp, Chr(9), " ")
        tmp = Replace(tmp, Chr(10), " ")
        tmp = Replace(tmp, Chr(11), " ")
        tmp = Replace(tmp, Chr(12), " ")
        tmp = Replace(tmp, Chr(13), " ")
        tmp = Replace(tmp, Chr(34), " ")
        tmp = Replace(tmp, Chr(39), " ")
        Return tmp
    End Function

    ''' <summary>
    ''' Runs one non-query statement and reports success as True and any execution error as False; a
    ''' failure to open the connection is not caught.
    ''' </summary>
    Public Function calistirSql(ByVal pSql1 As String) As Boolean
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand

        cnn.ConnectionString = cnnStr
        cnn.Open()
        cmd.Connection = cnn
        cmd.CommandType = CommandType.Text
        cmd.CommandText = pSql1
        Try
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Return False
        Finally
            cmd.Dispose()
            cnn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Normalizes an amount typed with either "." or "," as decimal mark to a string with two
    ''' decimals. Values shorter than three characters are parsed as they are, so "5" gives "5.00".
    ''' </summary>
    Public Function tutarFormatla(ByVal tmpX As String) As String
        Dim tt As String
        Dim ondalikOk, tamKisim, ondalikKisim As String
        If tmpX.Length < 3 Then
            tmpX = n2d(tmpX).ToString("#0.00")
            Return tmpX
        End If

        ' With both marks present, a comma in the second- or third-last place is taken as the
        ' decimal mark and the dots are removed; otherwise commas are taken as grouping marks and
        ' removed.
        If tmpX.Contains(".") And tmpX.Contains(",") Then
            If tmpX.Substring(tmpX.Length - 3, 1) = "," Or tmpX.Substring(tmpX.Length - 2, 1) = "," Then
                tmpX = tmpX.Replace(".", "").Replace(".", "").Replace(".", "").Replace(".", "")
            Else
                tmpX = tmpX.Replace(",", "").Replace(",", "").Replace(",", "").Replace(",", "")
            End If
        End If

        If tmpX.Contains(".") Then
            ondalikOk = "."
        ElseIf tmpX.Contains(",") Then
            ondalikOk = ","
        Else
            ' Text with no mark is read as having two implied decimals: "12345" becomes "123.45".
            ondalikOk = "."
            tmpX = tmpX.Substring(0, tmpX.Length - 2) & ondalikOk & tmpX.Substring(tmpX.Length - 2)
        End If

        tamKisim = tmpX.Substring(0, tmpX.IndexOf(ondalikOk))
        ondalikKisim = tmpX.Substring(tmpX.IndexOf(ondalikOk) + 1)
        ' A single decimal digit is tenths, so "5" becomes "50" before the division.
        If ondalikKisim.Length < 2 Then
            ondalikKisim = ondalikKisim & "0"
        End If

        ' "1.234,5" becomes "1234,5", splits into 1234 and "50", and gives 1234 + 50/100 = 1234.5,
        ' formatted as "1234.50" with the current culture's decimal separator.
        tt = (n2d(tamKisim) + n2d(ondalikKisim) / 10 ^ ondalikKisim.Length).ToString("#0.00")
        Return tt
    End Function

End Module
