' A Windows Forms user control that sends one mail through the local Outlook session, then copies
' a row into an Odeme_Log table over OLE DB. The send button reads the text boxes and calls
' SendMailWithAttachment. That method builds the message in the Outbox and sends it, then opens
' the database through connect_DB using cnnstr and inserts a log row chosen by pOdemeRef and
' tagged with AKulRef. The host must set cnnstr, AKulRef and pOdemeRef before a send. The outcome
' is left in isSend, and cntMail counts clicks.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class mail
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Display name handed to Outlook for the attachment; the host sets it before sending.
    ''' </summary>
    Public attach_display_name As String
    Public isSend As Boolean

    Public cntMail As Integer = 0

    ''' <summary>
    ''' Connection kept between calls; after logging it is closed and set to Nothing, so the next
    ''' send takes the branch that builds a fresh one.
    ''' </summary>
    Dim cnnAcc As New OleDbConnection
    Public cnnstr As String
    Public AKulRef As Integer
    Public pOdemeRef As Long
    Private Const cLOG_ISLEM_TIP_EKLE As Integer = 1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts the file dialog in the folder the folder browser last held; the chosen path is
        ' only kept as text and checked again at send time.
        OpenFileDialog1.InitialDirectory = FolderBrowserDialog1.SelectedPath
        OpenFileDialog1.ShowDialog()
        txtFile.Text = OpenFileDialog1.FileName.ToString()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Counted before sending, so failed attempts are counted too; mail_Load resets it to zero.
        cntMail = cntMail + 1
        ' An empty file box sends with no attachment; any exception is turned into isSend = False
        ' and not shown to the user.
        If Not (txtFile.Text.ToString() = "") Then
            Try
                If SendMailWithAttachment(txtTo.Text.ToString(), txtSubject.Text.ToString(), txtBody.Text.ToString(), txtFile.Text.ToString(), txtCC.Text.ToString(), txtBcc.Text.ToString()) = False Then
                    isSend = False
                Else
                    isSend = True
                End If
            Catch ex As Exception
                isSend = False
            End Try
        Else
            Try
                If SendMailWithAttachment(txtTo.Text.ToString(), txtSubject.Text.ToString(), txtBody.Text.ToString(), "", txtCC.Text.ToString(), txtBcc.Text.ToString()) = False Then
                    isSend = False
                Else
                    isSend = True
                End If
            Catch ex As Exception
                isSend = False
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Returns True once Outlook accepted the message, even when the log insert fails, because that
    ''' error only goes to the error provider; any exception while building or sending returns
    ''' False.
    ''' </summary>
    Public Function SendMailWithAttachment(ByVal sendTo As String, _
                                      Optional ByVal Subject As String = "", _
                                      Optional ByVal Body As String = "", _
                                      Optional ByVal AttachmentFile As String = "", _
                                      Optional ByVal CC As String = "", _
                                      Optional ByVal BCC As String = "") As Boolean

        Dim olFolder As Outlook.MAPIFolder
        Dim ol As Outlook.Application = New Outlook.ApplicationClass
        Dim objNS As Outlook.NameSpace
        Dim oMsg As Outlook.MailItem
        Dim SQLstr As String
        Dim cmdLog As OleDbCommand = New OleDbCommand

        Try
            objNS = ol.GetNamespace("MAPI")
            ' Logs on with empty profile and password, allowing the logon dialog and asking for a
            ' new session.
            objNS.Logon(, , True, True)
            olFolder = objNS.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderOutbox)
            oMsg = olFolder.Items.Add(Outlook.OlItemType.olMailItem)

            If Not (Subject.ToString() = "") Then
                oMsg.Subject = Subject 'put the text on this line
            End If
            If Not (Body.ToString() = "") Then
                oMsg.Body = Body.ToString()
            End If

            oMsg.To = sendTo.ToString()

            If Not (CC.ToString() = "") Then
                oMsg.CC = CC.ToString()
            End If

            If Not (BCC.ToString() = "") Then
                oMsg.BCC = BCC.ToString()
            End If

            oMsg.SaveSentMessageFolder = olFolder

            If Not AttachmentFile = "" Then
                ' A missing attachment file is skipped silently and the mail still goes out.
                If (FileExists(AttachmentFile) = True) Then
                    oMsg.Attachments.Add(AttachmentFile, , , attach_display_name)
                End If
            End If

            oMsg.DeleteAfterSubmit = True
            oMsg.Send()

            If Not (IsNothing(cnnAcc)) Then
                ' The insert runs only when the kept connection exists, is not open and connect_DB
                ' succeeds; an already-open connection writes no log row.
                If cnnAcc.State <> ConnectionState.Open Then
                    If connect_DB() Then
                        SQLstr = "INSERT INTO Odeme_Log "
                        ' Copies the Odeme row whose OdemeRef matches, adding Null in front and 6,
                        ' the current time and AKulRef after it; pOdemeRef 42 and AKulRef 7 end
                        ' the text with "6 , Now() , 7 From Odeme Where OdemeRef = 42".
                        SQLstr = SQLstr & "Select Null, Odeme.*, 6 , Now() , " & AKulRef & " From Odeme Where OdemeRef = " & pOdemeRef

                        cmdLog.Connection = cnnAcc
                        cmdLog.CommandText = SQLstr
                        Try
                            cmdLog.ExecuteNonQuery()
                        Catch ex As Exception
                            ErrorProvider1.SetError(Button1, "Hata oluştu(DB)-" & ex.Message.ToString)
                        End Try


                        cnnAcc.Close()
                        cnnAcc = Nothing
                    End If

                End If
            Else
                ' Reached after an earlier send released the connection; the result of connect_DB
                ' is not checked on this path.
                cnnAcc = New OleDbConnection
                connect_DB()

                SQLstr = "INSERT INTO Odeme_Log "
                SQLstr = SQLstr & "Select Null, Odeme.*, 6 , Now() , " & AKulRef & " From Odeme Where OdemeRef = " & pOdemeRef

                cmdLog.Connection = cnnAcc
                cmdLog.CommandText = SQLstr
                Try
                    cmdLog.ExecuteNonQuery()
                Catch ex As Exception
                    ErrorProvider1.SetError(Button1, "Hata oluştu(DB)-" & ex.Message.ToString)
                End Try
                cnnAcc.Close()
                cnnAcc = Nothing
            End If

        Catch AttachEx As Exception

            Return False

        End Try
        Return True

    End Function

    Public Function connect_DB() As Boolean

        ' Assigns cnnstr on every call; returns False rather than throwing when Open fails.
        cnnAcc.ConnectionString = cnnstr
        Try
            cnnAcc.Open()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Private Function FileExists(ByVal FileFullPath As String) As Boolean
        ' Blank or whitespace-only paths count as missing without touching the file system.
        If Trim(FileFullPath) = "" Then Return False
        Dim objFile As New System.IO.FileInfo(FileFullPath)
        Return objFile.Exists
    End Function

    Private Sub mail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cntMail = 0
    End Sub

End Class
