' Builds and sends one email with an attached file through the embedded Mail1 control, to the
' address held under the TR_EMAIL_ODM setting. Callers fill the public fields before the form
' loads. The Load handler passes connection and reference values into Mail1, fills its fields
' through initialize_comps, then locks recipient, subject and file. Setup problems are flagged
' with ErrorProvider1 on btnMailGonder rather than thrown. Sending happens only from
' btnMailGonder, and every handler shows caught exceptions in a message box and logs them through
' LogManager.
Imports CysaRo

Public Class frmmail2WELVETO
    ''' <summary>
    ''' These fields must be set before the form is shown, because the Load handler and
    ''' initialize_comps read them then.
    ''' </summary>
    Public attach_path As String
    Public subject As String
    Public body As String
    Public attach_file As String
    Public pOdemeRef As Long

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SendKeys.Send("%")
        SendKeys.Send("%")

    End Sub
    Private Sub frmmail2WELVETO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Recipient, subject and file are locked here; CC, BCC and body are not disabled by
            ' this form.
            Mail1.txtFile.Enabled = False
            Mail1.txtTo.Enabled = False
            Mail1.txtSubject.Enabled = False
            Mail1.cnnstr = cnnStr
            Mail1.AKulRef = AKulRef
            Mail1.pOdemeRef = pOdemeRef

            ' This must run before the existence check below, since it is what fills txtFile.
            Call initialize_comps()

            ' Hiding Mail1's own send button leaves btnMailGonder as the only way to send.
            Mail1.btnSend.Visible = False

            Mail1.FolderBrowserDialog1.SelectedPath = attach_path
            Mail1.OpenFileDialog1.FileName = attach_file
            ' If the combined path points to no file, the box is cleared so a missing attachment
            ' is not passed on to sending.
            If Not System.IO.File.Exists(Mail1.txtFile.Text) Then
                Mail1.txtFile.Text = ""
            End If
            Mail1.OpenFileDialog1.InitialDirectory = Mail1.FolderBrowserDialog1.SelectedPath

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "frmmail2WELVETO_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString(), LogManager.LogType.Err)
        End Try
    End Sub
    Public Function initialize_comps() As Boolean
        Try

            Dim str_mail_address As String = ondegerVer("TR_EMAIL_ODM")
            Dim str_mail_address_cc As String = ondegerVer("TR_EMAILCC_ODM")
            Dim str_mail_address_bcc As String = ondegerVer("TR_EMAILBCC_ODM")

            ' An empty address stops setup early, leaving CC, BCC, file, subject and body
            ' unfilled.
            If Not ondegerVer("TR_EMAIL_ODM") = "" Then
                Mail1.txtTo.Text = Trim(str_mail_address)
            Else
                ErrorProvider1.SetError(btnMailGonder, "Welveto mail adresi tanımlanmamış")
                Return False
            End If
            Mail1.txtCC.Text = str_mail_address_cc
            Mail1.txtBcc.Text = str_mail_address_bcc

            ' Only attach_path is tested; with attach_path "D" and attach_file "x.pdf" the file
            ' box becomes "D\x.pdf" and the display name "x.pdf".
            If Not attach_path = "" Then
                Mail1.attach_display_name = attach_file
                Mail1.txtFile.Text = attach_path & "\" & attach_file
            Else
                ErrorProvider1.SetError(btnMailGonder, "İletilecek dosya bulunamadı")
                Return False
            End If
            ' An empty subject or body falls back to the fixed texts below.
            If Not subject = "" Then
                Mail1.txtSubject.Text = subject
            Else
                Mail1.txtSubject.Text = "Deneme Firması"
            End If
            If Not body = "" Then
                Mail1.txtBody.Text = body
            Else
                Mail1.txtBody.Text = "WELVETO IBB"
            End If

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "initialize_comps()" & vbCr & "Hata oluştu" & vbCr & ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString(), LogManager.LogType.Err)
        End Try

    End Function

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Try
            ' ErrorProvider1 and Mail1 are disposed before Close.
            ErrorProvider1.Dispose()
            Mail1.Dispose()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "btnCikis_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString(), LogManager.LogType.Err)
        End Try
    End Sub

    Private Sub btnMailGonder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMailGonder.Click
        Try
            lblError.Visible = False

            If Mail1.SendMailWithAttachment(Mail1.txtTo.Text, Mail1.txtSubject.Text, Mail1.txtBody.Text, Mail1.txtFile.Text, Mail1.txtCC.Text, Mail1.txtBcc.Text) Then
                MessageBox.Show("Mail gönderildi", "Mail gönderim sonucu", MessageBoxButtons.OK)
                ' Disabling the button after success keeps the same message from being sent again
                ' from this form.
                btnMailGonder.Enabled = False
            Else
                MessageBox.Show("Mail gönderilemedi", "Mail gönderim sonucu", MessageBoxButtons.OK)
                ' The failure reason is read from the error Mail1's ErrorProvider1 holds for its
                ' btnSend.
                lblError.Text = "Mail gönderim hatası:" & Mail1.ErrorProvider1.GetError(Mail1.btnSend)
                lblError.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : " & "btnMailGonder_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString(), "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString(), LogManager.LogType.Err)
        End Try
    End Sub

End Class
