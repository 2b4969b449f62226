Imports System.Reflection
Imports Mono.Data.Sqlite

' Shared set-up of the tests: a fresh database made from the shipped schema, the program's session
' pointed at it, and the program's message boxes answered and recorded.
Public Module TestOrtam
    Public Const BF As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static
    Public Mesajlar As New List(Of String)
    Public Cevap As DialogResult = DialogResult.Yes
    Public DbYolu As String
    Private WithEvents Saat As Timer

    ' Makes the database, logs in as the schema's administrator (KulRef 1) of firm DEMO (FirmaRef 1).
    Public Function YeniVeritabani() As String
        DbYolu = Path.Combine(Path.GetTempPath(), "gardavan_" & Guid.NewGuid().ToString("N") & ".mdb")
        Using cn As New SqliteConnection("Data Source=" & DbYolu)
            cn.Open()
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Globals.cnnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbYolu & ";Jet OLEDB:Database Password=" & Globals.cSifre
        Globals.AFirmaRef = 1
        Globals.AKulRef = 1
        ' The rest of the session as frmLogin sets it for DEMO.
        Globals.AHesapTipRef = 0
        Globals.AHesap = "1234567"
        Globals.ADovizRef = 0
        Globals.ASubeKod = 101
        SaveSetting("GARDAVAN", "Parametre", "db_Adres", DbYolu)
        MesajlariYakala()
        Return DbYolu
    End Function

    ' Every message box that opens on this thread is recorded in Mesajlar and answered with Cevap.
    Public Sub MesajlariYakala()
        Mesajlar.Clear()
        Cevap = DialogResult.Yes
        If Saat IsNot Nothing Then Saat.Dispose()
        Saat = New Timer With {.Interval = 100}
        Saat.Start()
    End Sub

    Private Sub Saat_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Saat.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name.Contains("MessageBox") AndAlso f.Visible Then
                Dim metin As String = f.Text
                For Each fi As FieldInfo In f.GetType().GetFields(BF)
                    If fi.FieldType Is GetType(String) Then metin &= " " & CStr(fi.GetValue(f))
                Next
                Mesajlar.Add(metin)
                f.DialogResult = Cevap
            End If
        Next
    End Sub

    ' One value straight from the database file.
    Public Function Deger(ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & DbYolu)
            cn.Open()
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Calistir(ByVal sql As String)
        Using cn As New SqliteConnection("Data Source=" & DbYolu)
            cn.Open()
            Using cmd As SqliteCommand = cn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' A private member of a form, called or read by name.
    Public Function Cagir(ByVal o As Object, ByVal ad As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(ad, BF).Invoke(o, args)
    End Function

    Public Function Alan(ByVal o As Object, ByVal ad As String) As Object
        Return o.GetType().GetField(ad, BF).GetValue(o)
    End Function

    ' Shows a form the way the menu does and lets its Load run.
    Public Function Ac(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
