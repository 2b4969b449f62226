' Stand-in for the Access/Jet engine behind System.Data.OleDb (no Jet or OLE DB provider under Mono).
' These classes keep the OleDb names and the members the program calls, and hand the work to SQLite
' through Mono.Data.Sqlite: the file named by "Data Source=" is opened as a SQLite database, and the
' Jet SQL of each command is translated at the command (see OleDbJetSql.vb).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        ' Every OleDbConnection to one file shares one open SQLite connection, as Jet lets
        ' several connections of one process read and write the file at once.
        Private Shared ReadOnly paylasilan As New Dictionary(Of String, SqliteConnection)
        Private Shared ReadOnly sayac As New Dictionary(Of String, Integer)
        Private dosya As String

        Public Property ConnectionString As String

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                If dosya Is Nothing Then Return Nothing
                Return paylasilan(dosya)
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(dosya Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If dosya IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim yol As String = Nothing
            ' Only Data Source is read here; Provider and every other keyword are ignored, whereas
            ' OleDb rejects a connection string that names no Provider.
            For Each parca As String In If(ConnectionString, "").Split(";"c)
                Dim i As Integer = parca.IndexOf("="c)
                If i > 0 AndAlso parca.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then yol = parca.Substring(i + 1).Trim().Trim(""""c)
            Next
            If String.IsNullOrEmpty(yol) Then Throw New InvalidOperationException("No Data Source in the connection string.")
            yol = yol.Replace("\"c, "/"c)
            ' A leading drive letter is dropped after the slashes are turned, so "C:\data\x.mdb"
            ' opens "/data/x.mdb"; Jet keeps the drive.
            If yol.Length > 1 AndAlso yol(1) = ":"c Then yol = yol.Substring(2)
            ' Jet reports a missing database file as an OleDbException, not as
            ' FileNotFoundException.
            If Not IO.File.Exists(yol) Then Throw New IO.FileNotFoundException("Could not find file '" & yol & "'.", yol)
            yol = IO.Path.GetFullPath(yol)
            SyncLock paylasilan
                JetSql.Kaydet()
                If Not paylasilan.ContainsKey(yol) Then
                    Dim c As New SqliteConnection("Data Source=" & yol)
                    c.Open()
                    paylasilan(yol) = c
                    sayac(yol) = 0
                End If
                sayac(yol) += 1
            End SyncLock
            dosya = yol
        End Sub

        Public Sub Close()
            If dosya Is Nothing Then Return
            SyncLock paylasilan
                sayac(dosya) -= 1
                If sayac(dosya) = 0 Then
                    paylasilan(dosya).Dispose()
                    paylasilan.Remove(dosya)
                End If
            End SyncLock
            dosya = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            ' On a closed connection Inner is Nothing, so this fails with NullReferenceException
            ' where OleDb throws InvalidOperationException. Because the SQLite connection is
            ' shared, the transaction also covers commands run through other OleDbConnection
            ' objects open on the same file.
            Return New OleDbTransaction(Inner.BeginTransaction())
        End Function
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(ByVal t As SqliteTransaction)
            Inner = t
        End Sub

        Public Sub Commit()
            Inner.Commit()
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object

        ''' <summary>
        ''' The name is dropped, unlike OleDb, which keeps it as ParameterName.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Value = value
        End Sub
    End Class

    ' Jet binds parameters by position; the names are not used.
    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly komut As SqliteCommand
        Private ReadOnly hazir As Boolean  ' made by the command builder: already SQLite SQL

        Public Property CommandText As String
        ''' <summary>
        ''' Only kept: Build never reads it, so StoredProcedure or TableDirect run as plain text,
        ''' unlike OleDb.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
            komut = New SqliteCommand()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.New()
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' Commands made this way leave CommandText at Nothing and their Parameters empty, unlike
        ''' the commands of OleDb's command builder, which carry their SQL and parameters.
        ''' </summary>
        Friend Sub New(ByVal made As SqliteCommand, ByVal connection As OleDbConnection)
            komut = made
            hazir = True
            Me.Connection = connection
        End Sub

        ' The SQLite command for the current text, connection, transaction and parameter values.
        Friend Function Build() As SqliteCommand
            If Connection IsNot Nothing AndAlso komut.Connection IsNot Connection.Inner Then komut.Connection = Connection.Inner
            ' A committed or rolled back transaction no longer counts, as in OleDb.
            komut.Transaction = If(Transaction Is Nothing OrElse Transaction.Inner.Connection Is Nothing, Nothing, Transaction.Inner)
            If hazir Then Return komut
            Dim metin As String = JetSql.Translate(CommandText)
            If komut.CommandText <> metin Then komut.CommandText = metin
            komut.Parameters.Clear()
            For i As Integer = 0 To Parameters.Count - 1
                komut.Parameters.Add(New SqliteParameter("@p" & (i + 1), JetSql.ToDb(Parameters(i).Value)))
            Next
            Return komut
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Build().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return JetSql.FromDb(Build().ExecuteScalar())
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            komut.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly okuyucu As SqliteDataReader

        Friend Sub New(ByVal r As SqliteDataReader)
            okuyucu = r
        End Sub

        Public Function Read() As Boolean
            Return okuyucu.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return JetSql.FromDb(okuyucu(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return JetSql.FromDb(okuyucu(ordinal))
            End Get
        End Property

        Public Sub Close()
            okuyucu.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Friend ReadOnly Inner As New SqliteDataAdapter()

        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand
        Public Property UpdateCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Private Shared Function Kur(ByVal c As OleDbCommand) As SqliteCommand
            Return If(c Is Nothing, Nothing, c.Build())
        End Function

        ' As OleDb does, a closed connection is opened for the call and closed again after it.
        Friend Function Calistir(Of T)(ByVal is_ As Func(Of T)) As T
            Dim cnn As OleDbConnection = If(SelectCommand Is Nothing, Nothing, SelectCommand.Connection)
            Dim acildi As Boolean = cnn IsNot Nothing AndAlso cnn.State = ConnectionState.Closed
            If acildi Then cnn.Open()
            Try
                Inner.SelectCommand = Kur(SelectCommand)
                Inner.InsertCommand = Kur(InsertCommand)
                Inner.UpdateCommand = Kur(UpdateCommand)
                Return is_()
            Finally
                If acildi Then cnn.Close()
            End Try
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Calistir(Function() Inner.Fill(dataSet, srcTable))
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Calistir(Function() Inner.Fill(dataTable))
        End Function

        Public Function FillSchema(ByVal dataTable As DataTable, ByVal schemaType As SchemaType) As DataTable
            Return Calistir(Function() Inner.FillSchema(dataTable, schemaType))
        End Function

        Public Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType, ByVal srcTable As String) As DataTable()
            Return Calistir(Function() Inner.FillSchema(dataSet, schemaType, srcTable))
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Calistir(Function() Inner.Update(dataTable))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Implements IDisposable
        Private ReadOnly Inner As New SqliteCommandBuilder()
        Private adaptor As OleDbDataAdapter
        Private sonMetin As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            DataAdapter = adapter
        End Sub

        Public Property DataAdapter As OleDbDataAdapter
            Get
                Return adaptor
            End Get
            Set(ByVal value As OleDbDataAdapter)
                adaptor = value
                sonMetin = Nothing
                Inner.DataAdapter = If(value Is Nothing, Nothing, value.Inner)
            End Set
        End Property

        ' The commands follow the adapter's current SELECT text (re-read when that text changed).
        Private Function Uret(ByVal f As Func(Of SqliteCommand)) As OleDbCommand
            Dim sec As OleDbCommand = adaptor.SelectCommand
            Return adaptor.Calistir(Function()
                                        If sonMetin IsNot Nothing AndAlso sonMetin <> sec.CommandText Then Inner.RefreshSchema()
                                        sonMetin = sec.CommandText
                                        Return New OleDbCommand(f(), sec.Connection)
                                    End Function)
        End Function

        Public Function GetInsertCommand() As OleDbCommand
            Return Uret(Function() Inner.GetInsertCommand())
        End Function

        Public Function GetUpdateCommand() As OleDbCommand
            Return Uret(Function() Inner.GetUpdateCommand())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

End Namespace
