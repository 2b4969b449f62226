' Composes and sends an email with a file attachment through an Outlook session opened with the
' Redemption library. Before showing the form, the caller sets the public fields body, attach_path
' and attach_file. The Load handler creates the session and fills the subject, body, attachment
' path and recipient boxes from stored default values, then locks the To and attachment boxes. The
' send button logs on only when needed, builds a new item in the Outbox and sends it. Closing the
' form logs off and releases the session.
Imports CysaRo
Imports CysaRo.LogManager

Public Class frmMailGonder

    Public subject As String
    Public body As String
    Public attach_file As String
    Public pOdemeRef As Long
    Public attach_path As String

    ''' <summary>
    ''' rSession is created in Load and released in FormClosed, while rMail is replaced by a new
    ''' Outbox item on each send click.
    ''' </summary>
    Public rMail As Redemption.RDOMail
    Public rSession As Redemption.RDOSession

    Private Sub btnMailGonder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMailGonder.Click
        Try
            ' The button stays disabled while sending so a second click cannot start another send,
            ' and every exit path below re-enables it.
            btnMailGonder.Enabled = False

            Try
                ' The session logs on without a profile name, password or dialog, and only when it
                ' is not already logged on, so repeated sends reuse the same session.
                If Not rSession.LoggedOn Then rSession.Logon("", "", False)
            Catch ex As Exception
                MessageBox.Show("MS Outlook oturumu açılamadı", "UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnMailGonder.Enabled = True
                Exit Sub
            End Try

            rMail = rSession.GetDefaultFolder(Redemption.rdoDefaultFolders.olFolderOutbox).Items.Add
            rMail.To = txtTo.Text
            rMail.CC = txtCC.Text
            rMail.BCC = txtBCC.Text
            ' An attachment path that is empty or only whitespace stops the send.
            If Not txtDosya.Text.Trim = String.Empty Then
                rMail.Attachments.Add(txtDosya.Text, , 1, Reflection.Missing.Value)
            Else
                MessageBox.Show("Mailde ek dosya bulunmamaktadır! Mail gönderilmeyecek.", "WELVETO İLETİ - UYARI")
                btnMailGonder.Enabled = True
                Exit Sub
            End If
            rMail.Body = txtBody.Text
            rMail.Subject = txtKonu.Text
            rMail.Send()
            MessageBox.Show("Mail gönderildi", "Mail", MessageBoxButtons.OK, MessageBoxIcon.Information)

            btnMailGonder.Enabled = True

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmMailGonder_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
            btnMailGonder.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' attach_file must be assigned before the form loads, because Trim is called on it and an
    ''' exception here skips the recipient setup below.
    ''' </summary>
    Private Sub frmMailGonder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Dim mailTo As String
            Dim mailCC As String
            Dim mailBCC As String

            rSession = New Redemption.RDOSession
            ' The subject is the firm name and the active value joined by a hyphen.
            txtKonu.Text = firmaAdVer(AFirmaRef) & "-" & aktifURFVer()
            txtBody.Text = body
            If Not attach_file.Trim = String.Empty Then
                ' The path and file are joined with a backslash, so "C:\out" and "a.xls" give
                ' "C:\out\a.xls".
                txtDosya.Text = attach_path & "\" & attach_file
            End If

            mailTo = ondegerVer("TR_EMAIL_ODM")
            mailCC = ondegerVer("TR_EMAILCC_ODM")
            mailBCC = ondegerVer("TR_EMAILBCC_ODM")

            ' A missing default To address only shows an error icon on the send button, and the
            ' button is still enabled below.
            If ondegerVer("TR_EMAIL_ODM") <> "" Then
                txtTo.Text = Trim(mailTo)
            Else
                ErrorProvider1.SetError(btnMailGonder, "Welveto mail adresi tanımlanmamış")
            End If

            txtCC.Text = mailCC
            txtBCC.Text = mailBCC

            btnMailGonder.Enabled = True
            ' These boxes are locked so the defaults are used; txtTo_DoubleClick can unlock the To
            ' box.
            txtTo.ReadOnly = True
            txtDosya.ReadOnly = True

        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : frmMailGonder_Load()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub

    Private Sub BtnGozat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGozat.Click
        Try
            Dim OpenFileDialog1 As New OpenFileDialog
            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.Filter = "txt files (*.txt)|*.txt|Excel files (*.xls)|*.xls|All files (*.*)|*.*"
            ' FilterIndex is 1-based, so 3 selects the all-files filter.
            OpenFileDialog1.FilterIndex = 3
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDosya.Text = OpenFileDialog1.FileName.ToString
                OpenFileDialog1.Reset()
            End If
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : BtnGozat_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try

    End Sub

    Private Sub btnCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCikis.Click
        Try
            rMail = Nothing
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnCikis_Click()" & vbCr & "Hata oluştu" & vbCr & ex.ToString, "WELVETO İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' This runs on every close, including btnCikis, and logs off only a session that is logged on.
    ''' </summary>
    Private Sub frmMailGonder_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            rMail = Nothing
            If rSession IsNot Nothing Then
                If rSession.LoggedOn Then rSession.Logoff()
                rSession = Nothing
            End If
        Catch ex As Exception
            LogManager.Log(Me.Name, ex.ToString)
        End Try
    End Sub


    Private Sub txtTo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo.DoubleClick
        ' The To box becomes editable only when the current user name matches this exact string.
        If (kulAdVer(AKulRef)) = "Sistem" Then txtTo.ReadOnly = False
    End Sub
End Class
