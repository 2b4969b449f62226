' Stub: stands in for the Redemption mail library (outside code, not to be had here), with only
' what frmMailGonder calls. Nothing goes out: Send writes the message into the outbox folder
' named by the MAIL_OUTBOX environment variable (default <temp>/outbox), one folder a message
' holding mail.txt (To, CC, BCC, Subject, then the body) and a copy of each attachment.
Imports System.IO

Namespace Redemption

    Public Enum rdoDefaultFolders
        olFolderOutbox = 4
    End Enum

    Public Class RDOSession
        Public ReadOnly Property LoggedOn As Boolean

        Public Sub Logon(Optional ByVal ProfileName As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
            _LoggedOn = True
        End Sub

        Public Sub Logoff()
            _LoggedOn = False
        End Sub

        Public Function GetDefaultFolder(ByVal FolderType As rdoDefaultFolders) As RDOFolder
            Dim yol As String = Environment.GetEnvironmentVariable("MAIL_OUTBOX")
            If String.IsNullOrEmpty(yol) Then yol = Path.Combine(Path.GetTempPath(), "outbox")
            Return New RDOFolder With {.FolderPath = yol}
        End Function
    End Class

    Public Class RDOFolder
        Friend Property FolderPath As String

        Public ReadOnly Property Items As RDOItems
            Get
                Return New RDOItems With {.Folder = Me}
            End Get
        End Property
    End Class

    Public Class RDOItems
        Friend Folder As RDOFolder

        Public Function Add(Optional ByVal Type As Object = Nothing) As RDOMail
            Return New RDOMail With {.Folder = Folder}
        End Function
    End Class

    Public Class RDOMail
        Friend Folder As RDOFolder
        Public Property [To] As String = ""
        Public Property CC As String = ""
        Public Property BCC As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public ReadOnly Property Attachments As New RDOAttachments

        Public Sub Send()
            Dim klasor As String = Path.Combine(Folder.FolderPath, DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 8))
            Directory.CreateDirectory(klasor)
            File.WriteAllText(Path.Combine(klasor, "mail.txt"), "To: " & [To] & vbLf & "CC: " & CC & vbLf & "BCC: " & BCC & vbLf & "Subject: " & Subject & vbLf & vbLf & Body)
            For Each ek As KeyValuePair(Of String, String) In Attachments.Liste
                File.Copy(ek.Key, Path.Combine(klasor, ek.Value), True)
            Next
        End Sub
    End Class

    Public Class RDOAttachments
        ' Source file and the name its copy gets (DisplayName, else the file's own name).
        Friend ReadOnly Liste As New List(Of KeyValuePair(Of String, String))

        Public Sub Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing)
            Dim ad As String = TryCast(DisplayName, String)
            If String.IsNullOrEmpty(ad) Then ad = Path.GetFileName(CStr(Source))
            Liste.Add(New KeyValuePair(Of String, String)(CStr(Source), ad))
        End Sub
    End Class

End Namespace
