' Stub for the BytesRoad.Net.Ftp client library, which can't be had: only the members that
' ftp.vb and frmFTP2Welveto call. The FTP protocol work is handed on to FluentFTP.
Imports System.Net

Namespace BytesRoad.Net.Ftp

    Public Enum FtpItemType
        File
        Directory
        Link
    End Enum

    Public Class FtpItem
        Public ReadOnly Name As String
        Public ReadOnly ItemType As FtpItemType
        Friend Sub New(ByVal name As String, ByVal itemType As FtpItemType)
            Me.Name = name
            Me.ItemType = itemType
        End Sub
    End Class

    ' A server reply, e.g. "220 (vsFTPd 3.0.3)".
    Public Class FtpResponse
        Public ReadOnly RawString As String
        Friend Sub New(ByVal code As String, ByVal message As String)
            RawString = code & " " & message
        End Sub
    End Class

    Public Class FtpErrorException
        Inherits Exception
        Public ReadOnly Response As FtpResponse
        Friend Sub New(ByVal response As FtpResponse, ByVal inner As Exception)
            MyBase.New(response.RawString, inner)
            Me.Response = response
        End Sub
    End Class

    Public Class FtpProtocolException
        Inherits Exception
        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class FtpAccountRequiredException
        Inherits Exception
        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class FtpFatalErrorException
        Inherits Exception
        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class FtpTimeoutException
        Inherits Exception
        Friend Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class FtpAbortedException
        Inherits Exception
        Friend Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ' Connect opens a control connection and reads the server's greeting; Login closes it and
    ' opens the FluentFTP session with the user's credentials (FluentFTP logs in as part of its
    ' connect).
    Public Class FtpClient
        Private kontrol As Sockets.TcpClient
        Private sunucu As String
        Private port As Integer
        Private istemci As FluentFTP.FtpClient

        Private ReadOnly Property Oturum() As FluentFTP.FtpClient
            Get
                If istemci Is Nothing Then Throw New FtpFatalErrorException("Not logged in", Nothing)
                Return istemci
            End Get
        End Property

        Public ReadOnly Property IsConnected() As Boolean
            Get
                Return (kontrol IsNot Nothing AndAlso kontrol.Connected) OrElse (istemci IsNot Nothing AndAlso istemci.IsConnected)
            End Get
        End Property

        Public Function Connect(ByVal timeout As Integer, ByVal host As String, ByVal port As Integer) As FtpResponse
            Kapat()
            Dim yanit As String = Nothing
            Yap(timeout, Sub()
                             kontrol = New Sockets.TcpClient()
                             Dim istek As IAsyncResult = kontrol.BeginConnect(host, port, Nothing, Nothing)
                             If Not istek.AsyncWaitHandle.WaitOne(timeout) Then Throw New TimeoutException("Connection to " & host & ":" & port & " timed out")
                             kontrol.EndConnect(istek)
                             kontrol.ReceiveTimeout = timeout
                             Dim okuyucu As New IO.StreamReader(kontrol.GetStream(), Text.Encoding.ASCII)
                             ' A reply of several lines ends with the line "code text".
                             Do
                                 yanit = okuyucu.ReadLine()
                             Loop Until yanit Is Nothing OrElse Text.RegularExpressions.Regex.IsMatch(yanit, "^\d{3} ")
                         End Sub)
            If yanit Is Nothing Then Throw New FtpProtocolException("The server closed the connection", Nothing)
            Dim cevap As New FtpResponse(yanit.Substring(0, 3), yanit.Substring(4))
            If Not yanit.StartsWith("2") Then Kapat() : Throw New FtpErrorException(cevap, Nothing)
            sunucu = host
            Me.port = port
            Return cevap
        End Function

        Public Sub Login(ByVal timeout As Integer, ByVal user As String, ByVal password As String)
            If kontrol Is Nothing Then Throw New FtpFatalErrorException("Not connected", Nothing)
            Dim adres As String = sunucu
            ' Login closes the socket that Connect opened and starts a new FluentFTP session to
            ' the same host and port, so the greeting and the login happen on different
            ' connections; the real BytesRoad client instead sends the credentials over the
            ' control connection that Connect opened.
            Kapat()
            istemci = New FluentFTP.FtpClient(adres, user, password, port)
            Yap(timeout, Sub() istemci.Connect())
        End Sub

        Public Sub ChangeDirectory(ByVal timeout As Integer, ByVal path As String)
            Yap(timeout, Sub() Oturum.SetWorkingDirectory(path))
        End Sub

        Public Function GetDirectoryList(ByVal timeout As Integer) As FtpItem()
            Dim liste As New List(Of FtpItem)
            Yap(timeout, Sub()
                             For Each o As FluentFTP.FtpListItem In Oturum.GetListing()
                                 Select Case o.Type
                                     Case FluentFTP.FtpObjectType.Directory
                                         liste.Add(New FtpItem(o.Name, FtpItemType.Directory))
                                     Case FluentFTP.FtpObjectType.File
                                         liste.Add(New FtpItem(o.Name, FtpItemType.File))
                                     Case Else
                                         liste.Add(New FtpItem(o.Name, FtpItemType.Link))
                                 End Select
                             Next
                         End Sub)
            Return liste.ToArray()
        End Function

        Public Sub PutFile(ByVal timeout As Integer, ByVal remotePath As String, ByVal localPath As String)
            Dim sonuc As FluentFTP.FtpStatus
            Yap(timeout, Sub() sonuc = Oturum.UploadFile(localPath, remotePath, FluentFTP.FtpRemoteExists.Overwrite))
            If sonuc = FluentFTP.FtpStatus.Failed Then Throw New FtpAbortedException("Upload of " & localPath & " did not complete")
        End Sub

        Public Sub GetFile(ByVal timeout As Integer, ByVal localPath As String, ByVal remotePath As String)
            Dim sonuc As FluentFTP.FtpStatus
            Yap(timeout, Sub() sonuc = Oturum.DownloadFile(localPath, remotePath, FluentFTP.FtpLocalExists.Overwrite))
            If sonuc = FluentFTP.FtpStatus.Failed Then Throw New FtpAbortedException("Download of " & remotePath & " did not complete")
        End Sub

        Public Sub Disconnect(ByVal timeout As Integer)
            If istemci IsNot Nothing Then Yap(timeout, Sub() istemci.Disconnect())
            Kapat()
        End Sub

        Private Sub Kapat()
            If kontrol IsNot Nothing Then kontrol.Close()
            kontrol = Nothing
            If istemci IsNot Nothing Then istemci.Dispose()
            istemci = Nothing
        End Sub

        ' Runs one FluentFTP call with the given timeout (ms) and turns its failures into this
        ' library's exceptions.
        Private Sub Yap(ByVal timeout As Integer, ByVal islem As Action)
            If istemci IsNot Nothing Then
                With istemci.Config
                    .ConnectTimeout = timeout
                    .ReadTimeout = timeout
                    .DataConnectionConnectTimeout = timeout
                    .DataConnectionReadTimeout = timeout
                End With
            End If
            Try
                islem()
            Catch ex As Exception
                Dim ic As Exception = ex
                Do While TypeOf ic Is FluentFTP.Exceptions.FtpException AndAlso Not TypeOf ic Is FluentFTP.Exceptions.FtpCommandException AndAlso ic.InnerException IsNot Nothing
                    ic = ic.InnerException
                Loop
                If TypeOf ic Is FluentFTP.Exceptions.FtpCommandException Then
                    Dim c As FluentFTP.Exceptions.FtpCommandException = ic
                    ' FluentFTP's message reads "Code: 550 Message: text".
                    Dim metin As String = c.Message.Replace("Code: " & c.CompletionCode & " Message: ", "")
                    If c.CompletionCode = "332" Then Throw New FtpAccountRequiredException(metin, ex)
                    Throw New FtpErrorException(New FtpResponse(c.CompletionCode, metin), ex)
                ElseIf TypeOf ic Is TimeoutException Then
                    Throw New FtpTimeoutException(ic.Message, ex)
                ElseIf TypeOf ic Is FluentFTP.Exceptions.FtpException Then
                    Throw New FtpProtocolException(ic.Message, ex)
                ElseIf TypeOf ic Is Sockets.SocketException Then
                    Throw New FtpFatalErrorException(ic.Message, ex)
                End If
                Throw
            End Try
        End Sub
    End Class

End Namespace
