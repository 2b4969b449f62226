' Wraps one BytesRoad FTP client so that server replies and failures reach callers as events
' instead of exceptions. The caller builds ftp with the host, port and credentials, then calls
' Connect, Login and then the transfer or listing methods. Every call uses the same client and
' FTimeout. Each operation raises one of the state events with a success flag, and on failure it
' raises OnTcpEvent with the server reply or the exception message. SendFile and GetFile read
' FRemotePath and FLocalPath, which must be set first, and GetDirectoryList leaves its result in
' items.
Imports BytesRoad.Net.Ftp

''' <summary>
''' Each of these argument classes holds one flag set in its constructor; Data returns it as a
''' String, so handlers get "True" or "False" rather than a Boolean.
''' </summary>
Public Class Connectargs
    Private isConnected As Boolean
    Public Sub New(ByVal data As Boolean)
        isConnected = data
    End Sub
    Public ReadOnly Property Data() As String
        Get
            Return isConnected
        End Get
    End Property
End Class
Public Class Loginargs
    Private isLoginned As Boolean
    Public Sub New(ByVal data As Boolean)
        isLoginned = data
    End Sub
    Public ReadOnly Property Data() As String
        Get
            Return isLoginned
        End Get
    End Property
End Class
Public Class PutFileargs
    Private isSend As Boolean
    Public Sub New(ByVal data As Boolean)
        isSend = data
    End Sub
    Public ReadOnly Property Data() As String
        Get
            Return isSend
        End Get
    End Property
End Class
Public Class GetFileargs
    Private isGet As Boolean
    Public Sub New(ByVal data As Boolean)
        isGet = data
    End Sub
    Public ReadOnly Property Data() As String
        Get
            Return isGet
        End Get
    End Property
End Class
''' <summary>
''' The ftp class below never raises this type, because OnGetDirectory is given a GetFileargs.
''' </summary>
Public Class GetDirectory
    Private isGet As Boolean
    Public Sub New(ByVal data As Boolean)
        isGet = data
    End Sub
    Public ReadOnly Property Data() As String
        Get
            Return isGet
        End Get
    End Property
End Class


Public Class ftp
    ''' <summary>
    ''' All methods share this one client, so connection and login state persist between calls.
    ''' </summary>
    Dim WithEvents clsFTP As New FtpClient
    Dim FRemoteHost As String
    Dim FRemoteUser As String
    Dim FRemotePassword As String
    ''' <summary>
    ''' The constructor always overwrites this 21 with the port it is given.
    ''' </summary>
    Dim FRemotePort As Integer = 21
    ''' <summary>
    ''' This field is public and read on every call, so a change takes effect with the next
    ''' operation.
    ''' </summary>
    Public FTimeout As Integer = 10000
    Public FRemotePath, FRemoteAdres, FLocalPath As String
    ''' <summary>
    ''' Only a successful listing replaces this, so after a failure it still holds the previous
    ''' result.
    ''' </summary>
    Public items() As FtpItem
    Public Event OnTcpEvent As TcpEvent
    Public Event OnconnectionState As ConnectionEvent
    Public Event OnLoginState As LoginEvent
    Public Event OnSendFile As SendFileEvent
    Public Event OnGetFile As GetFileEvent
    Public Event OnGetDirectory As GetDirectoryList

    Public Sub New(ByVal sHost As String, ByVal nPort As Short, ByVal sUser As String, ByVal sPassword As String)
        FRemoteHost = sHost
        FRemoteUser = sUser
        FRemotePassword = sPassword
        FRemotePort = nPort
    End Sub
    Public Sub Connect()
        Dim exp As String
        Try
            exp = clsFTP.Connect(FTimeout, FRemoteHost, FRemotePort).RawString
            ' Connect raises the state first and then the text; Login and the transfer methods
            ' raise the text first on failure.
            RaiseEvent OnconnectionState(Me, New Connectargs(clsFTP.IsConnected))
            RaiseEvent OnTcpEvent(Me, New Args(exp))
        Catch ex As FtpErrorException
            RaiseEvent OnconnectionState(Me, New Connectargs(False))
            RaiseEvent OnTcpEvent(Me, New Args(ex.Response.RawString.ToString))
        Catch ex As Exception
            RaiseEvent OnconnectionState(Me, New Connectargs(False))
            RaiseEvent OnTcpEvent(Me, New Args(ex.Message.ToString))
        End Try
    End Sub
    Public Sub Login()
        Try
            clsFTP.Login(FTimeout, FRemoteUser, FRemotePassword)
            RaiseEvent OnLoginState(Me, New Loginargs(True))
        Catch ex As FtpErrorException
            RaiseEvent OnTcpEvent(Me, New Args(ex.Response.RawString.ToString))
            RaiseEvent OnLoginState(Me, New Loginargs(False))
        Catch ex As Exception
            RaiseEvent OnTcpEvent(Me, New Args(ex.Message.ToString))
            RaiseEvent OnLoginState(Me, New Loginargs(False))
        End Try
    End Sub
    Public Sub degisFolder(ByVal pKilasor As String)
        ' VB compares Nothing as equal to "", so both go to the root. This method has no Try, so
        ' failures reach the caller rather than OnTcpEvent.
        If pKilasor = "" Then
            clsFTP.ChangeDirectory(FTimeout, "/")
        Else
            clsFTP.ChangeDirectory(FTimeout, pKilasor)
        End If
    End Sub
    Public Sub SendFile()
        Try
            ' The remote path comes before the local one here, while GetFile takes the reverse
            ' order. If FRemotePath is Nothing, the ToString call throws, and the general Catch
            ' reports that message.
            clsFTP.PutFile(FTimeout, FRemotePath.ToString, FLocalPath)
            RaiseEvent OnSendFile(Me, New PutFileargs(True))
        Catch ex As FtpErrorException
            RaiseEvent OnTcpEvent(Me, New Args(ex.Response.RawString.ToString))
            RaiseEvent OnSendFile(Me, New PutFileargs(False))
        Catch ex As Exception
            RaiseEvent OnTcpEvent(Me, New Args(ex.Message.ToString))
            RaiseEvent OnSendFile(Me, New PutFileargs(False))
        End Try
    End Sub
    Public Sub GetFile()
        Try
            clsFTP.GetFile(FTimeout, FLocalPath, FRemotePath)
            RaiseEvent OnGetFile(Me, New GetFileargs(True))
        Catch ex As FtpErrorException
            RaiseEvent OnTcpEvent(Me, New Args(ex.Response.RawString.ToString))
            RaiseEvent OnGetFile(Me, New GetFileargs(False))
        Catch ex As Exception
            RaiseEvent OnTcpEvent(Me, New Args(ex.Message.ToString))
            RaiseEvent OnGetFile(Me, New GetFileargs(False))
        End Try
    End Sub
    Public Sub Disconnect()
        Try
            clsFTP.Disconnect(FTimeout)
            ' IsConnected is read after the disconnect, so the event reports the client's actual
            ' state.
            RaiseEvent OnconnectionState(Me, New Connectargs(clsFTP.IsConnected))
        Catch ex As FtpErrorException
            RaiseEvent OnTcpEvent(Me, New Args(ex.Response.RawString.ToString))
            RaiseEvent OnconnectionState(Me, New Connectargs(False))
        Catch ex As Exception
            RaiseEvent OnTcpEvent(Me, New Args(ex.Message.ToString))
            RaiseEvent OnconnectionState(Me, New Connectargs(False))
        End Try
    End Sub
    Public Sub GetDirectoryList()
        Try
            items = clsFTP.GetDirectoryList(FTimeout)
            ' A successful listing refreshes the connection state before OnGetDirectory fires, so
            ' handlers can read items at that point.
            RaiseEvent OnconnectionState(Me, New Connectargs(clsFTP.IsConnected))
            RaiseEvent OnGetDirectory(Me, New GetFileargs(True))
        Catch ex As FtpErrorException
            RaiseEvent OnTcpEvent(Me, New Args(ex.Response.RawString.ToString))
            RaiseEvent OnGetDirectory(Me, New GetFileargs(False))
        Catch ex As Exception
            RaiseEvent OnTcpEvent(Me, New Args(ex.Message.ToString))
            RaiseEvent OnGetDirectory(Me, New GetFileargs(False))
        End Try
    End Sub
End Class
