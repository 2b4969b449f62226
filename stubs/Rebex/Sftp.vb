' Stub for the Rebex SFTP client library, which can't be had (paid): only the members that
' frmsFtp calls. The SSH and SFTP protocol work is handed on to SSH.NET (Renci.SshNet).
Imports System.IO
Imports System.Net.Sockets

Namespace Rebex.Net

    ''' <summary>
    ''' Maps the SFTP calls onto SSH.NET. Connect only opens a short TCP connection to check that
    ''' the server's first line starts with "SSH-", then closes it. Login builds and connects the
    ''' SftpClient that every later call reaches through Oturum, which throws when that client is
    ''' missing or disconnected. Each operation raises CommandSent first and runs inside Yap, which
    ''' rewraps SSH.NET, socket and timeout failures as SshException or SftpException; transfers
    ''' report progress after each 32 KB block. Login before Connect throws, and Disconnect clears
    ''' the stored server, so a new Login needs a fresh Connect.
    ''' </summary>
    Public Enum SftpState
        Disconnected
        Connected
        Authenticated
    End Enum

    Public Enum SftpTransferState
        Downloading
        Uploading
    End Enum

    Public Class SftpResponseReadEventArgs
        Inherits EventArgs
        Public ReadOnly Response As String
        Friend Sub New(ByVal response As String)
            Me.Response = response
        End Sub
    End Class

    Public Class SftpCommandSentEventArgs
        Inherits EventArgs
        Public ReadOnly Command As String
        Friend Sub New(ByVal command As String)
            Me.Command = command
        End Sub
    End Class

    Public Class SftpTransferProgressEventArgs
        Inherits EventArgs
        Public ReadOnly State As SftpTransferState
        Public ReadOnly BytesTransferred As Long
        Public ReadOnly Finished As Boolean
        Friend Sub New(ByVal state As SftpTransferState, ByVal bytesTransferred As Long, ByVal finished As Boolean)
            Me.State = state
            Me.BytesTransferred = bytesTransferred
            Me.Finished = finished
        End Sub
    End Class

    Public Class SftpStateChangedEventArgs
        Inherits EventArgs
        Public ReadOnly NewState As SftpState
        Friend Sub New(ByVal newState As SftpState)
            Me.NewState = newState
        End Sub
    End Class

    Public Delegate Sub SftpResponseReadEventHandler(ByVal sender As Object, ByVal e As SftpResponseReadEventArgs)
    Public Delegate Sub SftpCommandSentEventHandler(ByVal sender As Object, ByVal e As SftpCommandSentEventArgs)
    Public Delegate Sub SftpTransferProgressEventHandler(ByVal sender As Object, ByVal e As SftpTransferProgressEventArgs)
    Public Delegate Sub SftpStateChangedEventHandler(ByVal sender As Object, ByVal e As SftpStateChangedEventArgs)

    Public Class SftpException
        Inherits Exception
        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SshException
        Inherits Exception
        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SftpItem
        Public ReadOnly Name As String
        Public ReadOnly IsDirectory As Boolean
        Public ReadOnly IsFile As Boolean
        Friend Sub New(ByVal name As String, ByVal isDirectory As Boolean, ByVal isFile As Boolean)
            Me.Name = name
            Me.IsDirectory = isDirectory
            Me.IsFile = isFile
        End Sub
    End Class

    Public Class SftpItemCollection
        Private ReadOnly liste As New List(Of SftpItem)
        Public ReadOnly Property Count() As Integer
            Get
                Return liste.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As SftpItem
            Get
                Return liste(index)
            End Get
        End Property
        Friend Sub Add(ByVal oge As SftpItem)
            liste.Add(oge)
        End Sub
    End Class

    ' Connect reaches the server and reads its identification line; Login opens the SSH session
    ' with the user's credentials (SSH.NET authenticates as part of its connect).
    Public Class Sftp
        Implements IDisposable

        Private sunucu As String
        Private port As Integer
        Private istemci As Renci.SshNet.SftpClient

        Private ReadOnly Property Oturum() As Renci.SshNet.SftpClient
            Get
                If istemci Is Nothing OrElse Not istemci.IsConnected Then Throw New SftpException("Not logged in", Nothing)
                Return istemci
            End Get
        End Property

        ' Milliseconds.
        Public Timeout As Integer = 60000

        Public Event ResponseRead As SftpResponseReadEventHandler
        Public Event CommandSent As SftpCommandSentEventHandler
        Public Event TransferProgress As SftpTransferProgressEventHandler
        Public Event StateChanged As SftpStateChangedEventHandler

        Public Sub Connect(ByVal serverName As String, ByVal serverPort As Integer)
            RaiseEvent CommandSent(Me, New SftpCommandSentEventArgs("CONNECT " & serverName & ":" & serverPort))
            Dim kimlik As String = Nothing
            Yap(Sub()
                    Using tcp As New TcpClient()
                        Dim istek As IAsyncResult = tcp.BeginConnect(serverName, serverPort, Nothing, Nothing)
                        If Not istek.AsyncWaitHandle.WaitOne(Timeout) Then Throw New TimeoutException("Connection to " & serverName & ":" & serverPort & " timed out")
                        tcp.EndConnect(istek)
                        tcp.ReceiveTimeout = Timeout
                        Using okuyucu As New StreamReader(tcp.GetStream())
                            kimlik = okuyucu.ReadLine()
                        End Using
                    End Using
                    If kimlik Is Nothing OrElse Not kimlik.StartsWith("SSH-") Then Throw New SshException("No SSH server at " & serverName & ":" & serverPort, Nothing)
                End Sub)
            sunucu = serverName
            port = serverPort
            RaiseEvent ResponseRead(Me, New SftpResponseReadEventArgs(kimlik))
            RaiseEvent StateChanged(Me, New SftpStateChangedEventArgs(SftpState.Connected))
        End Sub

        Public Sub Login(ByVal userName As String, ByVal password As String)
            If sunucu Is Nothing Then Throw New SftpException("Not connected", Nothing)
            RaiseEvent CommandSent(Me, New SftpCommandSentEventArgs("LOGIN " & userName))
            Yap(Sub()
                    Dim baglanti As New Renci.SshNet.ConnectionInfo(sunucu, port, userName, New Renci.SshNet.PasswordAuthenticationMethod(userName, password))
                    baglanti.Timeout = TimeSpan.FromMilliseconds(Timeout)
                    If istemci IsNot Nothing Then istemci.Dispose()
                    istemci = New Renci.SshNet.SftpClient(baglanti)
                    istemci.OperationTimeout = TimeSpan.FromMilliseconds(Timeout)
                    istemci.Connect()
                End Sub)
            RaiseEvent ResponseRead(Me, New SftpResponseReadEventArgs("Logged in as " & userName & " (" & istemci.ConnectionInfo.ServerVersion & ")"))
            RaiseEvent StateChanged(Me, New SftpStateChangedEventArgs(SftpState.Authenticated))
        End Sub

        ' An empty path stays in the current directory.
        Public Sub ChangeDirectory(ByVal remotePath As String)
            RaiseEvent CommandSent(Me, New SftpCommandSentEventArgs("CD " & remotePath))
            Yap(Sub() Oturum.ChangeDirectory(If(remotePath = "", ".", remotePath)))
        End Sub

        Public Function GetCurrentDirectory() As String
            Dim dizin As String = Nothing
            Yap(Sub() dizin = Oturum.WorkingDirectory)
            Return dizin
        End Function

        ' The entries of the current directory, without "." and "..".
        Public Function GetList() As SftpItemCollection
            RaiseEvent CommandSent(Me, New SftpCommandSentEventArgs("LIST " & GetCurrentDirectory()))
            Dim liste As New SftpItemCollection
            Yap(Sub()
                    For Each f In Oturum.ListDirectory(Oturum.WorkingDirectory)
                        If f.Name <> "." AndAlso f.Name <> ".." Then liste.Add(New SftpItem(f.Name, f.IsDirectory, f.IsRegularFile))
                    Next
                End Sub)
            RaiseEvent ResponseRead(Me, New SftpResponseReadEventArgs(liste.Count & " items"))
            Return liste
        End Function

        Public Sub GetFile(ByVal remotePath As String, ByVal localPath As String)
            RaiseEvent CommandSent(Me, New SftpCommandSentEventArgs("GET " & remotePath))
            Yap(Sub()
                    Using kaynak As Stream = Oturum.OpenRead(remotePath), hedef As Stream = File.Create(localPath)
                        Aktar(kaynak, hedef, SftpTransferState.Downloading)
                    End Using
                End Sub)
        End Sub

        Public Sub PutFile(ByVal localPath As String, ByVal remotePath As String)
            RaiseEvent CommandSent(Me, New SftpCommandSentEventArgs("PUT " & remotePath))
            Yap(Sub()
                    Using kaynak As Stream = File.OpenRead(localPath), hedef As Stream = Oturum.Create(remotePath)
                        Aktar(kaynak, hedef, SftpTransferState.Uploading)
                    End Using
                End Sub)
        End Sub

        Public Sub Disconnect()
            RaiseEvent CommandSent(Me, New SftpCommandSentEventArgs("DISCONNECT"))
            If istemci IsNot Nothing Then Yap(Sub() istemci.Disconnect())
            sunucu = Nothing
            RaiseEvent StateChanged(Me, New SftpStateChangedEventArgs(SftpState.Disconnected))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If istemci IsNot Nothing Then istemci.Dispose()
            istemci = Nothing
        End Sub

        ' Copies in blocks and reports the running total after each block, then once finished.
        Private Sub Aktar(ByVal kaynak As Stream, ByVal hedef As Stream, ByVal durum As SftpTransferState)
            Dim tampon(32767) As Byte
            Dim n As Integer
            Dim toplam As Long = 0
            Do
                n = kaynak.Read(tampon, 0, tampon.Length)
                If n <= 0 Then Exit Do
                hedef.Write(tampon, 0, n)
                toplam += n
                RaiseEvent TransferProgress(Me, New SftpTransferProgressEventArgs(durum, toplam, False))
            Loop
            RaiseEvent TransferProgress(Me, New SftpTransferProgressEventArgs(durum, toplam, True))
        End Sub

        ' Runs one call and turns SSH.NET's failures into this library's exceptions: login and
        ' connection failures as SshException, the rest as SftpException.
        Private Sub Yap(ByVal islem As Action)
            Try
                islem()
            Catch ex As SshException
                Throw
            Catch ex As Renci.SshNet.Common.SshAuthenticationException
                Throw New SshException(ex.Message, ex)
            Catch ex As Renci.SshNet.Common.SshConnectionException
                Throw New SshException(ex.Message, ex)
            Catch ex As Exception When TypeOf ex Is Renci.SshNet.Common.SshException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is TimeoutException
                Throw New SftpException(ex.Message, ex)
            End Try
        End Sub
    End Class

End Namespace
