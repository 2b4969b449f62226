Partial Class frmOdemeGiris
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdemeGiris))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnKopyala = New System.Windows.Forms.Button
        Me.btnListe = New System.Windows.Forms.Button
        Me.lblGonder = New System.Windows.Forms.LinkLabel
        Me.btnSil = New System.Windows.Forms.Button
        Me.btnKaydet = New System.Windows.Forms.Button
        Me.btnYeni = New System.Windows.Forms.Button
        Me.btnCikis = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTutar = New System.Windows.Forms.Label
        Me.lblAdet = New System.Windows.Forms.Label
        Me.tcBaslik = New System.Windows.Forms.TabControl
        Me.tpDetay = New System.Windows.Forms.TabPage
        Me.lblBankaAd = New System.Windows.Forms.Label
        Me.lblAciklamaInfo = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbOdemeTipi = New System.Windows.Forms.ComboBox
        Me.cbHesaplar = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAkibet = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnAraUnvan = New System.Windows.Forms.Button
        Me.btnEkleHizli = New System.Windows.Forms.Button
        Me.txtOdemeDetayRef = New System.Windows.Forms.TextBox
        Me.txtTutarDetay = New Shorty.Windows.Forms.NumericTextBox
        Me.txtUKod = New System.Windows.Forms.TextBox
        Me.btnTemizle = New System.Windows.Forms.Button
        Me.txtOnayHesap = New System.Windows.Forms.TextBox
        Me.chkSilindiHesap = New System.Windows.Forms.CheckBox
        Me.btnAraCode = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSatirAciklama = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtRefBilgi = New System.Windows.Forms.TextBox
        Me.btnSilDetay = New System.Windows.Forms.Button
        Me.btnEkle = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtUnvan = New System.Windows.Forms.TextBox
        Me.txtSaticiCode = New System.Windows.Forms.TextBox
        Me.lblArka3 = New System.Windows.Forms.Label
        Me.TaskPane1 = New VbPowerPack.TaskPane
        Me.TaskFrame3 = New VbPowerPack.TaskFrame
        Me.lblArka1 = New System.Windows.Forms.Label
        Me.tpGenel = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSistemTarihi = New System.Windows.Forms.TextBox
        Me.txtKulRef = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDosyaAd = New System.Windows.Forms.TextBox
        Me.txtOnay = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.chkSilindi = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtAciklama = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.dtOdemeTarih = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtOdemeRef = New System.Windows.Forms.TextBox
        Me.TaskPane2 = New VbPowerPack.TaskPane
        Me.TaskFrame2 = New VbPowerPack.TaskFrame
        Me.lblArka2 = New System.Windows.Forms.Label
        Me.btnSeciliSil = New System.Windows.Forms.Button
        Me.chkSecKaldir = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lvOdemeDetay = New System.Windows.Forms.ListView
        Me.chSaticiCode = New System.Windows.Forms.ColumnHeader
        Me.chUKod = New System.Windows.Forms.ColumnHeader
        Me.chOdemeDetayRef = New System.Windows.Forms.ColumnHeader
        Me.chSaticiRef = New System.Windows.Forms.ColumnHeader
        Me.chUnvan = New System.Windows.Forms.ColumnHeader
        Me.chTutar = New System.Windows.Forms.ColumnHeader
        Me.chBankaAd = New System.Windows.Forms.ColumnHeader
        Me.chSubeAd = New System.Windows.Forms.ColumnHeader
        Me.chDovizAd = New System.Windows.Forms.ColumnHeader
        Me.chHesap = New System.Windows.Forms.ColumnHeader
        Me.chOdemeTipi = New System.Windows.Forms.ColumnHeader
        Me.chOdemeTipiAd = New System.Windows.Forms.ColumnHeader
        Me.chSilindi = New System.Windows.Forms.ColumnHeader
        Me.chSilindiAd2 = New System.Windows.Forms.ColumnHeader
        Me.chOnayDurumAd = New System.Windows.Forms.ColumnHeader
        Me.chOnaySvySonHrk = New System.Windows.Forms.ColumnHeader
        Me.chSatirAciklama = New System.Windows.Forms.ColumnHeader
        Me.chRefBilgi = New System.Windows.Forms.ColumnHeader
        Me.chAkibetAd = New System.Windows.Forms.ColumnHeader
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.AxCrystalReport1 = New AxCrystal.AxCrystalReport
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tcBaslik.SuspendLayout()
        Me.tpDetay.SuspendLayout()
        Me.TaskPane1.SuspendLayout()
        Me.tpGenel.SuspendLayout()
        Me.TaskPane2.SuspendLayout()
        Me.BlendPanel1.SuspendLayout()
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MistyRose
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnKopyala)
        Me.Panel2.Controls.Add(Me.btnListe)
        Me.Panel2.Controls.Add(Me.lblGonder)
        Me.Panel2.Controls.Add(Me.btnSil)
        Me.Panel2.Controls.Add(Me.btnKaydet)
        Me.Panel2.Controls.Add(Me.btnYeni)
        Me.Panel2.Controls.Add(Me.btnCikis)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 610)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1084, 52)
        Me.Panel2.TabIndex = 54
        '
        'btnKopyala
        '
        Me.btnKopyala.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKopyala.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKopyala.Enabled = False
        Me.btnKopyala.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKopyala.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKopyala.ForeColor = System.Drawing.Color.Black
        Me.btnKopyala.Location = New System.Drawing.Point(773, 16)
        Me.btnKopyala.Name = "btnKopyala"
        Me.btnKopyala.Size = New System.Drawing.Size(65, 25)
        Me.btnKopyala.TabIndex = 11
        Me.btnKopyala.TabStop = False
        Me.btnKopyala.Text = "Kopyala"
        Me.btnKopyala.UseVisualStyleBackColor = False
        '
        'btnListe
        '
        Me.btnListe.BackColor = System.Drawing.Color.Gainsboro
        Me.btnListe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnListe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnListe.ForeColor = System.Drawing.Color.Black
        Me.btnListe.Location = New System.Drawing.Point(298, 16)
        Me.btnListe.Name = "btnListe"
        Me.btnListe.Size = New System.Drawing.Size(61, 25)
        Me.btnListe.TabIndex = 10
        Me.btnListe.TabStop = False
        Me.btnListe.Text = "&Liste"
        Me.btnListe.UseVisualStyleBackColor = False
        '
        'lblGonder
        '
        Me.lblGonder.ActiveLinkColor = System.Drawing.Color.LightGray
        Me.lblGonder.BackColor = System.Drawing.Color.FromArgb(CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGonder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblGonder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblGonder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblGonder.ForeColor = System.Drawing.Color.White
        Me.lblGonder.Image = CType(resources.GetObject("lblGonder.Image"), System.Drawing.Image)
        Me.lblGonder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGonder.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lblGonder.LinkColor = System.Drawing.Color.White
        Me.lblGonder.Location = New System.Drawing.Point(8, 8)
        Me.lblGonder.Name = "lblGonder"
        Me.lblGonder.Size = New System.Drawing.Size(283, 32)
        Me.lblGonder.TabIndex = 9
        Me.lblGonder.TabStop = True
        Me.lblGonder.Text = "Talimat Hazırlama ve Transfer İşlemleri"
        Me.lblGonder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSil
        '
        Me.btnSil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSil.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSil.Enabled = False
        Me.btnSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSil.ForeColor = System.Drawing.Color.Black
        Me.btnSil.Location = New System.Drawing.Point(939, 16)
        Me.btnSil.Name = "btnSil"
        Me.btnSil.Size = New System.Drawing.Size(59, 25)
        Me.btnSil.TabIndex = 6
        Me.btnSil.TabStop = False
        Me.btnSil.Text = "Paketi &Sil"
        Me.btnSil.UseVisualStyleBackColor = False
        '
        'btnKaydet
        '
        Me.btnKaydet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKaydet.BackColor = System.Drawing.Color.Gainsboro
        Me.btnKaydet.Enabled = False
        Me.btnKaydet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKaydet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnKaydet.ForeColor = System.Drawing.Color.Black
        Me.btnKaydet.Location = New System.Drawing.Point(846, 16)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.Size = New System.Drawing.Size(85, 25)
        Me.btnKaydet.TabIndex = 5
        Me.btnKaydet.TabStop = False
        Me.btnKaydet.Text = "Paketi &Kaydet"
        Me.btnKaydet.UseVisualStyleBackColor = False
        '
        'btnYeni
        '
        Me.btnYeni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnYeni.BackColor = System.Drawing.Color.Gainsboro
        Me.btnYeni.Enabled = False
        Me.btnYeni.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYeni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnYeni.ForeColor = System.Drawing.Color.Black
        Me.btnYeni.Location = New System.Drawing.Point(700, 16)
        Me.btnYeni.Name = "btnYeni"
        Me.btnYeni.Size = New System.Drawing.Size(65, 25)
        Me.btnYeni.TabIndex = 4
        Me.btnYeni.TabStop = False
        Me.btnYeni.Text = "&Yeni Paket"
        Me.btnYeni.UseVisualStyleBackColor = False
        '
        'btnCikis
        '
        Me.btnCikis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCikis.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCikis.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCikis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnCikis.ForeColor = System.Drawing.Color.Black
        Me.btnCikis.Location = New System.Drawing.Point(1006, 16)
        Me.btnCikis.Name = "btnCikis"
        Me.btnCikis.Size = New System.Drawing.Size(59, 25)
        Me.btnCikis.TabIndex = 3
        Me.btnCikis.TabStop = False
        Me.btnCikis.Text = "&Çıkış"
        Me.btnCikis.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.lblTutar)
        Me.Panel1.Controls.Add(Me.lblAdet)
        Me.Panel1.Controls.Add(Me.tcBaslik)
        Me.Panel1.Controls.Add(Me.btnSeciliSil)
        Me.Panel1.Controls.Add(Me.chkSecKaldir)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1084, 283)
        Me.Panel1.TabIndex = 55
        '
        'lblTutar
        '
        Me.lblTutar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTutar.BackColor = System.Drawing.Color.Silver
        Me.lblTutar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTutar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblTutar.ForeColor = System.Drawing.Color.Black
        Me.lblTutar.Location = New System.Drawing.Point(920, 245)
        Me.lblTutar.Name = "lblTutar"
        Me.lblTutar.Size = New System.Drawing.Size(152, 19)
        Me.lblTutar.TabIndex = 257
        '
        'lblAdet
        '
        Me.lblAdet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdet.BackColor = System.Drawing.Color.Silver
        Me.lblAdet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblAdet.ForeColor = System.Drawing.Color.Black
        Me.lblAdet.Location = New System.Drawing.Point(792, 245)
        Me.lblAdet.Name = "lblAdet"
        Me.lblAdet.Size = New System.Drawing.Size(64, 19)
        Me.lblAdet.TabIndex = 256
        '
        'tcBaslik
        '
        Me.tcBaslik.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcBaslik.Controls.Add(Me.tpDetay)
        Me.tcBaslik.Controls.Add(Me.tpGenel)
        Me.tcBaslik.Dock = System.Windows.Forms.DockStyle.Top
        Me.tcBaslik.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tcBaslik.ItemSize = New System.Drawing.Size(250, 22)
        Me.tcBaslik.Location = New System.Drawing.Point(0, 0)
        Me.tcBaslik.Name = "tcBaslik"
        Me.tcBaslik.SelectedIndex = 0
        Me.tcBaslik.Size = New System.Drawing.Size(1084, 236)
        Me.tcBaslik.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tcBaslik.TabIndex = 240
        Me.tcBaslik.TabStop = False
        '
        'tpDetay
        '
        Me.tpDetay.BackColor = System.Drawing.Color.Silver
        Me.tpDetay.Controls.Add(Me.lblBankaAd)
        Me.tpDetay.Controls.Add(Me.lblAciklamaInfo)
        Me.tpDetay.Controls.Add(Me.Label5)
        Me.tpDetay.Controls.Add(Me.cbOdemeTipi)
        Me.tpDetay.Controls.Add(Me.cbHesaplar)
        Me.tpDetay.Controls.Add(Me.Label2)
        Me.tpDetay.Controls.Add(Me.txtAkibet)
        Me.tpDetay.Controls.Add(Me.Label9)
        Me.tpDetay.Controls.Add(Me.btnAraUnvan)
        Me.tpDetay.Controls.Add(Me.btnEkleHizli)
        Me.tpDetay.Controls.Add(Me.txtOdemeDetayRef)
        Me.tpDetay.Controls.Add(Me.txtTutarDetay)
        Me.tpDetay.Controls.Add(Me.txtUKod)
        Me.tpDetay.Controls.Add(Me.btnTemizle)
        Me.tpDetay.Controls.Add(Me.txtOnayHesap)
        Me.tpDetay.Controls.Add(Me.chkSilindiHesap)
        Me.tpDetay.Controls.Add(Me.btnAraCode)
        Me.tpDetay.Controls.Add(Me.Label18)
        Me.tpDetay.Controls.Add(Me.txtSatirAciklama)
        Me.tpDetay.Controls.Add(Me.Label15)
        Me.tpDetay.Controls.Add(Me.txtRefBilgi)
        Me.tpDetay.Controls.Add(Me.btnSilDetay)
        Me.tpDetay.Controls.Add(Me.btnEkle)
        Me.tpDetay.Controls.Add(Me.Label21)
        Me.tpDetay.Controls.Add(Me.Label22)
        Me.tpDetay.Controls.Add(Me.Label23)
        Me.tpDetay.Controls.Add(Me.Label24)
        Me.tpDetay.Controls.Add(Me.txtUnvan)
        Me.tpDetay.Controls.Add(Me.txtSaticiCode)
        Me.tpDetay.Controls.Add(Me.lblArka3)
        Me.tpDetay.Controls.Add(Me.TaskPane1)
        Me.tpDetay.Controls.Add(Me.lblArka1)
        Me.tpDetay.Location = New System.Drawing.Point(4, 26)
        Me.tpDetay.Name = "tpDetay"
        Me.tpDetay.Size = New System.Drawing.Size(1076, 206)
        Me.tpDetay.TabIndex = 1
        Me.tpDetay.Text = "Ödeme Giriş"
        '
        'lblBankaAd
        '
        Me.lblBankaAd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBankaAd.BackColor = System.Drawing.Color.LightGray
        Me.lblBankaAd.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblBankaAd.ForeColor = System.Drawing.Color.Black
        Me.lblBankaAd.Location = New System.Drawing.Point(616, 41)
        Me.lblBankaAd.Name = "lblBankaAd"
        Me.lblBankaAd.Size = New System.Drawing.Size(444, 39)
        Me.lblBankaAd.TabIndex = 263
        Me.lblBankaAd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAciklamaInfo
        '
        Me.lblAciklamaInfo.BackColor = System.Drawing.Color.LightGray
        Me.lblAciklamaInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblAciklamaInfo.ForeColor = System.Drawing.Color.Red
        Me.lblAciklamaInfo.Location = New System.Drawing.Point(363, 112)
        Me.lblAciklamaInfo.Name = "lblAciklamaInfo"
        Me.lblAciklamaInfo.Size = New System.Drawing.Size(349, 15)
        Me.lblAciklamaInfo.TabIndex = 283
        Me.lblAciklamaInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightGray
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(13, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 15)
        Me.Label5.TabIndex = 282
        Me.Label5.Text = "Ödeme Tipi"
        '
        'cbOdemeTipi
        '
        Me.cbOdemeTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOdemeTipi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbOdemeTipi.Location = New System.Drawing.Point(80, 88)
        Me.cbOdemeTipi.Name = "cbOdemeTipi"
        Me.cbOdemeTipi.Size = New System.Drawing.Size(120, 22)
        Me.cbOdemeTipi.TabIndex = 12
        '
        'cbHesaplar
        '
        Me.cbHesaplar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbHesaplar.DropDownWidth = 350
        Me.cbHesaplar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.cbHesaplar.Location = New System.Drawing.Point(365, 46)
        Me.cbHesaplar.Name = "cbHesaplar"
        Me.cbHesaplar.Size = New System.Drawing.Size(245, 22)
        Me.cbHesaplar.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightGray
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(307, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 280
        Me.Label2.Text = "Akibet"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAkibet
        '
        Me.txtAkibet.Enabled = False
        Me.txtAkibet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAkibet.Location = New System.Drawing.Point(365, 130)
        Me.txtAkibet.MaxLength = 255
        Me.txtAkibet.Name = "txtAkibet"
        Me.txtAkibet.Size = New System.Drawing.Size(245, 20)
        Me.txtAkibet.TabIndex = 279
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightGray
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 149)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 16)
        Me.Label9.TabIndex = 254
        Me.Label9.Text = "Onay Durumu"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAraUnvan
        '
        Me.btnAraUnvan.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAraUnvan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAraUnvan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAraUnvan.Location = New System.Drawing.Point(267, 68)
        Me.btnAraUnvan.Name = "btnAraUnvan"
        Me.btnAraUnvan.Size = New System.Drawing.Size(30, 19)
        Me.btnAraUnvan.TabIndex = 12
        Me.btnAraUnvan.TabStop = False
        Me.btnAraUnvan.Text = "Ara"
        Me.btnAraUnvan.UseVisualStyleBackColor = False
        '
        'btnEkleHizli
        '
        Me.btnEkleHizli.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnEkleHizli.Enabled = False
        Me.btnEkleHizli.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEkleHizli.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnEkleHizli.Location = New System.Drawing.Point(563, 175)
        Me.btnEkleHizli.Name = "btnEkleHizli"
        Me.btnEkleHizli.Size = New System.Drawing.Size(93, 22)
        Me.btnEkleHizli.TabIndex = 19
        Me.btnEkleHizli.Text = "Pakete Hızlı Giriş"
        Me.btnEkleHizli.UseVisualStyleBackColor = False
        '
        'txtOdemeDetayRef
        '
        Me.txtOdemeDetayRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOdemeDetayRef.Location = New System.Drawing.Point(680, 128)
        Me.txtOdemeDetayRef.MaxLength = 35
        Me.txtOdemeDetayRef.Name = "txtOdemeDetayRef"
        Me.txtOdemeDetayRef.Size = New System.Drawing.Size(32, 20)
        Me.txtOdemeDetayRef.TabIndex = 257
        Me.txtOdemeDetayRef.TabStop = False
        Me.txtOdemeDetayRef.Visible = False
        '
        'txtTutarDetay
        '
        Me.txtTutarDetay.AcceptsReturn = True
        Me.txtTutarDetay.AcceptsTab = True
        Me.txtTutarDetay.AllowNegative = True
        Me.txtTutarDetay.Location = New System.Drawing.Point(80, 111)
        Me.txtTutarDetay.Name = "txtTutarDetay"
        Me.txtTutarDetay.NumericPrecision = 20
        Me.txtTutarDetay.NumericScaleOnFocus = 2
        Me.txtTutarDetay.NumericScaleOnLostFocus = 2
        Me.txtTutarDetay.NumericValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTutarDetay.Size = New System.Drawing.Size(120, 20)
        Me.txtTutarDetay.TabIndex = 13
        Me.txtTutarDetay.Text = "0"
        Me.txtTutarDetay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTutarDetay.ZeroIsValid = True
        '
        'txtUKod
        '
        Me.txtUKod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUKod.Location = New System.Drawing.Point(632, 128)
        Me.txtUKod.MaxLength = 35
        Me.txtUKod.Name = "txtUKod"
        Me.txtUKod.Size = New System.Drawing.Size(32, 20)
        Me.txtUKod.TabIndex = 8
        Me.txtUKod.TabStop = False
        Me.txtUKod.Visible = False
        '
        'btnTemizle
        '
        Me.btnTemizle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnTemizle.Enabled = False
        Me.btnTemizle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTemizle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnTemizle.Location = New System.Drawing.Point(380, 175)
        Me.btnTemizle.Name = "btnTemizle"
        Me.btnTemizle.Size = New System.Drawing.Size(68, 22)
        Me.btnTemizle.TabIndex = 17
        Me.btnTemizle.Text = "Temizle"
        Me.btnTemizle.UseVisualStyleBackColor = False
        '
        'txtOnayHesap
        '
        Me.txtOnayHesap.Enabled = False
        Me.txtOnayHesap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOnayHesap.Location = New System.Drawing.Point(80, 149)
        Me.txtOnayHesap.Name = "txtOnayHesap"
        Me.txtOnayHesap.Size = New System.Drawing.Size(88, 20)
        Me.txtOnayHesap.TabIndex = 15
        Me.txtOnayHesap.TabStop = False
        '
        'chkSilindiHesap
        '
        Me.chkSilindiHesap.BackColor = System.Drawing.Color.LightGray
        Me.chkSilindiHesap.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSilindiHesap.Enabled = False
        Me.chkSilindiHesap.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSilindiHesap.ForeColor = System.Drawing.Color.Black
        Me.chkSilindiHesap.Location = New System.Drawing.Point(210, 149)
        Me.chkSilindiHesap.Name = "chkSilindiHesap"
        Me.chkSilindiHesap.Size = New System.Drawing.Size(54, 16)
        Me.chkSilindiHesap.TabIndex = 253
        Me.chkSilindiHesap.TabStop = False
        Me.chkSilindiHesap.Text = "İptal"
        Me.chkSilindiHesap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSilindiHesap.UseVisualStyleBackColor = False
        '
        'btnAraCode
        '
        Me.btnAraCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAraCode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAraCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnAraCode.Location = New System.Drawing.Point(203, 46)
        Me.btnAraCode.Name = "btnAraCode"
        Me.btnAraCode.Size = New System.Drawing.Size(30, 19)
        Me.btnAraCode.TabIndex = 10
        Me.btnAraCode.TabStop = False
        Me.btnAraCode.Text = "Ara"
        Me.btnAraCode.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightGray
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(307, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 16)
        Me.Label18.TabIndex = 251
        Me.Label18.Text = "Açıklama"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSatirAciklama
        '
        Me.txtSatirAciklama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSatirAciklama.Location = New System.Drawing.Point(365, 90)
        Me.txtSatirAciklama.MaxLength = 255
        Me.txtSatirAciklama.Name = "txtSatirAciklama"
        Me.txtSatirAciklama.Size = New System.Drawing.Size(245, 20)
        Me.txtSatirAciklama.TabIndex = 16
        Me.txtSatirAciklama.Text = "12345678901234567890123456789012345678901234567890123456789012345678901234567890"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightGray
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(307, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 249
        Me.Label15.Text = "Referans"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRefBilgi
        '
        Me.txtRefBilgi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtRefBilgi.Location = New System.Drawing.Point(365, 69)
        Me.txtRefBilgi.MaxLength = 50
        Me.txtRefBilgi.Name = "txtRefBilgi"
        Me.txtRefBilgi.Size = New System.Drawing.Size(245, 20)
        Me.txtRefBilgi.TabIndex = 15
        '
        'btnSilDetay
        '
        Me.btnSilDetay.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSilDetay.Enabled = False
        Me.btnSilDetay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSilDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSilDetay.Location = New System.Drawing.Point(674, 175)
        Me.btnSilDetay.Name = "btnSilDetay"
        Me.btnSilDetay.Size = New System.Drawing.Size(79, 22)
        Me.btnSilDetay.TabIndex = 20
        Me.btnSilDetay.Text = "Paketten Sil"
        Me.btnSilDetay.UseVisualStyleBackColor = False
        '
        'btnEkle
        '
        Me.btnEkle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnEkle.Enabled = False
        Me.btnEkle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEkle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnEkle.Location = New System.Drawing.Point(466, 175)
        Me.btnEkle.Name = "btnEkle"
        Me.btnEkle.Size = New System.Drawing.Size(79, 22)
        Me.btnEkle.TabIndex = 18
        Me.btnEkle.Text = "Pakete &Ekle"
        Me.btnEkle.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.LightGray
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(13, 111)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 16)
        Me.Label21.TabIndex = 245
        Me.Label21.Text = "Tutar"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.LightGray
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(307, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 16)
        Me.Label22.TabIndex = 242
        Me.Label22.Text = "Hesap"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.LightGray
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(13, 67)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 16)
        Me.Label23.TabIndex = 241
        Me.Label23.Text = "Ünvan"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.LightGray
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(13, 46)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 15)
        Me.Label24.TabIndex = 240
        Me.Label24.Text = "Satıcı Kodu"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUnvan
        '
        Me.txtUnvan.AcceptsReturn = True
        Me.txtUnvan.AcceptsTab = True
        Me.txtUnvan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtUnvan.Location = New System.Drawing.Point(80, 67)
        Me.txtUnvan.MaxLength = 100
        Me.txtUnvan.Name = "txtUnvan"
        Me.txtUnvan.Size = New System.Drawing.Size(184, 20)
        Me.txtUnvan.TabIndex = 10
        '
        'txtSaticiCode
        '
        Me.txtSaticiCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSaticiCode.Location = New System.Drawing.Point(80, 46)
        Me.txtSaticiCode.MaxLength = 35
        Me.txtSaticiCode.Name = "txtSaticiCode"
        Me.txtSaticiCode.Size = New System.Drawing.Size(120, 20)
        Me.txtSaticiCode.TabIndex = 9
        '
        'lblArka3
        '
        Me.lblArka3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArka3.BackColor = System.Drawing.Color.Gainsboro
        Me.lblArka3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArka3.Location = New System.Drawing.Point(366, 164)
        Me.lblArka3.Name = "lblArka3"
        Me.lblArka3.Size = New System.Drawing.Size(710, 41)
        Me.lblArka3.TabIndex = 267
        '
        'TaskPane1
        '
        Me.TaskPane1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskPane1.AutoScroll = True
        Me.TaskPane1.BackColor = System.Drawing.Color.LightGray
        Me.TaskPane1.Controls.Add(Me.TaskFrame3)
        Me.TaskPane1.CornerStyle = VbPowerPack.TaskFrameCornerStyle.RoundRectangle
        Me.TaskPane1.Enabled = False
        Me.TaskPane1.Location = New System.Drawing.Point(4, 2)
        Me.TaskPane1.Name = "TaskPane1"
        Me.TaskPane1.Size = New System.Drawing.Size(1068, 48)
        Me.TaskPane1.TabIndex = 278
        '
        'TaskFrame3
        '
        Me.TaskFrame3.AllowDrop = True
        Me.TaskFrame3.BackColor = System.Drawing.Color.MistyRose
        Me.TaskFrame3.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Solid, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer)))
        Me.TaskFrame3.CaptionHighlightColor = System.Drawing.SystemColors.ActiveCaption
        Me.TaskFrame3.CollapseButtonVisible = False
        Me.TaskFrame3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TaskFrame3.ForeColor = System.Drawing.Color.Red
        Me.TaskFrame3.Location = New System.Drawing.Point(12, 33)
        Me.TaskFrame3.Name = "TaskFrame3"
        Me.TaskFrame3.Size = New System.Drawing.Size(1044, 0)
        Me.TaskFrame3.TabIndex = 1
        Me.TaskFrame3.Text = "Satıcılarınıza Yapacağınız Havale/Eft Ödeme Detaylarınızı oluşturun.."
        '
        'lblArka1
        '
        Me.lblArka1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArka1.BackColor = System.Drawing.Color.LightGray
        Me.lblArka1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArka1.Location = New System.Drawing.Point(0, 0)
        Me.lblArka1.Name = "lblArka1"
        Me.lblArka1.Size = New System.Drawing.Size(1076, 227)
        Me.lblArka1.TabIndex = 266
        '
        'tpGenel
        '
        Me.tpGenel.BackColor = System.Drawing.Color.Silver
        Me.tpGenel.Controls.Add(Me.Label6)
        Me.tpGenel.Controls.Add(Me.Label3)
        Me.tpGenel.Controls.Add(Me.txtSistemTarihi)
        Me.tpGenel.Controls.Add(Me.txtKulRef)
        Me.tpGenel.Controls.Add(Me.Label1)
        Me.tpGenel.Controls.Add(Me.txtDosyaAd)
        Me.tpGenel.Controls.Add(Me.txtOnay)
        Me.tpGenel.Controls.Add(Me.Label19)
        Me.tpGenel.Controls.Add(Me.chkSilindi)
        Me.tpGenel.Controls.Add(Me.Label14)
        Me.tpGenel.Controls.Add(Me.txtAciklama)
        Me.tpGenel.Controls.Add(Me.Label16)
        Me.tpGenel.Controls.Add(Me.dtOdemeTarih)
        Me.tpGenel.Controls.Add(Me.Label20)
        Me.tpGenel.Controls.Add(Me.txtOdemeRef)
        Me.tpGenel.Controls.Add(Me.TaskPane2)
        Me.tpGenel.Controls.Add(Me.lblArka2)
        Me.tpGenel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tpGenel.Location = New System.Drawing.Point(4, 26)
        Me.tpGenel.Name = "tpGenel"
        Me.tpGenel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tpGenel.Size = New System.Drawing.Size(1076, 206)
        Me.tpGenel.TabIndex = 0
        Me.tpGenel.Text = "Paket Bilgileri"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(264, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 255
        Me.Label6.Text = "Kaydı Giren Kullanıcı"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(288, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 254
        Me.Label3.Text = "Kayıt Giriş Tarihi"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSistemTarihi
        '
        Me.txtSistemTarihi.Enabled = False
        Me.txtSistemTarihi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtSistemTarihi.Location = New System.Drawing.Point(384, 142)
        Me.txtSistemTarihi.Name = "txtSistemTarihi"
        Me.txtSistemTarihi.Size = New System.Drawing.Size(160, 20)
        Me.txtSistemTarihi.TabIndex = 7
        Me.txtSistemTarihi.TabStop = False
        '
        'txtKulRef
        '
        Me.txtKulRef.Enabled = False
        Me.txtKulRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtKulRef.Location = New System.Drawing.Point(384, 120)
        Me.txtKulRef.Name = "txtKulRef"
        Me.txtKulRef.Size = New System.Drawing.Size(160, 20)
        Me.txtKulRef.TabIndex = 6
        Me.txtKulRef.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(320, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 251
        Me.Label1.Text = "Dosya Adı"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDosyaAd
        '
        Me.txtDosyaAd.BackColor = System.Drawing.Color.White
        Me.txtDosyaAd.Enabled = False
        Me.txtDosyaAd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtDosyaAd.Location = New System.Drawing.Point(384, 44)
        Me.txtDosyaAd.MaxLength = 50
        Me.txtDosyaAd.Multiline = True
        Me.txtDosyaAd.Name = "txtDosyaAd"
        Me.txtDosyaAd.Size = New System.Drawing.Size(267, 20)
        Me.txtDosyaAd.TabIndex = 4
        Me.txtDosyaAd.TabStop = False
        '
        'txtOnay
        '
        Me.txtOnay.Enabled = False
        Me.txtOnay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOnay.Location = New System.Drawing.Point(88, 120)
        Me.txtOnay.Name = "txtOnay"
        Me.txtOnay.Size = New System.Drawing.Size(120, 20)
        Me.txtOnay.TabIndex = 3
        Me.txtOnay.TabStop = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(16, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 16)
        Me.Label19.TabIndex = 248
        Me.Label19.Text = "Onay Durumu"
        '
        'chkSilindi
        '
        Me.chkSilindi.BackColor = System.Drawing.Color.Transparent
        Me.chkSilindi.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSilindi.Enabled = False
        Me.chkSilindi.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSilindi.ForeColor = System.Drawing.Color.Black
        Me.chkSilindi.Location = New System.Drawing.Point(48, 144)
        Me.chkSilindi.Name = "chkSilindi"
        Me.chkSilindi.Size = New System.Drawing.Size(54, 16)
        Me.chkSilindi.TabIndex = 247
        Me.chkSilindi.TabStop = False
        Me.chkSilindi.Text = "İptal"
        Me.chkSilindi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSilindi.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(320, 66)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 16)
        Me.Label14.TabIndex = 246
        Me.Label14.Text = "Açıklama"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAciklama
        '
        Me.txtAciklama.BackColor = System.Drawing.Color.White
        Me.txtAciklama.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtAciklama.Location = New System.Drawing.Point(384, 66)
        Me.txtAciklama.MaxLength = 100
        Me.txtAciklama.Multiline = True
        Me.txtAciklama.Name = "txtAciklama"
        Me.txtAciklama.Size = New System.Drawing.Size(267, 32)
        Me.txtAciklama.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 66)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 224
        Me.Label16.Text = "Tarih"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtOdemeTarih
        '
        Me.dtOdemeTarih.CustomFormat = "dd MMMM yyyy"
        Me.dtOdemeTarih.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.dtOdemeTarih.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOdemeTarih.Location = New System.Drawing.Point(88, 66)
        Me.dtOdemeTarih.Name = "dtOdemeTarih"
        Me.dtOdemeTarih.Size = New System.Drawing.Size(121, 20)
        Me.dtOdemeTarih.TabIndex = 1
        Me.dtOdemeTarih.Value = New Date(2006, 4, 5, 0, 0, 0, 0)
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(10, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 16)
        Me.Label20.TabIndex = 222
        Me.Label20.Text = "Ödeme No"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOdemeRef
        '
        Me.txtOdemeRef.BackColor = System.Drawing.Color.White
        Me.txtOdemeRef.Enabled = False
        Me.txtOdemeRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtOdemeRef.Location = New System.Drawing.Point(88, 44)
        Me.txtOdemeRef.Name = "txtOdemeRef"
        Me.txtOdemeRef.Size = New System.Drawing.Size(120, 21)
        Me.txtOdemeRef.TabIndex = 0
        Me.txtOdemeRef.TabStop = False
        Me.txtOdemeRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TaskPane2
        '
        Me.TaskPane2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaskPane2.AutoScroll = True
        Me.TaskPane2.BackColor = System.Drawing.Color.Silver
        Me.TaskPane2.Controls.Add(Me.TaskFrame2)
        Me.TaskPane2.CornerStyle = VbPowerPack.TaskFrameCornerStyle.RoundRectangle
        Me.TaskPane2.Enabled = False
        Me.TaskPane2.Location = New System.Drawing.Point(4, 2)
        Me.TaskPane2.Name = "TaskPane2"
        Me.TaskPane2.Size = New System.Drawing.Size(816, 48)
        Me.TaskPane2.TabIndex = 279
        '
        'TaskFrame2
        '
        Me.TaskFrame2.AllowDrop = True
        Me.TaskFrame2.BackColor = System.Drawing.Color.MistyRose
        Me.TaskFrame2.CaptionBlend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Solid, System.Drawing.SystemColors.Window, System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer)))
        Me.TaskFrame2.CaptionHighlightColor = System.Drawing.SystemColors.ActiveCaption
        Me.TaskFrame2.CollapseButtonVisible = False
        Me.TaskFrame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TaskFrame2.ForeColor = System.Drawing.Color.Red
        Me.TaskFrame2.Location = New System.Drawing.Point(12, 33)
        Me.TaskFrame2.Name = "TaskFrame2"
        Me.TaskFrame2.Size = New System.Drawing.Size(792, 0)
        Me.TaskFrame2.TabIndex = 1
        Me.TaskFrame2.Text = "Havale/EFT Paket Bilgilerinizi oluşturun.."
        '
        'lblArka2
        '
        Me.lblArka2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArka2.BackColor = System.Drawing.Color.Silver
        Me.lblArka2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblArka2.Location = New System.Drawing.Point(0, 0)
        Me.lblArka2.Name = "lblArka2"
        Me.lblArka2.Size = New System.Drawing.Size(824, 179)
        Me.lblArka2.TabIndex = 256
        Me.lblArka2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSeciliSil
        '
        Me.btnSeciliSil.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnSeciliSil.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSeciliSil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnSeciliSil.Location = New System.Drawing.Point(139, 242)
        Me.btnSeciliSil.Name = "btnSeciliSil"
        Me.btnSeciliSil.Size = New System.Drawing.Size(96, 21)
        Me.btnSeciliSil.TabIndex = 239
        Me.btnSeciliSil.TabStop = False
        Me.btnSeciliSil.Text = "Seçilenleri Sil"
        Me.btnSeciliSil.UseVisualStyleBackColor = False
        '
        'chkSecKaldir
        '
        Me.chkSecKaldir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.chkSecKaldir.Location = New System.Drawing.Point(8, 243)
        Me.chkSecKaldir.Name = "chkSecKaldir"
        Me.chkSecKaldir.Size = New System.Drawing.Size(129, 16)
        Me.chkSecKaldir.TabIndex = 238
        Me.chkSecKaldir.TabStop = False
        Me.chkSecKaldir.Text = "Tümünü Seç / Kaldır"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(870, 247)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 16)
        Me.Label11.TabIndex = 228
        Me.Label11.Text = "Tutar"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(715, 247)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 226
        Me.Label10.Text = "Adet"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvOdemeDetay
        '
        Me.lvOdemeDetay.AllowColumnReorder = True
        Me.lvOdemeDetay.BackColor = System.Drawing.Color.White
        Me.lvOdemeDetay.CheckBoxes = True
        Me.lvOdemeDetay.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chSaticiCode, Me.chUKod, Me.chOdemeDetayRef, Me.chSaticiRef, Me.chUnvan, Me.chTutar, Me.chBankaAd, Me.chSubeAd, Me.chDovizAd, Me.chHesap, Me.chOdemeTipi, Me.chOdemeTipiAd, Me.chSilindi, Me.chSilindiAd2, Me.chOnayDurumAd, Me.chOnaySvySonHrk, Me.chSatirAciklama, Me.chRefBilgi, Me.chAkibetAd})
        Me.lvOdemeDetay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvOdemeDetay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lvOdemeDetay.FullRowSelect = True
        Me.lvOdemeDetay.GridLines = True
        Me.lvOdemeDetay.HideSelection = False
        Me.lvOdemeDetay.Location = New System.Drawing.Point(0, 308)
        Me.lvOdemeDetay.MultiSelect = False
        Me.lvOdemeDetay.Name = "lvOdemeDetay"
        Me.lvOdemeDetay.Size = New System.Drawing.Size(1084, 302)
        Me.lvOdemeDetay.TabIndex = 16
        Me.lvOdemeDetay.TabStop = False
        Me.lvOdemeDetay.UseCompatibleStateImageBehavior = False
        Me.lvOdemeDetay.View = System.Windows.Forms.View.Details
        '
        'chSaticiCode
        '
        Me.chSaticiCode.Text = "Satıcı Kodu"
        Me.chSaticiCode.Width = 80
        '
        'chUKod
        '
        Me.chUKod.Text = "UKod"
        Me.chUKod.Width = 0
        '
        'chOdemeDetayRef
        '
        Me.chOdemeDetayRef.Text = "OdemeDetayRef"
        Me.chOdemeDetayRef.Width = 0
        '
        'chSaticiRef
        '
        Me.chSaticiRef.Text = "Satici Ref"
        Me.chSaticiRef.Width = 0
        '
        'chUnvan
        '
        Me.chUnvan.Text = "Satıcı Ünvanı"
        Me.chUnvan.Width = 180
        '
        'chTutar
        '
        Me.chTutar.Text = "Tutar"
        Me.chTutar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chTutar.Width = 120
        '
        'chBankaAd
        '
        Me.chBankaAd.Text = "Banka"
        Me.chBankaAd.Width = 150
        '
        'chSubeAd
        '
        Me.chSubeAd.Text = "Şube"
        Me.chSubeAd.Width = 120
        '
        'chDovizAd
        '
        Me.chDovizAd.Text = "Para Birimi"
        Me.chDovizAd.Width = 65
        '
        'chHesap
        '
        Me.chHesap.Text = "Hesap / IBAN"
        Me.chHesap.Width = 170
        '
        'chOdemeTipi
        '
        Me.chOdemeTipi.Text = "OdemeTipi"
        Me.chOdemeTipi.Width = 0
        '
        'chOdemeTipiAd
        '
        Me.chOdemeTipiAd.Text = "Ödeme Tipi"
        Me.chOdemeTipiAd.Width = 75
        '
        'chSilindi
        '
        Me.chSilindi.Text = "Silindi"
        Me.chSilindi.Width = 0
        '
        'chSilindiAd2
        '
        Me.chSilindiAd2.Text = "İptal"
        '
        'chOnayDurumAd
        '
        Me.chOnayDurumAd.Text = "Onay Durum"
        Me.chOnayDurumAd.Width = 0
        '
        'chOnaySvySonHrk
        '
        Me.chOnaySvySonHrk.Text = "Onay Durum"
        Me.chOnaySvySonHrk.Width = 100
        '
        'chSatirAciklama
        '
        Me.chSatirAciklama.Text = "Açıklama"
        Me.chSatirAciklama.Width = 120
        '
        'chRefBilgi
        '
        Me.chRefBilgi.Text = "Referans"
        Me.chRefBilgi.Width = 120
        '
        'chAkibetAd
        '
        Me.chAkibetAd.Text = "Akibet"
        Me.chAkibetAd.Width = 150
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.ActiveCaption, System.Drawing.Color.PowderBlue)
        Me.BlendPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlendPanel1.Controls.Add(Me.Label4)
        Me.BlendPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(1084, 25)
        Me.BlendPanel1.TabIndex = 260
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1080, 21)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Ödeme Girişi"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AxCrystalReport1
        '
        Me.AxCrystalReport1.Enabled = True
        Me.AxCrystalReport1.Location = New System.Drawing.Point(328, 280)
        Me.AxCrystalReport1.Name = "AxCrystalReport1"
        Me.AxCrystalReport1.OcxState = CType(resources.GetObject("AxCrystalReport1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxCrystalReport1.Size = New System.Drawing.Size(28, 28)
        Me.AxCrystalReport1.TabIndex = 264
        '
        'frmOdemeGiris
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCikis
        Me.ClientSize = New System.Drawing.Size(1084, 662)
        Me.Controls.Add(Me.AxCrystalReport1)
        Me.Controls.Add(Me.lvOdemeDetay)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdemeGiris"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ödeme Paketi Giriş ve Güncelleme Ekranı"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tcBaslik.ResumeLayout(False)
        Me.tpDetay.ResumeLayout(False)
        Me.tpDetay.PerformLayout()
        Me.TaskPane1.ResumeLayout(False)
        Me.tpGenel.ResumeLayout(False)
        Me.tpGenel.PerformLayout()
        Me.TaskPane2.ResumeLayout(False)
        Me.BlendPanel1.ResumeLayout(False)
        CType(Me.AxCrystalReport1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
