<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametre
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametre))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.tcParametre = New System.Windows.Forms.TabControl
        Me.tpVeriTabani = New System.Windows.Forms.TabPage
        Me.btnVeriTabani = New System.Windows.Forms.Button
        Me.txtVeriTabani = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.tpDosyaTalimat = New System.Windows.Forms.TabPage
        Me.Label33 = New System.Windows.Forms.Label
        Me.chkSatirAciklamaEFT = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDekontAciklamaUzun = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.chkSifre = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.chkSatirAciklama = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtDekontKarakter = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnDT_DOSYA_DOC = New System.Windows.Forms.Button
        Me.txtDT_DOSYA_DOC = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnGidenDosyaAdr = New System.Windows.Forms.Button
        Me.txtGidenDosyaAdr = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnGelenDosyaAdr = New System.Windows.Forms.Button
        Me.txtGelenDosyaAdr = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tpTransfer = New System.Windows.Forms.TabPage
        Me.txtBCCMail = New System.Windows.Forms.TextBox
        Me.txtCCMail = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtodeme_mail = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtftpUserName = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtftpPassword = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtftpIP = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.tpOnay = New System.Windows.Forms.TabPage
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSaticiOnayRef = New System.Windows.Forms.TextBox
        Me.tpTalimat = New System.Windows.Forms.TabPage
        Me.btnSilTlm = New System.Windows.Forms.Button
        Me.btnKaydetTlm = New System.Windows.Forms.Button
        Me.btnYeniTlm = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSiraNo = New System.Windows.Forms.TextBox
        Me.txtAciklama = New System.Windows.Forms.TextBox
        Me.txtTlmImzaKisaAd = New System.Windows.Forms.TextBox
        Me.txtTlmImzaRef = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lvTalimat = New System.Windows.Forms.ListView
        Me.chRef = New System.Windows.Forms.ColumnHeader
        Me.chKisaAd = New System.Windows.Forms.ColumnHeader
        Me.chImzaAd = New System.Windows.Forms.ColumnHeader
        Me.chSiraNo = New System.Windows.Forms.ColumnHeader
        Me.Label8 = New System.Windows.Forms.Label
        Me.EncrAK1 = New encryptSTR.EncrAK
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbFirma = New System.Windows.Forms.ComboBox
        Me.lblCizgi1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDekontUnvanKarakterLimit = New System.Windows.Forms.TextBox
        Me.BlendPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tcParametre.SuspendLayout()
        Me.tpVeriTabani.SuspendLayout()
        Me.tpDosyaTalimat.SuspendLayout()
        Me.tpTransfer.SuspendLayout()
        Me.tpOnay.SuspendLayout()
        Me.tpTalimat.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label4)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(808, 25)
        Me.BlendPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(804, 21)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Sistem Tanımları"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 514)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(808, 52)
        Me.Panel2.TabIndex = 54
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnKaydet.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.White
        Me.btnKaydet.Location = New System.Drawing.Point(611, 16)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(75, 25)
        Me.btnKaydet.TabIndex = 12
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "&Kaydet"
        Me.btnKaydet.UseVisualStyleBackColor = False
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.DarkRed
        Me.btnCikis.Location = New System.Drawing.Point(704, 15)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(75, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'tcParametre
        '
        Me.tcParametre.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcParametre.Controls.Add(Me.tpVeriTabani)
        Me.tcParametre.Controls.Add(Me.tpDosyaTalimat)
        Me.tcParametre.Controls.Add(Me.tpTransfer)
        Me.tcParametre.Controls.Add(Me.tpOnay)
        Me.tcParametre.Controls.Add(Me.tpTalimat)
        Me.tcParametre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcParametre.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tcParametre.ItemSize = New System.Drawing.Size(150, 25)
        Me.tcParametre.Location = New System.Drawing.Point(0, 63)
        Me.tcParametre.Name = "tcParametre"
        Me.tcParametre.SelectedIndex = 0
        Me.tcParametre.Size = New System.Drawing.Size(808, 451)
        Me.tcParametre.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcParametre.TabIndex = 55
        '
        'tpVeriTabani
        '
        Me.tpVeriTabani.Controls.Add(Me.btnVeriTabani)
        Me.tpVeriTabani.Controls.Add(Me.txtVeriTabani)
        Me.tpVeriTabani.Controls.Add(Me.Label15)
        Me.tpVeriTabani.Location = New System.Drawing.Point(4, 29)
        Me.tpVeriTabani.Name = "tpVeriTabani"
        Me.tpVeriTabani.Size = New System.Drawing.Size(800, 418)
        Me.tpVeriTabani.TabIndex = 4
        Me.tpVeriTabani.Text = "Veri Tabanı"
        '
        'btnVeriTabani
        '
        Me.btnVeriTabani.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnVeriTabani.Location = New System.Drawing.Point(569, 38)
        Me.btnVeriTabani.Name = "btnVeriTabani"
        Me.btnVeriTabani.Size = New System.Drawing.Size(26, 18)
        Me.btnVeriTabani.TabIndex = 8
        Me.btnVeriTabani.TabStop = False
        Me.btnVeriTabani.Text = "..."
        '
        'txtVeriTabani
        '
        Me.txtVeriTabani.Location = New System.Drawing.Point(178, 38)
        Me.txtVeriTabani.Name = "txtVeriTabani"
        Me.txtVeriTabani.Size = New System.Drawing.Size(384, 20)
        Me.txtVeriTabani.TabIndex = 6
        Me.txtVeriTabani.Tag = "4"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(59, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 16)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Veri Tabanı Adresi"
        '
        'tpDosyaTalimat
        '
        Me.tpDosyaTalimat.BackColor = System.Drawing.SystemColors.Control
        Me.tpDosyaTalimat.Controls.Add(Me.txtDekontUnvanKarakterLimit)
        Me.tpDosyaTalimat.Controls.Add(Me.Label33)
        Me.tpDosyaTalimat.Controls.Add(Me.chkSatirAciklamaEFT)
        Me.tpDosyaTalimat.Controls.Add(Me.Label32)
        Me.tpDosyaTalimat.Controls.Add(Me.Label28)
        Me.tpDosyaTalimat.Controls.Add(Me.txtDekontAciklamaUzun)
        Me.tpDosyaTalimat.Controls.Add(Me.Label29)
        Me.tpDosyaTalimat.Controls.Add(Me.Label26)
        Me.tpDosyaTalimat.Controls.Add(Me.chkSifre)
        Me.tpDosyaTalimat.Controls.Add(Me.Label27)
        Me.tpDosyaTalimat.Controls.Add(Me.Label25)
        Me.tpDosyaTalimat.Controls.Add(Me.Label24)
        Me.tpDosyaTalimat.Controls.Add(Me.chkSatirAciklama)
        Me.tpDosyaTalimat.Controls.Add(Me.Label23)
        Me.tpDosyaTalimat.Controls.Add(Me.txtDekontKarakter)
        Me.tpDosyaTalimat.Controls.Add(Me.Label22)
        Me.tpDosyaTalimat.Controls.Add(Me.btnDT_DOSYA_DOC)
        Me.tpDosyaTalimat.Controls.Add(Me.txtDT_DOSYA_DOC)
        Me.tpDosyaTalimat.Controls.Add(Me.Label2)
        Me.tpDosyaTalimat.Controls.Add(Me.btnGidenDosyaAdr)
        Me.tpDosyaTalimat.Controls.Add(Me.txtGidenDosyaAdr)
        Me.tpDosyaTalimat.Controls.Add(Me.Label7)
        Me.tpDosyaTalimat.Controls.Add(Me.btnGelenDosyaAdr)
        Me.tpDosyaTalimat.Controls.Add(Me.txtGelenDosyaAdr)
        Me.tpDosyaTalimat.Controls.Add(Me.Label6)
        Me.tpDosyaTalimat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tpDosyaTalimat.Location = New System.Drawing.Point(4, 29)
        Me.tpDosyaTalimat.Name = "tpDosyaTalimat"
        Me.tpDosyaTalimat.Size = New System.Drawing.Size(800, 418)
        Me.tpDosyaTalimat.TabIndex = 0
        Me.tpDosyaTalimat.Text = "Dosya & Talimat"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(387, 263)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(341, 28)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "Bu seçenek seçildiğinde ödeme işlemleri için Satır açıkılaması yanında " & vbCrLf & "Satıcı Ünvanı girilen karakter sayısı uzunluğunda yazılacaktır."
        '
        'chkSatirAciklamaEFT
        '
        Me.chkSatirAciklamaEFT.AutoSize = True
        Me.chkSatirAciklamaEFT.Location = New System.Drawing.Point(328, 263)
        Me.chkSatirAciklamaEFT.Name = "chkSatirAciklamaEFT"
        Me.chkSatirAciklamaEFT.Size = New System.Drawing.Size(15, 14)
        Me.chkSatirAciklamaEFT.TabIndex = 26
        Me.chkSatirAciklamaEFT.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 263)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(221, 14)
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "Ödemeler için dekontta alıcı ünvanı çıksın mı?"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label28.Location = New System.Drawing.Point(387, 191)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(340, 19)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "40,80,100 değerlerinden biri olmalıdır. Ön tanımlı değer 40'tır."
        '
        'txtDekontAciklamaUzun
        '
        Me.txtDekontAciklamaUzun.Location = New System.Drawing.Point(328, 190)
        Me.txtDekontAciklamaUzun.MaxLength = 3
        Me.txtDekontAciklamaUzun.Name = "txtDekontAciklamaUzun"
        Me.txtDekontAciklamaUzun.Size = New System.Drawing.Size(46, 20)
        Me.txtDekontAciklamaUzun.TabIndex = 23
        Me.txtDekontAciklamaUzun.Tag = "1"
        Me.txtDekontAciklamaUzun.Text = "40"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(16, 190)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(312, 25)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Dekont Açıklaması kaç karakter olacak?"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label26.Location = New System.Drawing.Point(387, 303)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(312, 37)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Bu seçenek üzerinde değişiklik yaptığınızda Lütfen Welveto ŞOG veya İşlem Bankacılığı ile irtibata geçiniz"
        '
        'chkSifre
        '
        Me.chkSifre.BackColor = System.Drawing.Color.Transparent
        Me.chkSifre.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSifre.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSifre.ForeColor = System.Drawing.Color.Black
        Me.chkSifre.Location = New System.Drawing.Point(326, 303)
        Me.chkSifre.Name = "chkSifre"
        Me.chkSifre.Size = New System.Drawing.Size(16, 16)
        Me.chkSifre.TabIndex = 20
        Me.chkSifre.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(16, 303)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(304, 24)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "Ödeme Dosyası şifrelenecek mi?"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label25.Location = New System.Drawing.Point(387, 168)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(296, 16)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "0-9 arasında bir değer giriniz"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.Location = New System.Drawing.Point(387, 215)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(312, 42)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Bu seçenek seçildiğinde Ana Firma isminden sonra eğer Satır açıkılaması var ise Satır Açıklaması yoksa Satıcı Ünvanı yazılacaktır."
        '
        'chkSatirAciklama
        '
        Me.chkSatirAciklama.BackColor = System.Drawing.Color.Transparent
        Me.chkSatirAciklama.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSatirAciklama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSatirAciklama.ForeColor = System.Drawing.Color.Black
        Me.chkSatirAciklama.Location = New System.Drawing.Point(326, 215)
        Me.chkSatirAciklama.Name = "chkSatirAciklama"
        Me.chkSatirAciklama.Size = New System.Drawing.Size(16, 16)
        Me.chkSatirAciklama.TabIndex = 16
        Me.chkSatirAciklama.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 215)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(304, 24)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Ödeme girişinde ""Satır Açıklama"" bilgisi dekontta çıksın mı?"
        '
        'txtDekontKarakter
        '
        Me.txtDekontKarakter.Location = New System.Drawing.Point(328, 167)
        Me.txtDekontKarakter.MaxLength = 1
        Me.txtDekontKarakter.Name = "txtDekontKarakter"
        Me.txtDekontKarakter.Size = New System.Drawing.Size(46, 20)
        Me.txtDekontKarakter.TabIndex = 13
        Me.txtDekontKarakter.Tag = "1"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(16, 167)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(312, 25)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Dekont Açıklamalarında Ana Firma ismi kaç karakter çıkacak"
        '
        'btnDT_DOSYA_DOC
        '
        Me.btnDT_DOSYA_DOC.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnDT_DOSYA_DOC.Location = New System.Drawing.Point(560, 108)
        Me.btnDT_DOSYA_DOC.Name = "btnDT_DOSYA_DOC"
        Me.btnDT_DOSYA_DOC.Size = New System.Drawing.Size(26, 18)
        Me.btnDT_DOSYA_DOC.TabIndex = 11
        Me.btnDT_DOSYA_DOC.TabStop = False
        Me.btnDT_DOSYA_DOC.Text = "..."
        '
        'txtDT_DOSYA_DOC
        '
        Me.txtDT_DOSYA_DOC.Location = New System.Drawing.Point(168, 108)
        Me.txtDT_DOSYA_DOC.Name = "txtDT_DOSYA_DOC"
        Me.txtDT_DOSYA_DOC.Size = New System.Drawing.Size(384, 20)
        Me.txtDT_DOSYA_DOC.TabIndex = 4
        Me.txtDT_DOSYA_DOC.Tag = "1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 30)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Tüm Rapor ve Desen Döküman Adresleri"
        '
        'btnGidenDosyaAdr
        '
        Me.btnGidenDosyaAdr.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnGidenDosyaAdr.Location = New System.Drawing.Point(560, 38)
        Me.btnGidenDosyaAdr.Name = "btnGidenDosyaAdr"
        Me.btnGidenDosyaAdr.Size = New System.Drawing.Size(26, 18)
        Me.btnGidenDosyaAdr.TabIndex = 5
        Me.btnGidenDosyaAdr.TabStop = False
        Me.btnGidenDosyaAdr.Text = "..."
        '
        'txtGidenDosyaAdr
        '
        Me.txtGidenDosyaAdr.Location = New System.Drawing.Point(169, 38)
        Me.txtGidenDosyaAdr.Name = "txtGidenDosyaAdr"
        Me.txtGidenDosyaAdr.Size = New System.Drawing.Size(384, 20)
        Me.txtGidenDosyaAdr.TabIndex = 1
        Me.txtGidenDosyaAdr.Tag = "4"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(144, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Giden Dosya Adresi"
        '
        'btnGelenDosyaAdr
        '
        Me.btnGelenDosyaAdr.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnGelenDosyaAdr.Location = New System.Drawing.Point(560, 72)
        Me.btnGelenDosyaAdr.Name = "btnGelenDosyaAdr"
        Me.btnGelenDosyaAdr.Size = New System.Drawing.Size(26, 18)
        Me.btnGelenDosyaAdr.TabIndex = 2
        Me.btnGelenDosyaAdr.TabStop = False
        Me.btnGelenDosyaAdr.Text = "..."
        '
        'txtGelenDosyaAdr
        '
        Me.txtGelenDosyaAdr.Location = New System.Drawing.Point(169, 72)
        Me.txtGelenDosyaAdr.Name = "txtGelenDosyaAdr"
        Me.txtGelenDosyaAdr.Size = New System.Drawing.Size(384, 20)
        Me.txtGelenDosyaAdr.TabIndex = 2
        Me.txtGelenDosyaAdr.Tag = "1"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Gelen Dosya Adresi"
        '
        'tpTransfer
        '
        Me.tpTransfer.BackColor = System.Drawing.SystemColors.Control
        Me.tpTransfer.Controls.Add(Me.txtBCCMail)
        Me.tpTransfer.Controls.Add(Me.txtCCMail)
        Me.tpTransfer.Controls.Add(Me.Label31)
        Me.tpTransfer.Controls.Add(Me.Label30)
        Me.tpTransfer.Controls.Add(Me.Label19)
        Me.tpTransfer.Controls.Add(Me.txtodeme_mail)
        Me.tpTransfer.Controls.Add(Me.Label5)
        Me.tpTransfer.Controls.Add(Me.txtftpUserName)
        Me.tpTransfer.Controls.Add(Me.Label13)
        Me.tpTransfer.Controls.Add(Me.txtftpPassword)
        Me.tpTransfer.Controls.Add(Me.Label12)
        Me.tpTransfer.Controls.Add(Me.txtftpIP)
        Me.tpTransfer.Controls.Add(Me.Label11)
        Me.tpTransfer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tpTransfer.Location = New System.Drawing.Point(4, 29)
        Me.tpTransfer.Name = "tpTransfer"
        Me.tpTransfer.Size = New System.Drawing.Size(800, 418)
        Me.tpTransfer.TabIndex = 2
        Me.tpTransfer.Text = "Transfer"
        '
        'txtBCCMail
        '
        Me.txtBCCMail.Location = New System.Drawing.Point(189, 201)
        Me.txtBCCMail.Name = "txtBCCMail"
        Me.txtBCCMail.Size = New System.Drawing.Size(284, 20)
        Me.txtBCCMail.TabIndex = 301
        '
        'txtCCMail
        '
        Me.txtCCMail.Location = New System.Drawing.Point(189, 174)
        Me.txtCCMail.Name = "txtCCMail"
        Me.txtCCMail.Size = New System.Drawing.Size(284, 20)
        Me.txtCCMail.TabIndex = 300
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(43, 201)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(146, 17)
        Me.Label31.TabIndex = 299
        Me.Label31.Text = "Ödeme E-mail Adresi (BCC)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(43, 173)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(146, 21)
        Me.Label30.TabIndex = 298
        Me.Label30.Text = "Ödeme E-mail Adresi (CC)"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(40, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(296, 16)
        Me.Label19.TabIndex = 297
        Me.Label19.Text = "Transfer tanımları bütün Firmalar için geçerlidir."
        '
        'txtodeme_mail
        '
        Me.txtodeme_mail.Location = New System.Drawing.Point(189, 147)
        Me.txtodeme_mail.MaxLength = 100
        Me.txtodeme_mail.Name = "txtodeme_mail"
        Me.txtodeme_mail.Size = New System.Drawing.Size(284, 20)
        Me.txtodeme_mail.TabIndex = 8
        Me.txtodeme_mail.Tag = "8"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(43, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Ödeme E-mail Adresi"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtftpUserName
        '
        Me.txtftpUserName.Location = New System.Drawing.Point(189, 44)
        Me.txtftpUserName.MaxLength = 100
        Me.txtftpUserName.Name = "txtftpUserName"
        Me.txtftpUserName.Size = New System.Drawing.Size(180, 20)
        Me.txtftpUserName.TabIndex = 5
        Me.txtftpUserName.Tag = "10"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(43, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(117, 16)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "FTP Kullanıcı Adı"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtftpPassword
        '
        Me.txtftpPassword.Location = New System.Drawing.Point(189, 66)
        Me.txtftpPassword.MaxLength = 100
        Me.txtftpPassword.Name = "txtftpPassword"
        Me.txtftpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtftpPassword.Size = New System.Drawing.Size(180, 20)
        Me.txtftpPassword.TabIndex = 6
        Me.txtftpPassword.Tag = "9"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(43, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 16)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "FTP Şifresi"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtftpIP
        '
        Me.txtftpIP.Location = New System.Drawing.Point(189, 88)
        Me.txtftpIP.MaxLength = 100
        Me.txtftpIP.Name = "txtftpIP"
        Me.txtftpIP.Size = New System.Drawing.Size(180, 20)
        Me.txtftpIP.TabIndex = 7
        Me.txtftpIP.Tag = "8"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(43, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 16)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "FTP için IP Adresi"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpOnay
        '
        Me.tpOnay.BackColor = System.Drawing.SystemColors.Control
        Me.tpOnay.Controls.Add(Me.Label14)
        Me.tpOnay.Controls.Add(Me.Label10)
        Me.tpOnay.Controls.Add(Me.txtSaticiOnayRef)
        Me.tpOnay.Location = New System.Drawing.Point(4, 29)
        Me.tpOnay.Name = "tpOnay"
        Me.tpOnay.Size = New System.Drawing.Size(800, 418)
        Me.tpOnay.TabIndex = 3
        Me.tpOnay.Text = "Onay"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(48, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(296, 16)
        Me.Label14.TabIndex = 298
        Me.Label14.Text = "Onay tanımı bütün Firmalar için geçerlidir."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(41, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 17)
        Me.Label10.TabIndex = 113
        Me.Label10.Text = "Satıcı Onay Seviyesi"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSaticiOnayRef
        '
        Me.txtSaticiOnayRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSaticiOnayRef.Location = New System.Drawing.Point(169, 45)
        Me.txtSaticiOnayRef.MaxLength = 5
        Me.txtSaticiOnayRef.Name = "txtSaticiOnayRef"
        Me.txtSaticiOnayRef.Size = New System.Drawing.Size(62, 20)
        Me.txtSaticiOnayRef.TabIndex = 112
        Me.txtSaticiOnayRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tpTalimat
        '
        Me.tpTalimat.Controls.Add(Me.btnSilTlm)
        Me.tpTalimat.Controls.Add(Me.btnKaydetTlm)
        Me.tpTalimat.Controls.Add(Me.btnYeniTlm)
        Me.tpTalimat.Controls.Add(Me.Label21)
        Me.tpTalimat.Controls.Add(Me.Label20)
        Me.tpTalimat.Controls.Add(Me.Label18)
        Me.tpTalimat.Controls.Add(Me.Label17)
        Me.tpTalimat.Controls.Add(Me.txtSiraNo)
        Me.tpTalimat.Controls.Add(Me.txtAciklama)
        Me.tpTalimat.Controls.Add(Me.txtTlmImzaKisaAd)
        Me.tpTalimat.Controls.Add(Me.txtTlmImzaRef)
        Me.tpTalimat.Controls.Add(Me.Label16)
        Me.tpTalimat.Controls.Add(Me.Label9)
        Me.tpTalimat.Controls.Add(Me.lvTalimat)
        Me.tpTalimat.Location = New System.Drawing.Point(4, 29)
        Me.tpTalimat.Name = "tpTalimat"
        Me.tpTalimat.Size = New System.Drawing.Size(800, 418)
        Me.tpTalimat.TabIndex = 5
        Me.tpTalimat.Text = "Talimat İmza"
        '
        'btnSilTlm
        '
        Me.btnSilTlm.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnSilTlm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSilTlm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSilTlm.Location = New System.Drawing.Point(684, 185)
        Me.btnSilTlm.Name = "btnSilTlm"
        Me.btnSilTlm.Size = New System.Drawing.Size(68, 22)
        Me.btnSilTlm.TabIndex = 48
        Me.btnSilTlm.Text = "Sil"
        Me.btnSilTlm.UseVisualStyleBackColor = False
        '
        'btnKaydetTlm
        '
        Me.btnKaydetTlm.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnKaydetTlm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydetTlm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydetTlm.Location = New System.Drawing.Point(601, 185)
        Me.btnKaydetTlm.Name = "btnKaydetTlm"
        Me.btnKaydetTlm.Size = New System.Drawing.Size(68, 22)
        Me.btnKaydetTlm.TabIndex = 47
        Me.btnKaydetTlm.Text = "Ekle"
        Me.btnKaydetTlm.UseVisualStyleBackColor = False
        '
        'btnYeniTlm
        '
        Me.btnYeniTlm.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.btnYeniTlm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeniTlm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeniTlm.Location = New System.Drawing.Point(518, 185)
        Me.btnYeniTlm.Name = "btnYeniTlm"
        Me.btnYeniTlm.Size = New System.Drawing.Size(68, 22)
        Me.btnYeniTlm.TabIndex = 46
        Me.btnYeniTlm.Text = "Yeni"
        Me.btnYeniTlm.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label21.Location = New System.Drawing.Point(416, 124)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 18)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "(Talimatta çıkacak)"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label20.Location = New System.Drawing.Point(416, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 16)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "İmza Adı"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label18.Location = New System.Drawing.Point(416, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 16)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Kısa Ad"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label17.Location = New System.Drawing.Point(416, 60)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 16)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Ref. No"
        '
        'txtSiraNo
        '
        Me.txtSiraNo.Location = New System.Drawing.Point(484, 42)
        Me.txtSiraNo.Name = "txtSiraNo"
        Me.txtSiraNo.Size = New System.Drawing.Size(26, 20)
        Me.txtSiraNo.TabIndex = 41
        Me.txtSiraNo.Text = "0"
        Me.txtSiraNo.Visible = False
        '
        'txtAciklama
        '
        Me.txtAciklama.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAciklama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAciklama.Location = New System.Drawing.Point(518, 102)
        Me.txtAciklama.Multiline = True
        Me.txtAciklama.Name = "txtAciklama"
        Me.txtAciklama.Size = New System.Drawing.Size(234, 64)
        Me.txtAciklama.TabIndex = 40
        '
        'txtTlmImzaKisaAd
        '
        Me.txtTlmImzaKisaAd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTlmImzaKisaAd.BackColor = System.Drawing.Color.White
        Me.txtTlmImzaKisaAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtTlmImzaKisaAd.Location = New System.Drawing.Point(518, 81)
        Me.txtTlmImzaKisaAd.Name = "txtTlmImzaKisaAd"
        Me.txtTlmImzaKisaAd.Size = New System.Drawing.Size(234, 20)
        Me.txtTlmImzaKisaAd.TabIndex = 39
        '
        'txtTlmImzaRef
        '
        Me.txtTlmImzaRef.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.txtTlmImzaRef.Enabled = False
        Me.txtTlmImzaRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtTlmImzaRef.Location = New System.Drawing.Point(518, 60)
        Me.txtTlmImzaRef.Name = "txtTlmImzaRef"
        Me.txtTlmImzaRef.Size = New System.Drawing.Size(42, 20)
        Me.txtTlmImzaRef.TabIndex = 38
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(400, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(379, 184)
        Me.Label16.TabIndex = 37
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(1, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 16)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Talimat İmza Listesi"
        '
        'lvTalimat
        '
        Me.lvTalimat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvTalimat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chRef, Me.chKisaAd, Me.chImzaAd, Me.chSiraNo})
        Me.lvTalimat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvTalimat.FullRowSelect = True
        Me.lvTalimat.GridLines = True
        Me.lvTalimat.HideSelection = False
        Me.lvTalimat.Location = New System.Drawing.Point(1, 36)
        Me.lvTalimat.MultiSelect = False
        Me.lvTalimat.Name = "lvTalimat"
        Me.lvTalimat.Size = New System.Drawing.Size(386, 273)
        Me.lvTalimat.TabIndex = 35
        Me.lvTalimat.UseCompatibleStateImageBehavior = False
        Me.lvTalimat.View = System.Windows.Forms.View.Details
        '
        'chRef
        '
        Me.chRef.Text = "Ref"
        Me.chRef.Width = 40
        '
        'chKisaAd
        '
        Me.chKisaAd.Text = "Kısa Ad"
        Me.chKisaAd.Width = 150
        '
        'chImzaAd
        '
        Me.chImzaAd.Text = "İmza Adı"
        Me.chImzaAd.Width = 350
        '
        'chSiraNo
        '
        Me.chSiraNo.Text = "Talimatta Çıkacaksa Sıra No"
        Me.chSiraNo.Width = 0
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(-38, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(883, 3)
        Me.Label8.TabIndex = 261
        '
        'EncrAK1
        '
        Me.EncrAK1.BackColor = System.Drawing.Color.Gray
        Me.EncrAK1.Enabled = False
        Me.EncrAK1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.EncrAK1.ForeColor = System.Drawing.Color.Transparent
        Me.EncrAK1.Location = New System.Drawing.Point(330, 210)
        Me.EncrAK1.Name = "EncrAK1"
        Me.EncrAK1.Size = New System.Drawing.Size(40, 40)
        Me.EncrAK1.TabIndex = 262
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbFirma)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(808, 38)
        Me.Panel1.TabIndex = 263
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 14)
        Me.Label1.TabIndex = 296
        Me.Label1.Text = "Firmalar"
        '
        'cbFirma
        '
        Me.cbFirma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFirma.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbFirma.Location = New System.Drawing.Point(72, 6)
        Me.cbFirma.Name = "cbFirma"
        Me.cbFirma.Size = New System.Drawing.Size(144, 22)
        Me.cbFirma.TabIndex = 295
        '
        'lblCizgi1
        '
        Me.lblCizgi1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCizgi1.BackColor = System.Drawing.Color.White
        Me.lblCizgi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCizgi1.Location = New System.Drawing.Point(-2, 90)
        Me.lblCizgi1.Name = "lblCizgi1"
        Me.lblCizgi1.Size = New System.Drawing.Size(816, 3)
        Me.lblCizgi1.TabIndex = 296
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(-4, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(816, 3)
        Me.Label3.TabIndex = 297
        '
        'txtDekontUnvanKarakterLimit
        '
        Me.txtDekontUnvanKarakterLimit.Location = New System.Drawing.Point(348, 259)
        Me.txtDekontUnvanKarakterLimit.Name = "txtDekontUnvanKarakterLimit"
        Me.txtDekontUnvanKarakterLimit.Size = New System.Drawing.Size(26, 20)
        Me.txtDekontUnvanKarakterLimit.TabIndex = 28
        '
        'frmParametre
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(808, 566)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCizgi1)
        Me.Controls.Add(Me.tcParametre)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Controls.Add(Me.EncrAK1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmParametre"
        Me.Text = "Sistem Tanımları Ekranı"
        Me.BlendPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tcParametre.ResumeLayout(False)
        Me.tpVeriTabani.ResumeLayout(False)
        Me.tpVeriTabani.PerformLayout()
        Me.tpDosyaTalimat.ResumeLayout(False)
        Me.tpDosyaTalimat.PerformLayout()
        Me.tpTransfer.ResumeLayout(False)
        Me.tpTransfer.PerformLayout()
        Me.tpOnay.ResumeLayout(False)
        Me.tpOnay.PerformLayout()
        Me.tpTalimat.ResumeLayout(False)
        Me.tpTalimat.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCikis As System.Windows.Forms.Button
    Friend WithEvents tcParametre As System.Windows.Forms.TabControl
    Friend WithEvents tpDosyaTalimat As System.Windows.Forms.TabPage
    Friend WithEvents tpTransfer As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtGelenDosyaAdr As System.Windows.Forms.TextBox
    Friend WithEvents btnGelenDosyaAdr As System.Windows.Forms.Button
    Friend WithEvents btnGidenDosyaAdr As System.Windows.Forms.Button
    Friend WithEvents txtGidenDosyaAdr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtftpIP As System.Windows.Forms.TextBox
    Friend WithEvents txtftpPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtftpUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnKaydet As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtodeme_mail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDT_DOSYA_DOC As System.Windows.Forms.Button
    Friend WithEvents txtDT_DOSYA_DOC As System.Windows.Forms.TextBox
    Friend WithEvents tpOnay As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSaticiOnayRef As System.Windows.Forms.TextBox
    Friend WithEvents EncrAK1 As encryptSTR.EncrAK
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbFirma As System.Windows.Forms.ComboBox
    Friend WithEvents tpVeriTabani As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnVeriTabani As System.Windows.Forms.Button
    Friend WithEvents txtVeriTabani As System.Windows.Forms.TextBox
    Friend WithEvents lblCizgi1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tpTalimat As System.Windows.Forms.TabPage
    Friend WithEvents btnSilTlm As System.Windows.Forms.Button
    Friend WithEvents btnKaydetTlm As System.Windows.Forms.Button
    Friend WithEvents btnYeniTlm As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSiraNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAciklama As System.Windows.Forms.TextBox
    Friend WithEvents txtTlmImzaKisaAd As System.Windows.Forms.TextBox
    Friend WithEvents txtTlmImzaRef As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lvTalimat As System.Windows.Forms.ListView
    Friend WithEvents chRef As System.Windows.Forms.ColumnHeader
    Friend WithEvents chKisaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chImzaAd As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSiraNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDekontKarakter As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkSatirAciklama As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkSifre As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDekontAciklamaUzun As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtBCCMail As System.Windows.Forms.TextBox
    Friend WithEvents txtCCMail As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents chkSatirAciklamaEFT As System.Windows.Forms.CheckBox
    Friend WithEvents txtDekontUnvanKarakterLimit As System.Windows.Forms.TextBox
End Class
