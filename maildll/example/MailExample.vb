' Example host for maildll's `mail` control: puts it on a form, fills its fields and clicks
' its Send button, so one message with an attachment goes through the Outlook stand-in (it lands
' in the MAIL_OUTBOX folder) and an Odeme_Log row is written for the payment.
' Run: MailExample.exe <database file> <OdemeRef> <attachment> <to>
Module MailExample

    Sub Main(ByVal args() As String)
        If args.Length < 4 Then
            Console.WriteLine("MailExample.exe <database file> <OdemeRef> <attachment> <to>")
            Environment.Exit(2)
        End If
        Dim frm As New Form With {.Text = "mail"}
        Dim mail1 As New maildll.mail With {.Dock = DockStyle.Fill}
        frm.Controls.Add(mail1)
        frm.Show()

        ' The host hands the control its connection, user and payment before sending.
        mail1.cnnstr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & args(0)
        mail1.AKulRef = 1
        mail1.pOdemeRef = CLng(args(1))
        mail1.txtTo.Text = args(3)
        mail1.txtSubject.Text = "Ödeme talimatı " & args(1)
        mail1.txtBody.Text = "Ödeme talimatı dosyası ektedir."
        mail1.txtFile.Text = args(2)
        mail1.btnSend.PerformClick()

        Console.WriteLine("isSend = " & mail1.isSend)
        frm.Close()
        Environment.Exit(If(mail1.isSend, 0, 1))
    End Sub

End Module
