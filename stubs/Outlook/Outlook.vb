' Stub: stands in for the Outlook mail client (outside code, not to be had here), with only
' what maildll's mail.SendMailWithAttachment calls. Nothing goes out: Send writes the
' message into the outbox folder named by the MAIL_OUTBOX environment variable (default
' <temp>/outbox), one folder a message holding mail.txt (To, CC, BCC, Subject, then the body)
' and a copy of each attachment.
Imports System.IO

Namespace Outlook

    Public Enum OlDefaultFolders
        olFolderOutbox = 4
    End Enum

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Class Application
        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            Return New [NameSpace]
        End Function
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class [NameSpace]
        Public Sub Logon(Optional ByVal Profile As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
        End Sub

        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            Dim yol As String = Environment.GetEnvironmentVariable("MAIL_OUTBOX")
            If String.IsNullOrEmpty(yol) Then yol = Path.Combine(Path.GetTempPath(), "outbox")
            Return New MAPIFolder With {.FolderPath = yol}
        End Function
    End Class

    Public Class MAPIFolder
        Friend Property FolderPath As String

        Public ReadOnly Property Items As Items
            Get
                Return New Items With {.Folder = Me}
            End Get
        End Property
    End Class

    Public Class Items
        Friend Folder As MAPIFolder

        Public Function Add(Optional ByVal Type As Object = Nothing) As MailItem
            Return New MailItem With {.Folder = Folder}
        End Function
    End Class

    Public Class MailItem
        Friend Folder As MAPIFolder
        Public Property [To] As String = ""
        Public Property CC As String = ""
        Public Property BCC As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property SaveSentMessageFolder As MAPIFolder
        Public Property DeleteAfterSubmit As Boolean
        Public ReadOnly Property Attachments As New Attachments

        Public Sub Send()
            Dim klasor As String = Path.Combine(Folder.FolderPath, DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 8))
            Directory.CreateDirectory(klasor)
            File.WriteAllText(Path.Combine(klasor, "mail.txt"), "To: " & [To] & vbLf & "CC: " & CC & vbLf & "BCC: " & BCC & vbLf & "Subject: " & Subject & vbLf & vbLf & Body)
            For Each ek As KeyValuePair(Of String, String) In Attachments.Liste
                File.Copy(ek.Key, Path.Combine(klasor, ek.Value), True)
            Next
        End Sub
    End Class

    Public Class Attachments
        ' Source file and the name its copy gets (DisplayName, else the file's own name).
        Friend ReadOnly Liste As New List(Of KeyValuePair(Of String, String))

        Public Sub Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing)
            Dim ad As String = TryCast(DisplayName, String)
            If String.IsNullOrEmpty(ad) Then ad = Path.GetFileName(CStr(Source))
            Liste.Add(New KeyValuePair(Of String, String)(CStr(Source), ad))
        End Sub
    End Class

End Namespace
