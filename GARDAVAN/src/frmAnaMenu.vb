''' <summary>
''' Serves as the MDI main window: a collapsible task-pane menu of link labels, each of which checks
''' the current user's rights and then brings up one child screen inside this window. Every guarded
''' link click follows the same path. Users for whom kulAdminMi returns True skip the check, and
''' others must pass an OnayYetki query or see a warning. The screen's cls_Forms slot is then
''' probed, so an existing instance is activated and a missing one is built in the Catch block.
''' Hovering a link replaces the single popup held in frmNotification with a hint near the
''' bottom-right corner. Load registers this form in cls_Forms.fAna and fills the status labels
''' through acilis, which runs again after a company or user switch.
''' </summary>
Public Class frmAnaMenu
    ''' <summary>
    ''' Popup returned by the latest NotificationWindow1.Notify call; every hover handler closes it
    ''' before asking for a new one, so at most one hint from these handlers is on screen at a time.
    ''' </summary>
    Private frmNotification As Form
    ''' <summary>
    ''' When True, frmAnaMenu_Closing returns at once, so the window closes with no confirmation
    ''' question; it starts False and nothing in this class sets it.
    ''' </summary>
    Public pCikisOk As Boolean = False
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Besides the designer setup, folds five of the task frames right after they are built, so the
    ''' menu opens with those groups collapsed; any frame not named here keeps its designer state.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        tfSatici.IsExpanded = False
        tfRapor.IsExpanded = False
        tfOnayYetki.IsExpanded = False
        tfAdmin.IsExpanded = False
        tfExport.IsExpanded = False
    End Sub

#End Region

    ''' <summary>
    ''' Fills the status labels from the session globals AKulRef and AFirmaRef and from the active
    ''' branch, account and currency helpers. For each label, Text receives the readable name and
    ''' Tag the matching code, so other code can read the code back without another lookup. Runs on
    ''' Load and again after each company or user switch, which is why it rebuilds every label
    ''' instead of adding to them.
    ''' </summary>
    Public Sub acilis()


        lblKulAd.Text = kulAdVer(AKulRef)
        lblFirmaRef.Text = firmaAdVer(AFirmaRef)
        lblFirmaRef.Tag = AFirmaRef
        lblSubeKod.Text = aktifSubeAdVer()
        lblSubeKod.Tag = aktifSubeKodVer()
        lblHesap.Text = aktifHesapVer()
        lblHesap.Tag = aktifHesapTipVer()
        ' The currency Tag has to be set first, because the next line derives the currency name by
        ' passing CInt of this Tag to dovizAdVer.
        lblDovizRef.Tag = aktifDovizRefVer()
        lblDovizRef.Text = dovizAdVer(CInt(lblDovizRef.Tag))

        ' Fixed caption text; it is not read from the assembly, so it only changes when this line
        ' is edited.
        lblVersiyon.Text = "Versiyon 3.7.0 / Ibanlı"

    End Sub

    ''' <summary>
    ''' Disposes each Form held in the global pFormList, walking indexes 1 through Count; Nothing
    ''' entries and items that are not a Form are passed over. With On Error Resume Next, a failing
    ''' item does not stop the loop, and execution simply continues with the next index. An empty
    ''' list means the loop body never runs. Disposed forms are left in pFormList, because this loop
    ''' removes nothing.
    ''' </summary>
    Public Sub hepsiniKapat()
        Dim iSayac As Int32
        On Error Resume Next

        For iSayac = 1 To pFormList.Count
            If pFormList(iSayac) Is Nothing Then
            Else
                If TypeOf pFormList(iSayac) Is Form Then
                    CType(pFormList(iSayac), Form).Dispose()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Arranges all MDI children in a cascade; it has no Handles clause, so it reacts to nothing
    ''' until attached to an event.
    ''' </summary>
    Protected Sub CascadeWindows_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    ''' <summary>
    ''' Opens the payment packages screen. A non-admin needs yetkiGirisSor to pass with code 3, the
    ''' same code that guards the payment details and payment outcome links; a False result shows a
    ''' warning and returns before any form is touched.
    ''' </summary>
    Private Sub lblOdemeList_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOdemeList.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 3) = False Then
                MessageBox.Show("Ödemeler Ekranını Kullanmaya Yetkiniz Yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Open-or-activate idiom shared by the links: if cls_Forms.fOdm is Nothing, reading its
        ' Name raises a NullReferenceException and the Catch block builds a fresh screen. If the
        ' slot holds a form with a non-empty Name, that form is only brought to the front. A held
        ' form whose Name is empty leads to neither branch, and nothing opens.
        Try
            If cls_Forms.fOdm.Name <> "" Then
                cls_Forms.fOdm.Activate()
            End If
        Catch ex As Exception
            ' The Catch block is the only place this handler creates the screen; it becomes a
            ' maximized, TopMost child of this window and is shown modelessly, so the menu keeps
            ' running.
            Dim ifrmOdemeler As New frmOdemeler
            ifrmOdemeler.TopMost = True
            ifrmOdemeler.MdiParent = Me
            ifrmOdemeler.WindowState = FormWindowState.Maximized
            ifrmOdemeler.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Closes the previous hint and sets the field to Nothing, so the IsNothing test is False on
    ''' the next hover until a new popup is stored; then requests a new popup with this link's text.
    ''' </summary>
    Private Sub lblOdemeList_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOdemeList.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification = Nothing
        End If
        With NotificationWindow1
            frmNotification = .Notify("Ödeme Paketleri Oluşturabilir ve oluşan Paketlerde değişiklik yapabilirsiniz")
            ' Uses only this window's Width and Height, not its Location, leaving a 10-pixel
            ' margin: with a 1024 by 768 main window and a 300 by 120 popup, the popup is placed
            ' at (714, 638).
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Opens the company screen. A non-admin needs code 2, a code that no other link in this class
    ''' checks.
    ''' </summary>
    Private Sub lblFirmaList_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblFirmaList.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 2) = False Then
                MessageBox.Show("Firmalar ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            ' Same probe as the other links, here over cls_Forms.fFrm: an exception while reading
            ' the slot is what routes to creating a new company screen.
            If cls_Forms.fFrm.Name <> "" Then
                cls_Forms.fFrm.Activate()
            End If
        Catch ex As Exception
            Dim ifrmFirmalar As New frmFirmalar
            ifrmFirmalar.WindowState = FormWindowState.Maximized
            ifrmFirmalar.TopMost = True
            ifrmFirmalar.MdiParent = Me
            ifrmFirmalar.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Admin-only screen: no OnayYetki query is made, so a non-admin is refused regardless of any
    ''' rights granted to them.
    ''' </summary>
    Private Sub lblKulList_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblKulList.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            MessageBox.Show("Sadece Yönetici yetkisi olan kullanıcılar girebilir!", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            If cls_Forms.fKln.Name <> "" Then
                cls_Forms.fKln.Activate()
            End If
        Catch ex As Exception
            Dim ifrmKullanicilar As New frmKullanicilar
            ifrmKullanicilar.WindowState = FormWindowState.Maximized
            ifrmKullanicilar.TopMost = True
            ifrmKullanicilar.MdiParent = Me
            ifrmKullanicilar.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the seller list. Code 4 guards this link, the seller groups link and the
    ''' account-to-IBAN link, and is one of the two alternatives accepted by the bank-branch
    ''' correction link.
    ''' </summary>
    Private Sub lblSaticiList_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSaticiList.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 4) = False Then
                MessageBox.Show("Satıcılar ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fStc.Name <> "" Then
                cls_Forms.fStc.Activate()
            End If
        Catch ex As Exception
            Dim ifrmSaticilar As New frmSaticilar
            ifrmSaticilar.TopMost = True
            ifrmSaticilar.MdiParent = Me
            ifrmSaticilar.WindowState = FormWindowState.Maximized
            ifrmSaticilar.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same hint routine as the payment link: close the old popup, clear the field, show and
    ''' position the new one.
    ''' </summary>
    Private Sub lblSaticiList_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSaticiList.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification = Nothing
        End If

        With NotificationWindow1
            frmNotification = .Notify("Satıcılar listenizde ekleme, listeleme, güncelleme yapabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub
    ''' <summary>
    ''' Me.Close raises frmAnaMenu_Closing, so the user is still asked to confirm unless pCikisOk is
    ''' True.
    ''' </summary>
    Private Sub lblCikis_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCikis.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' This hover variant closes and then disposes the previous popup without clearing the field;
    ''' the field is reassigned to the new popup on the next lines.
    ''' </summary>
    Private Sub lblFirmaList_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFirmaList.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Firma/Şirket bilgilerinizde ekleme, listeleme, güncelleme yapabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub
    ''' <summary>
    ''' Hint for the user list link; it is shown to everyone on hover even though the link itself is
    ''' admin-only.
    ''' </summary>
    Private Sub lblKulList_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKulList.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Kullanıcı/Yönetici bilgilerinizde ekleme, listeleme, güncelleme yapabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub
    ''' <summary>
    ''' Hint for the user rights link, positioned by the same bottom-right rule.
    ''' </summary>
    Private Sub lblKulYetki_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKulYetki.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Kullanıcı Yetkilerinizde ekleme, listeleme, güncelleme yapabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With

    End Sub
    ''' <summary>
    ''' Hint for the user approval definitions link.
    ''' </summary>
    Private Sub lblKulOnayYetki_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKulOnayYetki.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Kullanıcı Onaylarında ekleme, listeleme, güncelleme yapabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint shown when the pointer rests on the exit link.
    ''' </summary>
    Private Sub lblCikis_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCikis.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Demofin Toplu Odeme Uygulamasını kullandığınız için teşekkür ederiz..")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Publishes this window through cls_Forms.fAna for as long as it lives, then fills the labels;
    ''' frmAnaMenu_Disposed puts the slot back to Nothing.
    ''' </summary>
    Private Sub frmAnaMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cls_Forms.fAna = Me
        acilis()
    End Sub

    ''' <summary>
    ''' Opens the bank and branch list; a non-admin needs code 5, which no other link here uses.
    ''' </summary>
    Private Sub lblBankSubeList_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblBankSubeList.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 5) = False Then
                MessageBox.Show("Banka / Şube  ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fBnk.Name <> "" Then
                cls_Forms.fBnk.Activate()
            End If
        Catch ex As Exception
            Dim ifrmBankaSube As New frmBankaSube
            ifrmBankaSube.WindowState = FormWindowState.Maximized
            ifrmBankaSube.TopMost = True
            ifrmBankaSube.MdiParent = Me
            ifrmBankaSube.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Hint for the bank and branch list link.
    ''' </summary>
    Private Sub lblBankSubeList_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBankSubeList.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Banka/Şube Listesini görebilir ve değişiklik yapabilirsiniz ve Banka/Şube listesini dışarıdan yükleyebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Admin-only. Unlike the other links, this one tests cls_Forms.fOK for Nothing explicitly, so
    ''' the usual not-yet-open case goes through the Else branch instead of an exception. The
    ''' identical creation code in the Catch block runs only if something inside the Try throws. If
    ''' fOK holds a form whose Name is empty, neither branch opens anything.
    ''' </summary>
    Private Sub lblFrmOnayKural_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblFrmOnayKural.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            MessageBox.Show("Sadece Yönetici yetkisi olan kullanıcılar girebilir!", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            If Not cls_Forms.fOK Is Nothing Then
                If cls_Forms.fOK.Name <> "" Then
                    cls_Forms.fOK.Activate()
                    Exit Sub
                End If
            Else
                Dim ifrmOnayKural As New frmOnayKural
                ifrmOnayKural.Location = New Point(0, 0)
                ifrmOnayKural.WindowState = FormWindowState.Maximized
                ifrmOnayKural.TopMost = True
                ifrmOnayKural.MdiParent = Me
                ifrmOnayKural.Show()
                Me.NotificationWindow1.Dispose()
            End If
        Catch ex As Exception
            Dim ifrmOnayKural As New frmOnayKural
            ifrmOnayKural.Location = New Point(0, 0)
            ifrmOnayKural.WindowState = FormWindowState.Maximized
            ifrmOnayKural.TopMost = True
            ifrmOnayKural.MdiParent = Me
            ifrmOnayKural.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Admin-only, like the user list; no rights lookup is made for non-admins.
    ''' </summary>
    Private Sub lblKulOnayYetki_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblKulOnayYetki.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            MessageBox.Show("Sadece Yönetici yetkisi olan kullanıcılar girebilir!", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            ' Activates the form held in cls_Forms.fKOT, or creates one in the Catch block when
            ' the slot cannot be read.
            If cls_Forms.fKOT.Name <> "" Then
                cls_Forms.fKOT.Activate()
            End If
        Catch ex As Exception
            Dim ifrmKulOnayTanim As New frmKulOnayTanim
            ifrmKulOnayTanim.WindowState = FormWindowState.Maximized
            ifrmKulOnayTanim.TopMost = True
            ifrmKulOnayTanim.MdiParent = Me
            ifrmKulOnayTanim.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Admin-only entry to the user rights screen.
    ''' </summary>
    Private Sub lblKulYetki_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblKulYetki.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            MessageBox.Show("Sadece Yönetici yetkisi olan kullanıcılar girebilir!", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            If cls_Forms.fKYT.Name <> "" Then
                cls_Forms.fKYT.Activate()
            End If
        Catch ex As Exception
            Dim ifrmKulYetkiTanim As New frmKulYetkiTanim
            ifrmKulYetkiTanim.WindowState = FormWindowState.Maximized
            ifrmKulYetkiTanim.TopMost = True
            ifrmKulYetkiTanim.MdiParent = Me
            ifrmKulYetkiTanim.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Instead of a screen code, this link asks kulOnayYetkiVarmi with zeros for its two last
    ''' arguments; a non-admin for whom it returns False is refused. The approval history link
    ''' repeats exactly this check.
    ''' </summary>
    Private Sub lblOnaylama_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOnaylama.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.kulOnayYetkiVarmi(AKulRef, 0, 0) = False Then
                MessageBox.Show("Sizin için herhangi bir Onaylama Yetkisi Tanımlanmamış", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fOnyHrk.Name <> "" Then
                cls_Forms.fOnyHrk.Activate()
            End If
        Catch ex As Exception
            Dim ifrmOnayHrk As New frmOnayHrk
            ifrmOnayHrk.WindowState = FormWindowState.Maximized
            ifrmOnayHrk.TopMost = True
            ifrmOnayHrk.MdiParent = Me
            ifrmOnayHrk.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns the menu into an accordion: when a frame starts to expand, every other frame except
    ''' tfCikis is collapsed. Example: expanding tfRapor while tfSatici and tfCikis are open folds
    ''' tfSatici and leaves tfRapor and tfCikis open. Frames are matched by Name, so the expanding
    ''' frame is recognised only through its name, and the expansion itself is never cancelled.
    ''' </summary>
    Private Sub tpMenu_FrameExpanding(ByVal sender As Object, ByVal ce As VbPowerPack.TaskPaneCancelEventArgs) Handles tpMenu.FrameExpanding
        Dim i As Integer

        For i = 0 To (tpMenu.TaskFrames.Count) - 1
            If (ce.TaskFrame.Name <> tpMenu.TaskFrames(i).Name) And tpMenu.TaskFrames(i).Name <> "tfCikis" Then
                tpMenu.TaskFrames(i).IsExpanded = False
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Seller groups reuse code 4 from the seller list, so anyone allowed into one of these screens
    ''' is allowed into the other; only the warning text differs.
    ''' </summary>
    Private Sub lblSaticiGrup_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSaticiGrup.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 4) = False Then
                MessageBox.Show("Satıcı Grupları ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fStcGrp.Name <> "" Then
                cls_Forms.fStcGrp.Activate()
            End If
        Catch ex As Exception
            Dim ifrmSaticiGrup As New frmSaticiGrup
            ifrmSaticiGrup.TopMost = True
            ifrmSaticiGrup.MdiParent = Me
            ifrmSaticiGrup.WindowState = FormWindowState.Maximized
            ifrmSaticiGrup.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Payment queries share code 3 with the payment packages and payment outcome links.
    ''' </summary>
    Private Sub lblOdemeDetay_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOdemeDetay.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 3) = False Then
                MessageBox.Show("Ödeme Sorguları ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fOdmDty.Name <> "" Then
                cls_Forms.fOdmDty.Activate()
            End If
        Catch ex As Exception
            Dim ifrmOdemeDetaylar As New frmOdemeDetaylar
            ifrmOdemeDetaylar.TopMost = True
            ifrmOdemeDetaylar.MdiParent = Me
            ifrmOdemeDetaylar.WindowState = FormWindowState.Maximized
            ifrmOdemeDetaylar.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Parameters screen; a non-admin needs code 6, which no other link here uses.
    ''' </summary>
    Private Sub lblParametre_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblParametre.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 6) = False Then
                MessageBox.Show("Parametreler ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fPrm.Name <> "" Then
                cls_Forms.fPrm.Activate()
            End If
        Catch ex As Exception
            Dim ifrmParametre As New frmParametre
            ifrmParametre.TopMost = True
            ifrmParametre.MdiParent = Me
            ifrmParametre.WindowState = FormWindowState.Maximized
            ifrmParametre.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Log access has its own check, kulLogYetkiVarmi. It takes the user reference first and the
    ''' company reference second, the reverse of the order passed to yetkiGirisSor.
    ''' </summary>
    Private Sub lblLogs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLogs.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.kulLogYetkiVarmi(AKulRef, AFirmaRef, 0) = False Then
                MessageBox.Show("İşlem Tarihçelerini görmeniz için hiçbir Yetki verilmemiş", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fLogs.Name <> "" Then
                cls_Forms.fLogs.Activate()
            End If
        Catch ex As Exception
            Dim ifrmLogs As New frmLogs
            ifrmLogs.WindowState = FormWindowState.Maximized
            ifrmLogs.TopMost = True
            ifrmLogs.MdiParent = Me
            ifrmLogs.WindowState = FormWindowState.Maximized
            ifrmLogs.Show()
            Me.NotificationWindow1.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Clears the global main-form slot once this window is disposed, so code reading
    ''' cls_Forms.fAna afterwards gets Nothing.
    ''' </summary>
    Private Sub frmAnaMenu_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        cls_Forms.fAna = Nothing
    End Sub

    ''' <summary>
    ''' Same approval-right check as the approvals link, leading to the approval history screen.
    ''' </summary>
    Private Sub lblOnayHrkTarihce_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOnayHrkTarihce.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.kulOnayYetkiVarmi(AKulRef, 0, 0) = False Then
                MessageBox.Show("Sizin için herhangi bir Onaylama Yetkisi Tanımlanmamış", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fOnyHrkTrh.Name <> "" Then
                cls_Forms.fOnyHrkTrh.Activate()
            End If
        Catch ex As Exception
            Dim ifrmOnayHrkTarihce As New frmOnayHrkTarihce
            ifrmOnayHrkTarihce.TopMost = True
            ifrmOnayHrkTarihce.MdiParent = Me
            ifrmOnayHrkTarihce.WindowState = FormWindowState.Maximized
            ifrmOnayHrkTarihce.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A non-admin gets in with either code 3 or code 4: the warning fires only when both
    ''' yetkiGirisSor calls return False. VB's And does not short-circuit, so both queries always
    ''' run, even when the first one already passed.
    ''' </summary>
    Private Sub lblBankSubeDuzelt_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblBankSubeDuzelt.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            If (OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 3) = False) And (OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 4) = False) Then
                MessageBox.Show("Satıcı ve/veya Ödeme kayıtlarının" & vbCr & "Banka-Şube düzeltme ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fBnkDzlt.Name <> "" Then
                cls_Forms.fBnkDzlt.Activate()
            End If
        Catch ex As Exception
            Dim ifrmBankaSubeDuzelt As New frmBankaSubeDuzelt
            ifrmBankaSubeDuzelt.WindowState = FormWindowState.Maximized
            ifrmBankaSubeDuzelt.TopMost = True
            ifrmBankaSubeDuzelt.MdiParent = Me
            ifrmBankaSubeDuzelt.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Closing through any path lands here unless pCikisOk is True. The question defaults to No
    ''' (Button2), so pressing Enter keeps the program open. Yes disposes the hint component and
    ''' this form, which raises the Disposed handler that clears cls_Forms.fAna; No sets e.Cancel
    ''' and the window stays.
    ''' </summary>
    Private Sub frmAnaMenu_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If pCikisOk Then Exit Sub

        If MessageBox.Show("Programdan çıkmak istediğinize emin misiniz?", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            NotificationWindow1.Dispose()
            Me.Dispose()
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Seller import checks an operation right, not plain screen access: yetkiIslemSor with screen
    ''' code 4 and operation code 4.
    ''' </summary>
    Private Sub lblSaticiYukle_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSaticiYukle.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 4, 4) = False Then
                MessageBox.Show("Satıcı Bilgilerini Yükleme ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fSatici_delimited.Name <> "" Then
                cls_Forms.fSatici_delimited.Activate()
            End If
        Catch ex As Exception
            Dim ifrmSatici_Delimited As New frmSatici_Delimited
            ifrmSatici_Delimited.Location = New Point(0, 0)
            ifrmSatici_Delimited.WindowState = FormWindowState.Maximized
            ifrmSatici_Delimited.TopMost = True
            ifrmSatici_Delimited.MdiParent = Me
            ifrmSatici_Delimited.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Payment outcome screen, guarded by code 3 like the other payment screens.
    ''' </summary>
    Private Sub lblOdemeAkibet_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOdemeAkibet.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 3) = False Then
                MessageBox.Show("Ödeme Akibet Ekranını Kullanmaya Yetkiniz Yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fOdmAkb.Name <> "" Then
                cls_Forms.fOdmAkb.Activate()
            End If
        Catch ex As Exception
            Dim ifrmOdemeAkibet As New frmOdemeAkibet
            ifrmOdemeAkibet.TopMost = True
            ifrmOdemeAkibet.MdiParent = Me
            ifrmOdemeAkibet.WindowState = FormWindowState.Maximized
            ifrmOdemeAkibet.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Payment import uses the same operation code 4 as seller import, but with screen code 3.
    ''' </summary>
    Private Sub lblOdemeYukleme_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOdemeYukleme.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 4) = False Then
                MessageBox.Show("Ödeme Bilgilerini Yükleme ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fOdm_delimited.Name <> "" Then
                cls_Forms.fOdm_delimited.Activate()
            End If
        Catch ex As Exception
            Dim ifrmOdeme_Delimited As New frmOdeme_Delimited
            ifrmOdeme_Delimited.Location = New Point(0, 0)
            ifrmOdeme_Delimited.WindowState = FormWindowState.Maximized
            ifrmOdeme_Delimited.TopMost = True
            ifrmOdeme_Delimited.MdiParent = Me
            ifrmOdeme_Delimited.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Either import right is enough for the template screen: the warning shows only when both
    ''' yetkiIslemSor calls fail, and both always run because And does not short-circuit.
    ''' </summary>
    Private Sub lblSablon_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSablon.LinkClicked
        If kulAdminMi(AKulRef) = False Then
            If (OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 4, 4) = False) And (OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 4) = False) Then
                MessageBox.Show("Şablon Tanımlama ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fSablon.Name <> "" Then
                cls_Forms.fSablon.Activate()
            End If
        Catch ex As Exception
            Dim ifrmSablon As New frmSablon
            ifrmSablon.Location = New Point(0, 0)
            ifrmSablon.WindowState = FormWindowState.Maximized
            ifrmSablon.TopMost = True
            ifrmSablon.MdiParent = Me
            ifrmSablon.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' No rights check at all: any user who clicks reaches the open-or-activate step for the
    ''' template export screen.
    ''' </summary>
    Private Sub lblSablonExp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSablonExp.LinkClicked
        Try
            If cls_Forms.fSablonExp.Name <> "" Then
                cls_Forms.fSablonExp.Activate()
            End If
        Catch ex As Exception
            Dim ifrmSablonExp As New frmSablonExp
            ifrmSablonExp.Location = New Point(0, 0)
            ifrmSablonExp.WindowState = FormWindowState.Maximized
            ifrmSablonExp.TopMost = True
            ifrmSablonExp.MdiParent = Me
            ifrmSablonExp.Show()
            Me.NotificationWindow1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Payment export needs yetkiIslemSor to pass with screen code 3 and operation code 10.
    ''' </summary>
    Private Sub lblOdemeExp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOdemeExp.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiIslemSor(AFirmaRef, AKulRef, 3, 10) = False Then
                MessageBox.Show("Ödeme Bilgilerini Aktarma ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fOdm_Exp.Name <> "" Then
                cls_Forms.fOdm_Exp.Activate()
            End If
        Catch ex As Exception
            Dim ifrmOdemeExp As New frmOdemeExp
            ifrmOdemeExp.Location = New Point(0, 0)
            ifrmOdemeExp.WindowState = FormWindowState.Maximized
            ifrmOdemeExp.TopMost = True
            ifrmOdemeExp.MdiParent = Me
            ifrmOdemeExp.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Hint for the payment queries link; this variant clears the field after closing the old
    ''' popup.
    ''' </summary>
    Private Sub lblOdemeDetay_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOdemeDetay.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification = Nothing
        End If
        With NotificationWindow1
            frmNotification = .Notify("Ödeme Paketleri ve Satıcı bilgileri üzerinde sorgulama yapabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the payment outcome link, placed by the same Width and Height arithmetic.
    ''' </summary>
    Private Sub lblOdemeAkibet_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOdemeAkibet.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification = Nothing
        End If
        With NotificationWindow1
            frmNotification = .Notify("Ödeme Paketlerinin Akibet bilgilerini görüntüleyebilir ve işleyebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the seller groups link.
    ''' </summary>
    Private Sub lblSaticiGrup_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSaticiGrup.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Satıcı Grup bilgilerini görüntüleme, değişiklik ve ekleme yapabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the approval history link.
    ''' </summary>
    Private Sub lblOnayHrkTarihce_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOnayHrkTarihce.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Tüm Onaylama işlemlerini tarihçesini görebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the logs link.
    ''' </summary>
    Private Sub lblLogs_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLogs.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Yapılan tüm işlemlerin tarihçesini görebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the approvals link.
    ''' </summary>
    Private Sub lblOnaylama_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOnaylama.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Onay bekleyen işlemleri Onaylayıp veya Reddebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the template definition link.
    ''' </summary>
    Private Sub lblSablon_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSablon.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Satıcı ve Ödemeleri dışarıdan yüklemek için şablon tanımlayabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the seller import link.
    ''' </summary>
    Private Sub lblSaticiYukle_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSaticiYukle.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Dışarıdan Satıcı bilgilerini şablonlar aracılığıyla yükleyebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the payment import link.
    ''' </summary>
    Private Sub lblOdemeYukleme_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOdemeYukleme.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Dışarıdan Ödeme bilgilerini şablonlar aracılığıyla yükleyebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the payment export link.
    ''' </summary>
    Private Sub lblOdemeExp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOdemeExp.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Ödeme bilgilerini dışarı alabilir ve Logo Muhasebe programı için Gönderilen havale fişi oluşturabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With

    End Sub

    ''' <summary>
    ''' Hint for the approval rules link.
    ''' </summary>
    Private Sub lblFrmOnayKural_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFrmOnayKural.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Firma üzerinde yapılacak işlemler için Onay kuralları tanımlayabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With

    End Sub

    ''' <summary>
    ''' Hint for the parameters link.
    ''' </summary>
    Private Sub lblParametre_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblParametre.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Firma/Şirket için parametreleri tanımlayabilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

    ''' <summary>
    ''' Hint for the bank and branch correction link.
    ''' </summary>
    Private Sub lblBankSubeDuzelt_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBankSubeDuzelt.MouseHover
        If Not IsNothing(frmNotification) Then
            frmNotification.Close()
            frmNotification.Dispose()
        End If
        With NotificationWindow1
            frmNotification = .Notify("Satıcı ve/veya Ödemelerdeki banka-şube problemlerini giderebilirsiniz")
            frmNotification.Location = New Point(Me.Width - frmNotification.Width - 10, Me.Height - frmNotification.Height - 10)
        End With
    End Sub

#Region "Firma/Kullanıcı Seç"
    ''' <summary>
    ''' Closes every MDI child, then shows the login dialog modally with fNereden set to 1. acilis
    ''' runs only after the dialog returns and ignores its DialogResult, so the labels show whatever
    ''' AKulRef, AFirmaRef and the active helpers hold at that moment. The dialog object is closed
    ''' at the end.
    ''' </summary>
    Private Sub lblFirmaSec_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblFirmaSec.LinkClicked
        DisposeAllForms()
        Dim fLogin As New frmLogin
        fLogin.fNereden = 1
        fLogin.ShowDialog()
        acilis()
        fLogin.Close()
    End Sub

    ''' <summary>
    ''' Same flow as the company switch, but the login dialog receives fNereden = 2.
    ''' </summary>
    Private Sub lblKulSec_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblKulSec.LinkClicked
        DisposeAllForms()
        Dim fLogin As New frmLogin
        fLogin.fNereden = 2
        fLogin.ShowDialog()
        acilis()
        fLogin.Close()
    End Sub
#End Region


    ''' <summary>
    ''' Account-to-IBAN screen, guarded by code 4 and showing the same warning text as the seller
    ''' list link.
    ''' </summary>
    Private Sub lblHesap2Iban_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHesap2Iban.LinkClicked

        If kulAdminMi(AKulRef) = False Then
            If OnayYetki.yetkiGirisSor(AFirmaRef, AKulRef, 4) = False Then
                MessageBox.Show("Satıcılar ekranını kullanmaya yetkiniz yok", "DEMOFİN İLETİ - UYARI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Try
            If cls_Forms.fH2Iban.Name <> "" Then
                cls_Forms.fH2Iban.Activate()
            End If
        Catch ex As Exception
            Dim ifrmHesap2Iban As New frmHesap2Iban
            ifrmHesap2Iban.TopMost = True
            ifrmHesap2Iban.MdiParent = Me
            ifrmHesap2Iban.WindowState = FormWindowState.Maximized
            ifrmHesap2Iban.Show()
            Me.NotificationWindow1.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Calls Close on every MDI child of this window; MdiChildren returns a fresh array, so closing
    ''' children inside the loop does not disturb the enumeration. A child whose own Closing handler
    ''' cancels stays open. Unlike hepsiniKapat, it works from the children of this window, not from
    ''' pFormList.
    ''' </summary>
    Public Sub DisposeAllForms()
        Dim child As Form
        For Each child In Me.MdiChildren
            If TypeOf child Is Form Then
                child.Close()
            End If
        Next child
    End Sub
End Class
