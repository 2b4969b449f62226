' Stand-in for the Access/Jet engine: the part that hands Jet SQL to SQLite. Translate turns the Jet
' SQL the program writes into SQL that SQLite reads, and the Jet functions that SQL calls are
' registered with Mono.Data.Sqlite so every connection the stub opens knows them.
' Dates are kept as text 'yyyy-MM-dd HH:mm:ss' (Mono.Data.Sqlite reads DATETIME columns back as
' DateTime); Yes/No as 0/1.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module JetSql
        Private kayitli As Boolean

        Friend Function Iso(ByVal d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ' A parameter value as SQLite stores it.
        Friend Function ToDb(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is DateTime Then Return Iso(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            Return If(KulturTarihi(TryCast(v, String)), v)
        End Function

        ' A value read by a reader or ExecuteScalar, typed as Jet gives it (Long Integer, Date).
        Friend Function FromDb(ByVal v As Object) As Object
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Dim d As Object = AsDate(v)
            Return If(d, v)
        End Function

        ' The stored text of a date (or a DateTime) as a DateTime; Nothing for anything else.
        Friend Function AsDate(ByVal v As Object) As Object
            If TypeOf v Is DateTime Then Return v
            Dim s As String = TryCast(v, String)
            Dim d As DateTime
            If s IsNot Nothing AndAlso Regex.IsMatch(s, "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d") AndAlso
               DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ' Text that is a date and time written in the current culture (Date.ToString, as Jet takes
        ' it into a date column) as stored date text; Nothing for other text.
        Friend Function KulturTarihi(ByVal s As String) As String
            Dim d As DateTime
            If s Is Nothing OrElse Not DateTime.TryParseExact(s, CultureInfo.CurrentCulture.DateTimeFormat.GetAllDateTimePatterns("G"),
                                                               CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return Nothing
            Return Iso(d)
        End Function

        Friend Sub Kaydet()
            If kayitli Then Return
            kayitli = True
            For Each t As Type In {GetType(FnCStr), GetType(FnCDate), GetType(FnFormat), GetType(FnIIf), GetType(FnNow), GetType(FnLike)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        Friend Function Translate(ByVal sql As String) As String
            If String.IsNullOrEmpty(sql) Then Return sql
            ' String literals are set aside so that nothing below touches their text.
            Dim lits As New List(Of String)
            Dim s As String = Regex.Replace(sql, "'(?:[^']|'')*'", Function(m As Match)
                                                                       Dim t As String = KulturTarihi(m.Value.Substring(1, m.Length - 2))
                                                                       lits.Add(If(t Is Nothing, m.Value, "'" & t & "'"))
                                                                       Return ChrW(1) & (lits.Count - 1) & ChrW(2)
                                                                   End Function)
            ' #date# literals (Jet reads them month first) become date text.
            s = Regex.Replace(s, "#([^#]+)#", Function(m As Match) "'" & Iso(DateTime.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture)) & "'")
            ' ? parameters become @p1, @p2 ... in their order, so they keep their values when moved.
            Dim n As Integer = 0
            s = Regex.Replace(s, "\?", Function(m As Match)
                                           n += 1
                                           Return "@p" & n
                                       End Function)
            s = s.Replace("&", "||")
            s = Regex.Replace(s, "\bTrue\b", "1", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bFalse\b", "0", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bDISTINCTROW\b", "DISTINCT", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
            Dim top As Match = Regex.Match(s, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then s = top.Groups(1).Value & s.Substring(top.Length).TrimEnd(" "c, ";"c) & " LIMIT " & top.Groups(2).Value
            ' DELETE * FROM t, DELETE t FROM t, DELETE t.* FROM t
            s = Regex.Replace(s, "^\s*DELETE\s+(?:\S+\s+)?FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            If Regex.IsMatch(s, "^\s*UPDATE\s", RegexOptions.IgnoreCase) Then s = Guncelle(s)
            Return Regex.Replace(s, ChrW(1) & "(\d+)" & ChrW(2), Function(m As Match) lits(CInt(m.Groups(1).Value)))
        End Function

        ' UPDATE: SQLite takes no table name before a SET column. A Jet UPDATE over joins
        ' (UPDATE a INNER JOIN b ON ... SET a.x = b.y WHERE ...) changes the table its SET names; it
        ' becomes UPDATE a SET x = (SELECT b.y FROM <the joins> ...) WHERE rowid IN (SELECT ...),
        ' with the joined copy of a named jet__t.
        Private Function Guncelle(ByVal s As String) As String
            Dim bas As Integer = Regex.Match(s, "^\s*UPDATE\s+", RegexOptions.IgnoreCase).Length
            Dim setYer As Integer = Ara(s, "SET", bas)
            If setYer < 0 Then Return s
            Dim whereYer As Integer = Ara(s, "WHERE", setYer)
            Dim tablolar As String = s.Substring(bas, setYer - bas).Trim()
            Dim atamalar As String = s.Substring(setYer + 3, If(whereYer < 0, s.Length, whereYer) - setYer - 3)
            Dim kosul As String = If(whereYer < 0, "", s.Substring(whereYer + 5).Trim())
            Dim hedef As String = Nothing
            Dim kolonlar As New List(Of String), degerler As New List(Of String)
            For Each a As String In Bol(atamalar)
                Dim esit As Integer = a.IndexOf("="c)
                Dim sol As String = a.Substring(0, esit).Trim()
                Dim nokta As Integer = sol.LastIndexOf("."c)
                If nokta > 0 AndAlso hedef Is Nothing Then hedef = sol.Substring(0, nokta).Trim("["c, "]"c)
                kolonlar.Add(sol.Substring(nokta + 1))
                degerler.Add(a.Substring(esit + 1).Trim())
            Next
            Dim where As String = If(kosul = "", "", " WHERE " & kosul)
            If Not Regex.IsMatch(tablolar, "\bJOIN\b", RegexOptions.IgnoreCase) Then
                Return "UPDATE " & tablolar & " SET " & String.Join(", ", kolonlar.Select(Function(k, i) k & " = " & degerler(i))) & where
            End If
            If hedef Is Nothing Then hedef = Regex.Match(tablolar, "^[\s(]*\[?([^\s\[\]()]+)").Groups(1).Value
            Dim adi As String = Regex.Escape(hedef)
            Dim nitelik As Func(Of String, String) = Function(x) Regex.Replace(x, "(?<![\w.\]])\[?" & adi & "\]?(?=\s*\.)", "jet__t", RegexOptions.IgnoreCase)
            tablolar = Regex.Replace(nitelik(tablolar), "(?<![\w.\]])\[?" & adi & "\]?(?![\w\[]|\s*\.)", "[" & hedef & "] AS jet__t", RegexOptions.IgnoreCase)
            where = nitelik(where)
            Dim kume As String = If(kolonlar.Count = 1, kolonlar(0), "(" & String.Join(", ", kolonlar) & ")")
            Return "UPDATE [" & hedef & "] SET " & kume & " = (SELECT " & nitelik(String.Join(", ", degerler)) &
                   " FROM " & tablolar & " WHERE jet__t.rowid = [" & hedef & "].rowid" & If(kosul = "", "", " AND (" & nitelik(kosul) & ")") &
                   " LIMIT 1) WHERE rowid IN (SELECT jet__t.rowid FROM " & tablolar & where & ")"
        End Function

        ' Position of keyword kw outside parentheses and brackets, from start on; -1 if none.
        Private Function Ara(ByVal s As String, ByVal kw As String, ByVal start As Integer) As Integer
            Dim derin As Integer = 0
            For i As Integer = start To s.Length - kw.Length
                Select Case s(i)
                    Case "("c, "["c : derin += 1
                    Case ")"c, "]"c : derin -= 1
                    Case Else
                        If derin = 0 AndAlso String.Compare(s, i, kw, 0, kw.Length, True) = 0 AndAlso
                           (i = 0 OrElse Not Harf(s(i - 1))) AndAlso
                           (i + kw.Length = s.Length OrElse Not Harf(s(i + kw.Length))) Then Return i
                End Select
            Next
            Return -1
        End Function

        Private Function Harf(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c
        End Function

        ' The comma-separated parts of s that lie outside parentheses.
        Private Function Bol(ByVal s As String) As List(Of String)
            Dim parcalar As New List(Of String)
            Dim derin As Integer = 0, bas As Integer = 0
            For i As Integer = 0 To s.Length - 1
                If s(i) = "("c Then derin += 1
                If s(i) = ")"c Then derin -= 1
                If s(i) = ","c AndAlso derin = 0 Then parcalar.Add(s.Substring(bas, i - bas)) : bas = i + 1
            Next
            parcalar.Add(s.Substring(bas))
            Return parcalar
        End Function

        ' --- Jet functions the SQL calls ---

        Friend Function JetCStr(ByVal v As Object) As Object
            If v Is DBNull.Value Then Return v
            Dim d As Object = AsDate(v)
            Return If(d IsNot Nothing, CStr(CDate(d)), CStr(v))
        End Function

        ' CDate: text in the current culture (or stored date text, or a date number) to date text.
        Friend Function JetCDate(ByVal v As Object) As Object
            If v Is DBNull.Value Then Return v
            Dim d As Object = AsDate(v)
            If d IsNot Nothing Then Return Iso(CDate(d))
            If TypeOf v Is String Then Return Iso(DateTime.Parse(CStr(v), CultureInfo.CurrentCulture))
            Return Iso(DateTime.FromOADate(CDbl(v)))
        End Function

        ' Format with VB's patterns; '@' placeholders fill from the right, or from the left after '!'.
        Friend Function JetFormat(ByVal v As Object, ByVal f As Object) As Object
            If v Is DBNull.Value Then Return v
            Dim bicim As String = CStr(f)
            If bicim.Contains("@") Then
                Dim s As String = CStr(JetCStr(v)), adet As Integer = bicim.Count(Function(c) c = "@"c)
                Return If(bicim.StartsWith("!"), s.PadRight(adet), s.PadLeft(adet))
            End If
            Dim d As Object = AsDate(v)
            If d IsNot Nothing Then Return Format(CDate(d), bicim)
            If TypeOf v Is String Then
                Dim x As Double
                If Not Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, x) Then Return v
                v = x
            End If
            Return Format(v, bicim)
        End Function

        Friend Function Dogru(ByVal v As Object) As Boolean
            If v Is DBNull.Value Then Return False
            If TypeOf v Is String Then Return CStr(v) <> "" AndAlso CStr(v) <> "0"
            Return CDbl(v) <> 0
        End Function

        ' Jet's LIKE (% and _ wildcards) without case, also for letters beyond ASCII.
        Friend Function JetLike(ByVal desen As Object, ByVal v As Object) As Object
            If v Is DBNull.Value OrElse desen Is DBNull.Value Then Return DBNull.Value
            Dim rx As String = "^" & Regex.Escape(CStr(desen)).Replace("%", ".*").Replace("_", ".") & "$"
            Return If(Regex.IsMatch(CStr(JetCStr(v)), rx, RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1, 0)
        End Function
    End Module

    <SqliteFunction(Name:="CStr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnCStr : Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal a() As Object) As Object
            Return JetCStr(a(0))
        End Function
    End Class

    <SqliteFunction(Name:="CDate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnCDate : Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal a() As Object) As Object
            Return JetCDate(a(0))
        End Function
    End Class

    <SqliteFunction(Name:="Format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnFormat : Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal a() As Object) As Object
            Return JetFormat(a(0), a(1))
        End Function
    End Class

    <SqliteFunction(Name:="IIf", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class FnIIf : Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal a() As Object) As Object
            Return If(Dogru(a(0)), a(1), a(2))
        End Function
    End Class

    <SqliteFunction(Name:="Now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class FnNow : Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal a() As Object) As Object
            Return Iso(DateTime.Now)
        End Function
    End Class

    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnLike : Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal a() As Object) As Object
            Return JetLike(a(0), a(1))
        End Function
    End Class

End Namespace
