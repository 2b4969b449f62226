' Stand-in for DAO on the Access/Jet engine, handing the work to SQLite (see OleDbClasses.vb): a saved
' query of the database is a SQLite view, and setting QueryDef.SQL replaces that view with the new
' (translated) SQL, so the query holds the SQL last set.
Imports System.Data.OleDb

Namespace Global.DAO

    Public Class DBEngine
        Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = Nothing,
                                     Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Connect As Object = Nothing) As Database
            Return New Database(Name)
        End Function
    End Class

    Public Class Database
        Friend ReadOnly Baglanti As New OleDbConnection()

        Friend Sub New(ByVal path As String)
            Baglanti.ConnectionString = "Data Source=" & path
            Baglanti.Open()
        End Sub

        Public ReadOnly Property QueryDefs(ByVal name As String) As QueryDef
            Get
                Return New QueryDef(Me, name)
            End Get
        End Property

        Public Sub Close()
            Baglanti.Close()
        End Sub
    End Class

    Public Class QueryDef
        Private ReadOnly db As Database
        Private ReadOnly ad As String

        Friend Sub New(ByVal db As Database, ByVal name As String)
            Me.db = db
            ad = name
        End Sub

        Public WriteOnly Property SQL As String
            Set(ByVal value As String)
                Using k As New OleDbCommand("DROP VIEW IF EXISTS [" & ad & "]", db.Baglanti)
                    k.ExecuteNonQuery()
                    k.CommandText = "CREATE VIEW [" & ad & "] AS " & value
                    k.ExecuteNonQuery()
                End Using
            End Set
        End Property

        Public Sub Close()
        End Sub
    End Class

End Namespace
