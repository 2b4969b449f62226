' Declares delegate signatures for connection, login, file transfer, directory listing and TCP
' events, each receiving a sender and an event-argument object.
#Region " Imports "
Imports Rebex.Net
#End Region

#Region " Events "
Public Delegate Sub ConnectionEvent(ByVal sender As Object, ByVal e As Connectargs)
Public Delegate Sub LoginEvent(ByVal sender As Object, ByVal e As Loginargs)
Public Delegate Sub GetFileEvent(ByVal sender As Object, ByVal e As GetFileargs)
Public Delegate Sub SendFileEvent(ByVal sender As Object, ByVal e As PutFileargs)
''' <summary>
''' Directory listing events carry the same argument type as file download events.
''' </summary>
Public Delegate Sub GetDirectoryList(ByVal sender As Object, ByVal e As GetFileargs)
Public Delegate Sub TcpEvent(ByVal sender As Object, ByVal e As Args)
#End Region
